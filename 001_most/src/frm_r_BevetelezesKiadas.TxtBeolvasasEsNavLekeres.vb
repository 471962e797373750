' Imports stock-movement item lines into the current movement header from two sources: a
' tab-separated text file and an incoming invoice chosen through the NAV lookup link. Both paths
' first create or update the header, then queue INSERTs into pt_raktar_mozgas_tetel that reference
' nPt_raktar_mozgas_fej_id inside one SQL transaction and refresh the grid afterwards. The text
' path runs menu click, then BeolvasasTxtbol (field list and file dialog), then BeolvasasTxtbol_Do
' (parsing). When the external document number field loses focus, it is checked against earlier
' supplier documents from the same partner.
Option Explicit On
Option Infer Off

Imports System.IO

Partial Public Class frm_r_BevetelezesKiadas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Treats the first line as a header whose column positions are found by name, and turns each
    ''' later line into one queued INSERT. Any Err.Raise or runtime error jumps to hiba, which
    ''' cancels the transaction so that no line of the file is stored, and reports the failing line
    ''' number.
    ''' </summary>
    Private Sub BeolvasasTxtbol_Do(cFileName As String)
        On Error GoTo hiba

        ' Counts physical lines from 1, so 1 marks the header row and the error message names the
        ' failing line; an error in the third data line reports Sor=4.
        Dim nSor As Integer = 1
        ' -1 means the column was not found in the header; the missing-column check and the later
        ' lookup branches test for this value.
        Dim nTetelMegnevezesSorszam As Integer = -1
        Dim nMegjegyzesSorszam As Integer = -1
        Dim nMennyisegSorszam As Integer = -1
        Dim nNettoEgysegarSorszam As Integer = -1
        Dim nTetelAfaNeveSorszam As Integer = -1
        Dim nCikkszamSorszam As Integer = -1
        Dim dtA As DataTable
        Dim dtAFA As DataTable
        Dim nNettoEgysegAr As Double
        Dim nBruttoEgysegAr As Double
        Dim nMennyiseg As Double
        Dim cMegjegyzes As String


        ' The path may be replaced before use; the progress bar, the reader and the error message
        ' all use the returned path.
        cFileName = UjFileNeveHaHusqvarnaFormatumu(cFileName)
        ' The progress maximum is the file's line count, and ProgressBarLepj is called once per
        ' line, header included.
        frm_Main_ref.ProgressBarStart(SorokSzamaTextfileban(cFileName), Me.TabulátoralTagoltSzövegesFájlToolStripMenuItem.Text, False)
        Dim fileReader As StreamReader = My.Computer.FileSystem.OpenTextFileReader(cFileName)
        Dim cSor() As String
        Dim nImportaltTetelekSzama As Integer = 0
        ' Inserts are only queued by Add2Transaction until EndTransaction after the loop, so an
        ' abort part-way through leaves nothing written.
        SQL.BeginTransaction(Me.TabulátoralTagoltSzövegesFájlToolStripMenuItem.Text)
        While Not fileReader.EndOfStream
            ' A data line with fewer fields than a found column index raises an index error, which
            ' aborts the whole import through hiba.
            cSor = Split(fileReader.ReadLine, vbTab)
            If nSor = 1 Then
                nTetelMegnevezesSorszam = TombenKeres(cSor, "Tétel megnevezés", False)
                nMegjegyzesSorszam = TombenKeres(cSor, "Tétel megjegyzés", False)
                nMennyisegSorszam = TombenKeres(cSor, "Mennyiség", False)
                nNettoEgysegarSorszam = TombenKeres(cSor, "Tétel nettó egységár", False)
                ' Cikkszám and Tétel megjegyzés are optional; they may stay -1 and are not
                ' reported as missing.
                nCikkszamSorszam = TombenKeres(cSor, "Cikkszám", False)

                nTetelAfaNeveSorszam = TombenKeres(cSor, "ÁFA neve", False)

                Dim hianyzoMezok As New List(Of String)
                If nTetelMegnevezesSorszam = -1 Then hianyzoMezok.Add("Tétel megnevezés")
                If nMennyisegSorszam = -1 Then hianyzoMezok.Add("Mennyiség")
                If nNettoEgysegarSorszam = -1 Then hianyzoMezok.Add("Tétel nettó egységár")
                If nTetelAfaNeveSorszam = -1 Then hianyzoMezok.Add("ÁFA neve")

                ' Raised while reading the header, before any insert, listing every missing
                ' required column at once, e.g. "Mennyiség, ÁFA neve".
                If hianyzoMezok.Count > 0 Then
                    Err.Raise(1001, "Beolvasás", "Hiányzó kötelező oszlopok az import fájlban: " & String.Join(", ", hianyzoMezok.ToArray()))
                End If
            Else
                ' Item lookup order: a non-empty article code is matched case-insensitively
                ' against the item list, then against the selected partner's own article codes
                ' mapped to pt_t_tetel_id. An empty code cell, or no Cikkszám column, matches by
                ' item name instead. A non-empty code that fails both lookups does not fall back
                ' to the name.
                If nCikkszamSorszam > -1 Then
                    If Strim(cSor(nCikkszamSorszam)) <> "" Then
                        dtA = SQL.Sql2DataTable("SELECT [id],[Mértékegység],[Cikkszám] FROM pt_v_t_tetel WHERE [Cikkszám] ILIKE '" & SqlT(Strim(cSor(nCikkszamSorszam))) & "' LIMIT 1")
                        If dtA.Rows.Count = 0 Then
                            Dim dtB As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_t_tetel_partner_cikkszam WHERE [pt_t_ugyfel_id]=" & Sval(usrcmb_Forras.SelectedValue) & " AND [Partner oldali cikkszám]='" & SqlT(Strim(cSor(nCikkszamSorszam))) & "' LIMIT 1")
                            If dtB.Rows.Count = 1 Then
                                dtA = SQL.Sql2DataTable("SELECT [id],[Mértékegység],[Cikkszám] FROM pt_v_t_tetel WHERE [id]=" & SqlSzam(dtB.Rows(0)("pt_t_tetel_id"), False) & " LIMIT 1")
                            End If
                        End If
                    Else
                        dtA = SQL.Sql2DataTable("SELECT [id],[Mértékegység],[Cikkszám] FROM pt_v_t_tetel WHERE [Megnevezés] ILIKE '" & SqlT(Strim(cSor(nTetelMegnevezesSorszam))) & "' LIMIT 1")
                    End If
                Else
                    dtA = SQL.Sql2DataTable("SELECT [id],[Mértékegység],[Cikkszám] FROM pt_v_t_tetel WHERE [Megnevezés] ILIKE '" & SqlT(Strim(cSor(nTetelMegnevezesSorszam))) & "' LIMIT 1")
                End If
                ' An unmatched item aborts the whole file; the message includes the name and code
                ' only for columns that exist.
                If dtA.Rows.Count = 0 Then
                    Err.Raise(1002, "Beolvasás", "Ismeretlen tétel: " & If(nTetelMegnevezesSorszam > -1, cSor(nTetelMegnevezesSorszam), "") & " " & If(nCikkszamSorszam > -1, cSor(nCikkszamSorszam), ""))
                End If
                ' The VAT rate is matched by exact ÁFA neve, and a line whose name has no match
                ' aborts the import.
                dtAFA = SQL.Sql2DataTable("SELECT * FROM pt_t_afakulcs WHERE [ÁFA neve]='" & SqlT(Strim(cSor(nTetelAfaNeveSorszam))) & "' LIMIT 1")
                If dtAFA.Rows.Count = 0 Then
                    Err.Raise(2, , "Ismeretlen ÁFA neve: " & cSor(nTetelMegnevezesSorszam))
                End If
                ' Net line value is unit net price times quantity; gross line value is the gross
                ' unit price from Brutto times quantity; VAT comes from Afa on the net line value.
                ' For a unit net price of 100 and quantity 3, the net value is 300.
                nNettoEgysegAr = Sval(cSor(nNettoEgysegarSorszam))
                nBruttoEgysegAr = Brutto(nNettoEgysegAr, dtAFA.Rows(0)("ÁFA kulcs"))
                nMennyiseg = Sval(cSor(nMennyisegSorszam))
                cMegjegyzes = ""
                If nMegjegyzesSorszam >= 0 Then cMegjegyzes = Strim(cSor(nMegjegyzesSorszam))
                ' The item name comes from the file, but the unit and article code are copied from
                ' the matched item record.
                SQL.Add2Transaction("INSERT INTO pt_raktar_mozgas_tetel SET " &
                                    "[pt_raktar_mozgas_fej_id]=" & nPt_raktar_mozgas_fej_id & "," &
                                    "[Tétel megnevezés]='" & SqlT(Strim(cSor(nTetelMegnevezesSorszam))) & "'," &
                                    "[pt_t_tetel_id]=" & dtA.Rows(0)("id") & "," &
                                    "[Mértékegység]='" & SqlT(Strim(dtA.Rows(0)("Mértékegység"))) & "'," &
                                    "[Cikkszám]='" & SqlT(Strim(dtA.Rows(0)("Cikkszám"))) & "'," &
                                    "[Mennyiség]=" & SqlSzam(nMennyiseg) & "," &
                                    "[Tétel nettó egységár]=" & SqlSzam(nNettoEgysegAr) & "," &
                                    "[Tétel bruttó egységár]=" & SqlSzam(nBruttoEgysegAr) & "," &
                                    "[Tétel nettó érték]=" & SqlSzam(nNettoEgysegAr * nMennyiseg) & "," &
                                    "[Tétel ÁFA érték]=" & SqlSzam(Afa(nNettoEgysegAr * nMennyiseg, dtAFA.Rows(0)("ÁFA kulcs"))) & "," &
                                    "[Tétel bruttó érték]=" & SqlSzam(nBruttoEgysegAr * nMennyiseg) & "," &
                                    "[Tétel megjegyzés]='" & SqlT(cMegjegyzes) & "'," &
                                    "[ÁFA kulcs]=" & SqlSzam(dtAFA.Rows(0)("ÁFA kulcs")) & "," &
                                    "[ÁFA neve]='" & SqlT(dtAFA.Rows(0)("ÁFA neve")) & "' ")
                ' Counts only inserted data lines, for the closing message.
                nImportaltTetelekSzama += 1
            End If
            frm_Main_ref.ProgressBarLepj()
            nSor += 1
        End While
        ' The reader is closed before committing.
        fileReader.Close()
        ' The success message appears only if the commit succeeds; the progress bar and busy state
        ' are reset either way.
        If SQL.EndTransaction Then MsgBox("Fájl beolvasása lefutott, tételsorok száma: " & nImportaltTetelekSzama, vbInformation, Me.Text)
        frm_Main_ref.ProgressBarStop()
        Dolgozom(Me, False)
        Exit Sub
