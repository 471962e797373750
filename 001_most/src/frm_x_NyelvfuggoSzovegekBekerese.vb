''' <summary>
''' A dialog that ends by handing OK or Cancel back through DialogResult and then closing. When it
''' loads, it shows its window title as the group box caption.
''' </summary>
Public Class frm_x_NyelvfuggoSzovegekBekerese
    Private Sub Label4_Click(sender As System.Object, e As System.EventArgs) Handles Label4.Click

    End Sub

    Private Sub cmd_Megsem_Click(sender As System.Object, e As System.EventArgs) Handles cmd_Megsem.Click
        DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Label5_Click(sender As System.Object, e As System.EventArgs) Handles Label5.Click

    End Sub

    Private Sub cmd_Rendben_Click(sender As System.Object, e As System.EventArgs) Handles cmd_Rendben.Click
        DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub frm_x_NyelvfuggoSzovegekBekerese_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The caption is copied at load time, so a caller that sets Text before showing the form
        ' sees it in both places.
        GroupBox1.Text = Me.Text
    End Sub
End Class
