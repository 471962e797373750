' Draws one page of a business document from a print-page event. The page has a header with logo,
' title, serial number and barcode, then issuer and customer boxes, a row of dates and payment
' fields, and the item table. After the items come a VAT breakdown with totals, closing notes,
' rich text, signature lines and a footer image. The routine runs once per page and keeps its
' progress in module-level fields such as nOldal, nEddigSorigNyomtatva, the VAT group arrays and
' several already-printed flags. When the next part would pass p.nAlsolablecFelsoSzele, it sets
' e.HasMorePages and returns, and the next call resumes from those fields.
Imports System.IO
Imports System.Data.SqlClient
Imports System.Management
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D

Partial Module bizonylat_nyomtatas

    ''' <summary>
    ''' g and nY are module-level fields. g is taken from this event and nY is zeroed, so the shared
    ''' drawing state belongs to the current page. Direct g drawing calls add p.nTmargo and
    ''' p.nLmargo themselves, while the p helpers are given margin-relative coordinates.
    ''' </summary>
    Private Sub OldaltartalmanakNyomtatasa(ByRef sender As Object, ByRef e As System.Drawing.Printing.PrintPageEventArgs, ByRef cls As cls_printing)
        Dim lSuperUserProgramozas As Boolean = False
        Dim nKezd As Integer
        Dim cSzoveg As String
        Dim nKulonbseg As Integer
        Dim Y As Integer = 0

        nY = 0
        g = e.Graphics
        ' nOldal is incremented before any test, so the first call after the counter is cleared
        ' sees 1 and every later nOldal = 1 check means that page.
        nOldal = nOldal + 1

        If Fejlesztes() And lSuperUserProgramozas Then
            p.SzovegNyomtatY("KÖZÉPEN FENT", p.fntAlapertelmezettNormalNagy, Brushes.Red, 0, g, HorizontalAlignment.Center)
            e.HasMorePages = False
            Exit Sub
        End If

        ' The envelope layout is used only on the first page of the first copy (nPeldanyAkt of 0
        ' or 1), and only when the document block enables two-window envelope addressing. It
        ' prints a sender block, a logo and the recipient's postal address in the window
        ' positions. It then sets nKulonbseg, the vertical offset that pushes everything else on
        ' the page down.
        If nPeldanyAkt <= 1 And nOldal = 1 And dtPt_t_bizonylat_tombok.Rows(0)("Első példány címzése kétablakos LA4 borítékhoz") Then
            Dim cCimszoveg As String = ""
            ' The sender block is built line by line from the company record: name, city, street
            ' and postcode, each ending in a line break.
            cCimszoveg = cCimszoveg + (dtPt_t_cegadatok.Rows(0)("Név") & vbCrLf)
            cCimszoveg = cCimszoveg + (dtPt_t_cegadatok.Rows(0)("Székhely helység") & vbCrLf)
            cCimszoveg = cCimszoveg + (dtPt_t_cegadatok.Rows(0)("Székhely cím") & vbCrLf)
            cCimszoveg = cCimszoveg + (dtPt_t_cegadatok.Rows(0)("Székhely irányítószám") & vbCrLf)
            ' The country line is added only when it is non-empty and its first six characters,
            ' passed through UA, are not MAGYAR, so domestic senders get no country line.
            If UA(SLeft(dtPt_t_cegadatok.Rows(0)("Székhely ország"), 6)) <> "MAGYAR" And Strim(dtPt_t_cegadatok.Rows(0)("Székhely ország")) <> "" Then
                cCimszoveg = cCimszoveg + (dtPt_t_cegadatok.Rows(0)("Székhely ország") & vbCrLf)
            End If
            ' Printed 1.7 cm from the left and 0.5 cm from the top of the printable area, wrapped
            ' to 8 cm.
            p.SzovegNyomtatXY(cCimszoveg, p.fntAlapertelmezettNormal, Brushes.Black, 0 + p.Cm(1.7), p.Cm(0.5), g, HorizontalAlignment.Left, False, p.CmX(8), False)
            ' cLogoFileName and imgLogo are module fields. The logo loaded here is reused below
            ' when the header is laid out, and lLogoKinyomtatvaCimreszen records that it has
            ' already gone into the address area.
            cLogoFileName = LogoFileNevenekBeolvasasa(dtPt_t_cegadatok.Rows(0)("id"))
            If Not Strim(cLogoFileName) = "" And IO.File.Exists(cLogoFileName) Then
                Dim nMaxImageHeight As Single = p.CmY(3)
                Dim nMaxImageWidth As Single = p.CmX(7)
                ' Paper other than A4 gets half of a smaller box (CmY(2)/2 by CmX(5)/2) instead of
                ' 3 cm by 7 cm.
                If cPaperSize <> "A4" Then
                    nMaxImageHeight = p.CmY(2) / 2
                    nMaxImageWidth = p.CmX(5) / 2
                End If
                ' Any failure while loading, scaling or drawing the logo is swallowed and leaves
                ' lLogoKinyomtatvaCimreszen unchanged.
                Try
                    imgLogo = Image.FromFile(cLogoFileName)
                    ' Scaling runs in two passes, height first, and each keeps the aspect ratio.
                    ' Example: a 600 x 300 image with a box 120 high and 280 wide gives ratio 2.5
                    ' and a result of 240 x 120. The width of 240 then fits, so the second pass
                    ' does nothing. Each pass disposes the previous image before replacing it.
                    If imgLogo.Height > nMaxImageHeight Then
                        Dim nArany As Single = imgLogo.Height / nMaxImageHeight
                        Dim thumbImage As Bitmap = New Bitmap(imgLogo, CInt(imgLogo.Width / nArany), CInt(imgLogo.Height / nArany))
                        imgLogo.Dispose()
                        imgLogo = thumbImage
                    End If
                    If imgLogo.Width > nMaxImageWidth Then
                        Dim nArany As Single = imgLogo.Width / nMaxImageWidth
                        Dim thumbImage As Bitmap = New Bitmap(imgLogo, CInt(imgLogo.Width / nArany), CInt(imgLogo.Height / nArany))
                        imgLogo.Dispose()
                        imgLogo = thumbImage
                    End If
                    ' Right-aligned: x is the left margin plus the print width minus the image
                    ' width, and y is 0.5 cm below the top margin.
                    Dim dest As New RectangleF(p.nLmargo + p.nNyomtatasSzelesseg - imgLogo.Width, p.nTmargo + p.Cm(0.5), imgLogo.Width, imgLogo.Height)
                    g.DrawImage(imgLogo, dest)
                    lLogoKinyomtatvaCimreszen = True
                Catch ex As Exception
                End Try
            End If
            Dim cTetelSzoveg As String = ""
            ' The customer record is read only to find a postal address. With exactly one row, the
            ' postal name, optional contact, city, street, postcode and non-domestic country are
            ' used. Otherwise the stored Ügyfél címe text from the header is printed as it is.
            Dim dt As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_t_ugyfel WHERE [id]=" & dtFej.Rows(0)("pt_t_ugyfel_id") & " " &
                          "LIMIT 1")
            If dt.Rows.Count = 1 Then
                '<------ Ha van postázási címre (is) küldés
                cTetelSzoveg = cTetelSzoveg + (dt.Rows(0)("Postázási név") & vbCrLf)
                If Not (Strim(dt.Rows(0)("Kapcsolattartó neve")) = "") Then
                    cTetelSzoveg = cTetelSzoveg + (dt.Rows(0)("Kapcsolattartó neve") & vbCrLf)
                End If
                cTetelSzoveg = cTetelSzoveg + (dt.Rows(0)("Postázási település") & vbCrLf)
                cTetelSzoveg = cTetelSzoveg + (dt.Rows(0)("Postázási cím") & vbCrLf)
                cTetelSzoveg = cTetelSzoveg + (dt.Rows(0)("Postázási irányítószám") & vbCrLf)
                ' Same domestic-country rule as the sender block, but applied through UCase.
                If Not (Strim(dt.Rows(0)("Postázási ország"))) = "" And Not UCase(SLeft(dt.Rows(0)("Postázási ország"), 6)) = "MAGYAR" Then
                    cTetelSzoveg = cTetelSzoveg + (dt.Rows(0)("Postázási ország") & vbCrLf)
                End If
            Else
                '<------ Ha nincs postázási címre küldés
                cTetelSzoveg = cTetelSzoveg + dtFej.Rows(0)("Ügyfél címe")
            End If
            ' A 12-point font in the default family is created only for the recipient and disposed
            ' right after. The address is placed 12.5 cm across and 5 cm down, wrapped to 6 cm.
            Dim fntCimzettFont As Font = New System.Drawing.Font(p.fntAlapertelmezettNormal.Name, 12, FontStyle.Regular)
            p.SzovegNyomtatXY(cTetelSzoveg, fntCimzettFont, Brushes.Black, p.Cm(10) + p.Cm(2.5), p.Cm(5), g, HorizontalAlignment.Left, False, p.CmX(6))
            fntCimzettFont.Dispose()
            ' Draws a 1 cm mark at the left edge, 8 cm from the top of the sheet. The top margin
            ' is subtracted because the helper works margin-relative.
            p.VonalNyomtat(0, p.Cm(8) - p.nTmargo, p.Cm(1), p.Cm(8) - p.nTmargo, g, p.penAlapertelmezettVonal)
            ' The rest of the page starts 1.2 cm below that mark, and every header y value below
            ' adds nKulonbseg.
            nKulonbseg = p.Cm(8) - p.nTmargo + p.CmY(1.2)
        Else
            ' Without the envelope layout, the header starts at the top of the printable area.
            nKulonbseg = 0
        End If

        Dim imgBarcode As Image
        OszlopokMeretezese()
        Dim cEke As String
        ' When the header row is flagged tmp, the barcode encodes the preview text instead of the
        ' serial. Eke prepares the text, and barcode.Code128 renders it with code set B.
        If dtFej.Rows(0)("tmp") Then
            cEke = Eke("ELŐNÉZET", True)
        Else
            cEke = Eke(Trim(dtFej.Rows(0)("Bizonylat sorszám")), True)
        End If
        imgBarcode = barcode.Code128(cEke, "B")
        Dim nLogoM As Integer
        ' nLogoM is the logo height when a logo file name is known and an image is loaded,
        ' otherwise 0, so it affects the header height only when there is a logo.
        If Not cLogoFileName = "" And Not IsNothing(imgLogo) Then nLogoM = imgLogo.Height

        ' The title is the document type name in capitals with a suffix. In register mode the
        ' suffix is NYILVÁNTARTÓ. Otherwise it is MÁSOLAT when a copy is forced, or when copies
        ' are distinguished and ny2 says this is not the original.
        cFejlecSzoveg = UCase(dtPt_x_bizonylattipus.Rows(0)("Bizonylattípus megnevezése"))
        If dtPt_t_bizonylat_tombok.Rows(0)("Bizonylatnyilvántartó üzemmód") Then
            cFejlecSzoveg = cFejlecSzoveg & " NYILVÁNTARTÓ"
        Else
            If lFeltetelNelkulMasolatLegyen Then
                cFejlecSzoveg = cFejlecSzoveg & " MÁSOLAT"
            Else
                If BVal(dtPt_t_bizonylat_tombok.Rows(0)("Példányok megkülönböztetése")) Then
                    If Not ny2.lEzAzEredetiPeldany Then
                        cFejlecSzoveg = cFejlecSzoveg & " MÁSOLAT"
                    End If
                End If
            End If
        End If

        Dim fNagySzam As Font
        ' The compressed invoice format uses the ordinary bold font for the serial, and the
        ' standard format uses the large bold one.
        If TomoritettSzamlaFormatum() Then
            fNagySzam = p.fntAlapertelmezettKover
        Else
            fNagySzam = p.fntAlapertelmezettNormalNagyKover
        End If
        Dim sz As System.Drawing.SizeF
        ' These calls pass -1 as y, and only their returned sizes are used here. They give the
        ' heights of the left column (title) and the right column (label, serial and optional
        ' barcode).
        sz = p.SzovegNyomtatY(cFejlecSzoveg, p.fntAlapertelmezettNormalNagyKover, brushCimkekEsAdatok, -1, g, HorizontalAlignment.Left, 1, 1, True)
        Dim nFejlecBalOldalMagassaga As Integer = sz.Height
        sz = p.SzovegNyomtatY(Strim(dtFej.Rows(0)("Bizonylat sorszám")), fNagySzam, brushCimkekEsAdatok, -1, g, HorizontalAlignment.Right, 1, 1, False)
        Dim nFejlecJobbOldalMagassaga As Integer = sz.Height
        ' fFejlecSzelessig holds the serial's height for a moment so that the label height can be
        ' added to it.
        Dim fFejlecSzelessig As Single = nFejlecJobbOldalMagassaga
        sz = p.SzovegNyomtatY("Sorszám:", p.fntAlapertelmezettNormal, brushCimkekEsAdatok, -1, g, HorizontalAlignment.Right, 1, 1, True)
        nFejlecJobbOldalMagassaga = fFejlecSzelessig + sz.Height

        If dtPt_t_bizonylat_tombok.Rows(0)("Sorszám nyomtatása vonalkódban") Then
            nFejlecJobbOldalMagassaga = nFejlecJobbOldalMagassaga + imgBarcode.Height
        End If
        ' The header band is as tall as its tallest part. Example: logo 90, title 40, and a right
        ' column of 20 + 30 plus a 50 barcode = 100 gives a band of 100.
        nFejlecMagassaga = System.Math.Max(nLogoM, nFejlecBalOldalMagassaga)
        nFejlecMagassaga = System.Math.Max(nFejlecMagassaga, nFejlecJobbOldalMagassaga)

        ' RÉSZLETES LOGO
        If IsNothing(imgLogo) Or lLogoKinyomtatvaCimreszen Then
            ' Without a logo in the header, the title is centered vertically in the band. With a
            ' band of 100 and a title of 40, it starts at 30 plus nKulonbseg.
            nY = ((nFejlecMagassaga - nFejlecBalOldalMagassaga) / 2) + nKulonbseg
            p.SzovegNyomtatY(cFejlecSzoveg, p.fntAlapertelmezettNormalNagyKover, brushCimkekEsAdatok, nY, g,,, 1, 1, True)
        Else
            ' The logo is drawn at the left margin, centered vertically in the band; p.nTmargo is
            ' added because g.DrawImage takes page coordinates. The title is then centered
            ' horizontally.
            nY = ((nFejlecMagassaga - nLogoM) / 2) + p.nTmargo + nKulonbseg
            Dim destLogo As New RectangleF(p.nLmargo, nY, imgLogo.Width, imgLogo.Height)
            g.DrawImage(imgLogo, destLogo)
            nY = ((nFejlecMagassaga - nFejlecBalOldalMagassaga) / 2) + nKulonbseg
            p.SzovegNyomtatY(cFejlecSzoveg, p.fntAlapertelmezettNormalNagyKover, brushCimkekEsAdatok, p.Cm(0) + nY, g, HorizontalAlignment.Center, 1, 1, True)
        End If

        ' SORSZÁM LOGO
        nY = ((nFejlecMagassaga - nFejlecJobbOldalMagassaga) / 2) + nKulonbseg
        ' The right column is centered vertically in the same band, using the nY set just above.
        ' The label, then the serial or preview text, then the barcode are stacked downwards.
        sz = p.SzovegNyomtatY(t2("Sorszám"), p.fntAlapertelmezettNormal, brushCimkekEsAdatok, nY, g, HorizontalAlignment.Right, 1, 1)
        nY = nY + sz.Height

        If dtFej.Rows(0)("tmp") Then
            sz = p.SzovegNyomtatY("ELŐNÉZET", fNagySzam, brushCimkekEsAdatok, nY, g, HorizontalAlignment.Right, 1, 1)
            nY = nY + sz.Height
        Else
            sz = p.SzovegNyomtatY(Trim(dtFej.Rows(0)("Bizonylat sorszám")), fNagySzam, brushCimkekEsAdatok, nY, g, HorizontalAlignment.Right, 1, 1)
            nY = nY + sz.Height
        End If

        ' The barcode rectangle is right-aligned to the printable edge and placed directly under
        ' the serial. It is drawn only when the block asks for barcode serials, matching the
        ' height added to the right column earlier.
        Dim destBarCode As New RectangleF(p.nOldalSzelesseg - p.nRmargo - imgBarcode.Width, p.nTmargo + nY, imgBarcode.Width, imgBarcode.Height)
        If dtPt_t_bizonylat_tombok.Rows(0)("Sorszám nyomtatása vonalkódban") Then
            g.DrawImage(imgBarcode, destBarCode)
        End If

        ' nKezd is the top of the party boxes, 5 units under the header band. nX2 is where the
        ' right (customer) column starts, 5 units past the middle of the print width.
        nKezd = nKulonbseg + nFejlecMagassaga + 5
        Dim nBalOldalX As Integer = 5
        nX2 = (p.nNyomtatasSzelesseg / 2) + 5
        p.VonalatHuz(nKezd, g)
        ' When the document type id is 3, the issuer and customer boxes, date row and copy notice
        ' are printed on every page; for other types, only on the first page. Other pages get just
        ' the header and continue with the item table right under nKezd.
        If nPt_x_bizonylattipus_id = 3 Or nOldal = 1 Then
            cSzoveg = LCase(cFejlecSzoveg)
            cSzoveg = UCase(cSzoveg(0)) & Mid(cSzoveg, 2)
            cSzoveg = "Kibocsátó neve, címe"
            ' The caption over the issuer box depends on the type id. The existing comments mark 5
            ' and 6 as order types, and any other type keeps the issuer caption.
            Select Case nPt_x_bizonylattipus_id
                Case 5 'Rendelés esetén
                    cSzoveg = "Rendelést befogadó cég"
                Case 6 'Megrendelés esetén
                    cSzoveg = "Megrendelő neve, címe"
            End Select
            ' Each column keeps its own running y: nY for the column being built, while Y later
            ' stores the left column's bottom so both columns can be compared at the end.
            sz = p.SzovegNyomtatXY(t2(cSzoveg), p.fntAlapertelmezettNormal, brushCimkekEsAdatok, nBalOldalX, nKezd + 5, g, HorizontalAlignment.Left, False, (p.nNyomtatasSzelesseg / 2) - 10, True, True)
            nY = nKezd + 5 + sz.Height
            Dim fntM As Font
            ' With emphasis enabled, a bold font 2 points larger than the default bold is created
            ' for the issuer's name; otherwise the shared bold font is used.
            If dtPt_t_bizonylat_tombok.Rows(0)("Eladó és vevő nevének kiemelése") Then
                fntM = New System.Drawing.Font(p.fntAlapertelmezettKover.Name, p.fntAlapertelmezettKover.Size + 2, FontStyle.Bold)
            Else
                fntM = p.fntAlapertelmezettKover
            End If
            sz = p.SzovegNyomtatXY(dtPt_t_cegadatok.Rows(0)("Név"), fntM, brushCimkekEsAdatok, nBalOldalX, nY, g,, False, (p.nNyomtatasSzelesseg / 2) - 10)
            nY = nY + sz.Height

            Dim cSor As String
            ' Cheque mode 2 puts the issuer address on one line as "postcode city, street". Other
            ' modes use CimadatSorokNyelvSzerint, with the country name in the document's
            ' languages.
            If Sval(dtFej.Rows(0)("pt_x_sargacsekknyomtatasimodok_id")) = 2 Then
                cSor = ""
                cSor = cSor + (dtPt_t_cegadatok.Rows(0)("Székhely irányítószám") & " ")
                cSor = cSor + (dtPt_t_cegadatok.Rows(0)("Székhely helység") & ", ")
                cSor = cSor + (dtPt_t_cegadatok.Rows(0)("Székhely cím") & vbCrLf)
            Else
                cSor = CimadatSorokNyelvSzerint(OrszagNyelveken(dtPt_t_cegadatok.Rows(0)("Székhely ország"), cT_Nyelv1, cT_Nyelv2), dtPt_t_cegadatok.Rows(0)("Székhely irányítószám"), dtPt_t_cegadatok.Rows(0)("Székhely helység"), dtPt_t_cegadatok.Rows(0)("Székhely cím"))
            End If

            ' The tax number is appended directly after cSor, so the address text supplies the
            ' line break before it; the one-line form ends with vbCrLf.
            cSzoveg = cSor
            cSzoveg = cSzoveg + t2("Adószám") & ": " & dtPt_t_cegadatok.Rows(0)("Adószám")

            ' Extra identifiers (EU tax number, group id) and, further down, email, web, phone and
            ' fax appear only when no cheque is printed. IBAN, SWIFT and bank appear with no
            ' cheque or with a separate cheque. Each optional item is added only when its trimmed
            ' value is non-empty, and it starts with its own line break.
            If dtFej.Rows(0)("pt_x_sargacsekknyomtatasimodok_id") = SargaCsekkNyomtatasa.Nincs Then
                cSzoveg = cSzoveg + IIf(Not Strim(dtPt_t_cegadatok.Rows(0)("Adószám közösségi")) = "", vbCrLf & t2("EU adószám") & ": " & dtPt_t_cegadatok.Rows(0)("Adószám közösségi"), "")
                If dtPt_t_cegadatok.Rows(0)("Csoportazonosító szám") <> "" Then
                    cSzoveg = cSzoveg & vbCrLf & t2("Csoportazonosító szám") & ": " & Strim(dtPt_t_cegadatok.Rows(0)("Csoportazonosító szám"))
                End If
            End If
            cSzoveg = cSzoveg + IIf(Not Strim(dtFej.Rows(0)("Bankszámlaszám")) = "", vbCrLf & t2("Bankszámlaszám") & ": " & dtFej.Rows(0)("Bankszámlaszám"), "")
            If dtFej.Rows(0)("pt_x_sargacsekknyomtatasimodok_id") = SargaCsekkNyomtatasa.Nincs Or dtFej.Rows(0)("pt_x_sargacsekknyomtatasimodok_id") = SargaCsekkNyomtatasa.KulonalloSargaCsekk Then
                cSzoveg = cSzoveg + IIf(Not Strim(dtFej.Rows(0)("IBAN")) = "", vbCrLf & "IBAN: " & dtFej.Rows(0)("IBAN"), "")
                cSzoveg = cSzoveg + IIf(Not Strim(dtFej.Rows(0)("SWIFT")) = "", vbCrLf & "SWIFT: " & dtFej.Rows(0)("SWIFT"), "")
                cSzoveg = cSzoveg + IIf(Not Strim(dtFej.Rows(0)("Bank neve, címe")) = "", vbCrLf & t2("Bank") & ": " & dtFej.Rows(0)("Bank neve, címe"), "")
            End If

            ' A company-specific check enables the block's extra text under the bank account.
            If CegTruckRepair() Then
                If Not Strim(dtPt_t_bizonylat_tombok.Rows(0)("Bankszámlaszám alatt további adatok")) = "" Then
                    cSzoveg = cSzoveg & vbCrLf & Trim(dtPt_t_bizonylat_tombok.Rows(0)("Bankszámlaszám alatt további adatok"))
                End If
            End If
            cSzoveg = cSzoveg + IIf(Not Strim(dtPt_t_cegadatok.Rows(0)("EV nyilvántartási szám")) = "", vbCrLf & t2("EV nyilvántartási szám") & ": " & Strim(dtPt_t_cegadatok.Rows(0)("EV nyilvántartási szám")), "")
            cSzoveg = cSzoveg + IIf(Not Strim(dtPt_t_cegadatok.Rows(0)("Cégjegyzék szám")) = "", vbCrLf & t2("Cégjegyzék szám") & ": " & Strim(dtPt_t_cegadatok.Rows(0)("Cégjegyzék szám")), "")
            If dtFej.Rows(0)("pt_x_sargacsekknyomtatasimodok_id") = SargaCsekkNyomtatasa.Nincs Then
                cSzoveg = cSzoveg + IIf(Not Strim(dtPt_t_cegadatok.Rows(0)("Email")) = "", vbCrLf & "Email: " & LCase(Strim(dtPt_t_cegadatok.Rows(0)("Email"))), "")
                cSzoveg = cSzoveg + IIf(Not Strim(dtPt_t_cegadatok.Rows(0)("Weboldal")) = "", vbCrLf & "Web: " & LCase(Strim(dtPt_t_cegadatok.Rows(0)("Weboldal"))), "")
                cSzoveg = cSzoveg + IIf(Not Strim(dtPt_t_cegadatok.Rows(0)("Telefon")) = "", vbCrLf & "Tel: " & Strim(dtPt_t_cegadatok.Rows(0)("Telefon")), "")
                cSzoveg = cSzoveg + IIf(Not Strim(dtPt_t_cegadatok.Rows(0)("Fax")) = "", vbCrLf & "Fax: " & Strim(dtPt_t_cegadatok.Rows(0)("Fax")), "")
            End If
            ' The issuer's EDI/GLN is printed only when VanIlyenModul(100) is true, the block
            ' enables EDI codes, and the code is set.
            If VanIlyenModul(100) Then
                If dtPt_t_bizonylat_tombok.Rows(0)("EDI kódok nyomtatása") And Strim(dtPt_t_cegadatok.Rows(0)("EDI kód")) <> "" Then
                    cSzoveg = cSzoveg & vbCrLf & "EDI/GLN: " & Strim(dtPt_t_cegadatok.Rows(0)("EDI kód"))
                End If
            End If
            If dtPt_t_bizonylat_tombok.Rows(0)("Kiállító neve a fejlécben") Then
                cSzoveg = cSzoveg & vbCrLf & t2("Kiállította") & ": " & Strim(dtFej.Rows(0)("Kiállította"))
            End If
            If Not Strim(dtFej.Rows(0)("Bizonylatkibocsátó adata alatt kinyomtatandó egyéb szöveg")) = "" Then
                cSzoveg = cSzoveg & vbCrLf & dtFej.Rows(0)("Bizonylatkibocsátó adata alatt kinyomtatandó egyéb szöveg")
            End If
            If Not Strim(dtFej.Rows(0)("Beszállítói adataink")) = "" Then
                cSzoveg = cSzoveg & vbCrLf & dtFej.Rows(0)("Beszállítói adataink")
            End If
            ' Custom header fields: the names of fields on pt_m_bizonylat_fej marked for printing
            ' are read in name order. Each value is then fetched with its own query against this
            ' header's id. Fields with no stored row are left out.
            Dim dEgyedFej As DataTable
            dEgyedFej = SQL.Sql2DataTable("SELECT [Mező neve] FROM pt_x_egyedimezo WHERE [Tábla neve]='pt_m_bizonylat_fej' AND [Bizonylaton legyen kinyomtatva]=TRUE ORDER BY [Mező neve]")

            For nSor As Integer = 0 To dEgyedFej.Rows.Count - 1
                Dim dt As DataTable = SQL.Sql2DataTable("SELECT [" & dEgyedFej.Rows(nSor)("Mező neve") & "] " &
                              "FROM pt_m_bizonylat_fej_egyedimezo " &
                              "WHERE [egyedimezo_pt_m_bizonylat_fej_id]=" & dtFej.Rows(0)("id") & " " &
                              "LIMIT 1")
                If dt.Rows.Count = 1 Then
                    ' The column name is also used as the printed label.
                    cSzoveg = cSzoveg & vbCrLf & Strim(dEgyedFej.Rows(nSor)("Mező neve")) & ": "
                    cSzoveg = cSzoveg & Strim(dt.Rows(0)(0))
                End If
            Next

            ' The whole issuer text is printed in one call, wrapped to half the print width minus
            ' 10, and Y keeps the bottom of the left column.
            sz = p.SzovegNyomtatXY(cSzoveg, p.fntAlapertelmezettNormal, brushCimkekEsAdatok, nBalOldalX, nY, g,, False, (p.nNyomtatasSzelesseg / 2) - 10)
            Y = sz.Height + nY

            Dim cSzoveg2 As String
            ' KimenoRendeles labels the right box as supplier; every other type labels it as
            ' buyer.
            Select Case dtFej.Rows(0)("pt_x_bizonylattipus_id")
                Case Biztip.KimenoRendeles
                    cSzoveg2 = t2("Beszállító neve, címe")
                Case Else
                    cSzoveg2 = t2("Vevő neve, címe")
            End Select
            sz = p.SzovegNyomtatXY(cSzoveg2, p.fntAlapertelmezettNormal, brushCimkekEsAdatok, nX2, nKezd + 5, g, HorizontalAlignment.Left, False, (p.nNyomtatasSzelesseg / 2) - 10, True, True)
            nY = nKezd + 5 + sz.Height
            ' A company-specific layout adds one bold line height of space and indents the
            ' customer's name and address by 25.
            If CegPribedor() Then
                nY = nY + p.SzovegMerese(g, "X", p.fntAlapertelmezettKover).Height
                sz = p.SzovegNyomtatXY(dtFej.Rows(0)("Ügyfél neve"), p.fntAlapertelmezettKover, brushCimkekEsAdatok, nX2 + 25, nY, g, (p.nNyomtatasSzelesseg / 2) - 10, False, (p.nNyomtatasSzelesseg / 2) - 10)
                nY = nY + sz.Height
            Else
                sz = p.SzovegNyomtatXY(dtFej.Rows(0)("Ügyfél neve"), p.fntAlapertelmezettKover, brushCimkekEsAdatok, nX2, nY, g, (p.nNyomtatasSzelesseg / 2) - 10, False, (p.nNyomtatasSzelesseg / 2) - 10)
                nY = nY + sz.Height
            End If

            Dim cSzoveg3 As String = ""
            ' If the stored customer address has no carriage return, it is regenerated from the
            ' customer record and written back to the header row in the database. The printed
            ' address below is rebuilt from the separate postcode, city and street fields in both
            ' branches, so this write changes only stored data.
            Dim cCimAdatok As String = Strim(dtFej.Rows(0)("Ügyfél címe"))
            If InStr(cCimAdatok, vbCr) = 0 Then
                '<------ Az ÜGYFÉLCÍM frissítése
                cCimAdatok = UgyfelcimeOrszaganakMegfeleloen(Sval(dtFej.Rows(0)("pt_t_ugyfel_id")))
                SQL.Sql2Execute("UPDATE pt_m_bizonylat_fej SET [Ügyfél címe]='" & SqlT(cCimAdatok) & "' WHERE [id]=" & dtFej.Rows(0)("id"))
            End If

            ' With the cheque printed under the first copy, the customer address is one line,
            ' "postcode city, street". Otherwise it follows the country-aware layout.
            If dtFej.Rows(0)("pt_x_sargacsekknyomtatasimodok_id") = SargaCsekkNyomtatasa.BizonylatElsoPeldanyanAlul Then
                cCimAdatok = ""
                cCimAdatok = cCimAdatok + Strim(dtFej.Rows(0)("Ügyfél irányítószám")) & " "
                cCimAdatok = cCimAdatok + Strim(dtFej.Rows(0)("Ügyfél település")) & ", "
                cCimAdatok = cCimAdatok + Strim(dtFej.Rows(0)("Ügyfél cím")) & vbCrLf
            Else
                cCimAdatok = CimadatSorokNyelvSzerint(OrszagNyelveken(dtFej.Rows(0)("Ügyfél ország"), cT_Nyelv1, cT_Nyelv2), Strim(dtFej.Rows(0)("Ügyfél irányítószám")), Strim(dtFej.Rows(0)("Ügyfél település")), Strim(dtFej.Rows(0)("Ügyfél cím")))
            End If
            ' In the indented layout the address is printed at once. Otherwise it opens cSzoveg3
            ' and is printed together with the identifiers below.
            If CegPribedor() Then
                sz = p.SzovegNyomtatXY(cCimAdatok, p.fntAlapertelmezettNormal, brushCimkekEsAdatok, nX2 + 25, nY, g, HorizontalAlignment.Left, False, (p.nNyomtatasSzelesseg / 2) - 10, False, False)
                nY = nY + sz.Height
                cCimAdatok = ""
            Else
                cSzoveg3 = cSzoveg3 & cCimAdatok
            End If
            Dim nKicsinyitesKilephelyElerese As Integer = 0
            If CegPribedor() Then
                nKicsinyitesKilephelyElerese = 25
            End If
            ' Each customer line is added only when its trimmed value is non-empty. For the
            ' optional lines, the block's matching print flag must also be set. Every line ends in
            ' vbCrLf.
            If Not Strim(dtFej.Rows(0)("Ügyfél adószám")) = "" Then
                cSzoveg3 = cSzoveg3 & t2("Adószám") & ": " & Strim(dtFej.Rows(0)("Ügyfél adószám")) & vbCrLf
            End If
            If Not Strim(dtFej.Rows(0)("Ügyfél csoportazonosító szám")) = "" Then
                cSzoveg3 = cSzoveg3 & t2("Csoportazonosító szám") & ": " & Strim(dtFej.Rows(0)("Ügyfél csoportazonosító szám")) & vbCrLf
            End If
            If Not Strim(dtFej.Rows(0)("Ügyfél adószám közösségi")) = "" Then
                cSzoveg3 = cSzoveg3 & t2("EU adószám") & ": " & Strim(dtFej.Rows(0)("Ügyfél adószám közösségi")) & vbCrLf
            End If
            If dtPt_t_bizonylat_tombok.Rows(0)("Ügyfél cégjegyzék száma nyomtatása") And Not Strim(dtFej.Rows(0)("Ügyfél cégjegyzék száma")) = "" Then
                cSzoveg3 = cSzoveg3 & t2("Cégjegyzék szám") & ": " & dtFej.Rows(0)("Ügyfél cégjegyzék száma") & vbCrLf
            End If
            If VanIlyenModul(100) Then
                If dtPt_t_bizonylat_tombok.Rows(0)("EDI kódok nyomtatása") And Not Strim(dtFej.Rows(0)("Ügyfél EDI kód")) = "" Then
                    cSzoveg3 = cSzoveg3 & "EDI-GLN: " & dtFej.Rows(0)("Ügyfél EDI kód") & vbCrLf
                End If
            End If
            If dtPt_t_bizonylat_tombok.Rows(0)("Ügyfélkód nyomtatása") And Not Strim(dtFej.Rows(0)("Ügyfélkód")) = "" Then
                cSzoveg3 = cSzoveg3 & t2("Ügyfélkód") & ": " & Strim(dtFej.Rows(0)("Ügyfélkód")) & vbCrLf
            End If
            If dtPt_t_bizonylat_tombok.Rows(0)("Ügyfél kapcsolattartó nyomtatása") And Not Strim(dtFej.Rows(0)("Kapcsolattartó neve")) = "" Then
                ' Without a contact id, the free-text contact name from the header is printed.
                ' With an id, the contact record supplies name, email and phone, each only when
                ' non-empty. Nothing is printed if that record is missing.
                If Sval(dtFej.Rows(0)("pt_t_ugyfel_kapcsolattarto_id")) = 0 Then
                    cSzoveg3 = cSzoveg3 & t2("Kapcsolattartó") & ": " & Strim(dtFej.Rows(0)("Kapcsolattartó neve")) & vbCrLf
                Else
                    Dim dt As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_t_ugyfel_kapcsolattarto WHERE [id]=" & dtFej.Rows(0)("pt_t_ugyfel_kapcsolattarto_id"))
                    If dt.Rows.Count > 0 Then
                        If Strim(dt.Rows(0)("Kapcsolattartó neve")) <> "" Then
                            cSzoveg3 = cSzoveg3 & t2("Kapcsolattartó") & ": " & dt.Rows(0)("Kapcsolattartó neve") & vbCrLf
                        End If
                        If Strim(dt.Rows(0)("Kapcsolattartó email(ek)")) <> "" Then
                            cSzoveg3 = cSzoveg3 & t2("Email") & ": " & Strim(dt.Rows(0)("Kapcsolattartó email(ek)")) & vbCrLf
                        End If
                        If Strim(dt.Rows(0)("Kapcsolattartó telefon")) <> "" Then
                            cSzoveg3 = cSzoveg3 & t2("Telefon") & ": " & dt.Rows(0)("Kapcsolattartó telefon") & vbCrLf
                        End If
                    End If
                End If
            End If
            If dtPt_t_bizonylat_tombok.Rows(0)("Ügyfél email nyomtatása") And Not Strim(dtFej.Rows(0)("Ügyfél email")) = "" Then
                cSzoveg3 = cSzoveg3 & "Email: " & LCase(Strim(dtFej.Rows(0)("Ügyfél email"))) & vbCrLf
            End If
            If dtPt_t_bizonylat_tombok.Rows(0)("Ügyfél telefon nyomtatása") And Not Strim(dtFej.Rows(0)("Ügyfél telefon")) = "" Then
                cSzoveg3 = cSzoveg3 & "Tel.: " & Strim(dtFej.Rows(0)("Ügyfél telefon")) & vbCrLf
            End If
            If dtPt_t_bizonylat_tombok.Rows(0)("Ügyfél fax nyomtatása") And Not Strim(dtFej.Rows(0)("Ügyfél fax")) = "" Then
                cSzoveg3 = cSzoveg3 & "Fax: " & Strim(dtFej.Rows(0)("Ügyfél fax")) & vbCrLf
            End If
            ' When the pt_EDI check accepts the customer's EDI code, an EDI-IV line is added from
            ' the customer's invoice-recipient GLN, or N/A when that is missing or empty.
            If pt_EDI.GlnKodAlza(Strim(dtFej.Rows(0)("Ügyfél EDI kód"))) Then
                Dim dt As DataTable = SQL.Sql2DataTable("SELECT [Számlabefogadó GLN] FROM pt_t_ugyfel WHERE [id]=" & dtFej.Rows(0)("pt_t_ugyfel_id") & " LIMIT 1")
                If dt.Rows.Count = 1 AndAlso Not Strim(dt.Rows(0)("Számlabefogadó GLN")) = "" Then
                    cSzoveg3 = cSzoveg3 & "EDI-IV: " & Strim(dt.Rows(0)("Számlabefogadó GLN")) & vbCrLf
                Else
                    cSzoveg3 = cSzoveg3 & "EDI-IV: N/A" & vbCrLf
                End If
            End If
            If Not Strim(dtFej.Rows(0)("Bizonylaton ügyfél adata alatt kinyomtatandó egyéb szöveg")) = "" Then
                cSzoveg3 = cSzoveg3 & Strim(dtFej.Rows(0)("Bizonylaton ügyfél adata alatt kinyomtatandó egyéb szöveg")) & vbCrLf
            End If
            sz = p.SzovegNyomtatXY(cSzoveg3, p.fntAlapertelmezettNormal, brushCimkekEsAdatok, nX2, nY, g, HorizontalAlignment.Left, False, (p.nNyomtatasSzelesseg / 2) - 10, False, False)
            nY = nY + sz.Height
            ' Each extra section of the right column starts with a rule across the right half at
            ' the current nY and a caption 5 units lower. This covers the shipping address,
            ' invoice recipient, order, loading data and custom fields. nY then advances by what
            ' was printed.
            If BVal(dtPt_t_bizonylat_tombok.Rows(0)("Vevő szállítási címének nyomtatása")) Then
                Dim cSzallitasiCim As String = ""
                Dim dt As DataTable = SQL.Sql2DataTable("SELECT * " &
                              "FROM pt_m_bizonylat_fej_szallitasicim " &
                              "WHERE [pt_m_bizonylat_fej_id]=" & dtFej.Rows(0)("id") & " " &
                              "LIMIT 1")
                If dt.Rows.Count = 1 Then
                    p.VonalNyomtat((p.nNyomtatasSzelesseg / 2), nY, p.nNyomtatasSzelesseg, nY, g)
                    sz = p.SzovegNyomtatXY(t2("Szállítási cím"), p.fntAlapertelmezettNormal, brushCimkekEsAdatok, nX2, nY + 5, g, HorizontalAlignment.Left, False, (p.nNyomtatasSzelesseg / 2) - 10, True, True)
                    nY = nY + 5 + sz.Height

                    cSzallitasiCim = cSzallitasiCim & dt.Rows(0)("Név") & vbCrLf
                    ' With the name-only option, only the shipping address name is printed.
                    If Not BVal(dtPt_t_bizonylat_tombok.Rows(0)("Vevő szállítási címhez csak annak megnevezését nyomtassa")) Then
                        cSzallitasiCim = cSzallitasiCim & CimadatSorokNyelvSzerint(OrszagNyelveken(dt.Rows(0)("Ország"), cT_Nyelv1, cT_Nyelv2), Strim(dt.Rows(0)("Irányítószám")), dt.Rows(0)("Helység"), dt.Rows(0)("Cím"))
                        If Strim(dt.Rows(0)("Kapcsolattartó neve")) <> "" Then
                            cSzallitasiCim = cSzallitasiCim & Strim(dt.Rows(0)("Kapcsolattartó neve")) & vbCrLf
                        End If
                        If Strim(dt.Rows(0)("Telefon")) <> "" Then
                            cSzallitasiCim = cSzallitasiCim & Strim(dt.Rows(0)("Telefon")) & vbCrLf
                        End If
                    End If
                    If VanIlyenModul(100) Then
                        If dtPt_t_bizonylat_tombok.Rows(0)("EDI kódok nyomtatása") And Not Strim(dt.Rows(0)("EDI kód")) = "" Then
                            cSzallitasiCim = cSzallitasiCim & "EDI-GLN: " & dt.Rows(0)("EDI kód") & vbCrLf
                        End If
                    End If
                    sz = p.SzovegNyomtatXY(cSzallitasiCim, p.fntAlapertelmezettNormal, brushCimkekEsAdatok, nX2, nY, g, HorizontalAlignment.Left, False, (p.nNyomtatasSzelesseg / 2) - 10, False, False)
                    nY = nY + sz.Height
                End If
                dt.Dispose()
            End If
            ' Invoice recipient data comes from a view keyed by header id, and the section is
            ' skipped entirely when no row exists.
            Dim dtSzamlaFizeto As New DataTable
            dtSzamlaFizeto = SQL.Sql2DataTable("SELECT * FROM pt_v_m_bizonylat_fej_szamlafizeto WHERE [pt_m_bizonylat_fej_id]=" & dtFej.Rows(0)("id") & " " &
                              "LIMIT 1")
            If dtSzamlaFizeto.Rows.Count = 1 Then
                p.VonalNyomtat((p.nNyomtatasSzelesseg / 2), nY, p.nNyomtatasSzelesseg, nY, g)
                sz = p.SzovegNyomtatXY(t2("Számlabefogadó"), p.fntAlapertelmezettNormal, brushCimkekEsAdatok, nX2, nY + 5, g, HorizontalAlignment.Left, False, (p.nNyomtatasSzelesseg / 2) - 10, True, False)
                nY = nY + 5 + sz.Height
                If True Or dtSzamlaFizeto.Rows(0)("pt_t_ugyfel_id") <> dtFej.Rows(0)("pt_t_ugyfel_id") Then
                    Dim cSzamlaFee As String = ""
                    cSzamlaFee = cSzamlaFee & dtSzamlaFizeto.Rows(0)("Számlafizető számlázási név") & vbCrLf
                    cSzamlaFee = cSzamlaFee & CimadatSorokNyelvSzerint(OrszagNyelveken(dtSzamlaFizeto.Rows(0)("Számlafizető számlázási ország"), cT_Nyelv1, cT_Nyelv2), dtSzamlaFizeto.Rows(0)("Számlafizető számlázási irányítószám"), dtSzamlaFizeto.Rows(0)("Számlafizető számlázási település"), dtSzamlaFizeto.Rows(0)("Számlafizető számlázási cím"))
                    If Not Strim(dtSzamlaFizeto.Rows(0)("Számlafizető adószám")) = "" Then
                        cSzamlaFee = cSzamlaFee & t2("Adószám") & ": " & Strim(dtSzamlaFizeto.Rows(0)("Számlafizető adószám")) & vbCrLf
                    End If

                    If Not Strim(dtSzamlaFizeto.Rows(0)("Számlafizető csoportazonosító szám")) = "" Then
                        cSzamlaFee = cSzamlaFee & t2("Csoportazonosító szám") & ": " & Strim(dtSzamlaFizeto.Rows(0)("Számlafizető csoportazonosító szám")) & vbCrLf
                    End If
                    If Not Strim(dtSzamlaFizeto.Rows(0)("Számlafizető adószám közösségi")) = "" Then
                        cSzamlaFee = cSzamlaFee & t2("EU adószám") & ": " & Strim(dtSzamlaFizeto.Rows(0)("Számlafizető adószám közösségi")) & vbCrLf
                    End If
                    If Not Strim(dtSzamlaFizeto.Rows(0)("Számlafizető EDI kód")) = "" Then
                        cSzamlaFee = cSzamlaFee & "EDI-GLN: " & dtSzamlaFizeto.Rows(0)("Számlafizető EDI kód") & vbCrLf
                    End If
                    ' Contact details for the invoice recipient follow the same rule as in the
                    ' customer box: header text without a contact id, the contact record with one.
                    If Sval(dtFej.Rows(0)("pt_t_ugyfel_kapcsolattarto_id")) = 0 Then
                        If Not Strim(dtFej.Rows(0)("Kapcsolattartó neve")) = "" Then
                            cSzamlaFee = cSzamlaFee & t2("Kapcsolattartó") & ": " & dtFej.Rows(0)("Kapcsolattartó neve") & vbCrLf
                        End If
                        If Not Strim(dtFej.Rows(0)("Ügyfél email")) = "" Then
                            cSzamlaFee = cSzamlaFee & t2("Email") & ": " & dtFej.Rows(0)("Ügyfél email") & vbCrLf
                        End If
                        If Not Strim(dtFej.Rows(0)("Ügyfél telefon")) = "" Then
                            cSzamlaFee = cSzamlaFee & t2("Telefon") & ": " & dtFej.Rows(0)("Ügyfél telefon") & vbCrLf
                        End If
                    Else
                        Dim dt As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_t_ugyfel_kapcsolattarto WHERE [id]=" & dtFej.Rows(0)("pt_t_ugyfel_kapcsolattarto_id"))
                        If dt.Rows.Count > 0 Then
                            If Not Strim(dt.Rows(0)("Kapcsolattartó neve")) = "" Then
                                cSzamlaFee = cSzamlaFee & t2("Kapcsolattartó") & ": " & dt.Rows(0)("Kapcsolattartó neve") & vbCrLf
                            End If
                            If Not Strim(dt.Rows(0)("Kapcsolattartó email(ek)")) = "" Then
                                cSzamlaFee = cSzamlaFee & t2("Email") & ": " & Strim(dt.Rows(0)("Kapcsolattartó email(ek)")) & vbCrLf
                            End If
                            If Not Strim(dt.Rows(0)("Kapcsolattartó telefon")) = "" Then
                                cSzamlaFee = cSzamlaFee & t2("Telefon") & ": " & dt.Rows(0)("Kapcsolattartó telefon") & vbCrLf
                            End If
                        End If
                    End If
                    sz = p.SzovegNyomtatXY(cSzamlaFee, p.fntAlapertelmezettNormal, brushCimkekEsAdatok, nX2, nY, g, HorizontalAlignment.Left, False, (p.nNyomtatasSzelesseg / 2) - 10, False, False)
                    nY = nY + sz.Height
                Else
                    sz = p.SzovegNyomtatXY(t2("A számlabefogadó azonos a vevővel."), p.fntAlapertelmezettNormal, brushCimkekEsAdatok, nX2, nY, g, HorizontalAlignment.Left, False, (p.nNyomtatasSzelesseg / 2) - 10, False, False)
                    nY = nY + sz.Height
                End If
            End If

            ' The orderer is printed by UgyfelAdatNyomtatasa only when a positive orderer id
            ' exists and the customer view returns exactly one row.
            If Sval(dtFej.Rows(0)("Megrendelő pt_t_ugyfel_id")) > 0 Then
                Dim dtMegrendeloUgy As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_v_t_ugyfel WHERE [id]=" & SqlSzam(dtFej.Rows(0)("Megrendelő pt_t_ugyfel_id")) & " LIMIT 1")
                If dtMegrendeloUgy.Rows.Count = 1 Then
                    UgyfelAdatNyomtatasa("Megrendelő", dtMegrendeloUgy)
                End If
                dtMegrendeloUgy.Dispose()
            End If

            ' The customer order section needs both the block flag and a non-empty order number;
            ' its date line is optional.
            If BVal(dtPt_t_bizonylat_tombok.Rows(0)("Vevői rendelés sorszáma nyomtatása")) And Not Strim(dtFej.Rows(0)("Vevői rendelés sorszáma")) = "" Then
                Dim cRendelesSzoveg As String = ""
                p.VonalNyomtat((p.nNyomtatasSzelesseg / 2), nY, p.nNyomtatasSzelesseg, nY, g)
                sz = p.SzovegNyomtatXY(t2("Vevői rendelés"), p.fntAlapertelmezettNormal, brushCimkekEsAdatok, nX2, nY + 5, g, HorizontalAlignment.Left, False, (p.nNyomtatasSzelesseg / 2) - 10, True, False)
                nY = nY + 5 + sz.Height
                cRendelesSzoveg = cRendelesSzoveg & t2("Sorszám") & ": " & Strim(dtFej.Rows(0)("Vevői rendelés sorszáma")) & vbCrLf
                If Not Strim(dtFej.Rows(0)("Vevői rendelés dátuma")) = "" Then
                    cRendelesSzoveg = cRendelesSzoveg & t2("Kelt") & ": " & Strim(dtFej.Rows(0)("Vevői rendelés dátuma")) & vbCrLf
                End If
                sz = p.SzovegNyomtatXY(cRendelesSzoveg, p.fntAlapertelmezettNormal, brushCimkekEsAdatok, nX2, nY, g, HorizontalAlignment.Left, False, (p.nNyomtatasSzelesseg / 2) - 10, False, False)
                nY = nY + sz.Height
            End If
            If BVal(dtPt_t_bizonylat_tombok.Rows(0)("Webes azonosító nyomtatása")) AndAlso Not Strim(dtFej.Rows(0)("Webes azonosító")) = "" Then
                sz = p.SzovegNyomtatXY(t2("Webes azonosító") & ": " & Strim(dtFej.Rows(0)("Webes azonosító")), p.fntAlapertelmezettNormal, brushCimkekEsAdatok, nX2, nY + 5, g, HorizontalAlignment.Left, False, (p.nNyomtatasSzelesseg / 2) - 10, True, False)
                nY = nY + sz.Height
            End If
            ' The three loading fields are concatenated, so the section appears if any one of them
            ' is non-empty; each line is then added separately.
            If Strim(dtFej.Rows(0)("Rakodás rendszám")) & Strim(dtFej.Rows(0)("Gépkocsivezető név")) & Strim(dtFej.Rows(0)("Szállítás esetén illetékes név")) <> "" Then
                p.VonalNyomtat((p.nNyomtatasSzelesseg / 2), nY, p.nNyomtatasSzelesseg, nY, g)
                sz = p.SzovegNyomtatXY(t2("Szállítás rakodási adatok"), p.fntAlapertelmezettNormal, brushCimkekEsAdatok, nX2, nY + 5, g, HorizontalAlignment.Left, False, (p.nNyomtatasSzelesseg / 2) - 10, True, False)
                nY = nY + 5 + sz.Height
                Dim cRakodasSzoveg As String = ""
                If Not Strim(dtFej.Rows(0)("Rakodás rendszám")) = "" Then
                    cRakodasSzoveg = cRakodasSzoveg & t2("Rakodás rendszám") & ": " & Strim(dtFej.Rows(0)("Rakodás rendszám")) & vbCrLf
                End If
                If Not Strim(Strim(dtFej.Rows(0)("Gépkocsivezető név"))) = "" Then
                    cRakodasSzoveg = cRakodasSzoveg & t2("Gépkocsivezető név") & ": " & Strim(dtFej.Rows(0)("Gépkocsivezető név")) & vbCrLf
                End If
                If Not Strim(Strim(dtFej.Rows(0)("Szállítás esetén illetékes név"))) = "" Then
                    cRakodasSzoveg = cRakodasSzoveg & t2("Szállítás esetén illetékes") & ": " & Strim(dtFej.Rows(0)("Szállítás esetén illetékes név")) & vbCrLf
                End If
                sz = p.SzovegNyomtatXY(cRakodasSzoveg, p.fntAlapertelmezettNormal, brushCimkekEsAdatok, nX2, nY, g, HorizontalAlignment.Left, False, (p.nNyomtatasSzelesseg / 2) - 10, False, False)
                nY = nY + sz.Height
            End If

            ' Custom customer fields follow the header-field pattern but are keyed on the customer
            ' id. The caption and rule are printed whenever such fields are configured, even if no
            ' values are found.
            Dim dEgyedUgyfel As DataTable
            dEgyedUgyfel = SQL.Sql2DataTable("SELECT [Mező neve] FROM pt_x_egyedimezo WHERE [Tábla neve]='pt_t_ugyfel' AND [Bizonylaton legyen kinyomtatva]=TRUE ORDER BY [Mező neve]")
            If dEgyedUgyfel.Rows.Count > 0 Then
                p.VonalNyomtat((p.nNyomtatasSzelesseg / 2), nY, p.nNyomtatasSzelesseg, nY, g)
                sz = p.SzovegNyomtatXY(t2("Egyéb adatok"), p.fntAlapertelmezettNormal, brushCimkekEsAdatok, nX2, nY + 5, g, HorizontalAlignment.Left, False, (p.nNyomtatasSzelesseg / 2) - 10, True, False)
                nY = nY + 5 + sz.Height
                Dim cEgyebSzoveg As String = ""
                For nSor As Integer = 0 To dEgyedUgyfel.Rows.Count - 1
                    Dim dt As DataTable = SQL.Sql2DataTable("SELECT [" & dEgyedUgyfel.Rows(nSor)("Mező neve") & "] " &
                                   "FROM pt_t_ugyfel_egyedimezo " &
                                   "WHERE [egyedimezo_pt_t_ugyfel_id]=" & dtFej.Rows(0)("pt_t_ugyfel_id") & " " &
                                   "LIMIT 1")
                    If dt.Rows.Count = 1 Then
                        If Not Strim(dEgyedUgyfel.Rows(nSor)("Mező neve")) = "" Then
                            cEgyebSzoveg = cEgyebSzoveg & Strim(dEgyedUgyfel.Rows(nSor)("Mező neve")) & ": " & Strim(dt.Rows(0)(0)) & vbCrLf
                        End If
                    End If
                Next
                sz = p.SzovegNyomtatXY(cEgyebSzoveg, p.fntAlapertelmezettNormal, brushCimkekEsAdatok, nX2, nY, g, HorizontalAlignment.Left, False, (p.nNyomtatasSzelesseg / 2) - 10, False, False)
                nY = nY + sz.Height
            End If
            ' The boxes end 4 units below whichever column reached lower. The rule, the cost
            ' center and the three vertical lines all use this Y.
            Y = Math.Max(nY, Y) + 4

            p.VonalatHuz(Y, g)
            If CegTruckRepair() Then
                ' A company-specific option prints the cost center of the first item row. It is
                ' small, grey and right-aligned, placed one small-bold text height above the
                ' closing rule.
                Dim dtKoltsegHely As DataTable = SQL.Sql2DataTable("SELECT [Költséghely besorolás] FROM pt_v_m_bizonylat_tetel WHERE [pt_m_bizonylat_fej_id]=" & dtFej.Rows(0)("id") & " " &
                         "LIMIT 1")
                Dim cKoltsegHely As String = ""
                If dtKoltsegHely.Rows.Count > 0 Then cKoltsegHely = Strim(dtKoltsegHely.Rows(0)("Költséghely besorolás"))
                p.SzovegNyomtatY(cKoltsegHely, p.fntAlapertelmezettKicsiKover, Brushes.Gray, Y - p.SzovegMerese(g, "X", p.fntAlapertelmezettKicsiKover).Height, g, HorizontalAlignment.Right, 1, 1, False, False)
            End If
            '<----- Áthúzások
            p.VonalNyomtat(0, nKezd, 0, Y, g)
            ' Vertical lines at the left edge, the middle and the right edge close the two boxes
            ' from nKezd down to Y.
            p.VonalNyomtat(p.nNyomtatasSzelesseg / 2, nKezd, p.nNyomtatasSzelesseg / 2, Y, g)
            p.VonalNyomtat(p.nNyomtatasSzelesseg, nKezd, p.nNyomtatasSzelesseg, Y, g)

            ' Contract number and subject go under the boxes. The subject is rich text printed by
            ' p.PrintRtf, with nRtfKarakterKinyomtatvaTargy passed as its progress counter.
            If Not Strim(dtFej.Rows(0)("Szerződés száma")) = "" Then
                Y = Y + 12
                sz = p.SzovegNyomtatXY(pt_dic.x("Szerződés száma") & ": " & Strim(dtFej.Rows(0)("Szerződés száma")), p.fntAlapertelmezettKover, brushCimkekEsAdatok, 0, Y, g, (p.nNyomtatasSzelesseg / 2) - 10, False, (p.nNyomtatasSzelesseg / 2) - 10)
                Y = Y + sz.Height
            End If
            If Not Strim(dtFej.Rows(0)("Bizonylat tárgya")) = "" Then
                Y = Y + 8
                sz = p.PrintRtf(pt.Sql2Rtf(dtFej.Rows(0)("Bizonylat tárgya")), 0, oRichTextBox.TextLength, e, Y, nRtfKarakterKinyomtatvaTargy)
                Y = Y + sz.Height
            End If

            Y = Y + 8
            ' The date row is split into equal cells of one fifth of the print width, or one sixth
            ' when post-edit is allowed, since that adds a Módosítva cell. Each cell's x is the
            ' cell width times nTetelSor. Example: a print width of 700 gives cells of 140, and
            ' the fourth cell starts at 420.
            Dim nBizonylatTetelmezoSzelesseg As Integer = p.nNyomtatasSzelesseg / 5
            If BVal(dtPt_t_bizonylat_tombok.Rows(0)("Rögzített bizonylat utólagos módosítása megengedett")) Then nBizonylatTetelmezoSzelesseg = p.nNyomtatasSzelesseg / 6
            ' nMaxMag collects the tallest cell so that Y advances once for the whole row.
            Dim nMaxMag As Integer = 0
            Dim nTetelSor As Integer = 0
            ' Payment method is shown for type ids 1, 3 and 5. This step also sets a flag by
            ' comparing the method name, after UA, with a fixed cheque-type name; that flag later
            ' selects the alternative cheque printer.
            If nPt_x_bizonylattipus_id = 1 Or nPt_x_bizonylattipus_id = 3 Or nPt_x_bizonylattipus_id = 5 Then
                If UA(Strim(dtFej.Rows(0)("Fizetési mód"))) = UA("PRIBEDOR-Csekk") Then
                    lPribedorCsekkNyomtatasa = True
                Else
                    lPribedorCsekkNyomtatasa = False
                End If
                Dim cMasodlagos As String = ""
                ' The secondary-language payment text is passed only when a second language is
                ' set.
                If Not cT_Nyelv2 = "" Then cMasodlagos = Strim(dtFej.Rows(0)("Fizetési mód másodlagos"))
                sz = p.CimkeNyomtatAdattal("Fizetési mód:", Strim(dtFej.Rows(0)("Fizetési mód elsődleges")), brushCimkekEsAdatok, p.CmX(0) + nBizonylatTetelmezoSzelesseg * nTetelSor, Y, g, True, cMasodlagos)
                nMaxMag = Math.Max(nMaxMag, sz.Height)
                nTetelSor = nTetelSor + 1
            End If
            If nPt_x_bizonylattipus_id = 3 Or nPt_x_bizonylattipus_id = 2 Then 'szállítólevélen ki kell írni az teljesítés dátumát is
                ' Dates are formatted by DF in the first language, with DF's default formatting
                ' passed as the secondary text.
                sz = p.CimkeNyomtatAdattal("Teljesítés dátuma:", DF(dtFej.Rows(0)("Teljesítés dátuma"), cT_Nyelv1), brushCimkekEsAdatok, p.CmX(0) + nBizonylatTetelmezoSzelesseg * nTetelSor, Y, g, True, DF(dtFej.Rows(0)("Teljesítés dátuma")))
                nMaxMag = Math.Max(nMaxMag, sz.Height)
                nTetelSor = nTetelSor + 1
            End If
            sz = p.CimkeNyomtatAdattal("Kelt:", DF(dtFej.Rows(0)("Kelt"), cT_Nyelv1), brushCimkekEsAdatok, p.CmX(0) + nBizonylatTetelmezoSzelesseg * nTetelSor, Y, g, True, DF(dtFej.Rows(0)("Kelt")))
            nMaxMag = Math.Max(nMaxMag, sz.Height)
            nTetelSor = nTetelSor + 1

            If dtPt_t_bizonylat_tombok.Rows(0)("Rögzített bizonylat utólagos módosítása megengedett") Then
                ' A missing last-modification time prints a dash in both languages instead of
                ' calling DF.
                If IsDBNull(dtFej.Rows(0)("Bizonylat utolsó módosítás időpontja")) Then
                    sz = p.CimkeNyomtatAdattal("Módosítva:", "-", brushCimkekEsAdatok, p.CmX(0) + nBizonylatTetelmezoSzelesseg * nTetelSor, Y, g, True, "-")
                    nMaxMag = Math.Max(nMaxMag, sz.Height)
                Else
                    sz = p.CimkeNyomtatAdattal("Módosítva:", DF(dtFej.Rows(0)("Bizonylat utolsó módosítás időpontja"), cT_Nyelv1), brushCimkekEsAdatok, p.CmX(0) + nBizonylatTetelmezoSzelesseg * nTetelSor, Y, g, True, DF(dtFej.Rows(0)("Bizonylat utolsó módosítás időpontja")))
                    nMaxMag = Math.Max(nMaxMag, sz.Height)
                End If
                nTetelSor = nTetelSor + 1
            End If
            If nPt_x_bizonylattipus_id = 4 Then 'Árajánlaton kinyomtatja, hogy meddig érvényes
                sz = p.CimkeNyomtatAdattal("Érvényes:", DF(dtFej.Rows(0)("Árajánlat érvényes eddig"), cT_Nyelv1), brushCimkekEsAdatok, p.CmX(0) + nBizonylatTetelmezoSzelesseg * nTetelSor, Y, g, True, DF(dtFej.Rows(0)("Árajánlat érvényes eddig")))
                nMaxMag = Math.Max(nMaxMag, sz.Height)
                nTetelSor = nTetelSor + 1
            End If

            ' The deadline appears only for type ids 5 and 6, and only when it is set.
            If Not IsDBNull(dtFej.Rows(0)("Határidő")) AndAlso (nPt_x_bizonylattipus_id = 5 Or nPt_x_bizonylattipus_id = 6) Then
                sz = p.CimkeNyomtatAdattal("Határidő:", DF(dtFej.Rows(0)("Határidő"), cT_Nyelv1), brushCimkekEsAdatok, p.CmX(0) + nBizonylatTetelmezoSzelesseg * nTetelSor, Y, g, True, DF(dtFej.Rows(0)("Határidő")))
                nMaxMag = Math.Max(nMaxMag, sz.Height)
                nTetelSor = nTetelSor + 1
            End If
            If nPt_x_bizonylattipus_id = 3 Or nPt_x_bizonylattipus_id = 1 Then ' Fizetési határidő
                sz = p.CimkeNyomtatAdattal("Fizetési határidő:", DF(dtFej.Rows(0)("Fizetési határidő"), cT_Nyelv1), brushCimkekEsAdatok, p.CmX(0) + nBizonylatTetelmezoSzelesseg * nTetelSor, Y, g, True, DF(dtFej.Rows(0)("Fizetési határidő")))
                nMaxMag = Math.Max(nMaxMag, sz.Height)
                nTetelSor = nTetelSor + 1
            End If

            ' Currency is always the last cell in the row.
            sz = p.CimkeNyomtatAdattal("Pénznem:", dtFej.Rows(0)("Pénznem"), brushCimkekEsAdatok, p.CmX(0) + nBizonylatTetelmezoSzelesseg * nTetelSor, Y, g, True)
            nMaxMag = Math.Max(nMaxMag, sz.Height)
            Y = Y + nMaxMag

            Y = Y + 4

            ' Copy notice. On the original, a multi-part form states only the copy count.
            ' Otherwise it states the count, the current copy number, and EREDETI for copy 1 or
            ' másolat for later ones. A non-original gets a true-copy statement with today's date
            ' in yyyy.MM.dd.
            If dtPt_t_bizonylat_tombok.Rows(0)("Példányok megkülönböztetése") Then
                If ny2.lEzAzEredetiPeldany Then
                    If dtPt_t_bizonylat_tombok.Rows(0)("Több példányos leporelló használata") Then
                        sz = p.SzovegNyomtatXY("Ez a bizonylat " & ny2.nPeldanyszam & " példányban készült.", p.fntAlapertelmezettKover, brushCimkekEsAdatok, 0, Y, g)
                        Y = Y + sz.Height
                    Else
                        sz = p.SzovegNyomtatXY("Ez a bizonylat " & ny2.nPeldanyszam & " példányban készült, ez a(z) " & nPeldanyAkt & "-példány - " & IIf(nPeldanyAkt = 1, "EREDETI", "másolat") & ".", p.fntAlapertelmezettKover, brushCimkekEsAdatok, 0, Y, g)
                        Y = Y + sz.Height
                    End If
                Else
                    sz = p.SzovegNyomtatXY("Ez a bizonylat az eredetivel mindenben megegyező másolat, nyomtatva: " & Format(Now, "yyyy.MM.dd") & ".", p.fntAlapertelmezettKover, brushCimkekEsAdatok, 0, Y, g)
                    Y = Y + sz.Height
                End If
            End If
            Y = Y + 4
        Else
            ' Pages without the boxes start the item table right under the header band.
            Y = nKezd
        End If
        ' The table header is repeated on every page that still has item rows or a pending VAT
        ' summary.
        If nEddigSorigNyomtatva < dtTetel.Rows.Count Or Not lAfaReszeletezoKinyomtatva Then
            Dim nTetelFejMagassaga As Integer = 0
            Dim nBesorolasiSzamMeret As Integer
            OszlopokMeretezese()
            ' The first band holds a centered caption in a filled rectangle 2 units taller than
            ' the text. nY2 centers it as (height - text) / 2, which is 1 with that padding.
            Dim r As New System.Drawing.RectangleF(p.nLmargo, (Y + p.nTmargo), p.nNyomtatasSzelesseg, nTetelFejMagassaga + 2)
            p.VonalatHuz(r.Top - p.nTmargo, g)
            Dim nTetelMagassaga As Integer = Y + nY
            sz = p.SzovegNyomtatY("A termék vagy szolgáltatás", fntTetelcim, brushCimkekEsAdatok, , g, HorizontalAlignment.Center, 1, 1, True)
            Dim nSzovegMagassaga As Single = sz.Height
            Dim r2 As New System.Drawing.RectangleF(p.nLmargo, (Y + p.nTmargo), p.nNyomtatasSzelesseg, nSzovegMagassaga + 2)
            Dim nMar As Single = r2.Height
            sz = p.SzovegNyomtatY("A termék vagy szolgáltatás", fntTetelcim, brushCimkekEsAdatok, , g, HorizontalAlignment.Center, 1, 1, True)
            Dim nY2 As Integer = (nMar - sz.Height) / 2
            g.FillRectangle(p.brsAlapertelmezettKitoltes, r2)
            p.SzovegNyomtatY("A termék vagy szolgáltatás", fntTetelcim, brushCimkekEsAdatok, r2.Top - p.nTmargo + nY2, g, HorizontalAlignment.Center, 1, 1, True)
            '<--- Az oszlop felosztások kellenek hozzá, hogy a nagy rectangle kész legyen,
            Y = r2.Top + r2.Height - p.nTmargo
            ' The second band's height is measured first, from the name column header or the
            ' two-line net/gross unit price header if that is taller. Only then is the band
            ' filled, ruled and split by column lines, with the titles printed 2 units below its
            ' top.
            sz = p.SzovegNyomtatY_Oszlopba("Megnevezése, egyéb adatai", fntTetelcim, brushCimkekEsAdatok, 0, Y, g, HorizontalAlignment.Left, aOszlopok, True, True)

            nTetelFejMagassaga = sz.Height
            If dtPt_t_bizonylat_tombok.Rows(0)("Bruttó egységár nyomtatása") Then
                sz = p.SzovegNyomtatY_Oszlopba("Nettó egységár" & vbCrLf & "Bruttó egységár", fntTetelcim, brushCimkekEsAdatok, 4, Y, g, HorizontalAlignment.Right, aOszlopok, True, True)
                nTetelFejMagassaga = Math.Max(nTetelFejMagassaga, sz.Height)
            End If
            r = New System.Drawing.RectangleF(p.nLmargo, (Y + p.nTmargo), p.nNyomtatasSzelesseg, nTetelFejMagassaga + 2)
            g.FillRectangle(p.brsAlapertelmezettKitoltes, r)
            p.VonalatHuz(r.Top - p.nTmargo, g)
            p.OszlopFejlecFuggolegesVonalai(aOszlopok, r.Top - p.nTmargo, r.Top - p.nTmargo + r.Height, g)
            Y = r.Top - p.nTmargo + 2

            p.SzovegNyomtatY_Oszlopba("Megnevezése, egyéb adatai", fntTetelcim, brushCimkekEsAdatok, 0, Y, g, HorizontalAlignment.Left, aOszlopok, True)
            ' Column 1 shows the classification number when BesorolásiSzámFeltüntetéseBizonylaton
            ' is true. Otherwise it shows the barcode title when the block enables item barcodes,
            ' and stays empty if neither applies.
            If BesorolásiSzámFeltüntetéseBizonylaton() Then
                sz = p.SzovegNyomtatY_Oszlopba("VTSZ-SZJ", fntTetelcim, brushCimkekEsAdatok, 1, Y, g, HorizontalAlignment.Left, aOszlopok, True)
                nBesorolasiSzamMeret = sz.Height
            Else
                If dtPt_t_bizonylat_tombok.Rows(0)("Tétel vonalkódjának feltüntetése") = True Then
                    p.SzovegNyomtatY_Oszlopba("Vonalkód", fntTetelcim, brushCimkekEsAdatok, 1, Y, g, HorizontalAlignment.Left, aOszlopok, True)
                End If
            End If
            Dim nMennyisegPlusz As Integer = 0
            sz = p.SzovegNyomtatY_Oszlopba("Mennyiség", fntTetelcim, brushCimkekEsAdatok, 2, Y + nMennyisegPlusz, g, HorizontalAlignment.Right, aOszlopok, True)
            Dim nMennyisegFejlecEmelkedese As Integer = sz.Height
            p.SzovegNyomtatY_Oszlopba("M.egység", fntTetelcim, brushCimkekEsAdatok, 3, Y, g, HorizontalAlignment.Left, aOszlopok, True)
            If dtPt_t_bizonylat_tombok.Rows(0)("Bruttó egységár nyomtatása") Then
                p.SzovegNyomtatY_Oszlopba("Nettó egységár" & vbCrLf & "Bruttó egységár", fntTetelcim, brushCimkekEsAdatok, 4, Y, g, HorizontalAlignment.Right, aOszlopok, True)
            Else
                p.SzovegNyomtatY_Oszlopba("Nettó egységár", fntTetelcim, brushCimkekEsAdatok, 4, Y, g, HorizontalAlignment.Right, aOszlopok, True)
            End If
            p.SzovegNyomtatY_Oszlopba("ÁFA", fntTetelcim, brushCimkekEsAdatok, 5, Y, g, HorizontalAlignment.Left, aOszlopok, True)
            p.SzovegNyomtatY_Oszlopba("Nettó érték", fntTetelcim, brushCimkekEsAdatok, 6, Y, g, HorizontalAlignment.Right, aOszlopok, True)
            p.SzovegNyomtatY_Oszlopba("ÁFA értéke", fntTetelcim, brushCimkekEsAdatok, 7, Y, g, HorizontalAlignment.Right, aOszlopok, True)
            p.SzovegNyomtatY_Oszlopba("Bruttó érték", fntTetelcim, brushCimkekEsAdatok, 8, Y, g, HorizontalAlignment.Right, aOszlopok, True)
            ' Y moves to the bottom of the band, plus whatever p.VonalatHuz returns for the rule
            ' it draws.
            Y = r.Top + r.Height - p.nTmargo
            Y = Y + p.VonalatHuz(Y, g)
        End If

        ' This branch applies on the first page of the first copy of type id 3, when the cheque
        ' sits under the first copy or the cheque payment flag is set. There the footer moves up
        ' to CmY(17) and a cheque is printed from Cm(19). Every other page puts the footer at page
        ' height minus bottom margin minus 28. The footer is drawn before the items, and later fit
        ' checks compare against p.nAlsolablecFelsoSzele.
        If (nPt_x_bizonylattipus_id = 3 And nPeldanyAkt <= 1 And nOldal = 1) And
            (dtFej.Rows(0)("pt_x_sargacsekknyomtatasimodok_id") = SargaCsekkNyomtatasa.BizonylatElsoPeldanyanAlul Or lPribedorCsekkNyomtatasa) Then
            p.LablecNyomtatasa(g, p.CmY(17) - p.nTmargo, 1)
            If lPribedorCsekkNyomtatasa Then
                PribedorCsekkTartalmanakNyomtatasa(p, g, p.Cm(19) - p.nTmargo,
                                                 dtFej,
                                                 dtPt_t_cegadatok)
            Else
                CsekkTartalmanakNyomtatasa(p, g, p.Cm(19) - p.nTmargo,
                                           dtFej,
                                           dtPt_t_cegadatok)
            End If
        Else
            p.LablecNyomtatasa(g, p.nOldalmagassag - (p.nBmargo + 28), 1)
        End If
        Dim x As Boolean
        Dim nAktSor As Integer
        Dim nSorMagassag As Integer
        Dim nMaxRealMag As Integer
        x = True
        ' Rows resume from nEddigSorigNyomtatva, the first row not yet printed. Each row is
        ' measured first (False) and drawn only if it fits above the footer edge together with
        ' room for a subtotal line. That room is the small bold height plus two line spacings.
        For nAktSor = nEddigSorigNyomtatva To dtTetel.Rows.Count - 1
            If Sval(dtTetel.Rows(nAktSor)("pt_sz_bejelentetthiba_raforditas_id")) > 0 Then
                x = True
            End If
            nSorMagassag = TetelSorNyomtatasaVagyMerese(nAktSor, False, -1, g)
            sz = p.SzovegNyomtatY("Részösszeg:", p.fntAlapertelmezettKicsiKover, brushCimkekEsAdatok, , g, HorizontalAlignment.Left, 1, 1, True)
            nMaxRealMag = sz.Height + p.Sorkoz(2, g)
            If (Y + (nSorMagassag + nMaxRealMag)) < p.nAlsolablecFelsoSzele Then
                '<----- A tétel a helyére kerülhet, ráfér a sorra
                TetelSorNyomtatasaVagyMerese(nAktSor, True, Y, g)
                Y = Y + nSorMagassag
                ' At this point nEddigSorigNyomtatva still equals nAktSor, so this check guards
                ' the look-ahead to the next row. The separator rule is left out when the next
                ' row's discount reference is non-zero, which keeps a discount under its item.
                If Not nEddigSorigNyomtatva = dtTetel.Rows.Count - 1 Then
                    If dtTetel.Rows(nAktSor + 1)("pt_m_bizonylat_tetel_id kedvezménye") = 0 Then
                        Y = Y + p.VonalatHuz(Y, g)
                    End If
                End If
                ' Stored before the VAT step, so a page break on the next row resumes exactly
                ' there.
                nEddigSorigNyomtatva = nAktSor + 1
            Else
                ' When a row does not fit, a subtotal of the rows already printed is drawn, with
                ' gross recomputed as net plus VAT. The page then ends without adding this row,
                ' and the next call starts with it.
                Y = Y + p.VonalatHuz(Y, g)
                p.SzovegNyomtatY("Részösszeg:", p.fntAlapertelmezettKicsiKover, brushCimkekEsAdatok, Y, g,,, 1, 1, True)
                p.SzovegNyomtatY_Oszlopba(Format(nGyNetto, cNumFormat), p.fntAlapertelmezettKover, brushCimkekEsAdatok, 6, Y, g, HorizontalAlignment.Right, aOszlopok)
                p.SzovegNyomtatY_Oszlopba(Format(nGyAFA, cNumFormat), p.fntAlapertelmezettKover, brushCimkekEsAdatok, 7, Y, g, HorizontalAlignment.Right, aOszlopok)
                nGyBrutto = nGyNetto + nGyAFA
                sz = p.SzovegNyomtatY_Oszlopba(Format(nGyBrutto, cNumFormat), p.fntAlapertelmezettKover, brushCimkekEsAdatok, 8, Y, g, HorizontalAlignment.Right, aOszlopok)
                Y = Y + sz.Height
                e.HasMorePages = True
                Exit Sub
            End If
            ' VAT groups live in parallel arrays filled from index 0. The first empty slot takes a
            ' new VAT name, a slot with the same name accumulates net and gross, and nGyDarab
            ' counts the groups. With lNullaArral set, all amounts are recorded as 0.
            For nSor2 As Integer = 0 To UBound(aAFAgyNev)
                Dim nTetelBrutto As Double = 0
                nTetelBrutto = dtTetel.Rows(nAktSor)("Tétel bruttó érték")
                If aAFAgyNev(nSor2) = "" Then
                    aAFAgyNev(nSor2) = dtTetel.Rows(nAktSor)("ÁFA neve")
                    aAFAgyAlap(nSor2) = IIf(lNullaArral, 0, dtTetel.Rows(nAktSor)("Tétel nettó érték"))
                    aAFAgyBrutto(nSor2) = IIf(lNullaArral, 0, nTetelBrutto)
                    aAFAgyKulcs(nSor2) = dtTetel.Rows(nAktSor)("ÁFA kulcs")
                    nGyDarab = nGyDarab + 1
                    Exit For
                Else
                    If aAFAgyNev(nSor2) = dtTetel.Rows(nAktSor)("ÁFA neve") Then
                        aAFAgyAlap(nSor2) += IIf(lNullaArral, 0, dtTetel.Rows(nAktSor)("Tétel nettó érték"))
                        aAFAgyBrutto(nSor2) += IIf(lNullaArral, 0, nTetelBrutto)
                        Exit For
                    End If
                End If
            Next

            ' Running totals: VAT is net times rate / 100 per row, so 1000 at 27 gives 270. These
            ' totals feed the subtotal on a page break.
            nGyNetto = nGyNetto + IIf(lNullaArral, 0, dtTetel.Rows(nAktSor)("Tétel nettó érték"))
            nGyAFA = nGyAFA + IIf(lNullaArral, 0, dtTetel.Rows(nAktSor)("Tétel nettó érték") * (dtTetel.Rows(nAktSor)("ÁFA kulcs") / 100))
            nGyBrutto = nGyBrutto + IIf(lNullaArral, 0, dtTetel.Rows(nAktSor)("Tétel bruttó érték"))
        Next

        nEddigSorigNyomtatva = nAktSor + 1
        Y = Y + p.VonalatHuz(Y, g)
        ' nY marks where the VAT breakdown lines start, on the same row as its caption.
        nY = Y
        If Not lAfaReszeletezoKinyomtatva Then
            ' The breakdown is printed only if there is room above the footer edge for 100 units
            ' plus the larger of two amounts. The first is one line spacing, plus 1 with a second
            ' language; the second is one line spacing per VAT group. Example: 3 groups with a
            ' spacing of 15 need 145. Otherwise the page ends with a subtotal, and the next page,
            ' with no rows left, goes straight to the breakdown.
            If Y + 100 + Math.Max((IIf(cT_Nyelv2 = "", 0, 1) + 1 * p.Sorkoz(1, g)), nGyDarab * p.Sorkoz(1, g)) > p.nAlsolablecFelsoSzele Then
                Y = Y + p.VonalatHuz(Y, g)
                p.SzovegNyomtatY("Részösszeg:", p.fntAlapertelmezettKicsiKover, brushCimkekEsAdatok, Y, g,,, 1, 1, True)
                p.SzovegNyomtatY_Oszlopba(Format(nGyNetto, cNumFormat), p.fntAlapertelmezettKover, brushCimkekEsAdatok, 6, Y, g, HorizontalAlignment.Right, aOszlopok)
                p.SzovegNyomtatY_Oszlopba(Format(nGyAFA, cNumFormat), p.fntAlapertelmezettKover, brushCimkekEsAdatok, 7, Y, g, HorizontalAlignment.Right, aOszlopok)
                nGyBrutto = nGyNetto + nGyAFA
                sz = p.SzovegNyomtatY_Oszlopba(Format(nGyBrutto, cNumFormat), p.fntAlapertelmezettKover, brushCimkekEsAdatok, 8, Y, g, HorizontalAlignment.Right, aOszlopok)
                Y = Y + sz.Height
                e.HasMorePages = True
                Exit Sub
            End If
            Dim nMaxMagassag, nAFAelemMaxMagassaga As Integer
            sz = p.SzovegNyomtatY("ÁFA tartalmának részletezése:", p.fntAlapertelmezettKicsiKover, brushCimkekEsAdatok, nY, g,,, 1, 1, True)
            nMaxMagassag = sz.Height
            ' Totals are reset and rebuilt from the rounded groups, so the grand total matches the
            ' breakdown lines.
            nGyNetto = 0
            nGyAFA = 0
            nGyBrutto = 0
            For nSor2 As Integer = 0 To UBound(aAFAgyNev)
                If Not aAFAgyNev(nSor2) = "" Then
                    ' For each group, net and gross are rounded to nPenzTizedesekSzama decimals,
                    ' and VAT is their difference. Example: net 1000.004 and gross 1270.006 at 2
                    ' decimals give 1000.00, 1270.01 and VAT 270.01.
                    aAFAgyAlap(nSor2) = SRound(aAFAgyAlap(nSor2), nPenzTizedesekSzama)
                    aAFAgyBrutto(nSor2) = SRound(aAFAgyBrutto(nSor2), nPenzTizedesekSzama)
                    Dim fAFAgyAfa As Double = aAFAgyBrutto(nSor2) - aAFAgyAlap(nSor2)
                    Dim cAFAkulcsMegnevezese As String = ""
                    ' For documents dated on or after a fixed cutoff date, the VAT name is looked
                    ' up to print the exemption reason value and the rate in the unit-price
                    ' column. Earlier documents leave that column blank.
                    If dtFej.Rows(0)("Kelt") >= CDate(New Date(2021, 1, 1)) Then
                        Dim dtAfaKulcs As DataTable = SQL.Sql2DataTable("SELECT [NAV OSZ30 ÁFA mentesség oka érték],[ÁFA kulcs] FROM pt_v_t_afakulcs WHERE [ÁFA neve]='" & SqlT(aAFAgyNev(nSor2)) & "' LIMIT 1")
                        If dtAfaKulcs.Rows.Count = 1 Then
                            cAFAkulcsMegnevezese = Strim(dtAfaKulcs.Rows(0)("NAV OSZ30 ÁFA mentesség oka érték"))
                            cAFAkulcsMegnevezese = cAFAkulcsMegnevezese & " " & dtAfaKulcs.Rows(0)("ÁFA kulcs") & "%"
                        End If
                    End If
                    sz = p.SzovegNyomtatY_Oszlopba(cAFAkulcsMegnevezese, fntTetelFont, brushCimkekEsAdatok, 4, nY, g, HorizontalAlignment.Right, aOszlopok)
                    nAFAelemMaxMagassaga = nAFAelemMaxMagassaga + sz.Height
                    p.SzovegNyomtatY_Oszlopba(aAFAgyNev(nSor2), fntTetelFont, brushCimkekEsAdatok, 5, nY, g, HorizontalAlignment.Left, aOszlopok)
                    p.SzovegNyomtatY_Oszlopba(Format(aAFAgyAlap(nSor2), cNumFormat), fntTetelFont, brushCimkekEsAdatok, 6, nY, g, HorizontalAlignment.Right, aOszlopok)
                    p.SzovegNyomtatY_Oszlopba(Format(fAFAgyAfa, cNumFormat), fntTetelFont, brushCimkekEsAdatok, 7, nY, g, HorizontalAlignment.Right, aOszlopok)
                    sz = p.SzovegNyomtatY_Oszlopba(Format(aAFAgyAlap(nSor2) + fAFAgyAfa, cNumFormat), fntTetelFont, brushCimkekEsAdatok, 8, nY, g, HorizontalAlignment.Right, aOszlopok)
                    nY = nY + sz.Height
                    nGyNetto = nGyNetto + aAFAgyAlap(nSor2)
                    nGyBrutto = nGyBrutto + aAFAgyBrutto(nSor2)
                Else
                    Exit For
                End If
            Next
            ' Y advances by the taller of the caption and the summed group line heights.
            Y = Y + Math.Max(nMaxMagassag, nAFAelemMaxMagassaga)
            g.FillRectangle(p.brsAlapertelmezettKitoltes, p.CmX(0), Y + p.nTmargo, p.nNyomtatasSzelesseg, p.Sorkoz(1, g, p.fntAlapertelmezettNormal) * 1)
            Y = Y + p.VonalatHuz(Y, g)
            ' Grand VAT is again gross minus net after rounding, not the sum of the row VAT
            ' values.
            nGyNetto = SRound(nGyNetto, nPenzTizedesekSzama)
            nGyBrutto = SRound(nGyBrutto, nPenzTizedesekSzama)
            nGyAFA = nGyBrutto - nGyNetto
            '<----- Átszámolt bruttó
            Dim cAtszamoltBrutto As String = ""
            ' A positive EUR rate on the header adds a conversion line: 39000 gross at 390 gives
            ' 100.00 EUR.
            If dtFej.Rows(0)("Forintos számla EUR árfolyama") > 0 Then
                cAtszamoltBrutto = "1EUR=" & Strim(Format(dtFej.Rows(0)("Forintos számla EUR árfolyama"), "### ### ### ##0.00")) & " " & t2("azaz bruttó") & " " & Trim(Format(nGyBrutto / dtFej.Rows(0)("Forintos számla EUR árfolyama"), "### ### ### ##0.00")) & " EUR"
            End If
            p.SzovegNyomtatY_Oszlopba("Összesen:", p.fntAlapertelmezettKicsiKover, brushCimkekEsAdatok, 0, Y, g, HorizontalAlignment.Left, aOszlopok, True)
            p.SzovegNyomtatY_Oszlopba(Format(nGyNetto, cNumFormat), p.fntAlapertelmezettKover, brushCimkekEsAdatok, 6, Y, g, HorizontalAlignment.Right, aOszlopok)
            p.SzovegNyomtatY_Oszlopba(Format(nGyAFA, cNumFormat), p.fntAlapertelmezettKover, brushCimkekEsAdatok, 7, Y, g, HorizontalAlignment.Right, aOszlopok)
            sz = p.SzovegNyomtatY_Oszlopba(Format(nGyBrutto, cNumFormat), p.fntAlapertelmezettKover, brushCimkekEsAdatok, 8, Y, g, HorizontalAlignment.Right, aOszlopok)
            Y = Y + sz.Height + 4
            If dtPt_t_bizonylat_tombok.Rows(0)("Fizetendő összeg kiemelése") Then
                Y = Y + 5
                Dim cSzamnm As String
                ' The highlighted amount payable uses cNumFormat, except for HUF, which is shown
                ' without decimals.
                If dtFej.Rows(0)("Pénznem") <> "HUF" Then
                    cSzamnm = cNumFormat
                Else
                    cSzamnm = "### ### ### ##0"
                End If
                sz = p.SzovegNyomtatY(t2("Fizetendő") & ": " & Format(nGyBrutto, cSzamnm) & " " & dtFej.Rows(0)("Pénznem"), p.fntAlapertelmezettNormalNagyKover, brushCimkekEsAdatok, Y, g, HorizontalAlignment.Right, 1, 1, False)
                Y = Y + sz.Height
            End If
            If Not cAtszamoltBrutto = "" Then
                sz = p.SzovegNyomtatY(cAtszamoltBrutto, p.fntAlapertelmezettKicsi, brushCimkekEsAdatok, Y, g, HorizontalAlignment.Right, 1, 1, False)
                Y = Y + sz.Height
            End If
            ' The amount in words from SzamBetuvel is printed only for documents in Hungarian
            ' alone.
            If dtFej.Rows(0)("NYELV1") = "HUN" And Strim(dtFej.Rows(0)("NYELV2")) = "" Then
                '<----- Szóban kiírt bruttó összeg (szöveg a számlán)
                sz = p.SzovegNyomtatY(Trim("azaz " & SzamBetuvel(nGyBrutto, 999999) & " " & dtFej.Rows(0)("Pénznem")), p.fntAlapertelmezettKicsi, brushCimkekEsAdatok, Y, g, HorizontalAlignment.Right, 1, 1, False)
                Y = Y + sz.Height
            End If
            Y = Y + p.Sorkoz(1, g)
            ' Set so that later pages skip the breakdown and continue with the closing parts only.
            lAfaReszeletezoKinyomtatva = True
        End If

        '<----- Árfolyam feltüntetése, ha van --->
        If MagyarAdoszam(drPt_t_cegadatok("Adószám")) And
            dtFej.Rows(0)("Pénznem") <> "HUF" And
            dtPt_t_bizonylat_tombok.Rows(0)("Árfolyam információ nyomtatása") Then
            ' Exchange rate info applies when the issuer has a Hungarian tax number, the currency
            ' is not HUF and the block enables it. It is skipped when VAT is 0 and the block says
            ' to omit it in that case. lArfolyamInfoKinyomtatva makes sure it prints only once per
            ' document.
            If nGyAFA > 0 Or dtPt_t_bizonylat_tombok.Rows(0)("Árfolyam információ elhagyása ha 0 az adó") = False Then
                If Not lArfolyamInfoKinyomtatva Then
                    ' It needs two line spacings; otherwise a new page is requested and this block
                    ' is retried there.
                    If Y + p.Sorkoz(2, g) > p.nAlsolablecFelsoSzele Then
                        e.HasMorePages = True
                        Exit Sub
                    End If
                    ' The rate is rounded to 2 decimals before every multiplication. Example: 100
                    ' net and 27 VAT at 390.456 use 390.46, giving 39046, 10542.42 and 49588.42
                    ' HUF, formatted by PenzKiir.
                    Dim fArfolyam As Single = dtFej.Rows(0)("Árfolyam HUF")
                    Dim cArfolyamTxt As String = "Árfolyam adatok:" & vbCrLf & "1 " & dtFej.Rows(0)("Pénznem") & "=" & SRound(fArfolyam, 2) &
                                                 " HUF. Számlaérték ÁFA nélkül " & PenzKiir(nGyNetto * SRound(fArfolyam, 2)) &
                                                 " HUF, ÁFA összege " & PenzKiir(nGyAFA * SRound(fArfolyam, 2)) &
                                                 " HUF, a végösszeg " & PenzKiir((nGyNetto + nGyAFA) * SRound(fArfolyam, 2)) & " HUF."
                    sz = p.SzovegNyomtatY(cArfolyamTxt, p.fntAlapertelmezettNormal, brushCimkekEsAdatok, Y, g)
                    Y = Y + sz.Height
                    Y = Y + p.Sorkoz(1, g)
                    lArfolyamInfoKinyomtatva = True
                End If
            End If

        End If

        '<----- Fizetési mód kiegészítés, ha van ---->
        If Not lBizzaroKinyomtatva And dtPt_t_bizonylat_tombok.Rows(0)("pt_x_bizonylattipus_id") = Biztip.Szamla And (dtFej.Rows(0)("NYELV1") = "HUN" Or dtFej.Rows(0)("NYELV2") = "HUN") Then
            ' For Hungarian invoices in HUF paid at the cash desk, the cash note shows the
            ' header's gross rounded to whole units and then passed through OtForintosKerekites.
            Dim dtFizmod As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_t_fizetesimod WHERE [id]=" & Sval(dtFej.Rows(0)("pt_t_fizetesimod_id")) & " " &
                         "LIMIT 1")
            If dtFizmod.Rows.Count = 1 And dtFej.Rows(0)("Pénznem") = "HUF" Then
                If dtFizmod.Rows(0)("Befizetés pénztárba") Then
                    Dim cKeszpenzSzoveg As String = "A készpénzben fizetendő összeg kerekítve " & Trim(Format(OtForintosKerekites(SRound(Sval(dtFej.Rows(0)("Bizonylat bruttó érték")), 0)), "### ### ### ##0")) & " HUF."
                    sz = p.SzovegNyomtatY(cKeszpenzSzoveg, p.fntAlapertelmezettNormal, brushCimkekEsAdatok, Y, g,,, 1, 1)
                    Y = Y + sz.Height
                    Y = Y + p.Sorkoz(1, g)
                End If
            End If
        End If

        ' Every block guarded by lBizzaroKinyomtatva runs only on the first pass through this
        ' part. The flag is set to True after the web link, even if a later part breaks the page.
        If Not lBizzaroKinyomtatva And dtPt_t_bizonylat_tombok.Rows(0)("Tételek összsúlyának nyomtatása") Then
            Dim nSum As Single = 0
            ' Total weight is SUM(quantity * unit weight) over the document's rows. A NULL sum
            ' prints 0.00, followed by the unit name from settings.
            Dim dtSulySum As DataTable = SQL.Sql2DataTable("SELECT SUM([Mennyiség]*[Egységsúly]) FROM pt_m_bizonylat_tetel WHERE [pt_m_bizonylat_fej_id]=" & dtFej.Rows(0)("id"))
            If dtSulySum.Rows.Count = 1 AndAlso Not IsDBNull(dtSulySum.Rows(0)(0)) Then
                nSum = dtSulySum.Rows(0)(0)
            End If
            Dim cSulyMert As String = Trim(Format(nSum, "### ### ### ##0.00")) & " " & EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_cmb_SulyMertekegysegNeve")
            sz = p.SzovegNyomtatY(t2("Tételek mindösszesen súlya") & ": " & cSulyMert, p.fntAlapertelmezettNormal, brushCimkekEsAdatok, Y, g,,, 1, 1)
            Y = Y + sz.Height
            Y = Y + p.Sorkoz(1, g)
        End If
        If Not lBizzaroKinyomtatva And dtPt_t_bizonylat_tombok.Rows(0)("Forrásbizonylat sorszámának feltüntetése") Then
            ' Source serials are collected one lookup per source row, in source row id order.
            ' Duplicates are dropped by searching the comma-delimited list. Example: with "A1,B2,"
            ' a new B2 is sought as ",B2," inside ",A1,B2," and is found.
            Dim dtBizsz As DataTable = SQL.Sql2DataTable("SELECT [Forrás pt_m_bizonylat_tetel_id] FROM pt_m_bizonylat_tetel WHERE [pt_m_bizonylat_fej_id]=" & dtFej.Rows(0)("id") & " " &
                                                         "AND [Forrás pt_m_bizonylat_tetel_id]>0 " &
                                                         "ORDER BY [Forrás pt_m_bizonylat_tetel_id]")
            Dim cBizSzamok As String = ""
            Dim nCount As Integer = 0
            For nSor As Integer = 0 To dtBizsz.Rows.Count - 1
                Dim dt As DataTable = SQL.Sql2DataTable("SELECT [Bizonylat sorszám] FROM pt_m_bizonylat_tetel " &
                                                        "LEFT JOIN pt_m_bizonylat_fej ON pt_m_bizonylat_fej.id=pt_m_bizonylat_tetel.[pt_m_bizonylat_fej_id] " &
                                                        "WHERE pt_m_bizonylat_tetel.[id]=" & dtBizsz.Rows(nSor)("Forrás pt_m_bizonylat_tetel_id") & " " &
                                                        "LIMIT 1")
                If dt.Rows.Count > 0 Then
                    If InStr("," & cBizSzamok, "," & Strim(dt.Rows(0)("Bizonylat sorszám")) & ",") = 0 Then
                        cBizSzamok = cBizSzamok & Strim(dt.Rows(0)("Bizonylat sorszám")) & ","
                        nCount = nCount + 1
                    End If
                End If
            Next
            ' The trailing comma is cut, and the count of distinct serials is printed in brackets.
            If Not cBizSzamok = "" Then cBizSzamok = Mid(cBizSzamok, 1, cBizSzamok.Length - 1)
            If nCount > 0 Then
                Y = Y + 4
                sz = p.SzovegNyomtatY(t2("A bizonylaton szereplő tételek a következő bizonylat alapján kerültek fel") & " (" & nCount & "): " & cBizSzamok & ".", p.fntAlapertelmezettNormal, brushCimkekEsAdatok, Y, g,,, 1, 1)
                Y = Y + sz.Height
                Y = Y + 4
            End If

        End If
        ' Correction and cancellation notes are for invoices only. They have their own once-flag,
        ' set only after printing, because this block may end the page before it prints.
        If Not lHelyesbitettErvenytelenitettInfokKinyomtatva And dtFej.Rows(0)("pt_x_bizonylattipus_id") = Biztip.Szamla Then
            Dim cHelyesbitettSzamla As String = ""
            If Not Strim(dtFej.Rows(0)("Helyesbített számla sorszáma")) = "" Then
                cHelyesbitettSzamla = t2("Ez egy helyesbítő számla. Helyesbített számla sorszáma:") & " " & Strim(dtFej.Rows(0)("Helyesbített számla sorszáma")) & "."
            End If
            Dim cEgyebTxtInfo As String = Rtf2Txt(Sql2Rtf(Strim(dtFej.Rows(0)("Bizonylatzáró szöveg"))))
            ' A cancellation note replaces the correction note, unless the plain text of the
            ' closing text contains a blank line followed by the self-cancellation phrase.
            If cEgyebTxtInfo.IndexOf(vbLf & vbLf & "Ez a(z) számla a(z) ") < 0 Then '<---- Azt nyilvánvalóan nem kell kinyomtatni, hogy érvénytelenítette magát
                If Not Strim(dtFej.Rows(0)("Érvénytelenített bizonylat sorszám")) = "" Then
                    cHelyesbitettSzamla = t2("Ez egy érvénytelenítő számla. Érvénytelenített számla sorszáma:") & " " & Strim(dtFej.Rows(0)("Érvénytelenített bizonylat sorszám")) & "."
                End If
            End If
            If Not cHelyesbitettSzamla = "" Then
                sz = p.SzovegMerese(g, "X", p.fntAlapertelmezettNormal)
                ' It needs 4 + one text height + 4 above the footer edge; otherwise the page ends
                ' and this block runs again on the next call.
                If Y + 4 + sz.Height + 4 > p.nAlsolablecFelsoSzele Then
                    e.HasMorePages = True
                    Exit Sub
                End If
                Y = Y + 4
                sz = p.SzovegNyomtatY(cHelyesbitettSzamla, p.fntAlapertelmezettNormal, brushCimkekEsAdatok, Y, g, HorizontalAlignment.Left, 1, 1, False)
                Y = Y + sz.Height
                Y = Y + 4
                lHelyesbitettErvenytelenitettInfokKinyomtatva = True
            End If
        End If
        If Not lBizzaroKinyomtatva And Not Strim(dtPt_t_bizonylat_tombok.Rows(0)("Állandó bizonylatzáró szöveg")) = "" Then
            Y = Y + 4
            sz = p.SzovegNyomtatY(Strim(dtPt_t_bizonylat_tombok.Rows(0)("Állandó bizonylatzáró szöveg")), p.fntAlapertelmezettNormal, brushCimkekEsAdatok, Y, g,,, 1, 1)
            Y = Y + sz.Height
            Y = Y + 4
        End If
        '<---- Ha kellett keskeny szalagba tömöríteni
        If Not lBizzaroKinyomtatva And Not cEredetilegKeskenySzamlaVoltSzovege = "" Then
            ' The narrow-format note prints whenever cEredetilegKeskenySzamlaVoltSzovege is set.
            Y = Y + 4
            sz = p.SzovegNyomtatY(Strim(cEredetilegKeskenySzamlaVoltSzovege), p.fntAlapertelmezettKover, brushCimkekEsAdatok, Y, g, HorizontalAlignment.Left, 1, 1, False)
            Y = Y + sz.Height
            Y = Y + 4
        End If


        '<---- Linkek a webre ---->
        If Not lBizzaroKinyomtatva And BVal(dtPt_t_bizonylat_tombok.Rows(0)("Kattintható link a bizonylat részleteihez")) Then
            Y = Y + 4
            sz = p.SzovegNyomtatY("További információk weben:", p.fntAlapertelmezettNormal, brushCimkekEsAdatok, Y, g, HorizontalAlignment.Left, 1, 1, False)
            Y = Y + sz.Height
            ' The link text comes from pt_felho_i.WebesBizonylatInformaciosAdatlapLink for this
            ' header id and is printed in the underlined font.
            Dim cWebLink As String = pt_felho_i.WebesBizonylatInformaciosAdatlapLink(dtFej.Rows(0)("id"))
            sz = p.SzovegNyomtatY(cWebLink, p.fntAlapertelmezettNormalAlahuzott, brushCimkekEsAdatok, Y, g, HorizontalAlignment.Left, 1, 1, False)
            Y = Y + sz.Height
            Y = Y + 4
        End If
        ' From here on, the once-only closing texts above are skipped on continuation pages.
        lBizzaroKinyomtatva = True

        ' The closing rich text is reloaded on every call. nRtfKarakterKinyomtatva keeps how many
        ' characters were already printed, so each page continues from there.
        oRichTextBox.Rtf = BizonylatZaroRtfben(dtFej)

        '<------ RICHTEXTBOX NYOMTATÁSA -------->
        If oRichTextBox.TextLength > 0 And nRtfKarakterKinyomtatva < oRichTextBox.TextLength Then
            ' At least two line spacings are needed to start; otherwise the page ends and
            ' nRtfOldalakSzama is counted up.
            If (Y + p.Sorkoz(2, g)) > p.nAlsolablecFelsoSzele Then
                e.HasMorePages = True
                nRtfOldalakSzama = nRtfOldalakSzama + 1
                Exit Sub
            End If
            ' p.PrintRtf prints from the current character position, and that position variable is
            ' compared again afterwards. It therefore has to advance by what fit on this page.
            sz = p.PrintRtf(oRichTextBox.Rtf, nRtfKarakterKinyomtatva, oRichTextBox.TextLength, e, Y, nRtfKarakterKinyomtatva, lElonezet)
            Y = Y + sz.Height
            If nRtfKarakterKinyomtatva < oRichTextBox.TextLength Then
                ' Continuation is requested only while nRtfOldalakSzama is below 5. Once it
                ' reaches 5, no further page is requested for the remaining text, and the
                ' signature part follows on this page.
                If nRtfOldalakSzama < 5 Then
                    nRtfOldalakSzama = nRtfOldalakSzama + 1
                    e.HasMorePages = True
                    Exit Sub
                End If
            End If
            Y = Y + p.Sorkoz(1, g)
        End If

        'Az alábbi rész számlán is menjen, mert egyébként a számlán nem lesz kis cég aláírás rész!
        If Not TomoritettSzamlaFormatum() Then
            '<Aláírásra és bélyegzésre legyen hely>
            Dim nLablecMagassag As Integer = 0
            ' nLablecMagassag is the space needed above the footer edge for the signature lines
            ' (20 plus two line spacings) and the footer image.
            If Not IsDBNull(dtFej.Rows(0)("Aláírásra és bélyegzésre legyen hely")) Then
                If dtFej.Rows(0)("Aláírásra és bélyegzésre legyen hely") Then nLablecMagassag = nLablecMagassag + 20 + p.Sorkoz(2, g)
            End If
            ' The footer image is stored as bytes on the block, and any previous imgLablecLogo is
            ' disposed and replaced. The MemoryStream stays open because Image.FromStream needs
            ' its stream for the image's lifetime. Empty or unreadable data adds nothing.
            If Not IsDBNull(dtPt_t_bizonylat_tombok.Rows(0)("Bizonylat lábléc kép")) Then
                Dim BizonylatLabecKep As Byte()
                BizonylatLabecKep = dtPt_t_bizonylat_tombok.Rows(0)("Bizonylat lábléc kép")
                If BizonylatLabecKep.Length > 0 Then
                    Try
                        Dim ms As System.IO.MemoryStream
                        If Not IsNothing(imgLablecLogo) Then imgLablecLogo.Dispose()
                        imgLablecLogo = Nothing
                        ms = New System.IO.MemoryStream(BizonylatLabecKep)
                        imgLablecLogo = Image.FromStream(ms)
                        nLablecMagassag = nLablecMagassag + imgLablecLogo.Height
                    Catch ex As Exception
                        If Fejlesztes() Then
                        End If
                    End Try
                End If
            End If
            ' If the signature area or image does not fit below the current Y, the page ends and
            ' they are placed on the next page.
            If Not nLablecMagassag = 0 And Y + nLablecMagassag > p.nAlsolablecFelsoSzele Then
                e.HasMorePages = True
                Exit Sub
            End If

            ' Signature lines are not printed when the cheque sits under the first copy.
            If Not IsDBNull(dtFej.Rows(0)("Aláírásra és bélyegzésre legyen hely")) And dtFej.Rows(0)("pt_x_sargacsekknyomtatasimodok_id") <> SargaCsekkNyomtatasa.BizonylatElsoPeldanyanAlul Then
                If (dtFej.Rows(0)("Aláírásra és bélyegzésre legyen hely")) Then
                    ' They sit just above the footer edge, raised by the footer image height when
                    ' an image is loaded, so both stack at the bottom whatever Y is.
                    nY = p.nAlsolablecFelsoSzele - (20 + p.Sorkoz(2, g))
                    If Not IsDBNull(dtPt_t_bizonylat_tombok.Rows(0)("Bizonylat lábléc kép")) And Not IsNothing(imgLablecLogo) Then
                        nY = nY - imgLablecLogo.Height
                    End If
                    ' The dotted line is printed twice, with trailing arguments 2,1 and 2,2, once
                    ' for each half of the width.
                    p.SzovegNyomtatY(Repeat(".", 90), p.fntAlapertelmezettKicsi, brushCimkekEsAdatok, nY, g, HorizontalAlignment.Center, 2, 1)
                    sz = p.SzovegNyomtatY(Repeat(".", 90), p.fntAlapertelmezettKicsi, brushCimkekEsAdatok, nY, g, HorizontalAlignment.Center, 2, 2)
                    nY = nY + sz.Height
                    Dim cBalFelirat, cJobbFelirat As String
                    Dim lKozepreMutat As Boolean = True
                    cBalFelirat = "Kiállította"
                    cJobbFelirat = "Átvette"
                    ' When the first eight characters of the issuer's tax number are in a fixed
                    ' list, the captions become the issuer's and customer's names and are not
                    ' centered.
                    If InStr("23761397,14390294,14151312,18949326", SLeft(drPt_t_cegadatok("Adószám"), 8)) > 0 Then
                        cBalFelirat = Strim(drPt_t_cegadatok("Név"))
                        cJobbFelirat = Strim(dtFej.Rows(0)("Ügyfél neve"))
                        lKozepreMutat = False
                    End If
                    p.SzovegNyomtatY(cBalFelirat, p.fntAlapertelmezettKicsi, brushCimkekEsAdatok, nY, g, HorizontalAlignment.Center, 2, 1, lKozepreMutat)
                    sz = p.SzovegNyomtatY(cJobbFelirat, p.fntAlapertelmezettKicsi, brushCimkekEsAdatok, nY, g, HorizontalAlignment.Center, 2, 2, lKozepreMutat)
                    Y = Y + sz.Height
                End If
            End If
            If Not IsDBNull(dtPt_t_bizonylat_tombok.Rows(0)("Bizonylat lábléc kép")) And Not IsNothing(imgLablecLogo) Then
                ' The image's bottom edge meets the footer edge; p.nTmargo is added because
                ' g.DrawImage uses page coordinates.
                nY = p.nAlsolablecFelsoSzele - imgLablecLogo.Height + p.nTmargo
                Dim destLablecKep As New RectangleF(p.nLmargo, nY, imgLablecLogo.Width, imgLablecLogo.Height)
                g.DrawImage(imgLablecLogo, destLablecKep)
                Y = nY + destLablecKep.Height
            End If
        End If
    End Sub

End Module
