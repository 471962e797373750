' Adds document actions to the form: exporting the selected invoice as a laboratory billing XML
' file, setting a per-item flag that decides whether items carry over to the next document,
' summing item values grouped by a chosen custom field, and saving XML and EDIFACT exports of
' invoices. Each action starts from the selection in one of the form's grids, reads or updates
' data through pt.SQL, and reports back through pt_MsgBox. Longer actions bracket their work with
' pt.Dolgozom(Me, True) and pt.Dolgozom(Me, False), and some also drive the main form's progress
' bar. The lab XML is built as plain text, so its quoting and character substitution are done by
' string replacement at the end.
Partial Public Class frm_M_BizonylatMuveletek
    Inherits System.Windows.Forms.Form

    Private Sub egyedi_FogásazatiSzámlaXMLMentéseHelyiFájlbaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles egyedi_FogásazatiSzámlaXMLMentéseHelyiFájlbaToolStripMenuItem.Click

        ' An id of zero or less means no invoice row is selected. The header query and the Rows(0)
        ' reads below depend on this check having found a real id.
        If UsrGrd_Bizonylatok.GetID("Bizonylat ID") <= 0 Then
            pt_MsgBox.MsgBox("Nincs kiválasztva egy számla a táblázatban ezért az XML export nem lehetséges!", MsgBoxStyle.Exclamation, Me.egyedi_FogásazatiSzámlaXMLMentéseHelyiFájlbaToolStripMenuItem.Text)
            Exit Sub
        End If

        Dim fd As SaveFileDialog = New SaveFileDialog
        fd.Filter = "*.xml|*.xml"
        fd.DefaultExt = "xml"
        fd.Title = Me.egyedi_FogásazatiSzámlaXMLMentéseHelyiFájlbaToolStripMenuItem.Text
        fd.FilterIndex = 0
        fd.InitialDirectory = pt.RegRead("Fogászati XMLDIR", "")

        Dim pt_m_bizonylat_fej_bizonylatszám As String = pt.Strim(UsrGrd_Bizonylatok.GetCellaSzoveg("Bizonylat sorszám", False))
        Dim pt_m_bizonylat_fej_id As Integer = UsrGrd_Bizonylatok.GetID("Bizonylat ID")


        ' Proposes a file name built from the invoice number after pt.ErvenyesFileNevben processes
        ' it. For example, invoice number "A-17" gives a proposal such as "invoice_A-17.xml".
        fd.FileName = "invoice_" & pt.ErvenyesFileNevben(pt_m_bizonylat_fej_bizonylatszám) & ".xml"
        If fd.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
        ' The folder is only remembered after the user confirms the dialog. Cancelling leaves the
        ' stored folder unchanged.
        pt.RegWrite("Fogászati XMLDIR", System.IO.Path.GetDirectoryName(fd.FileName))


        Dim pt_m_bizonylat_tetel_table As DataTable
        Dim tetel_megnevezés As String


        Dim pt_m_bizonylat_fej_table As DataTable = pt.SQL.Sql2DataTable("SELECT pt_v_m_bizonylat_fej.*, " &
                                                                       "pt_m_bizonylat_fej_egyedimezo.* " &
                                                                       "FROM pt_v_m_bizonylat_fej " &
                                                                       "LEFT JOIN pt_m_bizonylat_fej_egyedimezo ON pt_v_m_bizonylat_fej.[id]=pt_m_bizonylat_fej_egyedimezo.[egyedimezo_pt_m_bizonylat_fej_id] " &
                                                                       "WHERE [id]=" & UsrGrd_Bizonylatok.GetID("Bizonylat ID") & " LIMIT 1")

        ' The document's closing text is searched further down for the order number.
        Dim fejlec_penzugykocsi_hozzaszum As String = pt_m_bizonylat_fej_table.Rows(0).Item("Bizonylatzáró szöveg szöveg")

        ' Stops the export with an error when the joined table has no "Fogászati régiókód" column,
        ' because the Abrechnungsbereich attribute is filled from it.
        If Not pt.SQL.VanIlyenMezo(pt_m_bizonylat_fej_table, "Fogászati régiókód") Then Err.Raise(1, , "Nincs létrehozva 'Fogászati régiókód' elnevezésű egyedi mező létrehozása a bizonylatokhoz.")
        Dim pt_m_bizonylat_fej_fogeszati_regio_kod As String = pt.Strim(pt_m_bizonylat_fej_table.Rows(0).Item("Fogászati régiókód"))

        ' Both strings pass through the same pt.UA call before InStr compares them. InStr returns
        ' a 1-based position, or 0 when the keyword is absent.
        Dim pos As Integer = InStr(pt.UA(fejlec_penzugykocsi_hozzaszum), pt.UA("Auftragsnummer"))
        Dim Laborrechnungsnummer As String = ""
        If pos > 0 Then
            ' Moves pos past the keyword, so copying starts at the first character after it.
            pos += Len("Auftragsnummer")
            For i As Integer = pos To Len(fejlec_penzugykocsi_hozzaszum)
                ' Copies characters up to the first CR+LF pair, or to the end of the text. For
                ' example, "Auftragsnummer: A-17" followed by CR+LF and more lines yields ": A-17"
                ' here, and then "A-17" after the cleanup below.
                If Mid(fejlec_penzugykocsi_hozzaszum, i, 2) = vbCrLf Then Exit For
                Laborrechnungsnummer &= Mid(fejlec_penzugykocsi_hozzaszum, i, 1)
            Next
        End If
        Laborrechnungsnummer = Replace(Laborrechnungsnummer, ":", "")
        ' A lone LF is not caught by the CR+LF stop above, so any LF that was copied is removed
        ' here.
        Laborrechnungsnummer = Replace(Laborrechnungsnummer, vbLf, "")
        Laborrechnungsnummer = Trim(Laborrechnungsnummer)

        Dim text As String = ""

        text &= "<?xml version='1.0' encoding='UTF-8'?>" & vbCrLf
        text &= "<Laborabrechnung xmlns:xsi='http://www.w3.org/2001/XMLSchema-instance' xsi:noNamespaceSchemaLocation='Laborabrechnungsdaten_(KZBV-VDZI-VDDS).xsd'>" & vbCrLf

        text &= "<Rechnung " &
