''' <summary>
''' Prints cash vouchers and period cash reports through cls_printing, and creates new vouchers with
''' their item rows inside one database transaction. Each print routine loads its rows into
''' module-level tables, hooks a page handler to the printer's OldaltartalmanakNyomtatasa event and
''' opens the print preview. The handler then draws one page per call and sets HasMorePages to ask
''' for the next. Paging state lives in module fields: nSorNyomtatva holds the last printed row
''' index (-1 for none) for both print paths, nPeldanyNyomtatva and nPOldal track copies and pages
''' of a voucher, and the report's running totals add up across pages. KezdoPenzkeszletAdottNapon
''' supplies the opening balance shown on the report, and Letrehoz numbers and inserts the vouchers
''' that the print routines later read back.
''' </summary>
Module pt_PenztarbizonylatNyomtatasa
    ''' <summary>
    ''' dtPZT holds the item rows of the voucher being printed, ordered by id, and header-level
    ''' values are read from its first row; dtPZT_Osszeg holds the one-row total of Összeg over
    ''' those items.
    ''' </summary>
    Private dtPZT, dtPZT_Osszeg As DataTable
    ''' <summary>
    ''' Printer for voucher printing, kept at module level while the preview runs the page handler;
    ''' the report routine uses its own local printer instead.
    ''' </summary>
    Private p As cls_printing
    Private cCim As String
    ''' <summary>
    ''' True when two copies share one sheet, one in the top half and one in the bottom half; forced
    ''' off when there are more than 7 item rows.
    ''' </summary>
    Private lEgyLapos As Boolean

    'Jelentések
    Private dTol, dIg As Date
    ''' <summary>
    ''' Cash-desk id for the report, set before the preview starts; nPOldal is the page number
    ''' within the current voucher copy, and only page 1 gets the details block.
    ''' </summary>
    Private nPt_t_hazipenztar_alapadatok_id, nPOldal As Integer
    ''' <summary>
    ''' Desk data is loaded on the first report page and read again on the closing page for its
    ''' decimal setting; dtT holds the report's item rows.
    ''' </summary>
    Private dtPt_v_t_hazipenztar_alapadatok, dtT As DataTable
    ''' <summary>
    ''' Report totals grow across pages and are only printed and zeroed on the closing page.
    ''' </summary>
    Private nGyOsszesBevetel As Decimal = 0
    Private nGyOsszesKiadas As Decimal = 0
    ''' <summary>
    ''' Index of the last row printed; the page handlers resume from the next index after a page
    ''' break and set it back to -1 when a document or copy ends.
    ''' </summary>
    Private nSorNyomtatva As Integer = -1
    ''' <summary>
    ''' Number of voucher copies fully drawn so far in the current rendering pass.
    ''' </summary>
    Private nPeldanyNyomtatva As Integer = 0

    ''' <summary>
    ''' Opening balance of the given cash desks at the start of dTol: the signed sum of every item
    ''' dated strictly before dTol, plus the desks' starting balances. Example: a starting balance
    ''' of 10000 with earlier items +5000 and -2000 gives 13000; items dated on dTol itself are not
    ''' counted.
    ''' </summary>
    Public Function KezdoPenzkeszletAdottNapon(aPt_t_hazipenztar_alapadatok_id() As Integer, dTol As Date) As Decimal
        Dim nEredmeny As Decimal = 0

        'pt_v_penztarbizonylat_tetel alapján
        Dim dt1 As DataTable = SQL.Sql2DataTable("SELECT SUM([Összeg] * [Irány]) FROM pt_v_penztarbizonylat_tetel WHERE [pt_t_hazipenztar_alapadatok_id] IN " & SQL.Array2WhereInhez(aPt_t_hazipenztar_alapadatok_id) & " AND [Kelt]<'" & SQL.SqlDatum(dTol) & "'")
        If dt1.Rows.Count = 1 Then
            nEredmeny += Sval(dt1.Rows(0)(0))
        End If

        'Hozzáadva a nyitó készlet:
        dt1 = SQL.Sql2DataTable("SELECT SUM([Kezdő pénzkészlet]) AS [Kezdő pénzkészlet] FROM pt_v_t_hazipenztar_alapadatok WHERE [id] IN " & SQL.Array2WhereInhez(aPt_t_hazipenztar_alapadatok_id))
        If dt1.Rows.Count = 1 Then
            nEredmeny += Sval(dt1.Rows(0)(0))
        End If

        Return nEredmeny
    End Function

