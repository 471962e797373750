''' <summary>
''' Partner (beszállító) tételének összekapcsolása saját tétellel beolvasott bizonylatnál: vagy a
''' partner megnevezésével azonos saját tétel, vagy egy kiválasztott saját tétel váltószámmal.
''' A kapcsolást a hívó (pt_raktar.IdegenEsSajatTetelOsszeKapcsolasa) rögzíti.
''' </summary>
Public Class frm_R_IdegenEsSajatTetelOsszekapcsolasa_adatlap

    ''' <summary>
    ''' Set by the caller and used only to fill the labels.
    ''' </summary>
    Public cIdegenMegnevezes As String = ""
    Public cIdegenMertekegyseg As String = ""
    Public nPt_t_ugyfel_id As Integer = 0

    Private Sub frm_R_IdegenEsSajatTetelOsszekapcsolasa_adatlap_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lbl_Partner.Text = pt_dic.x("Partner") & ": " & pt.Id2Megnevezes(nPt_t_ugyfel_id, "pt_t_ugyfel", "Számlázási név")
        ' The unit is shown in parentheses only when it is not empty.
        lbl_IdegenTetel.Text = pt_dic.x("Partner tétele") & ": " & cIdegenMegnevezes & IIf(cIdegenMertekegyseg = "", "", " (" & cIdegenMertekegyseg & ")")
        pt.TetelKivalasztoIni(Usr_ComboKeresovel1, False, 0, False, False, 0, 1, False, False, 0)
        Usr_ComboKeresovel1.lbl_Kivalaszt.Text = pt_dic.x("Saját tétel") & ":"
        ' Brings the enabled state in line with the radio button's initial state.
        ValasztasBeallitasa()
    End Sub

    Private Sub ValasztasBeallitasa()
        ' The item picker and the conversion factor apply only to the own-item option. They are
        ' disabled otherwise so they cannot be edited by mistake.
        Usr_ComboKeresovel1.Enabled = rdo_SajatTetel.Checked
        nud_Valtoszam.Enabled = rdo_SajatTetel.Checked
        lbl_Valtoszam.Enabled = rdo_SajatTetel.Checked
    End Sub

    Private Sub rdo_SajatTetel_CheckedChanged(sender As Object, e As EventArgs) Handles rdo_SajatTetel.CheckedChanged
        ValasztasBeallitasa()
    End Sub

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        ErrorProvider1.Clear()
        ' Only the own-item option requires a chosen item. The same-name option closes with OK
        ' straight away, and the form itself writes nothing.
        If rdo_SajatTetel.Checked AndAlso Usr_ComboKeresovel1.NincsKivalasztva Then Exit Sub
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

End Class
