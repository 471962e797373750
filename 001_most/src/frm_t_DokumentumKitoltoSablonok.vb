''' <summary>
''' Dokumentum kitöltő sablonok (pt_t_dokumentum_sablon) listája adatforrás szerint (1 ügyfél,
''' 2 tétel, 3 bizonylat, 4 hibabejelentés); felvitel és módosítás a
''' frm_t_DokumentumKitoltoSablonok_Adatlap-pal, amely maga menti a sablont.
''' </summary>
Public Class frm_t_DokumentumKitoltoSablonok

    ''' <summary>
    ''' FillGrid does nothing until Load has filled the combo, so selection changes raised before
    ''' that point start no query.
    ''' </summary>
    Private lBetoltve As Boolean = False

    Private Sub frm_t_DokumentumKitoltoSablonok_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' A fixed four-entry VALUES list supplies the choices. Ids 1 to 4 match the
        ' [BizonylatAlapja id] values used in FillGrid and in the data sheet.
        pt.SQL.Sql2ComboBox("SELECT [Adatforrás],[id] FROM (VALUES ('Ügyfél',1),('Tétel',2),('Bizonylat',3),('Hibabejelentés',4)) AS t([Adatforrás],[id]) ORDER BY [id]", cmb_BizonylatAlapja, Nothing, True, "", "Összes")
        lBetoltve = True
        FillGrid()
    End Sub

    Private Sub FillGrid()
        If Not lBetoltve Then Exit Sub
        ' A value of 0 or less lists every template. For example, 3 keeps only rows with
        ' [BizonylatAlapja id]=3.
        Dim nAlap As Integer = CInt(pt.Sval(cmb_BizonylatAlapja.SelectedValue))
        ' The CASE maps the ids back to the same four names. Any other id shows an empty source.
        Usr_datagridview1.Adatfeltoltes("SELECT [Dokumentum sablon elnevezése],CASE [BizonylatAlapja id] WHEN 1 THEN 'Ügyfél' WHEN 2 THEN 'Tétel' WHEN 3 THEN 'Bizonylat' WHEN 4 THEN 'Hibabejelentés' ELSE '' END AS [Adatforrás],[Aktív],[Szöveg],[id] " &
                                        "FROM pt_t_dokumentum_sablon " & IIf(nAlap > 0, "WHERE [BizonylatAlapja id]=" & nAlap & " ", "") & "ORDER BY [BizonylatAlapja id],[Dokumentum sablon elnevezése]", Nothing, "", Nothing, Nothing, "", "", "", "", True)
    End Sub

    Private Sub cmb_BizonylatAlapja_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_BizonylatAlapja.SelectedIndexChanged
        FillGrid()
    End Sub

    Private Sub cmd_Felvitel_Click(sender As Object, e As EventArgs) Handles cmd_Felvitel.Click
        ErrorProvider1.Clear()
        ' A new template needs a concrete source, so the "all" choice is refused.
        If CInt(pt.Sval(cmb_BizonylatAlapja.SelectedValue)) <= 0 Then
            pt.SetError(cmb_BizonylatAlapja, ErrorProvider1, pt_dic.x("Új sablonhoz ki kell választani az adatforrást."))
            Exit Sub
        End If
        Dim f As New frm_t_DokumentumKitoltoSablonok_Adatlap
        f.nBizonylatAlapja_ID = CInt(pt.Sval(cmb_BizonylatAlapja.SelectedValue))
        ' Called before opening the data sheet, both when adding and when modifying.
        pt.DokukitoltoMezok_feltoltese()
        ' Only the grid is refreshed, and only on OK, because the data sheet saves the template
        ' itself.
        If pt.ShowForm(f, ToolTip1, Me, sender, True, True) = DialogResult.OK Then Usr_datagridview1.AdatFrissites(True)
    End Sub

    Private Sub cmd_Modositas_Click(sender As Object, e As EventArgs) Handles cmd_Modositas.Click
        ' Without a current row id the button does nothing.
        If Usr_datagridview1.GetID("id") <= 0 Then Exit Sub
        Dim f As New frm_t_DokumentumKitoltoSablonok_Adatlap
        f.nPt_t_dokumentum_sablon_id = Usr_datagridview1.GetID("id")
        pt.DokukitoltoMezok_feltoltese()
        If pt.ShowForm(f, ToolTip1, Me, sender, True, True) = DialogResult.OK Then Usr_datagridview1.AdatFrissites(True)
    End Sub

    Private Sub Usr_datagridview1_TablazatonDuplaKlikk() Handles Usr_datagridview1.TablazatonDuplaKlikk
        cmd_Modositas.PerformClick()
    End Sub

    Private Sub cmd_Torles_Click(sender As Object, e As EventArgs) Handles cmd_Torles.Click
        ' When nothing is selected but a current row exists, that row becomes the selection to
        ' delete.
        Usr_datagridview1.HaNincsKijelolveSorDeVanEgySoraAkkorJeloljeKiAzAktualist()
        If Usr_datagridview1.DataGridView1.SelectedRows.Count = 0 Then Exit Sub
        If pt_MsgBox.MsgBox(pt.K(ToolTip1.GetToolTip(cmd_Torles)) & vbCrLf & pt_dic.x("Kijelölt sorok száma") & ": " & Usr_datagridview1.DataGridView1.SelectedRows.Count, MsgBoxStyle.Question + MsgBoxStyle.YesNo, cmd_Torles.Text) <> MsgBoxResult.Yes Then Exit Sub
        ' All selected ids are removed by one statement with an IN list, and the grid is refreshed
        ' afterwards.
        pt.SQL.Sql2Execute("DELETE FROM pt_t_dokumentum_sablon WHERE [id] IN " & pt.SQL.Array2WhereInhez(Usr_datagridview1.GetIDFromAllSelectedRows("id")), False, -1, True, 60, -1, "", "id")
        Usr_datagridview1.AdatFrissites(True)
    End Sub

End Class
