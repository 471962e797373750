' Sets up an item-entry dialog: when the form becomes visible it enables a load timer, FillTetelek
' fills the item picker for the selected item group and can preselect an item by its id, and the
' cancel button closes the dialog with a Cancel result.
Imports most.clGeneral
Imports most.myEnums


Partial Public Class frm_M_UjBizonylatRogzitese_TetelAdatlap
    Inherits System.Windows.Forms.Form

    Private Sub frm_M_UjBizonylatRogzitese_TetelAdatlap_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp

    End Sub

    Private Sub frm_M_UjBizonylatRogzitese_TetelAdatlap_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Gives the receipt-time expiry date picker the same width as the issue-time expiry date
        ' combo.
        dtp_LejaratiDatumBevetelezeskor.Width = cmb_LejaratiDatumKiadaskor.Width

    End Sub

    Private Sub frm_M_UjBizonylatRogzitese_TetelAdatlap_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' Only showing the form enables the timer; hiding it leaves the timer as it is.
        If Me.Visible = True Then tmr_Load.Enabled = True
    End Sub

    Private Sub FillTetelek(Optional ByVal nDefaultTetelID As Integer = 0)
        ' The column named here is read back from the database later in this method to find the
        ' item's text, so it must not be empty.
        If cTetelKivalaszoMezo = "" Then cTetelKivalaszoMezo = "Megnevezés"
        If True Or nForras_Pt_t_raktarak_id = 0 Or pt.NegativKeszletMegengedett(nForras_Pt_t_raktarak_id) Then

            ' When lRaktarMod is False, the picker gets the owner form's selected customer and
            ' bookkeeping exchange rate; otherwise both are passed as 0.
            If lRaktarMod = False Then

                pt.TetelKivalasztoIni(Usrcmb_Tetel, False, Convert.ToInt32(pt.Sval(cmb_tetelEsSzolgaltatasCsoport.SelectedValue)), False, False, frmOwner.cmb_Ugyfel.SelectedValue, frmOwner.Usr_ArfolyamBeviteliMezo_KV.KonyvvezetesiArfolyamOda, True, False, 0)

            Else

                pt.TetelKivalasztoIni(Usrcmb_Tetel, False, Convert.ToInt32(pt.Sval(cmb_tetelEsSzolgaltatasCsoport.SelectedValue)), False, False, 0, 0, True, False, 0)

            End If
        Else

            Dim MezoAKeresesenKivul As String = "pt_t_raktarak_id=" & nForras_Pt_t_raktarak_id & " " & IIf(cmb_tetelEsSzolgaltatasCsoport.SelectedIndex = 0, "", "AND pt_v_t_tetel_csoport_id=" & Convert.ToString(pt.Sval(cmb_tetelEsSzolgaltatasCsoport.SelectedValue)) & " ") & "AND pt_v_raktar_keszlet.[Mennyiség]>0 "


            MezoAKeresesenKivul = "pt_t_raktarak_id=" & nForras_Pt_t_raktarak_id & " " & IIf(cmb_tetelEsSzolgaltatasCsoport.SelectedIndex = 0, "", "AND pt_t_tetel_csoport_id=" & Convert.ToString(pt.Sval(cmb_tetelEsSzolgaltatasCsoport.SelectedValue)) & " ") & "AND pt_v_raktar_keszlet.[Mennyiség]>0 "
            pt.TetelKivalasztoIni(Usrcmb_Tetel, False, CInt(cmb_tetelEsSzolgaltatasCsoport.SelectedValue), True, True, 0, 1, False, False, nForras_Pt_t_raktarak_id)

        End If
        ' Zero, the default, skips preselection.
        If nDefaultTetelID > 0 Then
            With pt.SQL

                ' Reads the item's text in the chosen column together with its group id, so the
                ' group can be selected before the item.
                Dim rows As DataTable = .Sql2DataTable("SELECT [" & cTetelKivalaszoMezo & "],pt_t_tetel_csoport_id FROM pt_v_t_tetel WHERE id=" & nDefaultTetelID & " LIMIT 1", False, Nothing)
                If rows.Rows.Count = 1 Then
                    cmb_tetelEsSzolgaltatasCsoport.SelectedValue = rows.Rows(0)("pt_t_tetel_csoport_id")
                    ' FindStringExact returns -1 when no entry's text matches, which leaves no
                    ' item selected.
                    Usrcmb_Tetel.cmb_Kivalaszt.SelectedIndex = Usrcmb_Tetel.cmb_Kivalaszt.FindStringExact(pt.Strim(rows.Rows(0)(0), "", False))
                End If
                rows.Dispose()


            End With
        End If

    End Sub

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        ' Lets a caller that opened the form with ShowDialog see that nothing was confirmed.
        Me.DialogResult = DialogResult.Cancel
        Me.Close()

    End Sub

End Class
