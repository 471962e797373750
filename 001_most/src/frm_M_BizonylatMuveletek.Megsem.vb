' Closes the form when the cmd_Megsem button is clicked.
Partial Public Class frm_M_BizonylatMuveletek
    Inherits System.Windows.Forms.Form

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        ' When shown with ShowDialog, the caller receives DialogResult.Cancel.
        Me.Close()
    End Sub

End Class
