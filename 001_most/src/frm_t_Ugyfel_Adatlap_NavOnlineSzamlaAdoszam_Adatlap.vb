''' <summary>
''' Dialog form whose buttons close it with an OK or Cancel result; each time it is shown it calls
''' pt.Dolgozom, focuses txt_SzamlazasiNev and tints lbl_Hibas.
''' </summary>
Public Class frm_t_Ugyfel_Adatlap_NavOnlineSzamlaAdoszam_Adatlap


    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click

        ' Set before Close so a caller using ShowDialog reads Cancel.
        DialogResult = Windows.Forms.DialogResult.Cancel
        Close()

    End Sub

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click

        DialogResult = Windows.Forms.DialogResult.OK
        Close()

    End Sub

    Private Sub frm_t_Ugyfel_Adatlap_NavOnlineSzamlaAdoszam_Adatlap_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub frm_t_Ugyfel_Adatlap_NavOnlineSzamlaAdoszam_Adatlap_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged

        ' VisibleChanged also fires when the form hides, so setup runs only on showing.
        If Me.Visible = False Then Exit Sub

        Call pt.Dolgozom(Me, False)


        ' Focus is set here rather than in Load because a control can take focus only once the
        ' form is visible.
        txt_SzamlazasiNev.Focus()

        lbl_Hibas.BackColor = Color.MistyRose

    End Sub
End Class
