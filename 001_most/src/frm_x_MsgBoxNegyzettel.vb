''' <summary>
''' Closes the form with a yes/no answer: cmd_Igen sets DialogResult.Yes and cmd_Nem sets
''' DialogResult.No, which a caller of ShowDialog gets back as its return value.
''' </summary>
Public Class frm_x_MsgBoxNegyzettel

    Private Sub cmd_Nem_Click(sender As Object, e As EventArgs) Handles cmd_Nem.Click
        Me.DialogResult = Windows.Forms.DialogResult.No
        Me.Close()
    End Sub

    Private Sub cmd_Igen_Click(sender As Object, e As EventArgs) Handles cmd_Igen.Click
        Me.DialogResult = Windows.Forms.DialogResult.Yes
        Me.Close()
    End Sub

    Private Sub frm_x_MsgBoxNegyzettel_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
