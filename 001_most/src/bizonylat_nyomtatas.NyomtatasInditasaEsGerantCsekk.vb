' Prepares module-level print state at the start of a print job and draws a two-part payment slip
' onto a page. PrintDocument_BeginPrint fonts, counters, totals, VAT group arrays, the copy count
' and the RTF state, and loads and shrinks the company logo. GerantCsekkTartalmanakNyomtatasa
' takes a cls_printing helper, a Graphics and a starting Y. It draws a fixed 210-unit receipt on
' the left and a transfer order across the remaining print width on the right. Both halves show
' the same rounded amount, document number and due date. HunKi returns its text only when the
' module-level header's language is HUN.
Option Strict Off
Option Explicit On

Imports System.Drawing.Printing
Imports System.Drawing
Imports System.Windows.Forms
Imports System.IO

Partial Module bizonylat_nyomtatas

    ''' <summary>
    ''' Print-job start handler: sets every counter, flag and total listed below back to its
    ''' starting value, so each job starts from the same state.
    ''' </summary>
    Private Sub PrintDocument_BeginPrint(ByVal sender As Object,
                               ByVal e As PrintEventArgs)

        fntTetelcim = p.fntAlapertelmezettKicsiKover
        fntTetelFont = p.fntAlapertelmezettNormal
        ' The italic item font is 90% of the normal item size, converted with CInt. For example,
        ' 10 gives 9, and 11 gives 9.9, which rounds to 10.
        Dim nSulyMeret As Integer = CInt(fntTetelFont.Size * 0.9)
        fntTetelFontSuly = New Font(fntTetelFont.Name, nSulyMeret, FontStyle.Italic)
        fntTetelMegnevezesFont = p.fntAlapertelmezettKover

        rtf_checkPrint = 0
        nOldal = 0
        nRtfOldalakSzama = 0
        lLogoKinyomtatvaCimreszen = False
        ' The logo path comes from the id in the first row of dtPt_t_cegadatok, so that table must
        ' hold at least one row here.
        cLogoFileName = LogoFileNevenekBeolvasasa(dtPt_t_cegadatok.Rows(0).Item("id"))
        ' A logo is loaded only when the path is non-blank and the file exists. Otherwise imgLogo
        ' is not touched here.
        If Strim(cLogoFileName) <> "" And File.Exists(cLogoFileName) Then
            ' minMagassag is used as the height cap and maxSzelesseg as the width cap. Off A4, the
            ' caps are half of CmY(3) and half of CmX(7).
            Dim minMagassag As Single = p.CmY(2)
            Dim maxSzelesseg As Single = p.CmX(5)
            If cPaperSize <> "A4" Then
                minMagassag = p.CmY(3) / 2
                maxSzelesseg = p.CmX(7) / 2
            End If
            Try
                ' The file is read fully into memory and decoded from a MemoryStream rather than
                ' opened directly from disk.
                imgLogo = Image.FromStream(New MemoryStream(File.ReadAllBytes(cLogoFileName)))
                ' Both sides are scaled by the same ratio, so the aspect ratio is kept. For
                ' example, height 300 against a cap of 100 gives arany 3 and a bitmap one third
                ' the size.
                If (imgLogo.Height > minMagassag) Then
                    Dim arany As Single = imgLogo.Height / minMagassag
                    Dim imgNew As System.Drawing.Image = New Bitmap(imgLogo, imgLogo.Width / arany, imgLogo.Height / arany)
                    imgLogo.Dispose()
                    imgLogo = imgNew
                End If
                ' The width check runs on the already height-scaled image, so the result fits
                ' within both caps. Each replaced bitmap is disposed before imgLogo is reassigned.
                If (imgLogo.Width > maxSzelesseg) Then
                    Dim arany As Single = imgLogo.Width / maxSzelesseg
                    Dim imgNew As System.Drawing.Image = New Bitmap(imgLogo, imgLogo.Width / arany, imgLogo.Height / arany)
                    imgLogo.Dispose()
                    imgLogo = imgNew
                End If
            Catch eEx As Exception
            End Try

        End If

        nEddigSorigNyomtatva = 0

        ' ReDim without Preserve gives ten fresh slots, indices 0 to 9, for each VAT group array.
        ReDim aAFAgyAlap(9)
        ReDim aAFAgyKulcs(9)
        ReDim aAFAgyNev(9)

        aAFAgyNev(0) = ""
        aAFAgyNev(1) = ""
        aAFAgyNev(2) = ""
        aAFAgyNev(3) = ""
        aAFAgyNev(4) = ""
        aAFAgyNev(5) = ""
        aAFAgyNev(6) = ""
        aAFAgyNev(7) = ""
        aAFAgyNev(8) = ""
        aAFAgyNev(9) = ""

        nGyNetto = 0
        nGyAFA = 0
        nGyBrutto = 0
        nGyDarab = 0

        ' Column sizing runs after the item fonts above have been assigned.
        OszlopokMeretezese()

        ' When copies are to be distinguished, nPeldanyOssz takes the configured copy count.
        ' Otherwise it is 0.
        If dtPt_t_bizonylat_tombok.Rows(0).Item("Példányok megkülönböztetése") Then
            nPeldanyOssz = dtPt_t_bizonylat_tombok.Rows(0).Item("Nyomtatandó példányok száma")
        Else
            nPeldanyOssz = 0
        End If

        lBizzaroKinyomtatva = False

        ''''''''''''''''''''''''''''''''''
        ' RTF-block értékek beállítása:  '
        nRtfKarakterKinyomtatva = 0
        nRtfKarakterKinyomtatvaTargy = 0
        ''''''''''''''''''''''''''''''''''
        oRichTextBox = New RichTextBox
        ' lArfolyamInfoKinyomtatva and the three flags after it are cleared so those blocks count
        ' as not yet printed for this job.
        lArfolyamInfoKinyomtatva = False
        lAfaReszeletezoKinyomtatva = False
        lOsszesenErtekKinyomtatva = False
        lHelyesbitettErvenytelenitettInfokKinyomtatva = False
    End Sub

    ''' <summary>
    ''' Returns cSzoveg only when Nyelv1 in the first row of the module-level dtFej is "HUN". For
    ''' any other language it returns an empty string, so the caller's text disappears.
    ''' </summary>
    Private Function HunKi(cSzoveg As String) As String
        If dtFej.Rows(0).Item("Nyelv1") <> "HUN" Then
            Return ""
        Else
            Return cSzoveg
        End If
    End Function



    ''' <summary>
    ''' Draws the slip starting at nY, with the layout given as fixed offsets from that start. All
    ''' fields are read from row 0 of dtFej and dtCegadatok, so both tables need at least one row.
    ''' </summary>
    Public Sub GerantCsekkTartalmanakNyomtatasa(ByVal p As cls_printing, ByVal g As Drawing.Graphics, ByVal nY As Single,
                                     dtFej As DataTable, dtCegadatok As DataTable)

        Dim fntCimFont As New Font("Arial", 13, FontStyle.Regular)
        Dim fntCimKisebbFont As New Font("Arial", 8, FontStyle.Regular)
        Dim nX As Single
        Dim nSzelesseg As Single
        Dim nYKezd As Single
        Dim nXKezd As Single
        Dim nElvalasztoX As Single
        Dim nCsekkMagassag As Single
        Dim nJobbKeretMagassag As Single

        Dim nGyOsszeg As Integer
        Dim cOsszegSorBetuvel As String
        Dim nG1X As Single
        Dim nG2Y As Single

        ' The balance is also stored in the module-level nEgyenlegOsszegeCsekkhez as a side
        ' effect.
        nEgyenlegOsszegeCsekkhez = dtFej.Rows(0).Item("Kiállításkor nyilvántartott egyenleg")
        ' The balance is rounded to a whole number, passed through OtForintosKerekites, then
        ' rounded again and stored as an Integer. That amount is used in figures and in words on
        ' both halves.
        nGyOsszeg = SRound(OtForintosKerekites(SRound(nEgyenlegOsszegeCsekkhez, 0)), 0)
        ' nY advances by the height VonalatHuz returns, plus a 5-unit gap. nYKezd keeps the slip's
        ' top for the separator line drawn later.
        nY += p.VonalatHuz(nY, g, Pens.LightGray)
        nY += 5
        nYKezd = nY

        nY += p.SzovegNyomtatXY("Feladóvevény", p.fntAlapertelmezettKover, Brushes.Black, 0, nY, g, HorizontalAlignment.Left, False, 0, False, False).Height


        nY += 5

        ' Fixed width of the left receipt. Every left-side position below is a fraction of this
        ' 210.
        nSzelesseg = 210

        ' **********************************************
        ' ********************* 1. sor *****************
        Dim nYFolyoNyilvantartasbanElsoNegyzetY As Single
        Dim nYFolyoNyilvantartasbanElsoNegyzetX As Single
        Dim nYFolyoNyilvantartasbanElsoNegyzetMeret As Single

        ' Amount box height is 46% of the width: 210 * 0.46 = 96.6. Its top Y is also the top of
        ' the right-side boxes.
        nYFolyoNyilvantartasbanElsoNegyzetMeret = nSzelesseg * 0.46
        nYFolyoNyilvantartasbanElsoNegyzetX = 0
        nYFolyoNyilvantartasbanElsoNegyzetY = nY

        p.NegyzetNyomtat(nYFolyoNyilvantartasbanElsoNegyzetX, nYFolyoNyilvantartasbanElsoNegyzetY, nSzelesseg, nYFolyoNyilvantartasbanElsoNegyzetMeret, g, Pens.Black)
        ' The label is drawn 5 units above the box's top edge.
        nG1X = p.SzovegNyomtatXY("Összeg", p.fntAlapertelmezettKicsi, Brushes.Black, nYFolyoNyilvantartasbanElsoNegyzetX + 3, nY - 5, g, HorizontalAlignment.Left, False, 0, True, False).Width

        ' nG2Y is 10 units below the amount box, at nY + 106.6. It is the start of the row under
        ' the box on both halves.
        nG2Y = nY + nYFolyoNyilvantartasbanElsoNegyzetMeret + 10
        ' A rule at one third of the box height (32.2 units) splits the figure line from the
        ' amount-in-words area.
        p.VonalNyomtat(nYFolyoNyilvantartasbanElsoNegyzetX, nY + nYFolyoNyilvantartasbanElsoNegyzetMeret / 3, nSzelesseg, nY + nYFolyoNyilvantartasbanElsoNegyzetMeret / 3, g, Pens.Black)

        ' With the "### ### ### ##0" format, 1234567 becomes "1 234 567". Strim removes any
        ' leading spaces that unused # positions leave. The Pénznem value follows, and asterisks
        ' wrap the whole string.
        cOsszegSorBetuvel = "*" & Strim(Format(nGyOsszeg, "### ### ### ##0")) & " " & dtFej.Rows(0).Item("Pénznem") & "*"
        p.SzovegNyomtatXY(cOsszegSorBetuvel, p.fntAlapertelmezettNormalNagyKover, Brushes.Black, nYFolyoNyilvantartasbanElsoNegyzetX, nY + 5, g, HorizontalAlignment.Left, False, 0, False, False)

        ' The variable is reused for the amount in words, passed to SzamBetuvel with 999999.
        cOsszegSorBetuvel = "*" & SzamBetuvel(nGyOsszeg, 999999) & "*"

        ' Moves 6 units below the one-third rule, so the words-label starts inside the lower part
        ' of the box.
        nY = 6 + nY + nYFolyoNyilvantartasbanElsoNegyzetMeret / 3
        nY += p.SzovegNyomtatXY("Összeg betűvel kiírva:", p.fntAlapertelmezettNagyonKicsi, Brushes.Black, 3, nY, g, HorizontalAlignment.Left, False, 0, False, False).Height
        p.SzovegNyomtatXY(cOsszegSorBetuvel, p.fntAlapertelmezettNormal, Brushes.Black, 3, nY, g, HorizontalAlignment.Left, False, nSzelesseg - 6, False, False)

        ' Goes back to nG2Y for the left column of the row below the box. It is limited to half
        ' the width (105).
        nY = nG2Y
        p.SzovegNyomtatXY("Postai érvényesítés helye:", p.fntAlapertelmezettNagyonKicsi, Brushes.Black, 0, nY, g, HorizontalAlignment.Left, False, nSzelesseg * 0.5, False, False)

        Dim nKorMeret As Single = 32
        ' nKorY is shared with the right-half circle, so both circles sit at the same height.
        Dim nKorY As Single = nY + 55
        ' The circle is drawn straight on g, so p.nLmargo is added here. Its centre is a quarter
        ' of the width across: 210/4 - 16 = 36.5 from the margin.
        g.DrawEllipse(Pens.Black, p.nLmargo + (nSzelesseg / 4 - nKorMeret / 2), nKorY, nKorMeret, nKorMeret)

        nY = nG2Y
        ' The right column of the row starts at 105 and is right-aligned within 105 units.
        nX = nSzelesseg * 0.5

        nY += p.SzovegNyomtatXY("Befizetés jogcíme:", p.fntAlapertelmezettNagyonKicsi, Brushes.Black, nX, nY, g, HorizontalAlignment.Right, False, nSzelesseg * 0.5, False, False).Height
        nY += p.SzovegNyomtatXY(Strim(dtFej.Rows(0).Item("Bizonylat sorszám")), p.fntAlapertelmezettNormal, Brushes.Black, nX, nY,
                         g, HorizontalAlignment.Right, False, nSzelesseg * 0.5, False, False).Height
        ' The due date is printed as yyyy.MM.dd after "Fh: ".
        nY += p.SzovegNyomtatXY("Fh: " & Strim(Format(dtFej.Rows(0).Item("Fizetési határidő"), "yyyy.MM.dd")), p.fntAlapertelmezettNormal, Brushes.Black, nX, nY,
                         g, HorizontalAlignment.Right, False, nSzelesseg * 0.5, False, False).Height


        Dim nYBefizetesiKereteElso As Single
        ' **********************************************
        ' ********************* 2. sor *****************
        nYBefizetesiKereteElso = nG2Y + 70
        nY = nYBefizetesiKereteElso


        nY += p.SzovegNyomtatXY("Befizető neve és címe:", p.fntAlapertelmezettNagyonKicsi, Brushes.Black, 0, nY, g, HorizontalAlignment.Left, False, 0, False, False).Height
        nY += p.SzovegNyomtatXY(Strim(dtFej.Rows(0).Item("Ügyfél neve")), p.fntAlapertelmezettNormal, Brushes.Black, 0, nY, g, HorizontalAlignment.Left, False, 0, False, False).Height
        nY += p.SzovegNyomtatXY(Strim(dtFej.Rows(0).Item("Ügyfél település")), p.fntAlapertelmezettNormal, Brushes.Black, 0, nY, g, HorizontalAlignment.Left, False, 0, False, False).Height
        nY += p.SzovegNyomtatXY(Strim(dtFej.Rows(0).Item("Ügyfél cím")), p.fntAlapertelmezettNormal, Brushes.Black, 0, nY, g, HorizontalAlignment.Left, False, 0, False, False).Height

        nY += p.SzovegNyomtatXY(Strim(dtFej.Rows(0).Item("Ügyfél irányítószám")), p.fntAlapertelmezettNormalNagy, Brushes.Black, 0, nY, g, HorizontalAlignment.Left, False, 0, False, False).Height

        nY += p.SzovegNyomtatXY("Számlatulajdonos bankszámla száma és címe", p.fntAlapertelmezettNagyonKicsi, Brushes.Black, 0, nY, g, HorizontalAlignment.Left, False, 0, False, False).Height
        nY += p.SzovegNyomtatXY(Strim(dtFej.Rows(0).Item("Bankszámlaszám")), p.fntAlapertelmezettKicsi, Brushes.Black, 0, nY, g, HorizontalAlignment.Left, False, 0, False, False).Height
        nY += p.SzovegNyomtatXY(Strim(dtCegadatok.Rows(0).Item("Név")), p.fntAlapertelmezettKicsi, Brushes.Black, 0, nY, g, HorizontalAlignment.Left, False, 0, False, False).Height
        ' The variable is reused for the company address line: postcode, space, town, comma,
        ' street.
        cOsszegSorBetuvel = Strim(dtCegadatok.Rows(0).Item("Székhely irányítószám")) & " " & Strim(dtCegadatok.Rows(0).Item("Székhely helység")) & ", " & Strim(dtCegadatok.Rows(0).Item("Székhely cím"))
        nY += p.SzovegNyomtatXY(cOsszegSorBetuvel, p.fntAlapertelmezettKicsi, Brushes.Black, 0, nY, g, HorizontalAlignment.Left, False, 0, False, False).Height

        ' **********************************************
        ' ********************** jobb oldal ************
        ' **********************************************
        nElvalasztoX = nSzelesseg + 10
        nCsekkMagassag = 320
        nXKezd = nElvalasztoX + 10
        ' nSzelesseg is overwritten here. From now on it means the right part's width: print width
        ' minus 230.
        nSzelesseg = p.nNyomtatasSzelesseg - nXKezd
        nJobbKeretMagassag = 280
        ' The light-grey separator runs 320 units from the slip's top (nYKezd).
        p.VonalNyomtat(nElvalasztoX, nYKezd, nElvalasztoX, nYKezd + nCsekkMagassag, g, Pens.LightGray)

        nY = nYKezd
        nY += p.SzovegNyomtatXY("KÉSZPÉNZÁTUTALÁSI MEGBÍZÁS", p.fntAlapertelmezettKover, Brushes.Black, nXKezd, nY, g, HorizontalAlignment.Left, False, 0, False, False).Height


        ' **********************************************
        ' ********************* 1. sor jobb *****************
        p.NegyzetNyomtat(nXKezd, nYFolyoNyilvantartasbanElsoNegyzetY, nSzelesseg, nJobbKeretMagassag, g, Pens.LightGray)

        ' The right amount box is half the right width, with the same 96.6 height and one-third
        ' rule as on the left.
        p.NegyzetNyomtat(nXKezd, nYFolyoNyilvantartasbanElsoNegyzetY, nSzelesseg / 2, nYFolyoNyilvantartasbanElsoNegyzetMeret, g, Pens.Black)

        p.VonalNyomtat(nXKezd, nYFolyoNyilvantartasbanElsoNegyzetY + nYFolyoNyilvantartasbanElsoNegyzetMeret / 3, nXKezd + nSzelesseg / 2, nYFolyoNyilvantartasbanElsoNegyzetY + nYFolyoNyilvantartasbanElsoNegyzetMeret / 3, g, Pens.Black)

        nG1X = p.SzovegNyomtatXY("Összeg", p.fntAlapertelmezettKicsi, Brushes.Black, nXKezd + 3, nYFolyoNyilvantartasbanElsoNegyzetY - 5, g, HorizontalAlignment.Left, False, 0, True, False).Width

        cOsszegSorBetuvel = "*" & Strim(Format(nGyOsszeg, "### ### ### ##0")) & " " & dtFej.Rows(0).Item("Pénznem") & "*"
        p.SzovegNyomtatXY(cOsszegSorBetuvel, p.fntAlapertelmezettNormalNagyKover, Brushes.Black, nXKezd, nYFolyoNyilvantartasbanElsoNegyzetY + 5, g, HorizontalAlignment.Left, False, 0, False, False)
        cOsszegSorBetuvel = "*" & SzamBetuvel(nGyOsszeg, 999999) & "*"

        nY = nYFolyoNyilvantartasbanElsoNegyzetY + nYFolyoNyilvantartasbanElsoNegyzetMeret / 3 + 6
        nY += p.SzovegNyomtatXY("Összeg betűvel kiírva:", p.fntAlapertelmezettNagyonKicsi, Brushes.Black, nXKezd + 3, nY, g, HorizontalAlignment.Left, False, 0, False, False).Height
        p.SzovegNyomtatXY(cOsszegSorBetuvel, p.fntAlapertelmezettNormal, Brushes.Black, nXKezd + 3, nY, g, HorizontalAlignment.Left, False, nSzelesseg / 2 - 6, True, False)

        ' The document number and due date sit 10 units right of the amount box, starting at its
        ' one-third rule.
        nX = nXKezd + nSzelesseg / 2 + 10
        nY = nYFolyoNyilvantartasbanElsoNegyzetY + nYFolyoNyilvantartasbanElsoNegyzetMeret / 3

        nY += p.SzovegNyomtatXY(Strim(dtFej.Rows(0).Item("Bizonylat sorszám")), p.fntAlapertelmezettNormal, Brushes.Black, nX, nY,
                         g, HorizontalAlignment.Left, False, 0, False, False).Height
        nY += p.SzovegNyomtatXY("Fh: " & Strim(Format(dtFej.Rows(0).Item("Fizetési határidő"), "yyyy.MM.dd")), p.fntAlapertelmezettNormal, Brushes.Black, nX, nY,
                         g, HorizontalAlignment.Left, False, 0, False, False).Height

        ' Centre of the right circle is three quarters across the right part, at the same nKorY as
        ' the left circle.
        Dim nKorX As Single = nXKezd + nSzelesseg * 0.75 - nKorMeret / 2
        g.DrawEllipse(Pens.Black, p.nLmargo + nKorX, nKorY, nKorMeret, nKorMeret)

        ' **********************************************
        ' ********************* 2. sor jobb *****************
        nX = nXKezd
        ' The 30-unit identifier box is centred on half the slip height: top + 160 - 15.
        nY = nYFolyoNyilvantartasbanElsoNegyzetY + nCsekkMagassag / 2 - 15

        p.NegyzetNyomtat(nX, nY, nSzelesseg / 2, 30, g, Pens.Black)

        p.SzovegNyomtatXY("Befizetésazonosító", p.fntAlapertelmezettKicsi, Brushes.Black, nX + 3, nY - 5, g, HorizontalAlignment.Left, False, 0, True, False)

        cOsszegSorBetuvel = Strim(dtFej.Rows(0).Item("Sorszám"))
        ' A check digit from Mod10CheckDigit is appended to Sorszám.
        cOsszegSorBetuvel = cOsszegSorBetuvel & Mod10CheckDigit(cOsszegSorBetuvel)
        ' The identifier is left-padded with zeros to exactly 24 characters. For example, "12345"
        ' plus check digit d becomes nineteen zeros then "12345d". A longer value keeps only its
        ' rightmost 24 characters.
        p.SzovegNyomtatXY(SRight(Repeat("0", 24) & cOsszegSorBetuvel, 24),
                               p.fntAlapertelmezettKover, Brushes.Black, nX + 3, nY + 8,
                               g, HorizontalAlignment.Left, False, 0, False, False)

        ' **********************************************
        ' ********************* 3. sor jobb *****************
        nX = nXKezd
        ' The bottom boxes end flush with the 280-unit frame: top + 280 - 96.6 = top + 183.4.
        nY = nYFolyoNyilvantartasbanElsoNegyzetY + nJobbKeretMagassag - nYFolyoNyilvantartasbanElsoNegyzetMeret

        p.NegyzetNyomtat(nX, nY, nSzelesseg / 2, nYFolyoNyilvantartasbanElsoNegyzetMeret, g, Pens.Black)
        p.SzovegNyomtatXY("Számlatulajdonos bankszámla száma és címe", p.fntAlapertelmezettKicsi, Brushes.Black, nX + 3, nY - 6, g, HorizontalAlignment.Left, False, 0, True, False)

        ' Skips one normal-font line height so the first value starts below the box's label.
        nY += p.fntAlapertelmezettNormal.Height
        nY += p.SzovegNyomtatXY(Strim(dtFej.Rows(0).Item("Bankszámlaszám")), p.fntAlapertelmezettKicsi, Brushes.Black, nX + 3, nY, g, HorizontalAlignment.Left, False, 0, False, False).Height

        nY += p.SzovegNyomtatXY(Strim(dtCegadatok.Rows(0).Item("Név")), p.fntAlapertelmezettKicsi, Brushes.Black, nX + 3, nY, g, HorizontalAlignment.Left, False, 0, False, False).Height
        nY += p.SzovegNyomtatXY(Strim(dtCegadatok.Rows(0).Item("Székhely irányítószám")) & " " & Strim(dtCegadatok.Rows(0).Item("Székhely helység")), p.fntAlapertelmezettNormal, Brushes.Black, nX + 3, nY, g, HorizontalAlignment.Left, False, 0, False, False).Height

        nY += p.SzovegNyomtatXY(Strim(dtCegadatok.Rows(0).Item("Székhely cím")), p.fntAlapertelmezettNormal, Brushes.Black, nX + 3, nY, g, HorizontalAlignment.Left, False, 0, False, False).Height


        ' The payer box takes the other half of the right width, at the same Y as the account box.
        nX = nXKezd + nSzelesseg / 2
        nY = nYFolyoNyilvantartasbanElsoNegyzetY + nJobbKeretMagassag - nYFolyoNyilvantartasbanElsoNegyzetMeret

        p.NegyzetNyomtat(nX, nY, nSzelesseg / 2, nYFolyoNyilvantartasbanElsoNegyzetMeret, g, Pens.Black)
        p.SzovegNyomtatXY("Befizető neve és címe", p.fntAlapertelmezettKicsi, Brushes.Black, nX + 3, nY - 6, g, HorizontalAlignment.Left, False, 0, True, False)

        nY += p.fntAlapertelmezettNormal.Height
        nY += p.SzovegNyomtatXY(Strim(dtFej.Rows(0).Item("Ügyfél neve")), p.fntAlapertelmezettNormal, Brushes.Black, nX + 3, nY, g, HorizontalAlignment.Left, False, 0, False, False).Height


        nY += p.SzovegNyomtatXY(Strim(dtFej.Rows(0).Item("Ügyfél település")), p.fntAlapertelmezettNormal, Brushes.Black, nX + 3, nY, g, HorizontalAlignment.Left, False, 0, False, False).Height

        nY += p.SzovegNyomtatXY(Strim(dtFej.Rows(0).Item("Ügyfél cím")), p.fntAlapertelmezettNormal, Brushes.Black, nX + 3, nY, g, HorizontalAlignment.Left, False, 0, False, False).Height
        nY += p.SzovegNyomtatXY(Strim(dtFej.Rows(0).Item("Ügyfél irányítószám")), p.fntAlapertelmezettNormalNagy, Brushes.Black, nX + 3, nY, g, HorizontalAlignment.Left, False, 0, False, False).Height

        fntCimFont.Dispose()
        fntCimKisebbFont.Dispose()
    End Sub

End Module
