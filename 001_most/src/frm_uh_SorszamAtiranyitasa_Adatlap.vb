''' <summary>
''' Egy behívott sorszám átirányítása másik szolgáltatásra: a sorszám új várakozóként kerül a
''' kiválasztott szolgáltatás sorába (pt_uh_sorszam). A régi sort Rendben után a hívó zárja le
''' (pt_uh.SorszamAtiranyitas).
''' </summary>
Public Class frm_uh_SorszamAtiranyitasa_Adatlap

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        ErrorProvider1.Clear()
        If Sval(cmb_Szolgaltatas.SelectedValue) <= 0 Then
            SetError(cmb_Szolgaltatas, ErrorProvider1, "Válassza ki a szolgáltatást, amelyre a sorszámot átirányítja.")
            Exit Sub
        End If

        ' A [Kelt] alapértéke a mostani időpont, a [Behívta pt_t_felhasznalo_id] 0: az új
        ' szolgáltatás várakozói között jelenik meg.
        If SQL.Sql2ExecuteP("INSERT INTO pt_uh_sorszam SET [pt_uh_szolgaltatas_id]=?,[Sorszám]=?",
                           {CInt(Sval(cmb_Szolgaltatas.SelectedValue)), Sval(txt_AtiranyitasraKivalasztottSorszam.Text)}, False, -1, True, 60, -1, "", "id") <> 1 Then Exit Sub

        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub
End Class
