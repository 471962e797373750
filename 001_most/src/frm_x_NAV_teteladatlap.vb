''' <summary>
''' Egy bizonylattétel NAV Online Számla adatszolgáltatáshoz tartozó adatai: besorolási szám
''' (VTSZ/SZJ), közvetített szolgáltatás, NETA adatok és helyesbítésnél a módosított tétel sorszáma.
''' A pt_m_bizonylat_tetel sorát olvassa és OK-ra írja vissza.
''' </summary>
Public Class frm_x_NAV_teteladatlap
    ''' <summary>
    ''' Key of the pt_m_bizonylat_tetel row, used both by the SELECT in Load and by the WHERE of the
    ''' UPDATE.
    ''' </summary>
    Public nPt_m_bizonylat_tetel_id As Integer = 0

    Private Sub frm_x_NAV_teteladatlap_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim dt As DataTable = pt.SQL.Sql2DataTableP("SELECT [Tétel megnevezés],[Besorolási szám],[Közvetített szolgáltatás],[NETA mértéke],[NETA számításhoz termékegység mennyisége],[NAV Online Számla lineModificationReference] FROM pt_m_bizonylat_tetel WHERE [id]=? LIMIT 1", {nPt_m_bizonylat_tetel_id})
        ' With no matching row, the controls keep their designer values, and the UPDATE on OK
        ' matches no row.
        If dt.Rows.Count = 0 Then Exit Sub
        With dt.Rows(0)
            lbl_Tetel.Text = pt.Strim(.Item("Tétel megnevezés"))
            txt_BesorolasiSzam.Text = pt.Strim(.Item("Besorolási szám"))
            chk_KozvetitettSzolgaltatas.Checked = pt.BVal(.Item("Közvetített szolgáltatás"))
            nud_NetaMerteke.Value = pt.Sval(.Item("NETA mértéke"))
            nud_NetaTermekegysegMennyisege.Value = pt.Sval(.Item("NETA számításhoz termékegység mennyisége"))
            nud_LineModificationReference.Value = pt.Sval(.Item("NAV Online Számla lineModificationReference"))
        End With
    End Sub

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        ErrorProvider1.Clear()
        ' A besorolási szám üres, "-", vagy legalább négy számjegy (mint a számla rögzítésekor).
        Dim cBesorolas As String = pt.Strim(txt_BesorolasiSzam.Text)
        ' An empty value and "-" skip the length check; any other value passes only if
        ' CsakszamMaradhat leaves at least 4 characters of it.
        If cBesorolas <> "" And cBesorolas <> "-" And Len(pt.CsakszamMaradhat(cBesorolas, 20)) < 4 Then
            pt.SetError(txt_BesorolasiSzam, ErrorProvider1, pt_dic.x("Legalább négy számból kell állnia vagy egy - jelnek lennie."))
            Exit Sub
        End If
        ' Parameters bind in ? order, with the id last. The check box is saved as True only when
        ' fully Checked.
        pt.SQL.Sql2ExecuteP("UPDATE pt_m_bizonylat_tetel SET [Besorolási szám]=?,[Közvetített szolgáltatás]=?,[NETA mértéke]=?," &
                           "[NETA számításhoz termékegység mennyisége]=?,[NAV Online Számla lineModificationReference]=? WHERE [id]=?",
                           {cBesorolas, chk_KozvetitettSzolgaltatas.CheckState = CheckState.Checked, nud_NetaMerteke.Value, nud_NetaTermekegysegMennyisege.Value,
                            nud_LineModificationReference.Value, nPt_m_bizonylat_tetel_id})
        ' OK is returned without looking at the UPDATE result.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
