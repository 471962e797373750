Partial Public Class frm_M_UjBizonylatRogzitese_TetelAdatlap
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Ellenőrzi a tételt, az ÁFA kulcsot, a mennyiséget és készletről vonáskor a raktárt, megjegyzi a
    ''' következő tételre kért ÁFA kulcsot, majd OK-val zár: a tételt a hívó ablak menti.
    ''' </summary>
    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        ErrorProvider1.Clear()
        If pt.Sval(Usrcmb_Tetel.SelectedValue) <= 0 Then
            pt.SetError(Usrcmb_Tetel.lbl_Kivalaszt, ErrorProvider1, pt_dic.x("Nincs kiválasztva tétel!"))
            Exit Sub
        End If
        If pt.ComboBoxUres(cmb_AFA, ErrorProvider1, False, Nothing) Then Exit Sub
        If nud_Mennyiseg.Value = 0 Then
            pt.SetError(nud_Mennyiseg, ErrorProvider1, pt_dic.x("Mennyiség nem lehet nulla!"))
            Exit Sub
        End If
        If Not lRaktarMod And cmb_Raktar.Enabled And chk_RaktarNeVonjaLe.CheckState = CheckState.Unchecked Then
            If pt.ComboBoxUres(cmb_Raktar, ErrorProvider1, False, lbl_Raktarneve) Then Exit Sub
        End If

        If chk_AfaRogzitesKovetkezoTetelre.CheckState = CheckState.Checked Then
            pt.nAlapertelmezettAfaEzenBizonylaton_Id = cmb_AFA.SelectedValue
        Else
            pt.nAlapertelmezettAfaEzenBizonylaton_Id = -1
        End If
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

End Class
