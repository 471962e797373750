Partial Public Class frm_F_AdatatadasKonyvelesre
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Feltölti a fizetési módokat ("Összes" az első), a dátum mezőt, majd visszaállítja a legutóbb
    ''' választott könyvelő szoftvert (ez tölti a számla tömböket) és számla tömböt.
    ''' </summary>
    Private Sub tmr_Load_Tick(sender As Object, e As EventArgs) Handles tmr_Load.Tick
        tmr_Load.Enabled = False
        pt.Dolgozom(Me, True)
        pt.SQL.Sql2ComboBox("SELECT [Fizetési mód],[id] FROM pt_t_fizetesimod ORDER BY [Fizetési mód]", cmb_FizetesiMod, Nothing, True, "", "Összes")
        cmb_Datum.SelectedIndex = 0
        cmb_KonyveloSzoftver.SelectedIndex = pt.Sval(pt.RegRead_AB(cmb_KonyveloSzoftver.Name, 0, False, 0))
        pt.CmbSelectByValue(cmb_SzamlaTomb, pt.Sval(pt.RegRead_AB(Me.Name & "_" & cmb_SzamlaTomb.Name, 0, False, 0)))
        lLoaded = True
        pt.Dolgozom(Me, False)
    End Sub

    Private Sub cmb_SzamlaTomb_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_SzamlaTomb.SelectedIndexChanged
        If lLoaded = True And cmb_SzamlaTomb.SelectedIndex >= 0 Then pt.RegWrite_AB(Me.Name & "_" & cmb_SzamlaTomb.Name, cmb_SzamlaTomb.SelectedValue, False, 0)
    End Sub
End Class