"Laborname='" & pt.XmlStr(pt.drPt_t_cegadatok("Név")) & "' " &
"Labor-ID='' " &
"Herstellungsort='" & pt.XmlStr(pt.drPt_t_cegadatok("Székhely helység")) & "' " &
"Abrechnungsbereich='" & pt.SqlT(pt_m_bizonylat_fej_fogeszati_regio_kod) & "' " &
"NEM_Einzelpreis='0' " &
"NEM_Abrechnungseinheiten='0' " &
"Laborlieferdatum='" & Format(pt_m_bizonylat_fej_table.Rows(0).Item("Kelt"), "yyyy-MM-dd") & "' " &
"Laborrechnungsnummer='" & pt.SqlT(pt_m_bizonylat_fej_bizonylatszám) & "' " &
"Auftragsnummer='" & Laborrechnungsnummer & "' " &
"Gesamtbetrag_netto='" & NemetSzam(pt_m_bizonylat_fej_table.Rows(0).Item("Bizonylat nettó érték")) & "' " &
"Mehrwertsteuer_gesamt='" & 0 & "' " &
"Gesamtbetrag_brutto='" & NemetSzam(pt_m_bizonylat_fej_table.Rows(0).Item("Bizonylat bruttó érték")) & "' " &
">" & vbCrLf


        'Áfa kulcsok listája
        Dim pt_m_bizonylat_tetel_afakulcslista_table As DataTable = pt.SQL.Sql2DataTable("SELECT SUM([Tétel nettó érték]) AS [SUMEgységár],[ÁFA kulcs] FROM pt_v_m_bizonylat_tetel WHERE [Bizonylat ID]='" & pt_m_bizonylat_fej_id & "' GROUP BY [ÁFA kulcs] ORDER BY [ÁFA kulcs]")


        ' Writes one MWST-Gruppe per distinct VAT rate, in ascending rate order. Its
        ' Zwischensumme_netto is the sum of the net item values at that rate, passed through
        ' NemetSzam.
        For i As Integer = 0 To pt_m_bizonylat_tetel_afakulcslista_table.Rows.Count - 1

            text &= "<MWST-Gruppe " &
    "Zwischensumme_netto='" & NemetSzam(pt_m_bizonylat_tetel_afakulcslista_table.Rows(i).Item("SUMEgységár")) & "' " &
    "Mehrwertsteuersatz='" & pt_m_bizonylat_tetel_afakulcslista_table.Rows(i).Item("ÁFA kulcs") & "' " &
    "Mehrwertsteuerbetrag='" & 0 & "' " &
    ">" & vbCrLf


            ' Reloads the items of the current rate in their Sorrend order, so each Position lands
            ' inside the group of its own rate.
            pt_m_bizonylat_tetel_table = pt.SQL.Sql2DataTable("SELECT * FROM pt_v_m_bizonylat_tetel WHERE [Bizonylat ID]=" & pt_m_bizonylat_fej_id & " AND [ÁFA kulcs]=" & pt_m_bizonylat_tetel_afakulcslista_table.Rows(i).Item("ÁFA kulcs") & " " &
                                                          "ORDER BY [Sorrend]")

            For j As Integer = 0 To pt_m_bizonylat_tetel_table.Rows.Count - 1

                ' An item name of "." counts as empty. The note is then appended, and the result
                ' is cut to its first 50 characters. For example, "." with the note "left crown"
                ' gives "left crown".
                tetel_megnevezés = IIf(pt.Strim(pt_m_bizonylat_tetel_table.Rows(j).Item("Tétel megnevezés")) = ".", "", pt.Strim(pt_m_bizonylat_tetel_table.Rows(j).Item("Tétel megnevezés")))
                tetel_megnevezés = Trim(tetel_megnevezés & " " & pt.Strim(pt_m_bizonylat_tetel_table.Rows(j).Item("Megjegyzés")))
                tetel_megnevezés = Mid(tetel_megnevezés, 1, 50)
                text &= "<Position " &
                    "Art='NBL' " &
                    "Beschreibung='" & pt.XmlStr(tetel_megnevezés) & "' " &
                    "Nummer='" & pt.XmlStr(pt_m_bizonylat_tetel_table.Rows(j).Item("Cikkszám")) & "' " &
                    "Einzelpreis='" & NemetSzam(pt_m_bizonylat_tetel_table.Rows(j).Item("Tétel nettó egységár")) & "' " &
                    "Menge='" & pt.Strim(Math.Round(pt_m_bizonylat_tetel_table.Rows(j).Item("Mennyiség") * 1000, 0)) & "' " &
                    "></Position>" & vbCrLf
            Next

            text &= "</MWST-Gruppe>" & vbCrLf

        Next

        text &= "</Rechnung>" & vbCrLf
        text &= "</Laborabrechnung>"


        ' Attributes are built with single quotes and switched to double quotes only here. An
        ' apostrophe inside a name, description or note is already written as an entity.
        text = Replace(text, "'", """")
        ' Replaces only the lower-case umlauts ä, ö and ü across the whole text, headers included.
        ' Upper-case umlauts are left as they are.
        text = Replace(text, ChrW(228), "ae")
        text = Replace(text, ChrW(246), "oe")
        text = Replace(text, ChrW(252), "ue")


        ' With Encoding.UTF8, WriteAllText writes a byte order mark before the text. The XML
        ' declaration at the top also names UTF-8.
        System.IO.File.WriteAllText(fd.FileName, text, System.Text.Encoding.UTF8)

        If pt_MsgBox.MsgBox("A számla XML exportálása kész, fájl neve:" & vbCrLf & fd.FileName & vbCrLf & vbCrLf & "Fájlt tartalmazó mappa nyiítása?", vbInformation + vbYesNo, Me.egyedi_FogásazatiSzámlaXMLMentéseHelyiFájlbaToolStripMenuItem.Text) = vbYes Then pt.FajltTartalmazoMappaNyitasa(fd.FileName)

        Exit Sub

    End Sub

    ''' <summary>
    ''' Rounds to a whole number and appends "00". Math.Round rounds halves to even, so 12.6 gives
    ''' "1300" and 12.5 gives "1200".
    ''' </summary>
    Private Function NemetSzam(n As Double) As String
        NemetSzam = Math.Round(n, 0)
        NemetSzam = Trim(NemetSzam)
        NemetSzam &= "00"
    End Function

    Private Sub egyedi_FogásazatiSzámlaXMLMentéseHelyiFájlbaToolStripMenuItem_VisibleChanged(sender As Object, e As EventArgs) Handles egyedi_FogásazatiSzámlaXMLMentéseHelyiFájlbaToolStripMenuItem.VisibleChanged
        ' This handler only ever turns the separator on. Hiding the menu item does not hide the
        ' separator here.
        If Me.egyedi_FogásazatiSzámlaXMLMentéseHelyiFájlbaToolStripMenuItem.Visible = True Then Me.egyedi_MenuElvalasztoVonal.Visible = True
    End Sub

    ''' <summary>
    ''' Asks for one choice, Yes, No or Cancel, and applies it to the items of the current
    ''' selection. Yes stores False in "Következő bizonylatra nem kell átadni" and No stores True.
    ''' On the documents tab, all items of the selected documents are affected; on the item tab,
    ''' only the selected item rows are.
    ''' </summary>
    Private Sub KövetkezőBizonylatraNemKellÁtadniraJelölés()

        ' Does nothing unless one of the two grid tabs is active, so the Select Case blocks below
        ' always match one of their cases.
        If Not pt.FunkcioEzekenFulekenHasznalhato(Me.TabControl1.SelectedTab, {tp_TetelesMegjelenites, tp_Bizonylatok}) Then Exit Sub
        UsrGrd_TetelesMegjelenites.HaNincsKijelolveSorDeVanEgySoraAkkorJeloljeKiAzAktualist()

        Dim db_osszes As Integer = 0

        Select Case Me.TabControl1.SelectedTab.Name
            Case tp_Bizonylatok.Name
                UsrGrd_Bizonylatok.HaNincsKijelolveSorDeVanEgySoraAkkorJeloljeKiAzAktualist()
                db_osszes = UsrGrd_Bizonylatok.DataGridView1.SelectedRows.Count
            Case tp_TetelesMegjelenites.Name
                UsrGrd_TetelesMegjelenites.HaNincsKijelolveSorDeVanEgySoraAkkorJeloljeKiAzAktualist()
                db_osszes = UsrGrd_TetelesMegjelenites.DataGridView1.SelectedRows.Count
        End Select

        Dim cim As String
        cim = ""
        cim &= "Kijelölt sorok száma: " & db_osszes & "." & vbCrLf
        cim &= vbCrLf
        cim &= "Tételek/bizonylatok státusza következő bizonylatra átadandó vagy nem?"
        Dim valasz As MsgBoxResult
        valasz = pt_MsgBox.MsgBox(cim, MsgBoxStyle.Question + MsgBoxStyle.YesNoCancel, KövetkezőBizonylatraNemKellÁtadniToolStripMenuItem1.Text)
        If valasz = MsgBoxResult.Cancel Then Exit Sub

        pt.Dolgozom(Me, True)

        pt.frm_Main_ref.ProgressBarStart(db_osszes, KövetkezőBizonylatraNemKellÁtadniToolStripMenuItem1.Text, False)

        Dim kijeloltek() As Integer = Nothing

        Select Case Me.TabControl1.SelectedTab.Name
            Case tp_Bizonylatok.Name
                Dim fejek_ID_tomb() As Integer = UsrGrd_Bizonylatok.GetIDFromAllSelectedRows("id")
                ' Turns the selected document ids into the ids of all their item rows, so the
                ' UPDATE below works only on item ids whichever tab is active.
                kijeloltek = pt.SQL.Sql2DataTable("SELECT id FROM pt_m_bizonylat_tetel WHERE pt_m_bizonylat_fej_id IN " & pt.SQL.Array2WhereInhez(fejek_ID_tomb)).AsEnumerable.Select(Function(r) r.Field(Of Integer)("id")).ToArray
            Case tp_TetelesMegjelenites.Name
                kijeloltek = UsrGrd_TetelesMegjelenites.GetIDFromAllSelectedRows("id")
        End Select

        pt.SQL.BeginTransaction(KövetkezőBizonylatraNemKellÁtadniToolStripMenuItem1.Text)

        Dim kovetkezobizonylatranemkellatadnia As Boolean

        If valasz = MsgBoxResult.Yes Then kovetkezobizonylatranemkellatadnia = False Else kovetkezobizonylatranemkellatadnia = True

        Dim osszesitett_db As Integer = 0


        ' The extra <> condition skips rows that already hold the chosen value. As a result,
        ' osszesitett_db counts only rows that actually changed, and the modification timestamp is
        ' only updated on those rows.
        pt.SQL.Add2Transaction("UPDATE pt_m_bizonylat_tetel" &
                               " SET " &
                               "[Következő bizonylatra nem kell átadni]=" & IIf(kovetkezobizonylatranemkellatadnia, "TRUE", "FALSE") & "," &
                               "[Következő bizonylatra nem kell átadni utoljára módosítva]=NOW() " &
                               "WHERE [id] IN " & pt.SQL.Array2WhereInhez(kijeloltek) & " " &
                               "AND [Következő bizonylatra nem kell átadni]<>" & IIf(kovetkezobizonylatranemkellatadnia, "TRUE", "FALSE"), , osszesitett_db)

        ' The grid refresh and the summary message appear only when the transaction ends
        ' successfully. The progress bar and the busy state are reset in either case.
        If pt.SQL.EndTransaction = True Then

            Select Case Me.TabControl1.SelectedTab.Name
                Case tp_Bizonylatok.Name
                    UsrGrd_Bizonylatok.AdatFrissites(True)
                Case tp_TetelesMegjelenites.Name
                    UsrGrd_TetelesMegjelenites.AdatFrissites(True)
            End Select

            pt_MsgBox.MsgBox("Kész: " & KövetkezőBizonylatraNemKellÁtadniToolStripMenuItem1.Text & vbCrLf &
                             "Módosított tételsorok száma: " & osszesitett_db,
                             MsgBoxStyle.Information, Me.Text)

        End If

        pt.frm_Main_ref.ProgressBarStop("", False)
        pt.Dolgozom(Me, False)

    End Sub


    Private Sub cmb_EgyediAdatmezoNeve_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_EgyediAdatmezoNeve.SelectedIndexChanged
        FillGrid(False)
    End Sub


    ''' <summary>
    ''' Fills the combo only while it is empty, so later calls keep the existing list. The custom
    ''' field lists of the two tables are joined, their brackets are stripped and the text is split
    ''' on commas, skipping blanks. For example, "[A],[B]," yields A and B, which Sorted keeps in
    ''' alphabetical order.
    ''' </summary>
    Private Sub EgyediMezoKivalasztoFeltoltese()
        If Me.cmb_EgyediMezore.Items.Count = 0 Then
            Dim EgyediMezo As String = ""
            Me.cmb_EgyediMezore.Sorted = True

            EgyediMezo &= pt_crm.SqlSelectEgyediMezok("pt_m_bizonylat_fej", True)
            EgyediMezo &= pt_crm.SqlSelectEgyediMezok("pt_t_ugyfel", True)

            EgyediMezo = Replace(EgyediMezo, "[", "")
            EgyediMezo = Replace(EgyediMezo, "]", "")
            Dim mezok() As String = Split(EgyediMezo, ",")
            For i As Integer = 0 To UBound(mezok)
                If Trim(mezok(i)) = "" Then Continue For
                Me.cmb_EgyediMezore.Items.Add(Trim(mezok(i)))
            Next

        End If
        ' With no custom fields, the combo is disabled and the result grid is hidden.
        If Me.cmb_EgyediMezore.Items.Count = 0 Then
            Me.cmb_EgyediMezore.Enabled = False
            Me.UsrGrd_EgyediMezore.Visible = False
        Else
            Me.cmb_EgyediMezore.Enabled = True
            Me.UsrGrd_EgyediMezore.Visible = True
        End If
    End Sub

    Private Sub cmb_EgyediMezore_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_EgyediMezore.SelectedIndexChanged
        ' A negative index means no field is selected, so no query is run.
        If Me.cmb_EgyediMezore.SelectedIndex < 0 Then Exit Sub

        pt.Dolgozom(Me, True)

        Dim SQL As String
        SQL = "SELECT sum([Tétel nettó érték KV]) AS [Tétel nettó érték KV],sum([Tétel bruttó érték KV]) AS [Tétel bruttó érték KV],"
        ' Foreign-currency total columns are added only when a currency other than the first entry
        ' and other than HUF is chosen. For example, EUR adds "Tétel nettó érték EUR" and "Tétel
        ' bruttó érték EUR".
        If Me.cmb_Penznem.SelectedIndex > 0 And Me.cmb_Penznem.Text <> "HUF" Then
            SQL &= "SUM([Tétel nettó érték]) AS [Tétel nettó érték " & Me.cmb_Penznem.Text & "],"
            SQL &= "SUM([Tétel bruttó érték]) AS [Tétel bruttó érték " & Me.cmb_Penznem.Text & "],"
        End If
        ' Groups the items by the selected custom field, with a count per value. The cW text is
        ' placed between FROM and GROUP BY, and the field name is placed inside square brackets.
        SQL &= "count(*) AS [Előfordulás],[" & Me.cmb_EgyediMezore.Text & "] FROM pt_v_m_bizonylat_tetel " _
            & cW _
            & "GROUP BY [" & Me.cmb_EgyediMezore.Text & "] "

        Me.UsrGrd_EgyediMezore.Adatfeltoltes(SQL, Nothing, "", Nothing, Nothing, "", "", "", "", False)

        pt.Dolgozom(Me, False)
    End Sub

    Private Sub EDIFeladásMentéseHelyiFájlbaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EDIFeladásMentéseHelyiFájlbaToolStripMenuItem.Click
        ' Only the invoice document type is accepted.
        If Me.cmb_BizonylatTipusok.SelectedValue <> pt.Biztip.Szamla Then
            pt_MsgBox.MsgBox("Ez a művelet csak SZÁMLA bizonylatra értelmezhető.", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If

        Dim x As New cls_EDI
        Dim edifact As New cls_Edifact


        Dim pt_m_bizonylat_fej_id As Integer = Me.Get_pt_m_bizonylat_fej_id
        ' An id of zero or less ends the action without a message.
        If pt_m_bizonylat_fej_id <= 0 Then Exit Sub


        Dim fd As FolderBrowserDialog
        Dim fn As String = Nothing
        Dim pdf_kieg1 As String
        Dim pdf_kieg2 As String

        ' Several selected rows outside the item tab lead to a folder choice and an XML and EDI
        ' file for each document. Any other case leads to a single save dialog.
        If Me.TabControl1.SelectedTab.Name <> tp_TetelesMegjelenites.Name And Me.UsrGrd_Bizonylatok.DataGridView1.SelectedRows.Count > 1 Then
            fd = New FolderBrowserDialog
            If fd.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub

            pt.Dolgozom(Me, True)

            frm_Main.ProgressBarStart(Me.UsrGrd_Bizonylatok.DataGridView1.SelectedRows.Count, pt.R(Me.EDIFeladásMentéseHelyiFájlbaToolStripMenuItem.Text), False)
            For i As Integer = 0 To Me.UsrGrd_Bizonylatok.DataGridView1.SelectedRows.Count - 1

                frm_Main.ProgressBarLepj()

                pt_m_bizonylat_fej_id = Me.UsrGrd_Bizonylatok.GetIDFromSelectedRows(i, "id")
                pdf_kieg1 = ""
                pdf_kieg2 = ""
                ' The file name comes from the PDF naming routine, with ".pdf" replaced by ".xml".
                ' The .edi file in the next step reuses that name through ChangeExtension.
                fn = fd.SelectedPath & "\" & Replace(bizonylat_nyomtatas.PdfFileNeve(pt_m_bizonylat_fej_id, pdf_kieg1, pdf_kieg2, True, False), ".pdf", ".xml")
                System.IO.File.WriteAllText(fn, x.Bizonylat2Xml(pt_m_bizonylat_fej_id))
                System.IO.File.WriteAllText(System.IO.Path.ChangeExtension(fn, ".edi"), edifact.INVOIC(pt_m_bizonylat_fej_id))

            Next i
            frm_Main.ProgressBarStop("", False)

            pt.Dolgozom(Me, False)

            ' Opens the folder of the last file written; every file in the loop goes to the same
            ' chosen folder.
            pt.FajltTartalmazoMappaNyitasa(fn)
            Exit Sub
        End If

        Dim sfd As SaveFileDialog = New SaveFileDialog
        sfd.DefaultExt = "xml"

        pdf_kieg1 = ""
        pdf_kieg2 = ""
        sfd.FileName = Replace(bizonylat_nyomtatas.PdfFileNeve(pt_m_bizonylat_fej_id, pdf_kieg1, pdf_kieg2, True, False), ".pdf", ".xml")
        If sfd.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub

        pt.Dolgozom(Me, True)

        ' The single-document path writes only the XML file; no .edi file is created here.
        System.IO.File.WriteAllText(sfd.FileName, x.Bizonylat2Xml(pt_m_bizonylat_fej_id))

        pt.Dolgozom(Me, False)

        pt.FajltTartalmazoMappaNyitasa(sfd.FileName)

    End Sub

End Class
