''' <summary>
''' Hosts a rich text box. cmd_Rendben sets DialogResult to OK and cmd_Megsem sets it to Cancel,
''' then each closes the form, so ShowDialog returns that choice.
''' </summary>
Public Class frm_x_RichTextEditor

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        ' The result is set before Close, so it is already fixed when the form closes.
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Usr_RichTextBox1_GotFocus(sender As Object, e As EventArgs) Handles Usr_RichTextBox1.GotFocus

    End Sub

    Private Sub Usr_RichTextBox1_Load(sender As Object, e As EventArgs) Handles Usr_RichTextBox1.Load

    End Sub
End Class
