''' <summary>
''' A dialog form that closes when its button is clicked and shows the normal cursor.
''' </summary>
Public Class frm_x_Msgbox_RichTextBox

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        Me.Close()
    End Sub

    Private Sub frm_x_Msgbox_RichTextBox_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Turns off the wait cursor so the pointer is normal once the form has loaded.
        Me.UseWaitCursor = False
    End Sub
End Class