' Reached by any error after On Error GoTo, including the raised 1001, 1002 and 2 codes.
hiba:
        SQL.CancelTransaction()
        HibaUz(x("Fájl feldolgozása közben hiba történt. Sor=" & nSor & vbNewLine & "Fájl neve: " & cFileName & vbNewLine & Err.Description),
               Err.GetException, , True)
        ' The reader is Nothing if the error happened before the file was opened.
        If Not IsNothing(fileReader) Then fileReader.Close()
        frm_Main_ref.ProgressBarStop()
        Dolgozom(Me, False)
    End Sub

    '#################################################

    Private Sub BeolvasasTxtbol()
        On Error GoTo hiba
        ' The header must pass validation and is created or saved before the import, because every
        ' inserted line references nPt_raktar_mozgas_fej_id.
        If Not FejlecOk(False) Then Exit Sub
        FejlecLetrehozasaVagyModositasa()
        Dim hasznaltMezok As String = ""
        hasznaltMezok = hasznaltMezok & "Adatok felolvasása tabulátorral tagolt szöveges UTF8 kódolású fájlból. Mező elnevezések, a kötelezők *-al jelölve:" & vbNewLine
        hasznaltMezok = hasznaltMezok & "Tétel megnevezés*" & vbNewLine
        ' The Cikkszám hint appears only when this setting is on, yet BeolvasasTxtbol_Do uses the
        ' column whenever the header contains it.
        If BVal(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_CikkszamHasznalata")) Then
            hasznaltMezok = hasznaltMezok & "Cikkszám* (ha van megadva cikkszám, akkor ez az elsődleges kulcs)" & vbNewLine
        End If
        hasznaltMezok = hasznaltMezok & "Tétel megjegyzés" & vbNewLine
        hasznaltMezok = hasznaltMezok & "Mennyiség*" & vbNewLine
        hasznaltMezok = hasznaltMezok & "Tétel nettó egységár*" & vbNewLine
        hasznaltMezok = hasznaltMezok & "ÁFA neve*" & vbNewLine
        hasznaltMezok = hasznaltMezok & vbNewLine
        hasznaltMezok = hasznaltMezok & "Tovább a fájl kiválasztásához?"
        ' Only Yes followed by a chosen file starts the import, and the grid is refilled after it
        ' whether or not the import committed.
        If MsgBox(hasznaltMezok, vbQuestion + vbYesNo, Me.TabulátoralTagoltSzövegesFájlToolStripMenuItem.Text) = vbYes Then
            Dim FileDialog As New OpenFileDialog()
            If FileDialog.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                BeolvasasTxtbol_Do(FileDialog.FileName)
                FillGrid()
            End If
        End If
        Exit Sub
hiba:
        HibaUz(x("Fájl feldolgozása közben hiba történt."), Err.GetException, , True)
        Dolgozom(Me, False)
    End Sub
    ''' <summary>
    ''' Menu entry for the tab-separated text import.
    ''' </summary>
    Private Sub TabulátoralTagoltSzövegesFájlToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TabulátoralTagoltSzövegesFájlToolStripMenuItem.Click
        BeolvasasTxtbol()
    End Sub

    '#################################################

    Private Sub lnk_NavLekeres_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_NavLekeres.LinkClicked
        ' Needs a valid header and a selected source partner. The link is disabled while working
        ' and re-enabled here only when no invoice is chosen.
        If Not FejlecOk(False) Then Exit Sub
        If usrcmb_Forras.NincsKivalasztva Then Exit Sub
        If Not usrcmb_Forras.NincsKivalasztva Then
            lnk_NavLekeres.Enabled = False
            Dolgozom(Me, True)
            Dim tempNavSzamlaXML As XDocument = Nothing
            Dim nos As Integer = usrcmb_Forras.SelectedValue
            Dim nIsOsztvaVolt As Integer = 0
            ' On True, tempNavSzamlaXML holds the chosen invoice's XML, filled by reference.
            If BejovoUgyfelEgySzamlajanakKivalasztasaHaVan(nos, tempNavSzamlaXML, nIsOsztvaVolt) Then
                Dolgozom(Me, True)
                FejlecLetrehozasaVagyModositasa()
                SQL.BeginTransaction()
                ' Copies the invoice number, currency and issue date (at 00:00) into the header
                ' fields and keeps the whole XML in xNavOszSzamla.
                Me.txt_EredetiBizonylatSorszama.Text = tempNavSzamlaXML.Element("InvoiceData").Element("invoiceNumber").Value
                Me.chk_BevetelezesSzamlaAlapjan.CheckState = CheckState.Checked
                Me.cmb_Penznem.Text = tempNavSzamlaXML.Element("InvoiceData").Element("invoiceMain").Element("invoice").Element("invoiceHead").Element("invoiceDetail").Element("currencyCode").Value
                Me.dtp_Kelt.Value = Str2DateTime(tempNavSzamlaXML.Element("InvoiceData").Element("invoiceIssueDate").Value, "00:00")
                Me.xNavOszSzamla = tempNavSzamlaXML
                Dim dtTetel As DataTable
                ' Nothing means the invoice yielded no lines; the empty transaction is still ended
                ' and the header saved.
                Dim temp() As nav_osz_tetelek = NavSzamlaXml2NavOszTetelek(tempNavSzamlaXML)
                Dim nIdegenelnevezesekId As Integer = 0
                Dim nTetelId As Integer = 0
                Dim cNavSzamlaTetelMegnevezes As String = ""
                Dim dtMertekegyseg As DataTable
                Dim cCikkszam As String = ""

                If Not IsNothing(temp) Then
                    For i As Integer = 0 To UBound(temp)
                        ' A unit matches on unit name, on a substring of Megjegyzés, or on NAV
                        ' unit type, and the first row is used. An unmatched unit cancels every
                        ' line queued so far and leaves the method.
                        dtMertekegyseg = SQL.Sql2DataTable("SELECT * FROM pt_v_t_mennyisegiegyseg WHERE [Mértékegység] ILIKE '" & SqlT(Strim(temp(i).cMertekegyseg)) & "' OR [Megjegyzés] ILIKE '%" & SqlT(Strim(temp(i).cMertekegyseg)) & "%' OR [NAV UnitOfMeasureType] ILIKE '" & SqlT(Strim(temp(i).cMertekegyseg)) & "' LIMIT 1")
                        If dtMertekegyseg.Rows.Count = 0 Then
                            SQL.CancelTransaction()
                            Dolgozom(Me, False)
                            HibaUz("Mértékegység nem található a törzsadatokban: " & temp(i).cMertekegyseg)
                            Exit Sub
                        End If
                        'NavTetelId --> pt_tetel-id
                        dtTetel = SQL.Sql2DataTable("SELECT " & _
                                                    "pt_t_tetel_idegenelnevezesek.[id]," & _
                                                    "pt_t_tetel_idegenelnevezesek.[pt_t_tetel_id]," & _
                                                    "pt_v_t_tetel.[Megnevezés]," & _
                                                    "pt_v_t_tetel.[Mértékegység]," & _
                                                    "pt_v_t_tetel.[Cikkszám] " & _
                                                        "FROM pt_t_tetel_idegenelnevezesek " & _
                                                        "LEFT JOIN pt_v_t_tetel ON pt_v_t_tetel.[id]=pt_t_tetel_idegenelnevezesek.[pt_t_tetel_id] " & _
                                                        "WHERE [pt_t_ugyfel_id]=" & Sval(usrcmb_Forras.SelectedValue) & " AND " & _
                                                        "[Idegen tétel megnevezés]='" & SqlT(temp(i).cMegnevezes) & "' AND [pt_raktar_mozgas_tetel_id]=0" &
                                                        " LIMIT 1")
                        ' Looks for this partner's mapping of the invoice line name among rows
                        ' whose pt_raktar_mozgas_tetel_id is 0. With no row, a new mapping with
                        ' item id 0 is queued, and its new id is returned into
                        ' nIdegenelnevezesekId. The line is then stored with an empty name and
                        ' code and item id 0.
                        nIdegenelnevezesekId = -1
                        If dtTetel.Rows.Count = 0 Then
                            nTetelId = 0
                            cNavSzamlaTetelMegnevezes = ""
                            cCikkszam = ""
                            SQL.Add2Transaction("INSERT INTO pt_t_tetel_idegenelnevezesek SET " &
                                                "[pt_t_ugyfel_id]=" & usrcmb_Forras.SelectedValue & "," &
                                                "[pt_t_tetel_id]=" & 0 & "," &
                                                "[Idegen tétel megnevezés]='" & SqlT(temp(i).cMegnevezes) & "'", nIdegenelnevezesekId)
                        Else
                            ' For an existing mapping, the LEFT JOIN can give null name and code
                            ' when no item is linked, so Strim falls back to "".
                            nIdegenelnevezesekId = dtTetel.Rows(0)("id")
                            nTetelId = dtTetel.Rows(0)("pt_t_tetel_id")
                            cCikkszam = Strim(dtTetel.Rows(0)("Cikkszám"), "")
                            If Strim(dtTetel.Rows(0)("Megnevezés"), "") <> "" Then
                                cNavSzamlaTetelMegnevezes = Strim(dtTetel.Rows(0)("Megnevezés"), "")
                            Else
                                cNavSzamlaTetelMegnevezes = ""
                            End If
                        End If
                        ' Receives the new line's id from Add2Transaction, for the mapping update
                        ' below.
                        Dim nTetelSorId As Integer = -1
                        ' The invoice gives the VAT rate as a fraction, so it is multiplied by 100
                        ' (0.27 becomes 27). Net and gross line values are taken from the invoice;
                        ' the gross unit price and VAT are computed.
                        SQL.Add2Transaction("INSERT INTO pt_raktar_mozgas_tetel SET " &
                                            "[pt_raktar_mozgas_fej_id]=" & nPt_raktar_mozgas_fej_id & "," &
                                            "[Tétel megnevezés]='" & SqlT(cNavSzamlaTetelMegnevezes) & "'," &
                                            "[pt_t_tetel_id]=" & nTetelId & "," &
                                            "[Mértékegység]='" & SqlT(dtMertekegyseg.Rows(0)("Mértékegység")) & "'," &
                                            "[Mennyiség]=" & SqlSzam(temp(i).nMennyiseg) & "," &
                                            "[Cikkszám]='" & SqlT(cCikkszam) & "'," &
                                            "[Tétel nettó egységár]=" & SqlSzam(temp(i).nNettoEgysegar) & "," &
                                            "[Tétel bruttó egységár]=" & SqlSzam(Brutto(temp(i).nNettoEgysegar, temp(i).nAfaKulcs * 100)) & "," &
                                            "[Tétel nettó érték]=" & SqlSzam(temp(i).nNettoErtek) & "," &
                                            "[Tétel ÁFA érték]=" & SqlSzam(Afa(temp(i).nNettoErtek, temp(i).nAfaKulcs * 100)) & "," &
                                            "[Tétel bruttó érték]=" & SqlSzam(temp(i).nBruttoErtek) & "," &
                                            "[Tétel megjegyzés]=''," &
                                            "[ÁFA kulcs]=" & SqlSzam(temp(i).nAfaKulcs * 100) & "," &
                                            "[ÁFA neve]='" & SqlT(temp(i).cAfaNeve) & "'" &
                                        "", nTetelSorId)
                        ' For lines with no linked item, the mapping row is tied to the new line.
                        ' That gives it a nonzero pt_raktar_mozgas_tetel_id, so the lookup above
                        ' no longer finds it for later invoices.
                        If nTetelId = 0 Then
                            SQL.Add2Transaction("UPDATE pt_t_tetel_idegenelnevezesek SET [pt_raktar_mozgas_tetel_id]=" & nTetelSorId & " WHERE [id]=" & nIdegenelnevezesekId)
                        End If
                    Next
                End If

                ' The grid is refreshed only after a successful commit, and the header is saved
                ' again afterwards in either case.
                If SQL.EndTransaction Then
                    FillGrid()
                End If
                FejlecLetrehozasaVagyModositasa()
                Dolgozom(Me, False)
            Else
                lnk_NavLekeres.Enabled = True
            End If
        End If
        Dolgozom(Me, False)
    End Sub

    '#################################################


    Private Sub txt_EredetiBizonylatSorszama_TextChanged(sender As Object, e As EventArgs) Handles txt_EredetiBizonylatSorszama.TextChanged
    End Sub

    ''' <summary>
    ''' Applies only to a non-empty number with the supplier option checked. It looks for a valid,
    ''' non-tmp, direction-1 header from the same partner with the same external number, matched
    ''' case-insensitively, newest first. A hit sets an error on the field showing that document's
    ''' date and partner and returns False; every other case returns True.
    ''' </summary>
    Private Function ForrasEsBizonylatSorszamEgyedi() As Object
        If Strim(txt_EredetiBizonylatSorszama.Text) <> "" And rdo_Beszallito.Checked Then
            Dolgozom(Me, True)
            Dim dt As DataTable = SQL.Sql2DataTable("SELECT [Kelt],[Partner ügyfél neve] FROM pt_raktar_mozgas_fej WHERE [Külső bizonylat sorszáma] ILIKE '" & SqlT(txt_EredetiBizonylatSorszama.Text) & "' AND [Partner pt_t_ugyfel_id]=" & usrcmb_Forras.SelectedValue & " AND [Érvénytelen]=FALSE AND [Irány]=1 AND [tmp]=FALSE ORDER BY [Kelt] DESC LIMIT 1")
            Dolgozom(Me, False)
            If dt.Rows.Count > 0 Then
                SetError(txt_EredetiBizonylatSorszama, ErrorProvider1, "Ezzel a sorszámmal szerepel már egy raktár bizonylat ebből a forrásból. Kelt: " & dt.Rows(0)("Kelt") & " és " & dt.Rows(0)("Partner ügyfél neve") & " a partner.")
                Return (False)
            Else
                Return (True)
            End If
        Else
            Return (True)
        End If
    End Function

    ''' <summary>
    ''' The result is ignored here; only the error marker set on the field has an effect.
    ''' </summary>
    Private Sub txt_EredetiBizonylatSorszama_LostFocus(sender As Object, e As EventArgs) Handles txt_EredetiBizonylatSorszama.LostFocus
        ForrasEsBizonylatSorszamEgyedi()
    End Sub

End Class
