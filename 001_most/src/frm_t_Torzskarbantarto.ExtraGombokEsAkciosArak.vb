' Adds the extra-button actions of the master-data maintenance form, choosing what each button
' does from the table or view currently loaded (cSqlTableName). For the item view it opens photos,
' offers document templates in a context menu, shows price and barcode-print menus, writes
' promotional prices and prints barcode lists. For the user view and the margin view it opens the
' matching settings forms. Promotional prices are inserted for every selected grid row inside one
' SQL transaction, with the main form's progress bar stepped once per row. Barcode lists reuse the
' grid's internal filter, so the printout matches what the list shows.
Partial Public Class frm_t_Torzskarbantarto
    Inherits System.Windows.Forms.Form

    Private Sub cmd_Extra2_Click(sender As System.Object, e As System.EventArgs) Handles cmd_Extra2.Click
        ErrorProvider1.Clear()
        ' The margin view needs no row selection: the bulk margin form opens at once, and the grid
        ' reloads only when it returns OK.
        If cSqlTableName = "pt_v_t_tetel_csoport_es_pt_t_arkategoria_csoport_arres" Then
            '''''--Alcsoportok
            Dim frm As New frm_t_torzskarbantarto_azonosarresfelrogziteseosszestetelcsoportra
            If pt.ShowForm(frm, ToolTip1, Me, sender, , ) = Windows.Forms.DialogResult.OK Then
                Usr_datagridview1.AdatFrissites()
            End If
            Exit Sub
        End If
        ' When the current row has a positive id it is marked selected, so SelectedRows is not
        ' empty even if the user only clicked into the row.
        If Not Usr_datagridview1.GetID("id") > 0 Then
        Else
            Usr_datagridview1.DataGridView1.CurrentRow.Selected = True
        End If
        If Usr_datagridview1.DataGridView1.SelectedRows.Count = 0 Then
            pt.SetError(cmd_Extra2, ErrorProvider1, "Nincs kijelölve egyetlen sor sem a művelethez.")
            Exit Sub
        End If

        If cSqlTableName = "pt_v_t_tetel" Then
            Dim frm As New frm_x_Fenykepek
            frm.Text = ToolTip1.GetToolTip(cmd_Extra2)
            ' The photos form works on the current row's id, and the grid reloads when that form
            ' returns OK.
            frm.nID = Usr_datagridview1.GetID("id")
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                Usr_datagridview1.AdatFrissites()
            End If
        End If
        If cSqlTableName = "pt_v_t_felhasznalo" Then
            pt.ShowForm(New frm_t_Torzskarbantarto_FelhasznalokAltalanosBeallitasai_Adatlap, ToolTip1, Me, sender, , True)
        End If
    End Sub

    Private Sub cmd_Extra3_Click(sender As Object, e As System.EventArgs) Handles cmd_Extra3.Click
        ErrorProvider1.Clear()
        If cSqlTableName = "pt_v_t_tetel" Then
            ' Only active templates whose BizonylatAlapja id is 2 are offered, sorted by name;
            ' with none found, an error is shown on the button instead of the menu.
            Dim dt As DataTable = pt.SQL.Sql2DataTable("SELECT [Dokumentum sablon elnevezése],[id] FROM pt_t_dokumentum_sablon WHERE [BizonylatAlapja id]=2 AND [Aktív]=TRUE ORDER BY [Dokumentum sablon elnevezése]")
            If dt.Rows.Count = 0 Then
                pt.SetError(cmd_Extra3, ErrorProvider1, "Nincs kitölthető dokumentum sablon!")
                Exit Sub
            End If
            cmnu_BizonylatKitoltes.Items.Clear()
            Dim i As Integer
            For i = 0 To dt.Rows.Count - 1
                ' The template name is the whole menu item text, and the ItemClicked handler
                ' passes that text back to pick the template.
                cmnu_BizonylatKitoltes.Items.Add(pt.Strim(dt.Rows(i)("Dokumentum sablon elnevezése")))
            Next
            dt.Dispose()
            ' A negative Y offset equal to the menu height places the menu above the button.
            cmnu_BizonylatKitoltes.Show(cmd_Extra3, 0, -1 * cmnu_BizonylatKitoltes.Height)
            Exit Sub
        End If
    End Sub

    Private Sub cmnu_BizonylatKitoltes_ItemClicked(sender As System.Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles cmnu_BizonylatKitoltes.ItemClicked
        ' The template is found by its displayed name and filled for the current row's id.
        pt.DokumentumNyomtatasSablonAlapjan(e.ClickedItem.Text, Usr_datagridview1.GetID("id"))
    End Sub

    Private Sub TeteltorzsAkciosArak()
        Dim frm As New frm_t_TelelTorzs_AkcioBeallitasa_AdatlapAdatlap
        frm.Text = cmd_Extra4.Text
        ' If the form is cancelled, nothing is written and no progress bar or transaction starts.
        If pt.ShowForm(frm, ToolTip1, Me, AkcióToolStripMenuItem) <> Windows.Forms.DialogResult.OK Then Exit Sub

        pt.Dolgozom(Me, True)
        pt.frm_Main_ref.ProgressBarStart(Usr_datagridview1.DataGridView1.SelectedRows.Count, AkcióToolStripMenuItem.ToolTipText, False)
        pt.SQL.BeginTransaction(AkcióToolStripMenuItem.ToolTipText)

        Dim nAfaKulcs As Double
        For i As Integer = 0 To Usr_datagridview1.DataGridView1.SelectedRows.Count - 1
            nAfaKulcs = pt.Sval(Usr_datagridview1.DataGridView1.SelectedRows(i).Cells("ÁFA kulcs").Value) ' "10"

            Dim nAkcioArNetto As Double
            ' Fixed mode uses one net price for all rows; percentage mode scales each row's own
            ' net price, e.g. 1000 net with a 15 discount gives 1000 * 0.85 = 850.
            If frm.rdo_EgyformaAr.Checked Then nAkcioArNetto = frm.nud_EgyformaAr.Value
            If frm.rdo_Szazalekos.Checked Then
                'nNetto = normal nettó * kedvzména
                Dim nAlapNetto As Double
                nAlapNetto = pt.Sval(Usr_datagridview1.DataGridView1.SelectedRows(i).Cells("Eladási nettó egységár").Value)
                nAkcioArNetto = nAlapNetto * CDbl((1 - (frm.nud_SzazalekosKedvezmeny.Value / 100)))
            End If

            Dim nBrutto As Double
            ' Gross is derived from the promotional net and the row's VAT rate.
            nBrutto = pt.Brutto(nAkcioArNetto, nAfaKulcs)
            ' Only a positive net price adds an insert, but the progress bar still steps for every
            ' row, so it reaches the count set at its start.
            If nAkcioArNetto > 0 Then
                pt.SQL.Add2Transaction("INSERT INTO pt_t_tetel_akciosar SET" &
                                       " [pt_t_tetel_id]=" & pt.Sval(Usr_datagridview1.DataGridView1.SelectedRows(i).Cells("Tétel ID").Value) &
                                       ",[Megjegyzés]='" & pt.SqlT(frm.txt_Megjegyzes.Text) & "'" &
                                       ",[Kezdő időpont]='" & pt.SQL.SqlDatum(frm.dtp_Start.Value) & "'" &
                                       ",[Befejező időpont]='" & pt.SQL.SqlDatum(frm.dtp_End.Value) & "'" &
                                       ",[Akciós ár nettó]=" & pt.SqlSzam(nAkcioArNetto) &
                                       ",[Akciós ár bruttó]=" & pt.SqlSzam(nBrutto))
            End If
            pt.frm_Main_ref.ProgressBarLepj()
        Next
        ' All queued inserts are ended together after the loop.
        pt.SQL.EndTransaction()
        pt.frm_Main_ref.ProgressBarStop()
        pt.Dolgozom(Me, False)
        pt_MsgBox.MsgBox("Kész:" & AkcióToolStripMenuItem.ToolTipText, MsgBoxStyle.Information, Text)
    End Sub

    Private Sub cmd_Extra4_Click(sender As System.Object, e As System.EventArgs) Handles cmd_Extra4.Click
        ' The price-management menu is shown only for the item view.
        If cSqlTableName = "pt_v_t_tetel" Then pt.GombhozTartozoMenuMegjelenitese(sender, cmnu_Arkezeles, True)
    End Sub

    Private Sub SzűrésSzerintÖsszesToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SzűrésSzerintÖsszesToolStripMenuItem.Click
        pt.Dolgozom(Me, True)
        Dim cWHERE As String = ""
        ' The grid's internal filter becomes the WHERE clause, so the printout holds the same
        ' items as the list.
        If Usr_datagridview1.cWHERE_BELSO <> "" Then cWHERE = "WHERE " & Usr_datagridview1.cWHERE_BELSO & " "
        Dim adat(1) As cls_printing.str_CimkeAdattal
        adat(0).lKiemelt = True
        adat(0).cCimke = pt_dic.x("Tételek szűrve:")
        ' When the filter box still shows its placeholder, the header says "All" instead of the
        ' placeholder text.
        If Usr_datagridview1.txt_Szures.Text = pt_dic.x("lista szűrése") Then
            adat(0).cErtek = pt_dic.x("Összes")
        Else
            adat(0).cErtek = Usr_datagridview1.txt_Szures.Text
        End If
        adat(1).cCimke = pt_dic.x("Csak gyorskódos:") 'ÚJ2020-02-20
        adat(1).cErtek = pt_dic.x("Nem") 'ÚJ2020-02-20

        ' The two printed columns get widths 40 and 60.
        pt_print.Sql2Print("SELECT [Vonalkód],[Megnevezés] FROM pt_v_t_tetel " & cWHERE & " ORDER BY [Megnevezés]",
                           "VONALKÓDOK",
                           adat, , , , {40, 60})

        pt.Dolgozom(Me, False)
    End Sub

    Private Sub SzűrésSzerintCsakGyorskódosTételekToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SzűrésSzerintCsakGyorskódosTételekToolStripMenuItem.Click
        pt.Dolgozom(Me, True)
        Dim cWHERE As String = ""
        ' Only items with a non-empty quick code are printed. The grid filter is added in
        ' parentheses, so any OR inside it cannot widen the quick-code condition.
        cWHERE = "WHERE [Pénztárgépen gyorskód]<>'' "
        If Usr_datagridview1.cWHERE_BELSO <> "" Then cWHERE &= "AND (" & Usr_datagridview1.cWHERE_BELSO & ") "
        Dim adat(1) As cls_printing.str_CimkeAdattal
        adat(0).lKiemelt = True
        adat(0).cCimke = pt_dic.x("Tételek szűrve:")
        If Usr_datagridview1.txt_Szures.Text = pt_dic.x("lista szűrése") Then
            adat(0).cErtek = pt_dic.x("Összes")
        Else
            adat(0).cErtek = Usr_datagridview1.txt_Szures.Text
        End If
        adat(1).cCimke = pt_dic.x("Csak gyorskódos:") 'ÚJ2020-02-20
        adat(1).cErtek = pt_dic.x("Igen") 'ÚJ2020-02-20

        pt_print.Sql2Print("SELECT [Vonalkód],[Megnevezés] FROM pt_v_t_tetel " & cWHERE & " ORDER BY [Megnevezés]",
                           "VONALKÓDOK",
                           adat, , , , {40, 60})

        pt.Dolgozom(Me, False)
    End Sub

    Private Sub cmd_Extra5_Click(sender As System.Object, e As System.EventArgs) Handles cmd_Extra5.Click
        ' The action depends on the button's caption, compared with the translated "IFA" text.
        Select Case cmd_Extra5.Text
            Case pt_dic.x("IFA")
                ' Without a current row of positive id, the button does nothing.
                If Not Usr_datagridview1.GetID("id") > 0 Then Exit Sub
                Dim frm As New frm_x_IFA_BeallitasaTetelre_Adatlap
                frm.Text = cmd_Extra5.Text
                frm.nPt_t_tetel_id = Usr_datagridview1.GetID("id")
                If pt.ShowForm(frm, frm.ToolTip1, Me, sender, , True) = DialogResult.OK Then
                End If
        End Select
    End Sub

    Private Sub cmd_Extra6_Click(sender As System.Object, e As System.EventArgs) Handles cmd_Extra6.Click
        ' The barcode-print menu is shown only for the item view.
        If cSqlTableName = "pt_v_t_tetel" Then pt.GombhozTartozoMenuMegjelenitese(sender, cmnu_VonalkodNyomtatas, True)
    End Sub

End Class
