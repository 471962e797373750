''' <summary>
''' Iktatott dokumentum szöveges feljegyzésének bővítése: az eddigi feljegyzés csak olvasható, az új
''' bejegyzést a hívó (frm_D_Kereses) fűzi hozzá időponttal és a felhasználó nevével.
''' </summary>
Public Class frm_D_FeljegyzesSzerkesztes_Adatlap

    Private Sub frm_D_FeljegyzesSzerkesztes_Adatlap_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Az eddigi szöveg végére görget, hogy a legutóbbi bejegyzés látsszon.
        txt_Eddigifeljegyzes.SelectionStart = txt_Eddigifeljegyzes.TextLength
        txt_Eddigifeljegyzes.ScrollToCaret()
        txt_Ujfeljegyzes.Focus()
    End Sub

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        ErrorProvider1.Clear()
        If TextBoxUres(txt_Ujfeljegyzes, ErrorProvider1, Nothing) Then Exit Sub
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub
End Class
