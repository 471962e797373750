' Prints the result of an SQL query as a paged table report on A4, either as a preview or straight
' to the printer. Sql2Print loads and optionally filters the rows, stores every setting in
' module-level fields and hooks two events of a cls_printing instance. PrintDocument_BeginPrint
' then drops the columns that are not wanted and rewinds the row cursor.
' OldaltartalmanakNyomtatasa draws each page and calls BeginPrint_ElsoOldalbolHivva on the first
' page to lay out the columns. The fields are the state these calls share; nEddigNyomtatva carries
' the index of the last printed row from one page to the next.
Imports System.Drawing.Printing

Module pt_print

    Dim p As cls_printing
    Dim cSql As String
    Dim cFejlec As String = ""
    Dim nOldal As Integer
    Dim dtRiport As DataTable
    ''' <summary>
    ''' Index of the last data row already drawn. BeginPrint sets it to -1, so the first page starts
    ''' at row 0, and each drawn row moves it forward.
    ''' </summary>
    Dim nEddigNyomtatva As Integer
    ''' <summary>
    ''' Column layout built on the first page. Sql2Print sets it to Nothing so that the next first
    ''' page rebuilds it. On later print passes it is kept, together with the totals stored in it.
    ''' </summary>
    Dim aOszlop() As cls_printing.str_Oszlop
    Dim aCimkekAdattal() As cls_printing.str_CimkeAdattal
    Dim nMeretezhetoOszlopokSzelessege As Single = 0
    Dim nNemMeretezhetoOszlopokSzelessege As Single = 0
    Dim cRiportLablecSzoveg As String
    Dim aSumOszlopkNevei() As String
    ''' <summary>
    ''' Largest number of total groups seen in any sum column. It starts at 1 and sets how many bold
    ''' lines the totals block reserves.
    ''' </summary>
    Dim nCsoportokSzama As Integer = 1
    ''' <summary>
    ''' Index of the column whose caption equals the first grouping name. Group names are printed in
    ''' this column in the totals block.
    ''' </summary>
    Dim nCsoportNevOszlopa As Integer = 0
    Dim aCsoportositas() As String
    Dim aOszlopSzelessegekSzazalekban() As Integer
    Dim lFekvo As Boolean
    Dim cEgyediSorszam As String = ""
    Dim lVonalkodotOszlopotVonalkoddal As Boolean
    Dim lElsoOszloponkentCsoportositvaAlahuz As Boolean
    Dim cElsoOszloponkentCsoportositvaAlahuzElozoErtek As String = ""
    Dim nFejlecCimkeAdattalSzamaEgysorban As Integer
    Dim aNyomtatandoOszlopokNevei() As String = Nothing
    Dim aAlairasraHelyCimkek() As String = Nothing
    Dim lAzonnalNyomtat As Boolean = False

    ''' <summary>
    ''' Ensures that the unwanted columns are removed only once per Sql2Print call, even if
    ''' BeginPrint fires again for a later pass.
    ''' </summary>
    Dim lPrintDocument_BeginPrint_MarFutott As Boolean = False

    ''' <summary>
    ''' Matches installed printer names that contain "PDF" in any case. An exact match of the
    ''' preferred name is returned at once. Otherwise the last PDF printer found is returned, or an
    ''' empty string if there is none.
    ''' </summary>
    Function PdfNyomtatoNeve(Optional ByVal cPreferaltNyomtatoneveHaLenne As String = "") As String

        Dim cNyomtato As String
        Dim cEredmeny As String = ""

        For Each cNyomtato In PrinterSettings.InstalledPrinters

            If InStr(UCase(cNyomtato), "PDF") > 0 Then
                If cNyomtato = cPreferaltNyomtatoneveHaLenne Then
                    Return cNyomtato
                Else
                    cEredmeny = cNyomtato
                End If
            End If

        Next

        Return cEredmeny

    End Function


    ''' <summary>
    ''' Stops at the first installed printer that pt.EzEgyVirtualisPrinter accepts. The Boolean
    ''' result is returned through a String return type.
    ''' </summary>
    Function VanVirPrintNyomtatoTelepitve() As String

        Dim lVanVirtualPrinter As Boolean = False

        For n As Integer = 0 To PrinterSettings.InstalledPrinters.Count - 1

            If pt.EzEgyVirtualisPrinter(PrinterSettings.InstalledPrinters(n)) Then

                lVanVirtualPrinter = True
                Exit For

            End If

        Next

        Return lVanVirtualPrinter

    End Function

    ''' <summary>
    ''' Entry point. Every optional argument is copied into a module field, which the event handlers
    ''' read later while printing.
    ''' </summary>
    Sub Sql2Print(cSQL_ As String, cFejlec_ As String, Optional ByVal aCimkekAdattal_() As cls_printing.str_CimkeAdattal = Nothing, Optional ByVal cRiportLablecSzoveg_ As String = "", Optional ByVal aSumOszlopkNevei_() As String = Nothing, Optional ByVal lFekvo_ As Boolean = False, Optional ByVal aOszlopSzelessegekSzazalekban_() As Integer = Nothing, Optional ByVal aCsoportositas_() As String = Nothing, Optional ByVal lVonalkodotOszlopotVonalkoddal_ As Boolean = False, Optional fntZaroszovegFont As Font = Nothing, Optional ByVal nFejlecCimkeAdattalSzamaEgysorban_ As Integer = 0, Optional ByVal lElsoOszloponkentCsoportositvaAlahuz_ As Boolean = False, Optional ByVal aNyomtatandoOszlopokNevei_() As String = Nothing, Optional ByVal cSzuresKifejezes As String = "", Optional ByVal aAlairasraHelyCimkek_() As String = Nothing, Optional ByVal lAzonnalNyomtat_ As Boolean = False, Optional ByVal cEgyediSorszam_ As String = "")

        ' The module fields keep their values between calls, so each call first resets the state
        ' that the previous report left behind.
        lPrintDocument_BeginPrint_MarFutott = False

        cFejlec = ""
        nOldal = 0
        dtRiport = Nothing
        nEddigNyomtatva = 0
        ReDim aOszlop(-1)
        ReDim aCimkekAdattal(-1)
        cRiportLablecSzoveg = ""
        ReDim aSumOszlopkNevei(-1)
        nCsoportokSzama = 1
        ReDim aOszlopSzelessegekSzazalekban(-1)
        lFekvo = False

        ' A new cls_printing object is created for each report, with orientation from lFekvo_, so
        ' handlers from an earlier report stay attached to the old object.
        p = New cls_printing("A4", lFekvo_)

        cFejlec = cFejlec_
        cEgyediSorszam = cEgyediSorszam_
        cSql = cSQL_
        aCimkekAdattal = aCimkekAdattal_
        cRiportLablecSzoveg = cRiportLablecSzoveg_
        aSumOszlopkNevei = aSumOszlopkNevei_
        aOszlopSzelessegekSzazalekban = aOszlopSzelessegekSzazalekban_
        lFekvo = lFekvo_
        aCsoportositas = aCsoportositas_
        ' A value of 0 means the default number of header labels per row: 7 on landscape, 4 on
        ' portrait.
        nFejlecCimkeAdattalSzamaEgysorban = IIf(nFejlecCimkeAdattalSzamaEgysorban_ = 0, IIf(lFekvo_, 7, 4), nFejlecCimkeAdattalSzamaEgysorban_)
        lElsoOszloponkentCsoportositvaAlahuz = lElsoOszloponkentCsoportositvaAlahuz_
        cElsoOszloponkentCsoportositvaAlahuzElozoErtek = ""
        lVonalkodotOszlopotVonalkoddal = lVonalkodotOszlopotVonalkoddal_
        aNyomtatandoOszlopokNevei = aNyomtatandoOszlopokNevei_
        aAlairasraHelyCimkek = aAlairasraHelyCimkek_
        lAzonnalNyomtat = lAzonnalNyomtat_

        ' Nothing, not an empty array, is what makes BeginPrint_ElsoOldalbolHivva rebuild the
        ' columns from the new table.
        aOszlop = Nothing

        dtRiport = pt.SQL.Sql2DataTable(cSql)

        If cSzuresKifejezes <> "" Then

            ' DataTable.Select expressions know only LIKE, and it matches without regard to case
            ' while CaseSensitive is False. The SQL-style ILIKE is therefore rewritten in both
            ' letter cases.
            cSzuresKifejezes = Replace(cSzuresKifejezes, " ILIKE ", " LIKE ")
            cSzuresKifejezes = Replace(cSzuresKifejezes, " ilike ", " LIKE ")

            Dim aTalalatok() As DataRow = dtRiport.Select(cSzuresKifejezes)

            ' CopyToDataTable throws when the filter matches no row, so an empty result keeps
            ' only the columns.
            If aTalalatok.Length > 0 Then
                dtRiport = aTalalatok.CopyToDataTable()
            Else
                dtRiport = dtRiport.Clone()
            End If

        End If

        ' Tables with more than 5000 rows are never printed. The user may instead save them as a
        ' tab-separated file, and then the folder holding that file is opened.
        If dtRiport.Rows.Count > 5000 Then

            If pt_MsgBox.MsgBox(pt_dic.x("A nyomtatásra szánt dokumentum túlságosan hosszú.") & vbCrLf & pt_dic.x("Mentés adat fájlba?"), MsgBoxStyle.Critical + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

                Dim dialog As New SaveFileDialog()

                dialog.DefaultExt = "csv"
                dialog.Filter = "Tabulátorral tagolt szöveges (*.csv)|*.csv"

                If dialog.ShowDialog() = DialogResult.OK Then

                    If pt.DataTable2File(dtRiport, dialog.FileName) Then
                        pt.FajltTartalmazoMappaNyitasa(dialog.FileName)
                    End If

                End If

            End If

        Else

            ' The page and begin-print events of p drive all drawing. From here on, everything
            ' happens inside the handlers below.
            AddHandler p.OldaltartalmanakNyomtatasa, AddressOf OldaltartalmanakNyomtatasa
            AddHandler p.BeginPrint, AddressOf PrintDocument_BeginPrint

            If Not IsNothing(p) Then

                ' lAzonnalNyomtat chooses between sending the report straight to the printer and
                ' opening the print preview.
                If lAzonnalNyomtat Then
                    p.Nyomtass()
                Else
                    p.NyomtatasiNezet()
                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Draws one page: header, page footer, then on the first page the column layout and the label
    ''' box, then the column titles and as many data rows as fit. After the last row it adds the
    ''' totals, the closing text and the signature block, each only if it fits. Setting
    ''' e.HasMorePages makes the event fire again.
    ''' </summary>
    Private Sub OldaltartalmanakNyomtatasa(ByRef sender As Object, ByRef e As PrintPageEventArgs, ByRef cls As cls_printing)

        Dim n As Integer
        Dim m As Integer
        Dim i As Integer
        Dim l As Integer
        Dim cCella As String

        Dim g As Graphics = e.Graphics

        Dim nY As Integer

        If IsNothing(p) Then
            Exit Sub
        End If

        nY = p.FejlecNyomtatasa(cFejlec, , g)

        ' nOldal is reset to 0 in BeginPrint, so the first page of every print pass sets up the
        ' layout again.
        nOldal = nOldal + 1

        p.LablecNyomtatasa(g, -1, 1, True)

        If nOldal = 1 Then

            ' The layout is set up here and not in BeginPrint because it needs the page Graphics
            ' to measure text.
            BeginPrint_ElsoOldalbolHivva(g)

            If nOldal = 1 And Not IsNothing(aCimkekAdattal) Then

                '-- Az első oldalra nyomtatott címkék összeállítása --
                '------------------------------------------------------
                Dim j, m2, n2, x, nCimkeY As Integer

                j = nFejlecCimkeAdattalSzamaEgysorban
                ' Number of label rows, rounded up. For example, 10 labels at 4 per row give 3
                ' rows, the last one holding 2 labels.
                m2 = pt.RoundUp((UBound(aCimkekAdattal) + 1) / nFejlecCimkeAdattalSzamaEgysorban, 0)

                Dim anCimkeSormagassag(m2 - 1) As Integer

                '--- A cimkék maximális magasságainak összeállítása --
                '------------------------------------------------------
                l = 0
                ' First pass: each label row gets the height of its tallest label, where a label's
                ' height is its caption height plus its value height.
                For n2 = 0 To m2 - 1

                    For t As Integer = 0 To j - 1

                        If l > UBound(aCimkekAdattal) Then
                            Exit For
                        End If

                        anCimkeSormagassag(n2) = Math.Max(anCimkeSormagassag(n2), g.MeasureString(aCimkekAdattal(l).cCimke, p.fntCimkeAdattal_Cimke).Height + g.MeasureString(aCimkekAdattal(l).cErtek, p.fntCimkeAdattal_Adat).Height)

                        l = l + 1
                    Next

                Next

                ' nYgap is half a line and serves as the padding around and between label rows.
                Dim nYgap As Single = p.Sorkoz(1, g) / 2

                nY = nY + p.Sorkoz(1, g, p.fntAlapertelmezettNormal)

                ' The box width minus padding on both sides is split evenly between the labels of
                ' one row.
                Dim nCimkeWidth As Integer = (p.nNyomtatasSzelesseg - (2 * nYgap)) / nFejlecCimkeAdattalSzamaEgysorban
                Dim nX As Integer = p.nLmargo + nYgap
                ' Box height = sum of the row heights + 3 gaps + one gap between each pair of
                ' rows. For example, rows of 30 and 40 with a gap of 5 and 2 rows give 70 + 15 + 5
                ' = 90.
                Dim r As Rectangle = New Rectangle(p.nLmargo, nY + p.nTmargo, p.nNyomtatasSzelesseg, _
                                                   anCimkeSormagassag.Sum + (3 * nYgap) + ((m2 - 1) * nYgap))

                g.DrawRectangle(p.penAlapertelmezettVonal, r)

                l = 0
                For n2 = 0 To m2 - 1

                    For t As Integer = 0 To j - 1

                        If l > UBound(aCimkekAdattal) Then
                            Exit For
                        End If

                        nX = p.nLmargo + (nYgap) + (t * nCimkeWidth)

                        '-- Korrekció Y-ra
                        nCimkeY = nY + nYgap

                        For x = 0 To n2 - 1
                            nCimkeY = nCimkeY + anCimkeSormagassag(x)
                            nCimkeY = nCimkeY + nYgap
                        Next

                        p.CimkeNyomtatAdattal(aCimkekAdattal(l).cCimke, aCimkekAdattal(l).cErtek, Brushes.Black, nX, nCimkeY, g, aCimkekAdattal(l).lKiemelt, , nCimkeWidth)

                        l = l + 1

                    Next

                Next

                ' The body of the page continues below the label box.
                nY = nY + r.Height

            End If

        End If

        i = 0
        nY = nY + p.Sorkoz(1, g)

        ' Column titles are drawn in bold, and the title line is as tall as the tallest title.
        For n = 0 To UBound(aOszlop)

            Dim nMaxHP = p.SzovegNyomtatY_Oszlopba(aOszlop(n).cCim, p.fntAlapertelmezettKover, Brushes.Black, n, nY, g, aOszlop(n).nAligment, aOszlop)
            i = Math.Max(i, nMaxHP.Height)

        Next

        nY = nY + i
        nY = nY + p.VonalatHuz(nY, g)

        Dim nOldalElsoSora As Integer = nEddigNyomtatva + 1
        ' The body ends at the footer, or with signature labels 80 units above it, where the
        ' signature block is drawn on every page.
        Dim nAlja As Integer = p.nAlsolablecFelsoSzele - If(IsNothing(aAlairasraHelyCimkek), 0, 80)
        ' The loop resumes after the last row drawn on the previous page. When all rows are done
        ' it does not run, so a page can hold only the closing parts.
        For n = nEddigNyomtatva + 1 To dtRiport.Rows.Count - 1

            i = 0

            For m = 0 To UBound(aOszlop)

                ' Cells that hold nothing but spaces and line breaks count as empty, so they do
                ' not add height to the row.
                cCella = pt.SFormat(dtRiport.Rows(n)(m), aOszlop(m).cFormat)

                If Trim(Replace(cCella, vbCrLf, "")) = "" Then
                    cCella = ""
                End If

                ' Called with Y = -1 (measure only); only the returned height is used here, to size the
                ' row before anything is drawn.
                Dim nMaxHP = p.SzovegNyomtatY_Oszlopba(Trim(cCella), p.fntAlapertelmezettNormal, Brushes.Black, m, -1, g, aOszlop(m).nAligment, aOszlop)
                i = Math.Max(i, nMaxHP.Height)

            Next

            ' In barcode mode each row is five times as tall as its text, to make room for the
            ' barcode.
            If lVonalkodotOszlopotVonalkoddal Then
                i = i * 5
            End If

            ' n = nOldalElsoSora means no row has fit yet on this page. If even this row cannot
            ' fit under the header, the only way out is to stop. Otherwise pages would be
            ' requested without end.
            If n = nOldalElsoSora Then

                '-- Nem fértek ki a margón az első bejegyzések --
                If nY + i > nAlja Then

                    pt_MsgBox.MsgBox("A riport fej- és lábléce együtt túl sok helyet foglal el, a tételsorok nem nyomtathatóak, a nyomtatás nem lehetséges.", MsgBoxStyle.Critical)

                    Exit Sub

                End If

            End If

            ' A row is drawn only if it ends above the footer (or the signature block). Otherwise
            ' the page ends and the same row is tried again on the next page, because
            ' nEddigNyomtatva has not moved.
            If nY + i < nAlja Then

                For m = 0 To UBound(aOszlop)

                    If Not lVonalkodotOszlopotVonalkoddal Then

                        ' Every odd row gets a background fill before its text is drawn, which
                        ' gives alternating row shading.
                        If m = 0 And n Mod 2 <> 0 Then
                            Dim rc As New Rectangle(p.nLmargo, nY + p.nTmargo, p.nNyomtatasSzelesseg, i)
                            g.FillRectangle(p.brsAlapertelmezettKitoltes, rc)
                        End If

                    End If

                    cCella = pt.SFormat(dtRiport.Rows(n)(m), aOszlop(m).cFormat)

                    If Not lVonalkodotOszlopotVonalkoddal Then
                        p.SzovegNyomtatY_Oszlopba(cCella, p.fntAlapertelmezettNormal, Brushes.Black, m, nY, g, aOszlop(m).nAligment, aOszlop)
                    Else
                        If m = 0 Then
                            ' The asterisks around the value are the start and stop characters
                            ' that Code 39 expects. The barcode is drawn on two lines, and the
                            ' other columns start one line lower.
                            p.SzovegNyomtatY_Oszlopba("*" & cCella & "*" & vbCrLf & "*" & cCella & "*", p.fntVonalkod3of9, Brushes.Black, m, nY, g, aOszlop(m).nAligment, aOszlop)
                        Else
                            p.SzovegNyomtatY_Oszlopba(vbCrLf & cCella, p.fntAlapertelmezettNormal, Brushes.Black, m, nY, g, aOszlop(m).nAligment, aOszlop)
                        End If
                    End If

                    ' Totals accumulate only while p.lOldalakMegszamolva is False. Once it is True
                    ' the totals already stored in aOszlop are used as they are.
                    If aOszlop(m).lSum Then

                        If Not p.lOldalakMegszamolva Then

                            Dim pn As Integer

                            pn = -1

                            If pt.SUBound(aOszlop(m).nSum_Szamitott) >= 0 Then

                                ' With grouping, the row goes to the slot whose stored group name
                                ' equals the row's value in the first grouping column. For
                                ' example, group values A, B, A create slot 0 for A and slot 1 for
                                ' B, and the third row adds to slot 0.
                                If Not IsNothing(aCsoportositas) Then

                                    For t As Integer = 0 To pt.SUBound(aOszlop(m).nSum_Szamitott)

                                        If aOszlop(m).cSum_Csoport(t) = dtRiport.Rows(n)(aCsoportositas(0)) Then

                                            pn = t
                                            Exit For

                                        End If

                                    Next

                                Else

                                    ' Without grouping, all rows add to slot 0.
                                    pn = 0

                                End If

                            End If

                            ' No matching slot exists, so both parallel arrays grow by one. The
                            ' new index may raise nCsoportokSzama.
                            If pn = -1 Then

                                ReDim Preserve aOszlop(m).cSum_Csoport(pt.SUBound(aOszlop(m).cSum_Csoport) + 1)
                                ReDim Preserve aOszlop(m).nSum_Szamitott(pt.SUBound(aOszlop(m).nSum_Szamitott) + 1)

                                pn = UBound(aOszlop(m).nSum_Szamitott)

                                nCsoportokSzama = Math.Max(nCsoportokSzama, pn + 1)

                            End If

                            aOszlop(m).nSum_Szamitott(pn) = aOszlop(m).nSum_Szamitott(pn) + pt.Sval(dtRiport.Rows(n)(m))

                            If Not IsNothing(aCsoportositas) Then
                                aOszlop(m).cSum_Csoport(pn) = dtRiport.Rows(n)(aCsoportositas(0))
                            End If

                        End If

                    End If

                Next

                nY = nY + i

                nEddigNyomtatva = n

                ' When the first column's value changes between this row and the next one, two
                ' lines are drawn under this row, closing a group. The last row is skipped here,
                ' because the closing line after the table is drawn separately.
                If lElsoOszloponkentCsoportositvaAlahuz Then

                    If cElsoOszloponkentCsoportositvaAlahuzElozoErtek = "" Then

                        cElsoOszloponkentCsoportositvaAlahuzElozoErtek = pt.Strim(dtRiport.Rows(n)(0))

                    End If

                    If Not n = dtRiport.Rows.Count - 1 Then

                        If Not pt.Strim(dtRiport.Rows(n + 1)(0)) = cElsoOszloponkentCsoportositvaAlahuzElozoErtek Then

                            cElsoOszloponkentCsoportositvaAlahuzElozoErtek = pt.Strim(dtRiport.Rows(n + 1)(0))

                            nY = nY + p.VonalatHuz(nY, g, Pens.Black)
                            nY = nY + p.VonalatHuz(nY, g, Pens.Black)

                        End If

                    End If

                End If

            Else

                e.HasMorePages = True

                Exit For
            End If

        Next

        ' This is reached only after the last row has been drawn. It closes the table with a line.
        If nEddigNyomtatva + 1 = dtRiport.Rows.Count Then
            p.VonalatHuz(nY, g)
            nY = nY + 2
        End If

        '- A riportok sum-oszlopa -
        If Not IsNothing(aSumOszlopkNevei) And nEddigNyomtatva + 1 = dtRiport.Rows.Count Then

            ' The caption and the totals are printed only if one bold line per group fits above the
            ' footer (or the signature block).
            If nY + (p.Sorkoz(1, g, p.fntAlapertelmezettKover) * (nCsoportokSzama)) > nAlja Then
                e.HasMorePages = True
            Else
                ' The row count in the caption is the index of the last row plus one.
                p.SzovegNyomtatY("Összesen (" & nEddigNyomtatva + 1 & " sor) :", p.fntAlapertelmezettKover, Brushes.Black, nY, g, HorizontalAlignment.Left, 1, 1)

                ' For each requested sum name, the first column with that caption prints one bold
                ' line per group, with the group name in the grouping column and the total in its
                ' own column.
                For n = 0 To UBound(aSumOszlopkNevei)

                    For m = 0 To UBound(aOszlop)

                        If aSumOszlopkNevei(n) = aOszlop(m).cCim Then

                            For nSumCsoport = 0 To pt.SUBound(aOszlop(m).nSum_Szamitott)

                                If Not nCsoportNevOszlopa > UBound(aOszlop) Then

                                    p.SzovegNyomtatY_Oszlopba(Format(aOszlop(m).cSum_Csoport(nSumCsoport), aOszlop(nCsoportNevOszlopa).cFormat), p.fntAlapertelmezettKover, Brushes.Black, nCsoportNevOszlopa, nY + (p.Sorkoz(1, g, p.fntAlapertelmezettKover) * nSumCsoport), g, aOszlop(nCsoportNevOszlopa).nAligment, aOszlop)
                                    p.SzovegNyomtatY_Oszlopba(Format(aOszlop(m).nSum_Szamitott(nSumCsoport), aOszlop(m).cFormat), p.fntAlapertelmezettKover, Brushes.Black, m, nY + (p.Sorkoz(1, g, p.fntAlapertelmezettKover) * nSumCsoport), g, aOszlop(m).nAligment, aOszlop)

                                End If

                            Next
                            Exit For
                        End If

                    Next

                Next

                ' The block takes one bold line per group, even for columns that have fewer
                ' groups.
                nY = nY + (p.Sorkoz(1, g, p.fntAlapertelmezettKover) * nCsoportokSzama)

            End If

        End If

        '- A záró szöveg -
        If nEddigNyomtatva + 1 = dtRiport.Rows.Count And Not e.HasMorePages Then

            If (nY + g.MeasureString("" & vbCrLf & cRiportLablecSzoveg, p.fntRiportZaroSzoveg).Height) > nAlja Then
                e.HasMorePages = True
            Else
                p.SzovegNyomtatY("" & vbCrLf & cRiportLablecSzoveg, p.fntRiportZaroSzoveg, Brushes.Black, nY, g, HorizontalAlignment.Left, 1, 1)
            End If

        End If

        '-----------------------------------------
        '-- Aláírásra hely: címkék nyomtatása --
        '--------------------------------------

        If Not IsNothing(aAlairasraHelyCimkek) Then

            ' The print width is split evenly among the signature labels. For example, 3 labels
            ' across 600 units give columns of 200.
            Dim nOszlopszelesseg1 As Integer = p.nNyomtatasSzelesseg / (UBound(aAlairasraHelyCimkek) + 1)
            Dim aCimkenekSzanoOszlopok(UBound(aAlairasraHelyCimkek)) As cls_printing.str_Oszlop

            For nCs = 0 To UBound(aAlairasraHelyCimkek)

                aCimkenekSzanoOszlopok(nCs).nSzelesseg = nOszlopszelesseg1

            Next

            '--Nyomtatjuk az aláírásra szánt címkéket oszloponként---
            For nCs = 0 To UBound(aAlairasraHelyCimkek)

                ' Each signature starts at the same height, so the labels stand side by side.
                ' Under a centred dotted line, the label text is centred.
                nY = p.nAlsolablecFelsoSzele - 80

                'Kihúzzuk az aláírásra a vonalat:
                nY = nY + p.SzovegNyomtatY_Oszlopba(pt.Repeat(".", 90), p.fntAlapertelmezettNormal, p.brushCimkekEsAdatok, nCs, nY, g, HorizontalAlignment.Center, aCimkenekSzanoOszlopok).Height

                p.SzovegNyomtatY_Oszlopba(aAlairasraHelyCimkek(nCs), p.fntAlapertelmezettNormal, p.brushCimkekEsAdatok, nCs, nY, g, HorizontalAlignment.Center, aCimkenekSzanoOszlopok)

            Next

        End If


    End Sub

    ''' <summary>
    ''' Runs when a print pass starts, before any page. It names the job, resets the per-pass state
    ''' and sets the row cursor to -1.
    ''' </summary>
    Private Sub PrintDocument_BeginPrint(sender As Object, e As PrintEventArgs)

        Dim pd As PrintDocument = DirectCast(sender, PrintDocument)

        pd.DocumentName = NyomtatasiDokumentumNeve(Replace(cFejlec, vbCrLf, "-"), cEgyediSorszam)
        cElsoOszloponkentCsoportositvaAlahuzElozoErtek = ""
        nOldal = 0

        '- A nyomtatandó oszlopok között nem szereplő mezőket kizárjuk (csak egyszer).

        If Not lPrintDocument_BeginPrint_MarFutott Then

            Dim cmezokAmiNemKell As String = ""

            If Not IsNothing(aNyomtatandoOszlopokNevei) Then

                For i = 0 To dtRiport.Columns.Count - 1

                    Dim lNyomtatandoMezoKozott = False

                    For j = 0 To UBound(aNyomtatandoOszlopokNevei)
                        If dtRiport.Columns(i).ColumnName = aNyomtatandoOszlopokNevei(j) Then
                            lNyomtatandoMezoKozott = True
                            Exit For
                        End If
                    Next

                    If Not lNyomtatandoMezoKozott Then
                        cmezokAmiNemKell = cmezokAmiNemKell & dtRiport.Columns(i).ColumnName & ";"
                    End If

                Next

            End If

            If cmezokAmiNemKell <> "" Then

                ' The names were joined with ";", so the split leaves an empty final item, which
                ' is skipped.
                Dim aMezok() As String = Split(cmezokAmiNemKell, ";")

                For j = 0 To UBound(aMezok)

                    If aMezok(j) <> "" Then
                        dtRiport.Columns.Remove(aMezok(j))
                    End If

                Next

            End If

        End If

        lPrintDocument_BeginPrint_MarFutott = True

        nEddigNyomtatva = -1

    End Sub

    ''' <summary>
    ''' Builds the column layout from the table: captions, sum flags, widths fitted to the print
    ''' width, left positions, and alignment and format by data type.
    ''' </summary>
    Sub BeginPrint_ElsoOldalbolHivva(g As Graphics)

        Dim n As Integer
        Dim m As Integer
        Dim x As Single = 0
        Dim f As Single
        Dim fv As Single
        Dim fLeft As Single
        Dim cTipus As String

        If IsNothing(aOszlop) Then

            ReDim aOszlop(dtRiport.Columns.Count - 1)

            For n = 0 To dtRiport.Columns.Count - 1

                aOszlop(n).cCim = dtRiport.Columns(n).Caption

                If Not IsNothing(aCsoportositas) Then

                    If dtRiport.Columns(n).Caption = aCsoportositas(0) Then
                        nCsoportNevOszlopa = n
                    End If

                End If

            Next

            '-- id mező nélküli riportok formázása --
            If aOszlop(UBound(aOszlop)).cCim = "id" Or pt.SRight(aOszlop(UBound(aOszlop)).cCim, 3) = "_id" Then
                ReDim Preserve aOszlop(UBound(aOszlop) - 1)
            End If

        End If

        '-- Summás oszlopok megjelölése --
        If Not IsNothing(aSumOszlopkNevei) Then

            For n = 0 To UBound(aSumOszlopkNevei)

                For m = 0 To UBound(aOszlop)

                    If aOszlop(m).cCim = aSumOszlopkNevei(n) Then
                        aOszlop(m).lSum = True
                    End If

                Next

            Next

        End If

        For n = 0 To UBound(aOszlop)

            'Szélesség
            aOszlop(n).nSzelesseg = g.MeasureString(aOszlop(n).cCim & "_", p.fntAlapertelmezettKover).Width

            '-- Max szélesség a tartalomból --
            For m = 0 To Math.Min(500, dtRiport.Rows.Count - 1) 'Legfeljebb 500 sorba nézünk bele.

                cTipus = dtRiport.Rows(m)(n).GetType().Name

                Select Case cTipus

                    ' Date columns get a fixed width, that of a sample date, and are not
                    ' stretched.
                    Case "DateTime", "Date"
                        aOszlop(n).nSzelesseg = g.MeasureString("9999.99.99_", p.fntAlapertelmezettNormal).Width
                        aOszlop(n).lMeretezheto = False

                    Case "Decimal"
                        aOszlop(n).nSzelesseg = Math.Max(aOszlop(n).nSzelesseg, g.MeasureString("9 999 999 999.99", p.fntAlapertelmezettNormal).Width)
                        aOszlop(n).lMeretezheto = False

                    Case Else
                        aOszlop(n).nSzelesseg = Math.Max(aOszlop(n).nSzelesseg, g.MeasureString(dtRiport.Rows(m)(n).ToString() & "_", p.fntAlapertelmezettNormal).Width)
                        aOszlop(n).lMeretezheto = True

                End Select

            Next

            '-- Summás oszlop esetén a számaik szélessége is számít --
            If aOszlop(n).lSum And pt.SUBound(aOszlop(n).nSum_Szamitott) >= 0 Then
                aOszlop(n).nSzelesseg = Math.Max(aOszlop(n).nSzelesseg, g.MeasureString(pt.SFormat(aOszlop(n).nSum_Szamitott(0), aOszlop(n).cFormat) & "_", p.fntAlapertelmezettNormal).Width)
            End If

        Next

        For n = 0 To UBound(aOszlop)

            'Szélesség
            If aOszlop(n).nSzelesseg > 300 And aOszlop(n).cCim <> "Grafikon" And aOszlop(n).cCim <> "Eloszlás" Then
                aOszlop(n).nSzelesseg = 150
            End If

        Next

        '-------------------------------------------
        '-- Oszlopok szélességének meghatározása --
        '----------------------------------------------

        nMeretezhetoOszlopokSzelessege = 0
        x = 0

        For n = 0 To UBound(aOszlop)

            If aOszlop(n).lMeretezheto Then
                nMeretezhetoOszlopokSzelessege = nMeretezhetoOszlopokSzelessege + aOszlop(n).nSzelesseg
            Else
                x = x + aOszlop(n).nSzelesseg
            End If

        Next

        ' Resizable columns are scaled so that all columns together fill the print width. For
        ' example, width 700, fixed columns 200 and resizable columns 1000 give f = 0.5. If fixed
        ' columns alone exceed the width, f becomes 0.
        fv = (p.nNyomtatasSzelesseg - x)
        If nMeretezhetoOszlopokSzelessege > 0 Then
            f = Math.Max(0, fv / nMeretezhetoOszlopokSzelessege)
        Else
            f = 1
        End If

        fLeft = 0

        If IsNothing(aOszlopSzelessegekSzazalekban) Then

            For n = 0 To UBound(aOszlop)

                If aOszlop(n).lMeretezheto Then
                    aOszlop(n).nSzelesseg = aOszlop(n).nSzelesseg * f
                End If

                aOszlop(n).nLeft = fLeft
                fLeft = fLeft + aOszlop(n).nSzelesseg

            Next

        Else

            '--Ha a hívó megadta az oszlop-szélesség %-okat--
            For n = 0 To UBound(aOszlop)

                aOszlop(n).nSzelesseg = p.nNyomtatasSzelesseg * (aOszlopSzelessegekSzazalekban(n) / 100)

                aOszlop(n).nLeft = fLeft
                fLeft = fLeft + aOszlop(n).nSzelesseg

            Next

        End If

        ' Alignment and number format come from the type of the first row's value. An empty table
        ' leaves both unset.
        For n = 0 To UBound(aOszlop)

            If dtRiport.Rows.Count > 0 Then
                cTipus = dtRiport.Rows(0)(n).GetType().Name

                Select Case cTipus

                    Case "Int32"
                        aOszlop(n).nAligment = HorizontalAlignment.Right
                        aOszlop(n).cFormat = "# ### ### ##0"

                    Case "Decimal"
                        aOszlop(n).nAligment = HorizontalAlignment.Right
                        aOszlop(n).cFormat = "# ### ### ##0.00"

                    Case "DateTime"
                        aOszlop(n).nAligment = HorizontalAlignment.Left
                        aOszlop(n).cFormat = "yyyy.MM.dd"

                    Case Else
                        aOszlop(n).nAligment = HorizontalAlignment.Left

                End Select
            End If
        Next

    End Sub

    ''' <summary>
    ''' Builds the print job name from the report title and a serial. Without a serial, the current
    ''' date and time converted to a string is used. A given serial has "/" and "-" turned into "_"
    ''' and is lowercased.
    ''' </summary>
    Function NyomtatasiDokumentumNeve(cDokumentumNeve As String, Optional ByVal cDokumentumEgyediSorszama As String = "") As String
        '- Nem csak az oldalak között történő navigálásban,
        '  hanem a nyomtatások listájában is segít.

        Dim cEredmeny As String

        If cDokumentumEgyediSorszama = "" Then
            cDokumentumEgyediSorszama = Now()
        Else
            cDokumentumEgyediSorszama = Replace(cDokumentumEgyediSorszama, "/", "_")
            cDokumentumEgyediSorszama = Replace(cDokumentumEgyediSorszama, "-", "_")
            cDokumentumEgyediSorszama = LCase(cDokumentumEgyediSorszama)
        End If

        ' The lowercased title and the serial are joined with "_" and passed through pt.Eke and
        ' pt.CsakSzamEsBetuMaradhat, with "_/-" as the extra argument.
        cEredmeny = pt.CsakSzamEsBetuMaradhat(pt.Eke(LCase(cDokumentumNeve), True) & "_" & cDokumentumEgyediSorszama, "_/-")

        Return cEredmeny

    End Function

End Module
