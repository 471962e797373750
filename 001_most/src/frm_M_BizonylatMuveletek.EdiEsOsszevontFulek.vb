' Handles menu, filter and grid events for the document-operations form, mostly by building SQL
' text and passing it to grid controls or dialogs. Invoice resending builds each document's XML
' through cls_EDI, writes it to a file in TEMP, sends it, and deletes the file only after a
' successful send. The summary-tab loaders and the serial-number search share the form-level WHERE
' fragment cW and the filter controls. FillGrid is the common reload step, and the serial search
' clears lLoaded while it resets filters and restores it before calling FillGrid once.
Option Explicit On

Partial Public Class frm_M_BizonylatMuveletek
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Resends invoice XML through cls_EDI, either for every selected row in a batch or for the one
    ''' current document, after the user confirms.
    ''' </summary>
    Private Sub EDIFeladásIsmétléseTávoliFTPSzervereToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EDIFeladásIsmétléseTávoliFTPSzervereToolStripMenuItem.Click
        ' Only the invoice document type is accepted. Any other type shows a message and returns
        ' before any file or EDI work starts.
        If cmb_BizonylatTipusok.SelectedValue <> pt.Biztip.Szamla Then
            pt_MsgBox.MsgBox("Ez a művelet csak SZÁMLA bizonylatra értelmezhető.", MsgBoxStyle.Information, Text)
            Exit Sub
        End If

        Dim cEDI As New cls_EDI
        Dim nPt_m_bizonylat_fej_id As Integer
        nPt_m_bizonylat_fej_id = Get_pt_m_bizonylat_fej_id()

        ' A non-positive id means there is no usable current document, so the handler returns
        ' without sending anything.
        If nPt_m_bizonylat_fej_id <= 0 Then Exit Sub

        ' The batch branch runs only on the documents tab with more than one selected row. A
        ' single selected row, or any other tab, goes to the single-document branch below.
        If TabControl1.SelectedTab.Name = tp_Bizonylatok.Name And UsrGrd_Bizonylatok.DataGridView1.SelectedRows.Count > 1 Then
            If pt_MsgBox.MsgBox(pt.K(EDIFeladásIsmétléseTávoliFTPSzervereToolStripMenuItem.Text) & vbCrLf & "Kijelölt számlák száma: " & UsrGrd_Bizonylatok.DataGridView1.SelectedRows.Count, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                Dim cFileName As String = ""
                pt.Dolgozom(Me, True)
                frm_Main.ProgressBarStart(UsrGrd_Bizonylatok.DataGridView1.SelectedRows.Count, pt.R(EDIFeladásIsmétléseTávoliFTPSzervereToolStripMenuItem.Text))
                ' Rows are read by selection index. The loop stops at the first failed send, so
                ' later rows are never attempted, but the progress bar and busy state are still
                ' reset after the loop.
                For r As Integer = 0 To UsrGrd_Bizonylatok.DataGridView1.SelectedRows.Count - 1
                    frm_Main.ProgressBarLepj()
                    nPt_m_bizonylat_fej_id = UsrGrd_Bizonylatok.GetIDFromSelectedRows(r, "id")
                    ' The XML file name comes from the document's PDF file name with ".pdf"
                    ' replaced by ".xml", placed in the user's TEMP directory.
                    cFileName = Environ("TEMP") & "\" & Replace(bizonylat_nyomtatas.PdfFileNeve(nPt_m_bizonylat_fej_id), ".pdf", ".xml")

                    Dim cSzamlaXml As String = cEDI.Bizonylat2Xml(nPt_m_bizonylat_fej_id)
                    System.IO.File.WriteAllText(cFileName, cSzamlaXml)
                    ' An empty XML string counts as a failure: AndAlso short-circuits, so
                    ' SzamlaKuldese is not called for it.
                    If cSzamlaXml <> "" AndAlso cEDI.SzamlaKuldese(nPt_m_bizonylat_fej_id, cFileName) Then
                        ' After a successful send the file is deleted after a one-second pause. A
                        ' delete error is swallowed so the batch can move on to the next row.
                        pt.Delay(1000)
                        Try
                            System.IO.File.Delete(cFileName)
                        Catch ex As Exception

                        End Try
                    Else
                        ' On failure the XML file is left in TEMP and its full path is shown, then
                        ' the loop ends.
                        pt_MsgBox.MsgBox("A számla továbbítása EDI rendszer felé nem sikerült. Fájl neve:" & cFileName, MsgBoxStyle.Exclamation, Me.Text)
                        Exit For
                    End If
                Next
                frm_Main.ProgressBarStop()
                pt.Dolgozom(Me, False)
                pt_MsgBox.MsgBox("Kész: " & EDIFeladásIsmétléseTávoliFTPSzervereToolStripMenuItem.Text, MsgBoxStyle.Information, Me.Text)
            End If
        Else
            If pt_MsgBox.MsgBox(pt.K(EDIFeladásIsmétléseTávoliFTPSzervereToolStripMenuItem.Text), MsgBoxStyle.Question Or MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                pt.Dolgozom(Me, True)
                ' A leftover file with the same name is removed first. If that removal fails, the
                ' busy state is reset and nothing is sent.
                Dim cFileName As String = Environ("TEMP") & "\" & Replace(bizonylat_nyomtatas.PdfFileNeve(Get_pt_m_bizonylat_fej_id()), ".pdf", ".xml")
                If System.IO.File.Exists(cFileName) Then
                    Try
                        System.IO.File.Delete(cFileName)
                    Catch ex As Exception
                        pt.HibaUz("Fájl törlése nem sikerült: " & cFileName, Err.GetException)
                        pt.Dolgozom(Me, False)
                        Exit Sub
                    End Try
                End If
                ' The XML for the current document is rebuilt and overwrites the file, even when
                ' it is empty.
                Dim cSzamlaXml As String = cEDI.Bizonylat2Xml(nPt_m_bizonylat_fej_id)
                System.IO.File.WriteAllText(cFileName, cSzamlaXml)
                If cSzamlaXml <> "" AndAlso cEDI.SzamlaKuldese(nPt_m_bizonylat_fej_id, cFileName) Then
                    ' The success message is shown before the pause and the deletion below.
                    pt_MsgBox.MsgBox(pt_dic.x("Kész") & ": " & EDIFeladásIsmétléseTávoliFTPSzervereToolStripMenuItem.Text & ".", MsgBoxStyle.Information, Me.Text)
                Else
                    pt.Dolgozom(Me, False)
                    pt_MsgBox.MsgBox("A számla továbbítása EDI rendszer felé nem sikerült. Fájl neve:" & cFileName, MsgBoxStyle.Exclamation, Me.Text)
                    Exit Sub
                End If
                ' This runs only after a successful send. The XML of a failed send stays in TEMP.
                pt.Delay(1000)
                System.IO.File.Delete(cFileName)
                pt.Dolgozom(Me, False)
            End If
        End If
    End Sub


    ''' <summary>
    ''' Shows the EDI log for the selected document. An id of 0 from the grid is treated as no
    ''' selection.
    ''' </summary>
    Private Sub EDIÜzenetnaplóMegtekintéseToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles EDIÜzenetnaplóMegtekintéseToolStripMenuItem1.Click
        If UsrGrd_Bizonylatok.GetID("Bizonylat ID") = 0 Then
            pt_MsgBox.MsgBox("Nincs kijelölve bizonylat EDI naplózott fájl megtekintéséhez.", MsgBoxStyle.Exclamation, EDIÜzenetnaplóMegtekintéseToolStripMenuItem1.Text)
            Exit Sub
        End If
        pt.SqlMutat(
            "SELECT [Kelt],[Bizonylat sorszám],[Ügyfél neve],[Sikeres],[Dokumentum],[Fájl tartalma] FROM pt_v_edi_naplo " &
            "WHERE [pt_m_bizonylat_fej_id]=" & UsrGrd_Bizonylatok.GetID("Bizonylat ID"), EDIÜzenetnaplóMegtekintéseToolStripMenuItem1.Text,
            False, True, "pt_edi_naplo")
    End Sub

    ''' <summary>
    ''' Opens the DESADV packing-parameter dialog. It only does so for a delivery note whose items
    ''' were created from an incoming order that carries the customer's own order number.
    ''' </summary>
    Private Sub DESADVCsomagolásiParaméterekMegadásaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DESADVCsomagolásiParaméterekMegadásaToolStripMenuItem.Click
        If cmb_BizonylatTipusok.SelectedValue <> pt.Biztip.Szallito Then
            pt_MsgBox.MsgBox("Ez a művelet csak SZÁLLÍTÓLEVÉL bizonylatra értelmezhető.", MsgBoxStyle.Information, Text)
            Exit Sub
        End If

        Dim nPt_m_bizonylat_fej_id As Integer
        nPt_m_bizonylat_fej_id = UsrGrd_Bizonylatok.GetID("pt_m_bizonylat_fej_id")
        If nPt_m_bizonylat_fej_id <= 0 Then Exit Sub

        Dim dt As DataTable
        ' Only the largest source item id among the note's items is taken. As a result, only that
        ' one source order line's customer order number is checked below.
        dt = pt.SQL.Sql2DataTable("SELECT MAX([Forrás pt_m_bizonylat_tetel_id]) AS [Forrás pt_m_bizonylat_tetel_id] FROM pt_m_bizonylat_tetel WHERE [pt_m_bizonylat_fej_id]=" & nPt_m_bizonylat_fej_id & " LIMIT 1")

        ' A zero result from pt.Sval means no item links back to a source item, so the note was
        ' not made from an incoming order.
        If pt.Sval(dt.Rows(0).Item("Forrás pt_m_bizonylat_tetel_id")) <> 0 Then
            dt = pt.SQL.Sql2DataTable("SELECT [Vevői rendelés sorszáma] FROM pt_v_m_bizonylat_tetel WHERE [id]=" & dt.Rows(0).Item("Forrás pt_m_bizonylat_tetel_id") & " " & "LIMIT 1")
            ' If the customer-side order number is blank on the source order line, the dialog is
            ' not opened.
            If pt.Strim(dt.Rows(0).Item("Vevői rendelés sorszáma")) = "" Then
                pt_MsgBox.MsgBox("A bejövő megrendelésen amiből ez a szállítólevél készült nem tartalmazza a vevő rendelés vevő oldali sorszámát.", MsgBoxStyle.Exclamation, Text)
                Exit Sub
            End If
        Else
            pt_MsgBox.MsgBox("Ez a szállítólevél nem bejövő rendelés alapján létt létrehozva, DESADV funkció nem használható.", MsgBoxStyle.Exclamation, Text)
            Exit Sub
        End If

        Dim frm As New frm_M_BizonylatMuveletek_DesadvCsomagolasiParameterek
        ' The dialog receives the document id before it is shown.
        frm.nPt_m_bizonylat_fej_id = nPt_m_bizonylat_fej_id
        pt.ShowForm(frm, ToolTip1, Me, sender, True)

    End Sub


    Private Sub Button1_Click_3(sender As Object, e As EventArgs)
        Dim nPt_m_bizonylat_fej_id = UsrGrd_Bizonylatok.GetID("id")
        Dim DeviÁr As Double = 0
        Dim DeviÁrNetto As Double = 0
        Dim DeviÁrÁfa As Double = 0
        pt.BizonylatNettoAfaBruttoErteke(nPt_m_bizonylat_fej_id, DeviÁr, DeviÁrNetto, DeviÁrÁfa, True)
    End Sub

    ''' <summary>
    ''' Fills the built-in component summary tab. When the bill-of-materials table has no rows at
    ''' all, the grid is hidden and an explanatory label fills the tab instead.
    ''' </summary>
    Private Sub BepuloTetelSzolgaltatasFeltoltes()
        If pt.SQL.Sql2DataTable("SELECT COUNT(*) FROM pt_t_tetel_darabjegyzek").Rows(0).Item(0) = 0 Then
            UsrGrd_BepuloTetelSzolgaltatas.Visible = False
            lbl_BeepulokrenemFuttathato.Visible = True
            lbl_BeepulokrenemFuttathato.Dock = DockStyle.Fill
        Else
            lbl_BeepulokrenemFuttathato.Visible = False
            UsrGrd_BepuloTetelSzolgaltatas.Visible = True
            UsrGrd_BepuloTetelSzolgaltatas.Dock = DockStyle.Fill

            pt.Dolgozom(Me, True)
            ' The same field list is used in both SELECT and GROUP BY, which keeps the two clauses
            ' identical. The optional barcode and article-number columns are appended to it, and
            ' so to both clauses.
            Dim cGyermekekCsoportositottMezoNeveStr As String = "[Gyermek tétel csoport],[Gyermek megnevezés],[Gyermek tétel megjegyzés],[Gyermek tétel ID],[Gyermek mértékegység] "
            If pt.Vonalkodhasznalata() Then
                cGyermekekCsoportositottMezoNeveStr = cGyermekekCsoportositottMezoNeveStr & ",[Gyermek vonalkód] "
            End If
            If pt.Cikkszamhasznalata() Then
                cGyermekekCsoportositottMezoNeveStr = cGyermekekCsoportositottMezoNeveStr & ",[Gyermek cikkszám] "
            End If
            Dim [cStr] As String = ""
            ' The child total is the per-parent component quantity times the document line
            ' quantity. For example, 2 components per parent on a line of 3 parents gives 6.
            [cStr] = [cStr] & "SELECT " & cGyermekekCsoportositottMezoNeveStr & ",SUM([Beépülő mennyiség]*[Mennyiség]) AS [Összesen mennyiség] "
            ' Foreign-currency sums are added only when an entry other than the first is selected
            ' and its text is not HUF. The column aliases carry the currency text, such as "Tétel
            ' nettó érték EUR".
            If cmb_Penznem.SelectedIndex > 0 And cmb_Penznem.Text <> "HUF" Then
                [cStr] = [cStr] & ","
                [cStr] = [cStr] & "SUM([Tétel nettó érték]) AS [Tétel nettó érték " & cmb_Penznem.Text & "],"
                [cStr] = [cStr] & "SUM([Tétel bruttó érték]) AS [Tétel bruttó érték " & cmb_Penznem.Text & "] "
            End If
            [cStr] = [cStr] & "FROM pt_v_m_bizonylat_tetel "
            ' The LEFT JOIN keeps document lines that have no components. Those lines have no
            ' child name, and the HAVING clause below removes their groups.
            [cStr] = [cStr] & "LEFT JOIN pt_v_t_tetel_darabjegyzek ON pt_v_t_tetel_darabjegyzek.[Szülő pt_t_tetel_id]=pt_v_m_bizonylat_tetel.[pt_t_tetel_id] "
            ' cW is inserted verbatim between the join and GROUP BY, so it must carry its own
            ' keyword and spacing.
            [cStr] = [cStr] & cW
            [cStr] = [cStr] & "GROUP BY " & cGyermekekCsoportositottMezoNeveStr
            [cStr] = [cStr] & "HAVING [Gyermek megnevezés]<>'' "
            UsrGrd_BepuloTetelSzolgaltatas.Adatfeltoltes([cStr])
            pt.Dolgozom(Me, False)
        End If
    End Sub

    ''' <summary>
    ''' Fills the payment-method summary: row count and net and gross sums per payment method, with
    ''' foreign-currency sums under the same rule as the component summary.
    ''' </summary>
    Private Sub FizetesiModraOsszevontFeltoltese()
        ' The static variable holds the complete SQL text of the last load, not a hash. It keeps
        ' its value across calls for the life of the form class.
        Static cActHash As String = ""

        Dim [cStr] As String
        Dim cGyermekekCsoportositottMezoNeveStr As String
        [cStr] = ""

        cGyermekekCsoportositottMezoNeveStr = "[Fizetési mód]"
        [cStr] = ""
        [cStr] = [cStr] & "SELECT " & cGyermekekCsoportositottMezoNeveStr & ",COUNT(*) AS [Sor],SUM([Tétel nettó érték KV]) AS [SUM:Tétel nettó érték KV],SUM([Tétel bruttó érték KV]) AS [SUM:Tétel bruttó érték KV] "
        If cmb_Penznem.SelectedIndex > 0 And cmb_Penznem.Text <> "HUF" Then
            [cStr] = [cStr] & ","
            [cStr] = [cStr] & "SUM([Tétel nettó érték]) AS [Tétel nettó érték " & cmb_Penznem.Text & "],"
            [cStr] = [cStr] & "SUM([Tétel bruttó érték]) AS [Tétel bruttó érték " & cmb_Penznem.Text & "] "
        End If
        [cStr] = [cStr] & "FROM pt_v_m_bizonylat_tetel "
        [cStr] = [cStr] & cW
        [cStr] = [cStr] & "GROUP BY " & cGyermekekCsoportositottMezoNeveStr
        ' The grid is reloaded only when the query text changes. For example, returning to the tab
        ' with unchanged filters issues no query, so data changed elsewhere is not shown until a
        ' filter changes.
        If cActHash <> [cStr] Then
            cActHash = [cStr]
            UsrGrd_FizetesiModraOsszevont.Adatfeltoltes([cStr])
        End If
    End Sub

    ''' <summary>
    ''' Any change to this filter reloads the main grid.
    ''' </summary>
    Private Sub cmb_Belfoldi_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_Belfoldi.SelectedIndexChanged
        FillGrid(False)
    End Sub


    ''' <summary>
    ''' Prevents the payment-method summary tab from being shown for delivery notes, because payment
    ''' method has no meaning for that type. Setting e.Cancel stops the tab switch.
    ''' </summary>
    Private Sub TabControl1_Selecting(sender As Object, e As TabControlCancelEventArgs) Handles TabControl1.Selecting
        If TabControl1.SelectedTab Is tp_FizetesiModraOsszevont Then
            If pt.Biztip.Szallito = cmb_BizonylatTipusok.SelectedValue Then
                '{Ennél a bizonylattípusnál a fizetési mód nem értelmezhető.}
                pt_MsgBox.MsgBox("Ennél a bizonylattípusnál a fizetési mód nem értelmezhető.", MsgBoxStyle.Exclamation, Me.Text)
                e.Cancel = True
            End If
        End If
    End Sub


    Private Sub ÁrajánlatÉrvénytelenítésehibásanLettKiállítvaToolStripMenuItem_Click(sender As Object, e As EventArgs)
        ErvenytelenitGombEsetekKezelese()
    End Sub

    Private Sub ÁrajánlatLezárásanemRendeltékMegToolStripMenuItem_Click(sender As Object, e As EventArgs)
    End Sub

    ''' <summary>
    ''' Changing the open/closed filter reloads through FillGrid(True).
    ''' </summary>
    Private Sub cmb_ArajanlatLezartNyitott_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_BizonylatLezartNyitott.SelectedIndexChanged
        FillGrid(True)
    End Sub

    ''' <summary>
    ''' Leaving the custom field search box reloads through FillGrid(False). Pressing Enter reloads
    ''' through FillGrid(True) instead.
    ''' </summary>
    Private Sub txt_EgyediAdatmezoKereses_LostFocus(sender As Object, e As EventArgs) Handles txt_EgyediAdatmezoKereses.LostFocus
        FillGrid(False)

    End Sub

    Private Sub txt_EgyediAdatmezoKereses_KeyDown(sender As Object, e As KeyEventArgs) Handles txt_EgyediAdatmezoKereses.KeyDown
        If e.KeyCode = Keys.Enter Then
            FillGrid(True)
            ' The key press is suppressed, so Enter does not reach the text box.
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub KeskenyNyomtatásSablonokToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KeskenyNyomtatásSablonokToolStripMenuItem.Click
        Dim frm As New frm_m_BizonylatMuveletek_KeskenyNyomtatasSablonok
        pt.ShowForm(frm, ToolTip1, Me, sender, , True)
    End Sub

    Private Sub KeskenyBizonylatSablonNyomtatásToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KeskenyBizonylatSablonNyomtatásToolStripMenuItem.Click
        ' Narrow template printing is allowed only on the documents tab or the itemized tab. Any
        ' other tab returns here.
        If Not pt.FunkcioEzekenFulekenHasznalhato(TabControl1.SelectedTab, tp_Bizonylatok, tp_TetelesMegjelenites) Then Exit Sub

        ' The array starts with one slot. The documents tab resizes it to the selection count,
        ' while the itemized tab fills only slot 0 with the current row's document id.
        Dim nOsszesKijeloltBizonylatId(0) As Integer
        Select Case TabControl1.SelectedTab.Name
            Case tp_Bizonylatok.Name

                ' This runs before the selection is counted, so the count reflects whatever
                ' selection it makes. With zero selected rows, the ReDim produces an empty array.
                Call UsrGrd_Bizonylatok.HaNincsKijelolveSorDeVanEgySoraAkkorJeloljeKiAzAktualist()
                ReDim nOsszesKijeloltBizonylatId(UsrGrd_Bizonylatok.DataGridView1.SelectedRows.Count - 1)
                For r As Integer = 0 To UsrGrd_Bizonylatok.DataGridView1.SelectedRows.Count - 1
                    nOsszesKijeloltBizonylatId(r) = UsrGrd_Bizonylatok.GetIDFromSelectedRows(r, "Bizonylat ID")
                Next
            Case tp_TetelesMegjelenites.Name
                nOsszesKijeloltBizonylatId(0) = UsrGrd_TetelesMegjelenites.GetID("Bizonylat ID")
        End Select
        bizonylat_nyomtatas_pos_esc_202407.SablonValasztasEsKeskenyBizonylatSablonNyomtatasa(nOsszesKijeloltBizonylatId)
    End Sub


    Private Sub ElektronikusSzámlaLetöltésiLinkekToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ElektronikusSzámlaLetöltésiLinkekToolStripMenuItem.Click
        ' The links form needs a positive id from either of the two permitted tabs.
        If Not pt.FunkcioEzekenFulekenHasznalhato(TabControl1.SelectedTab, tp_Bizonylatok, tp_TetelesMegjelenites) Then Exit Sub
        If Get_pt_m_bizonylat_fej_id() <= 0 Then Exit Sub

        Dim frm As New frm_x_ElektronikusSzamlaLetoltesiLinkek
        frm.nPt_m_bizonylat_fej_id = Get_pt_m_bizonylat_fej_id()
        pt.ShowForm(frm, ToolTip1, Me, sender, True)

    End Sub


    Private Sub txt_BizonylatSorszam_TextChanged(sender As Object, e As EventArgs) Handles txt_BizonylatSorszam.TextChanged

    End Sub

    ''' <summary>
    ''' Prompts for a complete serial number or its ending and searches documents of the current
    ''' type. The ILIKE pattern '%' plus the input matches any serial ending with the input,
    ''' ignoring case.
    ''' </summary>
    Private Sub txt_BizonylatSorszam_Click(sender As Object, e As EventArgs) Handles txt_BizonylatSorszam.Click
        Dim cSorszam As String
        cSorszam = InputBox("Írja be a keresett bizonylat teljes sorszámát vagy annak végződését, illetve használhat vonalkódolvasót is a beolvasáshoz.", pt.R(lbl_BizonylatSorszam.Text), txt_BizonylatSorszam.Text)
        If cSorszam <> "" Then
            pt.Dolgozom(Me, True)
            txt_BizonylatSorszam.Text = cSorszam
            ' LIMIT 2 is enough to tell a unique match from an ambiguous one. The input is passed
            ' through pt.SqlT before being placed in the pattern.
            Dim dt As DataTable = pt.SQL.Sql2DataTable("SELECT * FROM pt_m_bizonylat_fej WHERE [Bizonylat sorszám] ILIKE '%" & pt.SqlT(cSorszam) & "' AND [pt_x_bizonylattipus_id]=" & pt.Sval(cmb_BizonylatTipusok.SelectedValue) & " LIMIT 2")
            ' For exactly one match, every listed filter is reset to its first entry. The date
            ' range is then narrowed to that document's date, taken from the column named by
            ' cmb_DatumMezoAlapjan_HUN.Text, so the reloaded grid shows the match.
            If dt.Rows.Count = 1 Then
                txt_BizonylatSorszam.BackColor = Color.LightGreen
                ' lLoaded stays False while the filter controls are reset and is set back to True
                ' before the single FillGrid call.
                lLoaded = False
                cmb_Tomb.SelectedIndex = 0
                Usr_DatumTolIg1.dtp_UsrTol.Value = dt.Rows(0).Item(cmb_DatumMezoAlapjan_HUN.Text)
                Usr_DatumTolIg1.dtp_UsrIg.Value = dt.Rows(0).Item(cmb_DatumMezoAlapjan_HUN.Text)
                cmb_Penznem.SelectedIndex = 0
                cmb_KifizetesAllapota.SelectedIndex = 0
                cmb_FizetesiMod.SelectedIndex = 0
                CsakANemDONESzámlákatMutassaToolStripMenuItem.CheckState = CheckState.Unchecked
                lLoaded = True

                FillGrid(False)
            Else
                txt_BizonylatSorszam.BackColor = SystemColors.Control
                ' Two rows mean the ending is ambiguous. For example, input "123" matches both
                ' "A/000123" and "B/000123".
                If dt.Rows.Count > 1 Then
                    pt_MsgBox.MsgBox("Több bizonylat is végződik a megadott '" & cSorszam & "' sorszámmal. A kereséshez több karakter megadása szükséges.", MsgBoxStyle.Exclamation, Text)
                Else
                    pt_MsgBox.MsgBox("Nem található bizonylat a megadott '" & cSorszam & "'  sorszámmal.", MsgBoxStyle.Exclamation, Text)
                End If
                ' On no match or an ambiguous match the box is cleared, but the grid is not
                ' reloaded.
                txt_BizonylatSorszam.Text = ""
            End If
            pt.Dolgozom(Me, False)

        Else
            ' An empty input clears the search and reloads the grid. InputBox also returns an
            ' empty string on cancel.
            txt_BizonylatSorszam.BackColor = SystemColors.Control
            txt_BizonylatSorszam.Text = ""
            FillGrid(False)
        End If
    End Sub

    Private Sub pct_BizonylatSorszam_Click(sender As Object, e As EventArgs) Handles pct_BizonylatSorszam.Click
        ' Clicking the picture runs the same prompt and search as clicking the box.
        txt_BizonylatSorszam_Click(txt_BizonylatSorszam, EventArgs.Empty)
    End Sub

    Private Sub txt_BizonylatSorszam_KeyDown(sender As Object, e As KeyEventArgs) Handles txt_BizonylatSorszam.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter in the box also starts the prompt, and the key itself is suppressed.
            txt_BizonylatSorszam_Click(txt_BizonylatSorszam, EventArgs.Empty)
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub chk_Eszamla_CheckStateChanged(sender As Object, e As EventArgs) Handles chk_Eszamla.CheckStateChanged
        FillGrid(True)
    End Sub

    ''' <summary>
    ''' Shows EDI log rows within the selected date range. For incoming orders, invoices and
    ''' delivery notes, the rows are narrowed to the ORDERS, INVOIC or DESADV message type
    ''' respectively; other document types get no type filter.
    ''' </summary>
    Private Sub EDIÜzenetnaplóMegtekintéseÖsszesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EDIÜzenetnaplóMegtekintéseÖsszesToolStripMenuItem.Click

        Dim cWhere As String = ""
        Select Case cmb_BizonylatTipusok.SelectedValue
            Case pt.Biztip.BejovoRendeles
                ' Each fragment starts with AND because it is appended directly after the date
                ' BETWEEN condition.
                cWhere = cWhere & "AND [Dokumentum]='ORDERS' "
            Case pt.Biztip.Szamla
                cWhere = cWhere & "AND [Dokumentum]='INVOIC' "
            Case pt.Biztip.Szallito
                cWhere = cWhere & "AND [Dokumentum]='DESADV' "
        End Select
        pt.SqlMutat(
           "SELECT [Kelt],[Bizonylat sorszám],[Ügyfél neve],[Sikeres],[Dokumentum],[Fájl tartalma] FROM pt_v_edi_naplo " &
           "WHERE " & Usr_DatumTolIg1.SqlBetween("Kelt") & cWhere, EDIÜzenetnaplóMegtekintéseÖsszesToolStripMenuItem.Text,
           False, True, "pt_edi_naplo")
    End Sub

    ''' <summary>
    ''' The open/closed dialog is created before the id check. Both grids are refreshed unless the
    ''' dialog returns DialogResult.None.
    ''' </summary>
    Private Sub BizonylatNyitottVagyZártToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BizonylatNyitottVagyZártToolStripMenuItem.Click
        Dim frm As New frm_M_BizonylatMuveletek_ArajanlatLezarasAdatlap
        If Get_pt_m_bizonylat_fej_id() <= 0 Then Exit Sub
        frm.nPt_m_mizonylat_fej_id = Get_pt_m_bizonylat_fej_id()

        Dim FormValasz = pt.ShowForm(frm, ToolTip1, Me, sender, True)

        If FormValasz <> DialogResult.None Then
            UsrGrd_Bizonylatok.AdatFrissites()
            UsrGrd_TetelesMegjelenites.AdatFrissites()
        End If
    End Sub

    ''' <summary>
    ''' Fulfils a single document. Multiple selection is refused, and the id goes into slot 0 of the
    ''' dialog's array.
    ''' </summary>
    Private Sub BizonylatTeljesítéseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BizonylatTeljesítéseToolStripMenuItem.Click
        Dim frm As New frm_M_BizonylatMuveletek_ArajanlatTeljesites
        If GetOsszesKijelolt_pt_m_bizonylat_fej_id.Length > 1 Then
            '{"Csak egy bizonylat teljesíthető, több van kijelölve."}
            pt_MsgBox.MsgBox("Csak egy bizonylat teljesíthető, több van kijelölve.", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If

        Dim nPt_m_bizonylat_fej_id = Get_pt_m_bizonylat_fej_id()
        If nPt_m_bizonylat_fej_id <= 0 Then Exit Sub

        frm.aPt_m_bizonylat_fej_id(0) = nPt_m_bizonylat_fej_id
        frm.lOsszekapcsolva = True
        frm.Text = cmd_Teljesites.Text

        Dim FormValasz = pt.ShowForm(frm, frm.ToolTip1, Me, sender, True)

        If FormValasz = DialogResult.OK Then

            ' An OK result with the checkbox in the indeterminate state opens the new-document
            ' form. That form receives the source id, the new document id produced by the
            ' fulfilment dialog, and the chosen target block.
            If frm.chk_Teljesitheto.CheckState = CheckState.Indeterminate Then
                Dim frm2 As New frm_M_UjBizonylatRogzitese
                frm2.nForras_pt_m_bizonylat_fej_id = nPt_m_bizonylat_fej_id
                frm2.nPt_m_bizonylat_fej_id = frm.nPt_m_bizonylat_fej_id_uj
                frm2.nPt_t_bizonylat_tombok_id = frm.cmb_CelTomb.SelectedValue
                pt.ShowForm(frm2, frm2.ToolTip1, frm_Main, Nothing)
            End If

        End If

        ' The documents grid is refreshed whatever the dialog returned.
        UsrGrd_Bizonylatok.AdatFrissites()


    End Sub

    Private Sub KövetkezőBizonylatraNemKellÁtadniToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles KövetkezőBizonylatraNemKellÁtadniToolStripMenuItem1.Click
        KövetkezőBizonylatraNemKellÁtadniraJelölés()
    End Sub

    ''' <summary>
    ''' Colours rows in both document grids, and the first rule that matches wins. A fulfillable row
    ''' gets the checkbox's background colour. When invalidated documents are shown, a row flagged
    ''' invalid gets red text. For invoices and delivery notes, a row with a non-empty invalidated
    ''' serial also gets red text.
    ''' </summary>
    Private Sub UsrGrd_Bizonylatok_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles UsrGrd_Bizonylatok.CellFormatting, UsrGrd_TetelesMegjelenites.CellFormatting
        ' Any runtime error, such as a missing column or a Value of Nothing, jumps to L0. There
        ' the error is cleared and the row keeps its current style.
        On Error GoTo L0
        Dim DGV = TryCast(sender, DataGridView)
        Dim row = DGV.Rows(e.RowIndex)
        If CBool(row.Cells("Teljesíthető").Value) Then
            row.DefaultCellStyle.BackColor = chk_Teljesitheto.BackColor
            Exit Sub
        End If
        If chk_ErvenytelenitetteketIsMutassa.CheckState = CheckState.Checked _
           AndAlso pt.BVal(row.Cells("Érvénytelen").Value) Then
            row.DefaultCellStyle.ForeColor = Color.Red
            Exit Sub
        End If
        If chk_ErvenytelenitetteketIsMutassa.CheckState = CheckState.Checked _
           AndAlso (cmb_BizonylatTipusok.SelectedValue = pt.Biztip.Szamla OrElse cmb_BizonylatTipusok.SelectedValue = pt.Biztip.Szallito) Then
            If row.Cells("Érvénytelenített bizonylat sorszám").Value.ToString <> "" Then
                row.DefaultCellStyle.ForeColor = Color.Red
                Exit Sub
            End If
        End If
        Exit Sub

L0:
        '// telepítés utáni felülre repülős bejövő rendelésnél hibát ad
        Err.Clear()
    End Sub

End Class
