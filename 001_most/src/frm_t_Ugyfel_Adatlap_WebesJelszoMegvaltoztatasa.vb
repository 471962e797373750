' Dialog with two masked text boxes: the OK and Cancel buttons record a DialogResult for the
' caller and close the form, and a link switches both boxes between showing and hiding their text.
Imports System.Windows.Forms

Public Class frm_t_Ugyfel_Adatlap_WebesJelszoMegvaltoztatasa
    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub lnk_LegyenLathato_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_LegyenLathato.LinkClicked
        ' Only the first box's mask is checked, but both boxes are set together, so they stay in
        ' step; vbNullChar shows the text unmasked.
        If txt_Jelszo1.PasswordChar = "*" Then
            txt_Jelszo1.PasswordChar = vbNullChar
            txt_Jelszo2.PasswordChar = vbNullChar
        Else
            txt_Jelszo1.PasswordChar = "*"
            txt_Jelszo2.PasswordChar = "*"
        End If


    End Sub
End Class