#Region "Pénztárbizonylat nyomtatása"

    ''' <summary>
    ''' Loads the voucher's items, decides the layout and opens the preview; the drawing itself
    ''' happens in PenztarbizonylatNyomtatasa_Event, which is called once per page. lMasolat adds a
    ''' second title line.
    ''' </summary>
    Public Sub PenztarbizonylatNyomtatasa(nPt_penztarbizonylat_fejlec_id As Integer, Optional lMasolat As Boolean = False)
        p = New cls_printing("A4", False)

        ' Row 0 must exist, because the title, direction, copy count and the names on the voucher
        ' all come from the first item row.
        dtPZT = SQL.Sql2DataTable("SELECT * FROM pt_v_penztarbizonylat_tetel WHERE pt_penztarbizonylat_fejlec_id = " & nPt_penztarbizonylat_fejlec_id & " ORDER BY [id]")
        dtPZT_Osszeg = SQL.Sql2DataTable("SELECT SUM([Összeg]) FROM pt_v_penztarbizonylat_tetel WHERE pt_penztarbizonylat_fejlec_id = " & nPt_penztarbizonylat_fejlec_id)

        cCim = IIf(dtPZT.Rows(0)("Irány") = 1, "BEVÉTELI", "KIADÁSI") & " PÉNZTÁRBIZONYLAT"
        If lMasolat Then cCim &= vbCrLf & "másolat"
        lEgyLapos = dtPZT.Rows(0)("Egy lapra nyomtasson több példányt")
        ' More than 7 rows switch to the multi-page layout, one copy per page run, whatever the
        ' row's own setting says.
        If dtPZT.Rows.Count > 7 Then lEgyLapos = False ' Több oldal, mindegy, hogy milyen formátumú
        ' A new printer object is created on each call, so the handler is attached to that
        ' instance only.
        AddHandler p.OldaltartalmanakNyomtatasa, AddressOf PenztarbizonylatNyomtatasa_Event

        ' Start at page 1 of the first copy so that the details block is printed.
        nPOldal = 1

        ' The printer and the tray come from two saved settings, looked up by control name.
        p.NyomtatasiNezet(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_reg_cmb_BizonylatokNyomtatasanakHelye"),
                          EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_reg_cmb_BizonylatokNyomtatasanakHelyeTalca"))
    End Sub

    ''' <summary>
    ''' Draws one page of the voucher, starting with copy nPeldanyNyomtatva+1. In one-sheet mode
    ''' both copies go on a single page, the second starting at half height; otherwise each call
    ''' draws at most one copy and returns with HasMorePages set while rows or copies remain.
    ''' </summary>
    Private Sub PenztarbizonylatNyomtatasa_Event(ByRef sender As Object, ByRef e As System.Drawing.Printing.PrintPageEventArgs, ByRef cls As cls_printing)
        Dim g As Graphics = e.Graphics
        Dim n As Integer = 0
        Dim nEgySornyiOszlop As Integer = 0
        ' Half of the printable height, the boundary between the two copies in one-sheet mode.
        Dim nYfelezo As Integer = cls.nNyomtatasMagassag / 2

        n = 0

        ' A rendering pass that starts over at page 1 also starts over at copy 1.
        If cls.nOldalSzam = 1 Then nPeldanyNyomtatva = 0
        cls.PrintDocument1.DocumentName = NyomtatasiDokumentumNeve(cCim, dtPZT.Rows(0)("Bizonylat sorszáma"))

        ' The upper bound is 2 in one-sheet mode whatever Példányszám says, matching the count in
        ' the copy sentence printed below.
        For nPeldany As Integer = nPeldanyNyomtatva + 1 To IIf(lEgyLapos, 2, dtPZT.Rows(0)("Példányszám"))
            If lEgyLapos And nPeldany = 2 Then
                ' The second copy begins in the lower half, so n jumps to the midpoint.
                n = nYfelezo
            End If
            If lEgyLapos Then
                ' The first copy uses the default header position (-1); the second copy's header
                ' sits just below the midpoint plus the top margin.
                n += cls.FejlecNyomtatasa(cCim, "", g, IIf(nPeldany = 1, -1, nYfelezo + cls.nTmargo))
            Else
                n += cls.FejlecNyomtatasa(cCim, "", g)
            End If
            '	lablec nyomtatása
            If lEgyLapos Then
                ' In one-sheet mode the first copy's footer goes just above the midpoint and the
                ' second copy's uses the default bottom position.
                cls.LablecNyomtatasa(g, IIf(nPeldany = 1, nYfelezo - cls.nBmargo, -1), 2)
            Else
                cls.LablecNyomtatasa(g, -1, dtPZT.Rows(0)("Példányszám"))
            End If

            ' Only the first page of each copy carries the serial number, parties, date and total;
            ' continuation pages go straight to the item table.
            If nPOldal = 1 Then

                Dim nMasolatStr As Integer

                If lEgyLapos Then
                    nMasolatStr = 2
                Else
                    nMasolatStr = dtPZT.Rows(0)("Példányszám")
                End If

                'Példányszám értelmezése:
                cls.SzovegNyomtatY("Ez a bizonylat " & nMasolatStr & " példányban készült, ez a(z) " & nPeldany & " példány", cls.fntAlapertelmezettKicsi, Brushes.Black, n, g)

                '	Sorszám
                n += cls.SzovegNyomtatY("Sorszám: " & dtPZT.Rows(0)("Bizonylat sorszáma"), cls.fntAlapertelmezettKover, Brushes.Black, n, g, HorizontalAlignment.Right).Height
                ' The copy sentence is drawn without moving n and the right-aligned serial shares
                ' its line, so only the serial's height advances n before this rule.
                cls.VonalatHuz(n, g)

                n += 8

                With dtPZT.Rows(0)

                    cls.CimkeNyomtatAdattal("Pénztár neve", .Item("Pénztár neve"), Brushes.Black, cls.nLmargo, n, g)
                    ' The label depends on direction but the value is the same column either way;
                    ' it sits at 5 cm on the same line as the desk name.
                    cls.CimkeNyomtatAdattal(IIf(.Item("Irány") = 1, "Befizető", "Átvevő") & " neve", .Item("Be/Ki fizető neve"), Brushes.Black, cls.CmX(5), n, g)

                    '	Kelt:
                    n += cls.CimkeNyomtatAdattal("Kelt", .Item("Kelt"), Brushes.Black, -1, n, g).Height

                    n += 8

                    ' The amount comes from dtPZT_Osszeg, the sum over all items rather than one
                    ' row; it is printed in figures here and spelled out at 5 cm on the same line.
                    cls.CimkeNyomtatAdattal("Összeg", PenzKiir(dtPZT_Osszeg.Rows(0)(0), .Item("Tizedesek használata")), Brushes.Black, cls.nLmargo, n, g, True)
                    cls.CimkeNyomtatAdattal("Összeg kiírva", "*" & SzamBetuvel(dtPZT_Osszeg.Rows(0)(0), 999999) & "*", Brushes.Black, cls.CmX(5), n, g)


                    'Pénznem
                    n += cls.CimkeNyomtatAdattal("Pénznem", .Item("Pénznem"), Brushes.Black, -1, n, g).Height

                End With

            End If

            '	Oszlopok meghatározása:
            Dim n0 As Integer = 0
            ' Item columns start at 0, 4 cm and 8 cm; the amount column is right-aligned.
            Dim n1 As Integer = cls.CmX(4)
            Dim n2 As Integer = cls.CmX(8)

            '	fejléc nyomtatása:
            n += 8
            ' Column headings are repeated on every page of a copy, continuation pages included.
            cls.SzovegNyomtatXY("Készpénzforgalmi jogcím", cls.fntAlapertelmezettKover, Brushes.Black, n0, n, g)
            cls.SzovegNyomtatXY("Könyvelési számlaszám", cls.fntAlapertelmezettKover, Brushes.Black, n1, n, g)
            cls.SzovegNyomtatXY("Szöveg", cls.fntAlapertelmezettKover, Brushes.Black, n2, n, g)
            n += cls.SzovegNyomtatY("Összeg", cls.fntAlapertelmezettKover, Brushes.Black, n, g, HorizontalAlignment.Right).Height

            cls.VonalatHuz(n, g)

            Dim i As Integer
            ' Resumes after the last row printed on the previous page; a fresh copy starts at 0
            ' because nSorNyomtatva is -1.
            For i = nSorNyomtatva + 1 To dtPZT.Rows.Count - 1
                With dtPZT.Rows(i)

                    cls.SzovegNyomtatXY(.Item("Készpénzforgalmi jogcím"), cls.fntAlapertelmezettNormal, Brushes.Black, n0, n, g)
                    cls.SzovegNyomtatXY(.Item("Könyvelési számlaszám"), cls.fntAlapertelmezettNormal, Brushes.Black, n1, n, g)
                    Dim cSzoveg As String = Strim(.Item("Szöveg"))
                    If lEgyLapos Then
                        ' In one-sheet mode long text is cut so that a row keeps to one line: text
                        ' over 48 characters becomes its first 45 plus three dots, 48 characters
                        ' in all.
                        If cSzoveg.Length > 48 Then
                            cSzoveg = SLeft(cSzoveg, 45) & "..."
                        End If
                    End If
                    cls.SzovegNyomtatXY(cSzoveg, cls.fntAlapertelmezettNormal, Brushes.Black, n2, n, g)
                    ' The amount's height is taken as the row height and also serves as the
                    ' estimate for the next row in the space check below.
                    nEgySornyiOszlop = cls.SzovegNyomtatY(PenzKiir(.Item("Összeg"), True), cls.fntAlapertelmezettKover, Brushes.Black, n, g, HorizontalAlignment.Right).Height
                    n = n + nEgySornyiOszlop
                    ' Progress is recorded before a possible page break so that the next page
                    ' continues with row i+1.
                    nSorNyomtatva = i
                    '	Meg kell-e nézni, hogy van-e elég hely nyomtatáshoz:
                    If Not lEgyLapos Then
                        ' If one more row of the same height would cross the top of the footer,
                        ' the page is closed. nPeldanyNyomtatva is unchanged, so the next call
                        ' continues the same copy, and nPOldal above 1 skips the details block.
                        ' One-sheet mode needs no check because it has at most 7 rows.
                        If n + nEgySornyiOszlop > cls.nAlsolablecFelsoSzele Then
                            e.HasMorePages = True
                            nPOldal += 1
                            Exit Sub
                        End If
                    End If
                End With
            Next
            ' When the loop runs out, i is one past the last index, so this holds once every row
            ' of the copy is out, including on a page that printed no rows.
            If i - 1 = dtPZT.Rows.Count - 1 Then
                '   lezártak lesznek az oszlopok, így itt csak meg kell nézni, hogy fér-e ide is.
                If Not lEgyLapos Then
                    ' The closing block needs about 6 cm. If it does not fit, a new page is
                    ' requested; with nSorNyomtatva at the last index, that page prints only the
                    ' table heading and the closing block.
                    If n + cls.Cm(6) > cls.nAlsolablecFelsoSzele Then
                        nPOldal += 1
                        e.HasMorePages = True
                        Exit For
                    End If
                End If

                If lEgyLapos Then
                    ' Pads the space so the signature lines land at the same height whatever the
                    ' row count: 3 rows ask for 10 - 3 = 7 spacings, and 7 rows ask for 3, the
                    ' same as the multi-page layout.
                    n += cls.Sorkoz(7 - dtPZT.Rows.Count + 3, g)
                Else
                    n += cls.Sorkoz(3, g)
                End If
                ' Each pair of calls shares a line: the first call leaves n alone and the second
                ' adds its height.
                cls.SzovegNyomtatY(Repeat(".", 90), cls.fntAlapertelmezettNormal, Brushes.Black, n, g, HorizontalAlignment.Center, 2)
                n += cls.SzovegNyomtatY(Repeat(".", 90), cls.fntAlapertelmezettNormal, Brushes.Black, n, g, HorizontalAlignment.Center, 2, 2).Height
                cls.SzovegNyomtatY("Kiállító bélyegzője, aláírása", cls.fntAlapertelmezettKicsi, Brushes.Black, n, g, HorizontalAlignment.Center, 2)
                n += cls.SzovegNyomtatY("Összeg " & IIf(dtPZT.Rows(0)("Irány") = 1, "befizetőjének", "átvevőjének") & " aláírása, szig.száma", cls.fntAlapertelmezettKicsi, Brushes.Black, n, g, HorizontalAlignment.Center, 2, 2).Height
                ' The issuer's name comes from row 0 of dtPt_v_t_felhasznalo, and the other
                ' party's name comes from the voucher.
                cls.SzovegNyomtatY(dtPt_v_t_felhasznalo.Rows(0)("Név"), cls.fntAlapertelmezettKicsi, Brushes.Black, n, g, HorizontalAlignment.Center, 2)
                n += cls.SzovegNyomtatY(dtPZT.Rows(0)("Be/Ki fizető neve"), cls.fntAlapertelmezettKicsi, Brushes.Black, n, g, HorizontalAlignment.Center, 2, 2).Height

                If lEgyLapos Then
                    ' The check table sits 2.5 cm above the bottom of its half in one-sheet mode,
                    ' or above the bottom of the page for the second copy and the multi-page
                    ' layout.
                    EllenorosTablazat(IIf(nPeldany = 1, nYfelezo - cls.Cm(2.5), cls.nNyomtatasMagassag - cls.Cm(2.5)), g, cls)
                Else
                    EllenorosTablazat(cls.nNyomtatasMagassag - cls.Cm(2.5), g, cls)
                End If
                ' Copy finished: page and row state are reset so the next copy starts again from
                ' the details block and row 0.
                nPeldanyNyomtatva += 1
                nPOldal = 1
                nSorNyomtatva = -1
                If Not lEgyLapos Then
                    ' In the multi-page layout each copy starts on a new page, so Példányszám 3
                    ' gives at least three pages. After the last copy HasMorePages stays unset and
                    ' printing ends. In one-sheet mode the loop instead goes on to the second copy
                    ' on the same page.
                    If nPeldanyNyomtatva < dtPZT.Rows(0)("Példányszám") Then
                        e.HasMorePages = True
                    End If
                    Exit For
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Draws a one-row table 0.8 cm tall across the full print width, with its top edge at nAktY,
    ''' split into five equal labelled cells. It returns the row height, which the callers here
    ''' ignore.
    ''' </summary>
    Private Function EllenorosTablazat(nAktY As Integer, ByRef g As Graphics, ByRef cls As cls_printing) As Integer
        Dim nOszlopSzelesseg As Integer
        Dim nSorMagassag As Integer = cls.Cm(0.8)
        ' Example: a print width of 1900 gives DX = 380 and vertical lines at 0, 380, 760, 1140,
        ' 1520 and 1900.
        Dim DX As Integer = cls.nNyomtatasSzelesseg / 5  'Ennyivel lép egyt az X koordináta:

        cls.VonalNyomtat(0, nAktY, cls.nNyomtatasSzelesseg, nAktY, g)
        cls.VonalNyomtat(0, nAktY + nSorMagassag, cls.nNyomtatasSzelesseg, nAktY + nSorMagassag, g)

        ' Six vertical lines bound five cells; the last line uses the full width, so any rounding
        ' in DX leaves no gap at the right edge.
        For j As Integer = 0 To 5
            If j <> 5 Then
                nOszlopSzelesseg = DX * j
            Else
                nOszlopSzelesseg = cls.nNyomtatasSzelesseg
            End If

            cls.VonalNyomtat(nOszlopSzelesseg, nAktY, nOszlopSzelesseg, nAktY + nSorMagassag, g)

            Select Case j

                Case 0
                    ' Each label goes in the top-left corner of its cell; j = 5 draws only the
                    ' closing line.
                    cls.SzovegNyomtatXY("Ellenőr:", cls.fntAlapertelmezettKicsi, Brushes.Black, DX * j, nAktY, g)
                Case 1
                    cls.SzovegNyomtatXY("Utalványozó:", cls.fntAlapertelmezettKicsi, Brushes.Black, DX * j, nAktY, g)
                Case 2
                    cls.SzovegNyomtatXY("Könyvelő:", cls.fntAlapertelmezettKicsi, Brushes.Black, DX * j, nAktY, g)
                Case 3
                    cls.SzovegNyomtatXY("Pénztáros:", cls.fntAlapertelmezettKicsi, Brushes.Black, DX * j, nAktY, g)
                Case 4
                    cls.SzovegNyomtatXY("Melléklet(db):", cls.fntAlapertelmezettKicsi, Brushes.Black, DX * j, nAktY, g)

            End Select
        Next
        Return nSorMagassag
    End Function

#End Region

#Region "Pénztárjelentés nyomtatása"

    ''' <summary>
    ''' Stores the desk, the period and fresh paging state in module fields, loads the period's
    ''' items and opens the preview; PenztarJelentesNyomtatasa_Event then draws each page. The
    ''' printer here is a local object, separate from the module's p.
    ''' </summary>
    Public Sub PenztarJelentesNyomtatasa(nPt_t_hazipenztar_alapadatok_idp As Integer, dTolp As Date, dIgp As Date)
        Dim p As New cls_printing("A4", False)

        dTol = dTolp
        dIg = dIgp
        nPt_t_hazipenztar_alapadatok_id = nPt_t_hazipenztar_alapadatok_idp
        nSorNyomtatva = -1
        nGyOsszesBevetel = 0
        nGyOsszesKiadas = 0

        ' Both ends of the period are inclusive, and rows are listed in id order.
        dtT = SQL.Sql2DataTable("SELECT * FROM pt_v_penztarbizonylat_tetel WHERE pt_t_hazipenztar_alapadatok_id=" & nPt_t_hazipenztar_alapadatok_id & " AND [Kelt]>='" & SQL.SqlDatum(dTol) & "' AND [Kelt]<='" & SQL.SqlDatum(dIg) & "' ORDER BY id")

        AddHandler p.OldaltartalmanakNyomtatasa, AddressOf PenztarJelentesNyomtatasa_Event
        p.NyomtatasiNezet(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_reg_cmb_BizonylatokNyomtatasanakHelye"),
                          EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_reg_cmb_BizonylatokNyomtatasanakHelyeTalca"))
    End Sub

    ''' <summary>
    ''' Draws one report page. The heading, period and footer appear on every page, and the balances
    ''' only on page 1. Item rows follow from nSorNyomtatva+1 until the page fills; after the last
    ''' row come the totals, the control box, the signature and the check table.
    ''' </summary>
    Private Sub PenztarJelentesNyomtatasa_Event(ByRef sender As Object, ByRef e As System.Drawing.Printing.PrintPageEventArgs, ByRef cls As cls_printing)
        Dim g As Graphics = e.Graphics
        Dim n As Integer = 0

        n += cls.FejlecNyomtatasa("IDŐSZAKI PÉNZTÁRJELENTÉS", "", g)
        cls.PrintDocument1.DocumentName = NyomtatasiDokumentumNeve("IDŐSZAKI PÉNZTÁRJELENTÉS")

        ' The period is printed as yyyy.MM.dd-yyyy.MM.dd, right-aligned.
        n += cls.SzovegNyomtatY("Időszak: " & Format(dTol, "yyyy.MM.dd") & "-" & Format(dIg, "yyyy.MM.dd"), cls.fntAlapertelmezettNormalNagy, Brushes.Black, n, g, HorizontalAlignment.Right).Height
        n += cls.VonalatHuz(n, g)

        'lablec nyomtatása
        cls.LablecNyomtatasa(g)

        ' Desk data is loaded on page 1 and kept in the module field, because the closing page
        ' reads its decimal setting again.
        If cls.nOldalSzam = 1 Then
            dtPt_v_t_hazipenztar_alapadatok = SQL.Sql2DataTable("SELECT * FROM pt_v_t_hazipenztar_alapadatok WHERE id=" & nPt_t_hazipenztar_alapadatok_id)

            Dim n4 As Integer = cls.CmX(0)
            cls.CimkeNyomtatAdattal("Pénztár neve", dtPt_v_t_hazipenztar_alapadatok.Rows(0)("Pénztár neve"), Brushes.Black, n4, n, g, True)

            ' On one line: desk name at 0, currency at 7 cm, opening balance at 10 cm and closing
            ' balance at 13 cm.
            n4 += cls.CmX(7)
            cls.CimkeNyomtatAdattal("Pénznem", dtPt_v_t_hazipenztar_alapadatok.Rows(0)("Pénznem"), Brushes.Black, n4, n, g, True)

            n4 += cls.CmX(3)

            'Kezdő pénzkészlet kiszámítása:
            Dim dt As DataTable = SQL.Sql2DataTable("SELECT SUM([Összeg] * [Irány]) AS [Eredmény] FROM pt_v_penztarbizonylat_tetel WHERE pt_t_hazipenztar_alapadatok_id=" & nPt_t_hazipenztar_alapadatok_id & " AND [Kelt]<'" & SQL.SqlDatum(dTol) & "'")
            ' Opening balance is the signed sum of items before dTol plus the desk's starting
            ' balance, the same figure KezdoPenzkeszletAdottNapon returns for this single desk.
            Dim nKezdoPenzekeszlet As Double = Sval(dt.Rows(0)("Eredmény")) + dtPt_v_t_hazipenztar_alapadatok.Rows(0)("Kezdő pénzkészlet")
            dt.Dispose()

            'Zárókészlet:
            dt = SQL.Sql2DataTable("SELECT SUM([Összeg] * [Irány]) AS [Eredmény] FROM pt_v_penztarbizonylat_tetel WHERE pt_t_hazipenztar_alapadatok_id=" & nPt_t_hazipenztar_alapadatok_id & " AND [Kelt]>='" & SQL.SqlDatum(dTol) & "' AND [Kelt]<='" & SQL.SqlDatum(dIg) & "' ")
            Dim nSzaldo As Double = 0
            If dt.Rows.Count = 1 Then nSzaldo = Sval(dt.Rows(0)(0))
            ' Closing balance = opening + net movement of the period. Example: an opening of 50000
            ' with period items +12000 and -7000 gives 55000.
            Dim nZarokeszlet As Double = nKezdoPenzekeszlet + nSzaldo

            ' The printed opening figure is fetched again through KezdoPenzkeszletAdottNapon
            ' instead of reusing nKezdoPenzekeszlet.
            cls.CimkeNyomtatAdattal("Nyitó pénzkészlet", PenzKiir(KezdoPenzkeszletAdottNapon({nPt_t_hazipenztar_alapadatok_id}, dTol),
                                                                  dtPt_v_t_hazipenztar_alapadatok.Rows(0)("Tizedesek használata")), Brushes.Black, n4, n, g, True)
            n4 += cls.CmX(3)
            n += cls.CimkeNyomtatAdattal("Záró pénzkészlet", PenzKiir(nZarokeszlet, dtPt_v_t_hazipenztar_alapadatok.Rows(0)("Tizedesek használata")), Brushes.Black, n4, n, g, True).Height

            n += 8
        End If

        '	Oszlopok specifikálása:
        Dim nLKelt As Integer = cls.Cm(0)
        Dim nLSorszam As Integer = cls.Cm(3)
        Dim nLSzoveg As Integer = cls.Cm(6)
        ' Income and expense columns are right-aligned boxes near the right edge. Both are
        ' nLKiadas - nLBevetel wide, so the income box ends where the expense box starts.
        Dim nLBevetel As Integer = cls.nNyomtatasSzelesseg - cls.CmX(6) + cls.nLmargo
        Dim nLKiadas As Integer = cls.nNyomtatasSzelesseg - cls.CmX(3) + cls.nLmargo

        '	fejléc nyomtatása:
        cls.SzovegNyomtatXY("Kelt", cls.fntAlapertelmezettKover, Brushes.Black, nLKelt, n, g)
        cls.SzovegNyomtatXY("Sorszám", cls.fntAlapertelmezettKover, Brushes.Black, nLSorszam, n, g)
        cls.SzovegNyomtatXY("Szöveg", cls.fntAlapertelmezettKover, Brushes.Black, nLSzoveg, n, g)
        cls.SzovegNyomtatXY("Bevétel", cls.fntAlapertelmezettKover, Brushes.Black, nLBevetel, n, g, HorizontalAlignment.Right, , nLKiadas - nLBevetel)
        n += cls.SzovegNyomtatXY("Kiadás", cls.fntAlapertelmezettKover, Brushes.Black, nLKiadas, n, g, HorizontalAlignment.Right, , nLKiadas - nLBevetel).Height

        n += cls.VonalatHuz(n, g)

        'Vizsgálni, hogy van-e elég hely nyomtatásra 
        'oszlopok nyomtatása:
        Dim i As Integer
        ' Resumes after the last row printed; the column heading above is drawn again on each
        ' page.
        For i = nSorNyomtatva + 1 To dtT.Rows.Count - 1
            With dtT.Rows(i)

                cls.SzovegNyomtatXY(.Item("Kelt"), cls.fntAlapertelmezettNormal, Brushes.Black, nLKelt, n, g)
                cls.SzovegNyomtatXY(.Item("Bizonylat sorszáma"), cls.fntAlapertelmezettNormal, Brushes.Black, nLSorszam, n, g)
                cls.SzovegNyomtatXY(.Item("Szöveg"), cls.fntAlapertelmezettNormal, Brushes.Black, nLSzoveg, n, g)

                ' Irány -1 rows go to the expense column and total, and Irány 1 rows to the income
                ' column and total.
                Select Case .Item("Irány")
                    Case -1
                        nGyOsszesKiadas += .Item("Összeg")
                        n += cls.SzovegNyomtatXY(PenzKiir(.Item("Összeg"), .Item("Tizedesek használata")), cls.fntAlapertelmezettNormal, Brushes.Black, nLKiadas, n, g, HorizontalAlignment.Right, , nLKiadas - nLBevetel).Height

                    Case 1
                        nGyOsszesBevetel += .Item("Összeg")
                        n += cls.SzovegNyomtatXY(PenzKiir(.Item("Összeg"), .Item("Tizedesek használata")), cls.fntAlapertelmezettNormal, Brushes.Black, nLBevetel, n, g, HorizontalAlignment.Right, , nLKiadas - nLBevetel).Height

                End Select

                nSorNyomtatva = i
                ' Breaks the page when one more line would cross the top of the footer;
                ' nSorNyomtatva already points at this row, so the next page continues with the
                ' following one.
                If n + cls.Sorkoz(1, g) > cls.nAlsolablecFelsoSzele Then
                    e.HasMorePages = True
                    Exit Sub
                End If
            End With
        Next

        ' After the loop, i is one past the last index, so this block runs once every row is out.
        If i - 1 = dtT.Rows.Count - 1 Then
            '   lezártak lesznek az oszlopok, így itt csak meg kell nézni, hogy fér-e ide is.
            If n + cls.Cm(6) > cls.nAlsolablecFelsoSzele Then
                ' The closing block needs about 6 cm. Without that space the page ends here, and
                ' the next page prints only the heading and the closing block, because no rows
                ' remain.
                e.HasMorePages = True
                Exit Sub
            End If


            'A tábla végét is meg kell rajzolni, a javítási mód miatt:
            n += cls.VonalatHuz(n, g)
            ' The totals line puts the expense total under Kiadás and the income total under
            ' Bevétel, using the desk's decimal setting.
            cls.SzovegNyomtatXY("Összesen forgalom:", cls.fntAlapertelmezettKover, Brushes.Black, nLKelt, n, g)
            cls.SzovegNyomtatXY(PenzKiir(nGyOsszesKiadas, dtPt_v_t_hazipenztar_alapadatok.Rows(0)("Tizedesek használata")), cls.fntAlapertelmezettKover, Brushes.Black, nLKiadas, n, g, HorizontalAlignment.Right, , nLKiadas - nLBevetel)
            n += cls.SzovegNyomtatXY(PenzKiir(nGyOsszesBevetel, dtPt_v_t_hazipenztar_alapadatok.Rows(0)("Tizedesek használata")), cls.fntAlapertelmezettKover, Brushes.Black, nLBevetel, n, g, HorizontalAlignment.Right, , nLKiadas - nLBevetel).Height

            ' Totals are zeroed once printed, so a later rendering pass of the same document adds
            ' up from zero.
            nGyOsszesBevetel = 0
            nGyOsszesKiadas = 0

            n = n + 16

            Dim nKettosSorMagassag As Single = 1

            ' A box 1 cm tall runs from 0 to 13 cm and is split at 7 and 10 cm into three labelled
            ' cells.
            cls.VonalNyomtat(nLKelt, n, cls.Cm(13), n, g)
            cls.VonalNyomtat(nLKelt, n + cls.Cm(nKettosSorMagassag), cls.Cm(13), n + cls.Cm(nKettosSorMagassag), g)
            cls.VonalNyomtat(nLKelt, n, nLKelt, n + cls.Cm(nKettosSorMagassag), g)
            cls.VonalNyomtat(nLKelt + cls.Cm(7), n, nLKelt + cls.Cm(7), n + cls.Cm(nKettosSorMagassag), g)
            cls.VonalNyomtat(nLKelt + cls.Cm(10), n, nLKelt + cls.Cm(10), n + cls.Cm(nKettosSorMagassag), g)
            cls.VonalNyomtat(nLKelt + cls.Cm(13), n, nLKelt + cls.Cm(13), n + cls.Cm(nKettosSorMagassag), g)

            cls.SzovegNyomtatXY("Pénztárellenőrzés szerinti záró pénzkészlet:", cls.fntAlapertelmezettKicsiKover, Brushes.Black, nLKelt, n, g)
            cls.SzovegNyomtatXY("Többlet:", cls.fntAlapertelmezettKicsiKover, Brushes.Black, cls.Cm(7), n, g)
            cls.SzovegNyomtatXY("Hiány:", cls.fntAlapertelmezettKicsiKover, Brushes.Black, cls.Cm(10), n, g)
            n = n + cls.Cm(nKettosSorMagassag)

            n = n + 48
            n += cls.SzovegNyomtatY(Repeat(".", 90), cls.fntAlapertelmezettKicsi, Brushes.Black, n, g, HorizontalAlignment.Center, 2, 2).Height
            n += cls.SzovegNyomtatY("A kiállító bélyegzője, aláírása", cls.fntAlapertelmezettKicsi, Brushes.Black, n, g, HorizontalAlignment.Center, 2, 2).Height
            n += cls.SzovegNyomtatY(dtPt_v_t_felhasznalo.Rows(0)("Név"), cls.fntAlapertelmezettKicsi, Brushes.Black, n, g, HorizontalAlignment.Center, 2, 2).Height
            n += cls.Sorkoz(6, g)
            ' n is set to an absolute position: the printable height minus the top margin minus
            ' 1.6 cm. This puts the check table at a fixed place near the page bottom whatever was
            ' printed above.
            n = cls.nNyomtatasMagassag - cls.nTmargo - (2 * cls.Cm(0.8))

            EllenorosTablazat(n, g, cls)
            ' Reset so that a later rendering pass starts again from row 0; HasMorePages is not
            ' set, so this is the last page.
            nSorNyomtatva = -1
            Exit Sub
        End If

    End Sub

#End Region

#Region "Pénztárbizonylat létrehozása"

    ''' <summary>
    ''' Creates a voucher header and its item rows and returns the new header id. It opens a
    ''' transaction only when none is active, so callers can include it in a larger transaction of
    ''' their own.
    ''' </summary>
    Public Function Letrehoz(sFejlec As sUjPenztarBizFejlec, sTetelek() As sUjPenztarBizTetelek) As Integer
        Dim lTranzakcio As Boolean = False
        If Not SQL.lTransactionActive Then
            SQL.BeginTransaction("Pénztárbizonylat létrehozása.")
            lTranzakcio = True
        End If

        ' An unset direction (0) defaults to 1.
        If Sval(sFejlec.nIrany) = 0 Then sFejlec.nIrany = 1
        Dim dt As DataTable = SQL.Sql2DataTableTranzakcioban("SELECT * FROM pt_t_hazipenztar_alapadatok WHERE id=" & sFejlec.nPt_t_hazipenztar_alapadatok_id)
        ' Numbering is kept per desk and per direction, starting from the highest Sorszám so far
        ' for that pair.
        Dim dt0 As DataTable = SQL.Sql2DataTableTranzakcioban("SELECT MAX([Sorszám]) FROM pt_penztarbizonylat_fejlec WHERE [pt_t_hazipenztar_alapadatok_id]=" & sFejlec.nPt_t_hazipenztar_alapadatok_id &
                                                   " AND [Irány]=" & sFejlec.nIrany)
        Dim nUjszam As Integer
        ' With no earlier voucher for this desk and direction, numbering starts from the first
        ' serial configured on the desk for that direction.
        If Sval(dt0.Rows(0)(0)) = 0 Then
            '   Első létrehozása
            Dim dt1 As DataTable = SQL.Sql2DataTableTranzakcioban("SELECT * FROM pt_t_hazipenztar_alapadatok WHERE id=" & sFejlec.nPt_t_hazipenztar_alapadatok_id)
            Select Case sFejlec.nIrany
                Case -1
                    '   kiadási
                    nUjszam = dt1.Rows(0)("Első kiadási bizonylat sorszáma")
                Case 1
                    '   bevételi
                    nUjszam = dt1.Rows(0)("Első bevételi bizonylat sorszáma")
            End Select
            dt1.Dispose()
        Else
            ' Otherwise the next number follows, e.g. a highest of 41 gives 42.
            nUjszam = Sval(dt0.Rows(0)(0)) + 1
        End If

        '	fejléc
        Dim nPt_penztarbizonylat_fejlec_id As Integer
        ' The voucher number is B or K by direction, then the desk's Pénztár jel, then the serial
        ' padded to 8 digits: 42 becomes 00000042. The payer name is cut to 100 characters.
        ' nPt_penztarbizonylat_fejlec_id is passed with the key column "id" and is used afterwards
        ' as the new header's key.
        SQL.Add2Transaction("INSERT INTO pt_penztarbizonylat_fejlec SET [Kelt]='" & SQL.SqlDatum(sFejlec.dKelt) & "',[Sorszám]=" & nUjszam & ",[Bizonylat sorszáma]='" &
                            IIf(sFejlec.nIrany = 1, "B", "K") & "/" & SqlT(Strim(dt.Rows(0)("Pénztár jel"))) & "/" & SRight("00000000" & nUjszam, 8) & "'," &
                            "[Irány]=" & sFejlec.nIrany & "," &
                            "[pt_t_hazipenztar_alapadatok_id]=" & sFejlec.nPt_t_hazipenztar_alapadatok_id & "," &
                            "[pt_t_felhasznalo_id]=" & dtPt_v_t_felhasznalo.Rows(0)("id") & "," &
                            "[Be/Ki fizető neve]='" & SqlT(SLeft(sFejlec.cBeKiFizetoNeve, 100)) & "'" &
                            "", nPt_penztarbizonylat_fejlec_id,
                            , , "id")


        '	tételek
        Dim nOsszeg As Double = 0

        ' Items are taken in order until the first entry whose text and jogcím are both empty, so
        ' the array may end with blank entries; anything after the first blank is skipped.
        For i As Integer = 0 To UBound(sTetelek)
            If sTetelek(i).cSzoveg = "" And sTetelek(i).cJogcim = "" Then Exit For

            SQL.Add2Transaction("INSERT INTO pt_penztarbizonylat_tetel SET [pt_penztarbizonylat_fejlec_id]=" & nPt_penztarbizonylat_fejlec_id & "," &
                                "[Készpénzforgalmi jogcím]='" & SqlT(sTetelek(i).cJogcim) & "'," &
                                "[Könyvelési számlaszám]='" & SqlT(sTetelek(i).cKonyvelesiSzamlaszam) & "'," &
                                "[Szöveg]='" & SqlT(sTetelek(i).cSzoveg) & "'," &
                                "[Összeg]=" & SqlSzam(sTetelek(i).nErtek),
                                -1, , , "id")

            ' Running total of the amounts, used only for the rounding row.
            nOsszeg += sTetelek(i).nErtek
        Next

        '   Forintos kerekítés:
        If dt.Rows(0)("Pénznem") = "HUF" Then
            ' For HUF desks, the total to two decimals is subtracted from OtForintosKerekites of
            ' the whole-unit total, and the difference is posted as a Kerekítés row so the items
            ' add up to the rounded amount. For example, if OtForintosKerekites gives 1235 for
            ' 1233.40, a 1.60 row is added.
            nOsszeg = OtForintosKerekites(SRound(nOsszeg, 0)) - SRound(nOsszeg, 2)

            ' No row is added when the difference is zero.
            If nOsszeg <> 0 Then
                SQL.Add2Transaction("INSERT INTO pt_penztarbizonylat_tetel SET [pt_penztarbizonylat_fejlec_id]=" & nPt_penztarbizonylat_fejlec_id & "," &
                                    "[Készpénzforgalmi jogcím]='" & SqlT("Kerekítés") & "'," &
                                    "[Könyvelési számlaszám]='" & SqlT("-") & "'," &
                                    "[Szöveg]='" & SqlT("-") & "'," &
                                    "[Összeg]=" & SqlSzam(nOsszeg),
                                    -1, , , "id")

            End If
        End If

        ' Only a transaction begun by this function is committed here.
        If lTranzakcio Then
            SQL.EndTransaction()
        End If

        '	Fejléc visszadása
        Return nPt_penztarbizonylat_fejlec_id
    End Function

#Region "Struktúrák"
    '   Fejléc
    '       kötelező: id, kelt, sorszám, irány, pt_t_hazipenztar_alapadatok_id, pt_t_felhasznalo_id, be/ki fizező neve
    '   tételek
    '       kötelező: pt_penztarbizonylat_fejlec_id, készpénzforgalmi jogcím, könyvelési számlaszám, szöveg, összeg

    '   Új bizonylat: fejléc és tétel ugyanaz a struktúra, csak itt kevesebb adat kell. 
    '   Létrehozáskor a zárókészlet- és db- adatok nem módosulnak

    Public Structure sUjPenztarBizFejlec
        ''' <summary>
        ''' Input for a new voucher header; Letrehoz treats an nIrany of 0 as 1 and takes the serial
        ''' number and voucher number from the database, not from this structure.
        ''' </summary>
        Dim nPt_t_hazipenztar_alapadatok_id As Integer
        Dim dKelt As Date
        Dim cBeKiFizetoNeve As String
        Dim nIrany As Integer
    End Structure

    Public Structure sUjPenztarBizTetelek
        ''' <summary>
        ''' One item line; an entry with both cJogcim and cSzoveg empty ends the list that Letrehoz
        ''' reads.
        ''' </summary>
        Dim cJogcim As String
        Dim cKonyvelesiSzamlaszam As String
        Dim cSzoveg As String
        ''' <summary>
        ''' nErtek is Single; Letrehoz adds these values into a Double total before rounding.
        ''' </summary>
        Dim nErtek As Single
    End Structure

#End Region

#End Region

End Module
