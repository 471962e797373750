' Builds printed pages on top of one PrintDocument. The constructor turns a paper-size name into
' page settings, margins, fonts and pens, and attaches BeginPrint and PrintPage to this class.
' Nyomtass and NyomtatasiNezet first run GetPageCount, a silent pass over the whole document that
' fills nOldalOsszesSzamolva, and then print, write a PDF or open a preview. On each page
' PrintPage works out the layout (on page 1), draws the footer for the standard sizes and raises
' OldaltartalmanakNyomtatasa, whose handlers draw the content with the helpers here. Those helpers
' take positions relative to the margins, measure in hundredths of an inch and treat -1 as
' measure-only, while multi-page text and tables keep their progress in ByRef counters between
' pages.
Imports System.Drawing.Printing
Imports System.IO

Public Class cls_printing
    ' Nyomtatási változók
    Public lLablecNyomtatasaAutomata As Boolean = True
    ''' <summary>
    ''' The constructor sets this for the two leporello sizes, and FontIni then adds one point to
    ''' most default fonts; it has to be set before the second FontIni call for those fonts to
    ''' change.
    ''' </summary>
    Public lLeporello As Boolean = False

    '' KEZDETI SZÍNEK ''
    Public brushCimkekEsAdatok As SolidBrush
    Public brushVonalak As SolidBrush
    Public brushHatter As SolidBrush
    '\\ VÉGE : KEZDETI SZÍNEK \\

    ' PAPÍR MÉRETEK ''
    ' Kézzel beállított szabványos papírméretek
    Public psA4 As PaperSize = New System.Drawing.Printing.PaperSize("A4", Cm(21), Cm(29.7))
    ''' <summary>
    ''' Every size, psA4 above included, goes through Cm, so widths and heights are in hundredths of
    ''' an inch: A4 is 21 / 2.54 ≈ 8.27 in, so the size is about 827 by 1169.
    ''' </summary>
    Public psC6 As PaperSize = New System.Drawing.Printing.PaperSize("C6", Cm(11.4), Cm(16.2))
    Public psC5 As PaperSize = New System.Drawing.Printing.PaperSize("C5", Cm(16.2), Cm(22.9))
    Public psLA4 As PaperSize = New System.Drawing.Printing.PaperSize("LA4", Cm(11.2), Cm(22)) '1/3 A4
    Public psCSEKK As PaperSize = New System.Drawing.Printing.PaperSize("CSEKK", Cm(10.5), Cm(21)) 'A4-es papíron szimpla csekk
    ''' <summary>
    ''' Built only in the "egyedi" case of the constructor, from the label size passed in, with
    ''' millimetres divided by ten before Cm.
    ''' </summary>
    Public psEgyedi As PaperSize 'a kapott címkemérethez igazodik
    Public psVonalkod_kicsi As PaperSize = New System.Drawing.Printing.PaperSize("vonalkod_kicsi", Cm(4), Cm(2.5))
    Public psVonalkod_nagy As PaperSize = New System.Drawing.Printing.PaperSize("vonalkod_nagy", Cm(7), Cm(4))
    Public psL128x305 As PaperSize = New System.Drawing.Printing.PaperSize("L128x305", Cm(12.8), Cm(30.5))
    Public psL210x305 As PaperSize = New System.Drawing.Printing.PaperSize("L210x305", Cm(21), Cm(30.5))
    Public psA5 As PaperSize = New System.Drawing.Printing.PaperSize("A5", Cm(14.8), Cm(21))

    ' Alapértelmezett tollak és ecsetek
    Public penAlapertelmezettVonal As Pen
    Public penAlapertelmezettKitoltes As Pen
    Public brsAlapertelmezettKitoltes As Brush

    ' Alap nyomtatási objektumok
    '----Objektum: PrintDocument 'Nyomtatási dokumentum (ebben lesznek a beállítások)
    Public PrintDocument1 As New PrintDocument

    '----Objektum: PageSettings 'Lap beállítások
    Private Oldalbeallitas As New PageSettings()
    ' Objektum : PrintPreviewDialog
    ' Nyomtatási előnézeti dialógus amiben majd megjelenik a PrintDocument
    Private PrintPreviewDialog1 As New PrintPreviewDialog
    ''' <summary>
    ''' Counts BeginPrint calls over the life of the instance and is never reset; BeginPrint takes a
    ''' value above 2 as a print started from an open preview, after the counting pass and the
    ''' preview's own rendering.
    ''' </summary>
    Private nPrintDocument_BeginPrint_Hivas As Integer = 0
    Private stringFormat As New StringFormat()
    ''' <summary>
    ''' Paper-size name given to the constructor; PrintPage checks it again so that "egyedi" labels
    ''' skip the hard-margin correction.
    ''' </summary>
    Private cOldalmeret As String
    ''' <summary>
    ''' True while a preview is in use: it turns off the hard-margin correction in PrintPage and is
    ''' cleared when a print is started from the preview.
    ''' </summary>
    Private lPreView As Boolean = False

    Private ny As bizonylat_nyomtatas.NyomtatasParameterei



    ' FONT BÁLLÍTÁSOK ''
    Public Const nVonalmagassag As Integer = 1 '1 pont

    ' Objektum : Font
    ' Betűtipus létrehozása, kezdőértékadással
    Public fntVonalkod3of9 As New Font("3 of 9 Barcode", 18, FontStyle.Regular)
    ''' <summary>
    ''' Code 39 barcode fonts; FejlecNyomtatasa wraps the serial number in asterisks before drawing
    ''' it with the larger one.
    ''' </summary>
    Public fntVonalkod3of9_nagy As New Font("3 of 9 Barcode", 20, FontStyle.Regular)

    Private Const cFontHelvetica As String = "Helvetica"
    Private Const cFontArial As String = "Arial"
    ''' <summary>
    ''' Font family of every font that FontIni builds; the constructor switches it to Helvetica when
    ''' VanVirPrintNyomtatoTelepitve returns True and then rebuilds the fonts.
    ''' </summary>
    Private cFont As String = cFontArial
    Private fnt() As Font

    '----Objektum: Font

    Public fntAlapertelmezettNormal As Font
    Public fntAlapertelmezettNormalAlahuzott As Font
    Public fntAlapertelmezettKover As Font
    Public fntAlapertelmezettNagyonKicsi As Font
    Public fntAlapertelmezettKicsi As Font
    Public fntAlapertelmezettKicsiKover As Font
    Public fntAlapertelmezettKicsiDolt As Font
    Public fntAlapertelmezettNormalNagy As Font
    Public fntAlapertelmezettNormalNagyKover As Font
    Public fntRiportZaroSzoveg As Font

    ''' <summary>
    ''' These two initialisers copy fields that have no value yet at this point; FontIni assigns the
    ''' real label and data fonts.
    ''' </summary>
    Public fntCimkeAdattal_Cimke As Font = fntAlapertelmezettKover
    Public fntCimkeAdattal_Adat As Font = fntAlapertelmezettNormal
    '\\ VÉGE : FONT BÁLLÍTÁSOK \\

    ' MARGÓ ÉS SOR BÁLLÍTÁSOK ''

    ' --Egyedi margók-- ''
    ' A fejlesztő felüldefiniálhatja, ha bizonyos bizonylatokon a beállítottól eltérő margó szükséges
    Public nLmargo As Integer
    ''' <summary>
    ''' The constructor copies left and right from the page settings. All four are reloaded from
    ''' DefaultPageSettings.Margins on the first page of every run and may then be shifted by the
    ''' printer's hard margins. The drawing helpers add nLmargo and nTmargo to the caller's
    ''' coordinates.
    ''' </summary>
    Public nRmargo As Integer
    Public nTmargo As Integer
    Public nBmargo As Integer

    ''' <summary>
    ''' On the first page these are added to nTmargo and nBmargo; LablecNyomtatasa also subtracts
    ''' nBmargoEgyediPlusz from an explicit footer position.
    ''' </summary>
    Public nTmargoEgyediPlusz As Integer = 0   ' Utólagos plusz megy a tetejére
    ''' <summary>
    ''' Only PrintRtf reads this: a non-zero value places the RTF below the top margin and is passed
    ''' on to the RTF printer.
    ''' </summary>
    Public nBmargoEgyediPluszCm As Single = 0   ' Utólagos plusz megy az aljára
    Public nBmargoEgyediPlusz As Integer = 0   ' Utólagos plusz megy az aljára


    '\\ VÉGE : MARGÓ ÉS SOR BÁLLÍTÁSOK \\

    ' LAP TULAJDONSÁGOK ''
    Public nNyomtatasSzelesseg As Integer ' A margók nélküli nyomtatási terület szélessége
    ''' <summary>
    ''' Printable area and full page size for the current orientation, where in landscape the
    ''' paper's height becomes the page width. They are set on the first page of each run; for
    ''' labels the constructor also sets the printable width.
    ''' </summary>
    Public nNyomtatasMagassag As Integer ' A margók nélküli nyomtatási terület magassága
    Public nOldalSzelesseg As Integer ' A lap teljes szélessége
    Public nOldalmagassag As Integer ' A lap teljes magassága
    ''' <summary>
    ''' Y position where the footer begins; HosszuSzovegKinyomtatva and HosszuTablazatNyomtatasa
    ''' stop filling the page before it.
    ''' </summary>
    Public nAlsolablecFelsoSzele As Integer ' Az alsó lábléc felső széle
    '\\ VÉGE : LAP TULAJDONSÁGOK \\

    Public lOldalakMegszamolva As Boolean = False

    ''' <summary>
    ''' Extra shift in centimetres that CmX and CmY add to every position they return.
    ''' </summary>
    Public nEltolasX_Cm As Single = 0
    Public nEltolasY_Cm As Single = 0

    ''' <summary>
    ''' Number of the page being printed in the current run. PrintPage raises it and
    ''' NyomtatasiValtozokIni resets it, so page 1 is known by this value reaching 1.
    ''' </summary>
    Public nOldalSzam As Integer = 0

    Public nOldalSzamMax As Integer = 0
    Public nOldalOsszes As Integer = 0
    ''' <summary>
    ''' Total pages, copies included, counted by PrintPage during the GetPageCount pass; once
    ''' lOldalakMegszamolva is True it no longer changes.
    ''' </summary>
    Public nOldalOsszesSzamolva As Integer = 0

    ''' <summary>
    ''' Raised at the end of every PrintPage with the PrintPageEventArgs and this instance. Handlers
    ''' draw the page content and decide about more pages through e.HasMorePages, which this class
    ''' never sets.
    ''' </summary>
    Public Event OldaltartalmanakNyomtatasa(ByRef sender As Object, ByRef e As PrintPageEventArgs, ByRef cls As cls_printing)

    ''''
    ' Ez a függvény visszaadja a karaktermagasságoknak megfelelő Y-pozíciót.
    ' Segítségével tudunk egzaktul sort váltani.
    ''''
    Public Function Sorkoz(nSor As Integer, ByRef g As Graphics, Optional fnt As Font = Nothing)

        'Számolja N darab sor magasságát
        If IsNothing(fnt) Then fnt = Me.fntAlapertelmezettNormal

        ' Height of one capital X in the font, times the number of lines; if X measures 12.5 high,
        ' Sorkoz(3) gives 37.5.
        Sorkoz = g.MeasureString("X", fnt).Height * nSor


    End Function


    ''' <summary>
    ''' Rebuilds every default font from cFont and lLeporello, so it must run again whenever either
    ''' of them changes; that is why the constructor calls it up to three times. Afterwards the
    ''' label and data fonts point at the bold and regular defaults.
    ''' </summary>
    Private Sub FontIni()

        Dim nNagyFontOldal As Integer = 0
        ' Leporello pages get most fonts one point larger, so the normal font goes from 8 to 9
        ' points; the two 16 point fonts stay as they are.
        If lLeporello Then nNagyFontOldal = 1

        fntAlapertelmezettNormal = New Font(cFont, 8 + nNagyFontOldal, FontStyle.Regular)
        fntAlapertelmezettNormalAlahuzott = New Font(cFont, 8 + nNagyFontOldal, FontStyle.Underline)
        fntAlapertelmezettKover = New Font(cFont, 8 + nNagyFontOldal, FontStyle.Bold)
        fntAlapertelmezettKicsi = New Font(cFont, 7 + nNagyFontOldal, FontStyle.Regular)
        fntAlapertelmezettKicsiKover = New Font(cFont, 7 + nNagyFontOldal, FontStyle.Bold)
        fntAlapertelmezettNagyonKicsi = New Font(cFont, 5 + nNagyFontOldal, FontStyle.Regular)
        fntAlapertelmezettKicsiDolt = New Font(cFont, 7 + nNagyFontOldal, FontStyle.Italic)
        fntAlapertelmezettNormalNagy = New Font(cFont, 16, FontStyle.Regular)
        fntAlapertelmezettNormalNagyKover = New Font(cFont, 16, FontStyle.Bold)

        fntRiportZaroSzoveg = New Font(cFont, 10 + nNagyFontOldal, FontStyle.Regular)

        '-------------------------------------------------------------------------------------------------------------
        ' Cimkével és adattal történő nyomtatáshoz

        fntCimkeAdattal_Cimke = fntAlapertelmezettKover
        fntCimkeAdattal_Adat = fntAlapertelmezettNormal

        '-------------------------------------------------------------------------------------------------------------

    End Sub

    ''' <summary>
    ''' Counts the pages by running the whole document through a PreviewPrintController, so nothing
    ''' goes to the printer. During that pass each PrintPage adds one to nOldalOsszesSzamolva,
    ''' because lOldalakMegszamolva is still False. After one successful pass the flag stays set and
    ''' later calls return at once, so an instance counts its pages only once.
    ''' </summary>
    Private Sub GetPageCount(printDocument As System.Drawing.Printing.PrintDocument)

        If lOldalakMegszamolva Then Exit Sub

        nOldalOsszesSzamolva = 0
        NyomtatasiValtozokIni()
        ' The caller's controller is saved here and restored in Finally, so a failed count does
        ' not leave the document tied to the preview controller.
        Dim originalPrintController As PrintController = printDocument.PrintController

        Try
            printDocument.PrintController = New PreviewPrintController()
            printDocument.Print()

            ' Set only when Print returns normally. After an exception the flag stays False, the
            ' count is tried again on the next call, and the footer shows page 0 because
            ' TenylegesOldalszam returns 0.
            lOldalakMegszamolva = True

        Catch ex As Exception
            HibaUz("Az oldalak megszámolása nem sikerült.", ex, False, True, False, "")
        Finally
            printDocument.PrintController = originalPrintController
            ' nOldalSzam is reset both before and after the pass, so the real print starts again
            ' from page 1.
            NyomtatasiValtozokIni()
        End Try

    End Sub

    Private Sub GetPageCount_20280807ig(printDocument As System.Drawing.Printing.PrintDocument)

        If lOldalakMegszamolva Then Exit Sub

        Dim tempFile As String = Environ("TEMP") & "\" & Format(Now, "yyyyMMddHHmmssfff") & ".tmp"
        If File.Exists(tempFile) Then File.Delete(tempFile)

        printDocument.PrinterSettings.PrintFileName = tempFile
        printDocument.PrinterSettings.PrintToFile = True
        printDocument.PrintController = New StandardPrintController()

        Try
            printDocument.Print()
        Catch ex As Exception
            HibaUz("A nyomtatás közben nem várt hiba történt.", ex, False, True, False, "")
        End Try

        Try
            File.Delete(printDocument.PrinterSettings.PrintFileName)
        Catch ex As Exception
        End Try

        lOldalakMegszamolva = True
        printDocument.PrinterSettings.PrintToFile = False

        NyomtatasiValtozokIni()
        Try
            If File.Exists(tempFile) Then File.Delete(tempFile)
        Catch ex As Exception
        End Try

    End Sub


    ''' <summary>
    ''' Opens a printer dialog that starts from PrintDocument1's settings. Only OK writes the chosen
    ''' settings back and returns True. Printing the current page, the selection or to a file is
    ''' turned off in it.
    ''' </summary>
    Public Function NyomtatoValasztasaDialogussal() As Boolean

        ' ---- NYOMTATÓ KIVÁLASZTÁSÁNAK DIALÓGUSA KEZDETE ----
        ' Kiválaszhatjuk, hogy milyen nyomtatóra szeretnénk küldeni munkánkat a beépített nyomtatóválasztó ablakkal
        ' ha kiválasztunk egy nyomtatót akkor az átkerül a PrinterSettings példány értékébe
        Dim selectPrinterDialog As PrintDialog = New PrintDialog()

        selectPrinterDialog.PrinterSettings = PrintDocument1.PrinterSettings

        ' Nincs aktuális oldal és kijelölés nyomtatása
        ' Fájlba nyomtatást nem engedünk
        selectPrinterDialog.AllowCurrentPage = False
        selectPrinterDialog.AllowSelection = False
        selectPrinterDialog.AllowPrintToFile = False

        If selectPrinterDialog.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            PrintDocument1.PrinterSettings = selectPrinterDialog.PrinterSettings
            Return True
        Else
            Return False
        End If

        ' ---- NYOMTATÓ KIVÁLASZTÁSÁNAK DIALÓGUSA VÉGE ----

    End Function
    '\\ VÉGE : NYOMTATÓ KIVÁLASZTÁSÁNAK DIALÓGUSA \\


#Region " NYOMTATÁS "
    ''' <summary>
    ''' Prints to a named printer, to a PDF file or to the current printer. The order of steps
    ''' matters: settle the printer, choose the tray, reset the page number, count the pages, then
    ''' print, because the counting pass runs the whole document before the real print. Returns True
    ''' once a print has been sent, and False when the printer cannot be used or any error occurs.
    ''' </summary>
    Public Function Nyomtass(Optional cNyomtatoneve As String = "", Optional cTalcaNeve As String = "", Optional cPdfFajneve As String = "", Optional cNyomtatasiDokumentumNeve As String = "", Optional nCopy As Integer = 1) As Boolean
        ' Any runtime error jumps to L0, which reports it and returns False; the normal path
        ' returns before it reaches that label.
        On Error GoTo L0

        If cNyomtatasiDokumentumNeve = "" Then cNyomtatasiDokumentumNeve = Application.ProductName & " programból nyomtatás."

        ' An empty name keeps the printer PrintDocument1 already has; the document name is then
        ' set further down.
        If cNyomtatoneve <> "" Then
            Dim OPrinterSettings As System.Drawing.Printing.PrinterSettings
            OPrinterSettings = PrintDocument1.PrinterSettings

            PrintDocument1.PrinterSettings.PrinterName = cNyomtatoneve
            PrintDocument1.DocumentName = cNyomtatasiDokumentumNeve
        End If

        ' With a printer that is not available, the method switches to a fresh default
        ' PrinterSettings and opens a preview, where another printer can be chosen. It still
        ' returns False, because nothing was printed.
        If Not PrintDocument1.PrinterSettings.IsValid Then

            MsgBox("A beállított nyomtató jelenleg nem érhető el:" & vbCrLf & cNyomtatoneve & vbCrLf & vbCrLf & "A dokumentum nyomtatási előnézetben nyílik meg, ahol másik nyomtatót is választhat.", MsgBoxStyle.Information, "Nyomtató nem érhető el")
            PrintDocument1.PrinterSettings = New PrinterSettings()
            NyomtatasiNezet("", "", cNyomtatasiDokumentumNeve)
            Return False

        End If

        If Not NyomtatoEllenorzese() Then Exit Function

        Dim IsFound As Boolean = False          ' nincs megadva a talca nev , defaultra

        'milyen talcat valaszt
        If cTalcaNeve <> "" Then
            Dim i As Integer = 0
            ' Tray names must match exactly. If no source matches, IsFound stays False and the
            ' printer's default tray is kept, so an unknown name is not an error.
            For i = 0 To PrintDocument1.PrinterSettings.PaperSources.Count() - 1
                If PrintDocument1.PrinterSettings.PaperSources(i).SourceName = cTalcaNeve Then
                    IsFound = True
                    Exit For
                End If
            Next

            If IsFound Then
                PrintDocument1.DefaultPageSettings.PaperSource = PrintDocument1.PrinterSettings.PaperSources(i)
            End If
        End If

        NyomtatasiValtozokIni()

        ' Counts the pages before the real print so the footer can show n/m; later calls on the
        ' same instance reuse the first count.
        GetPageCount(PrintDocument1)

        PrintDocument1.DocumentName = cNyomtatasiDokumentumNeve

        ' CShort throws for more than 32767 copies, and that error then goes to L0.
        PrintDocument1.PrinterSettings.Copies = CShort(nCopy)


        If cPdfFajneve = "" Then  'nyomtatás a kiválasztott nyomtatóra

            Dim x As PageSettings = New PageSettings(PrintDocument1.PrinterSettings)
            Dim y As String = PrintDocument1.PrinterSettings.PrinterName

            PrintDocument1.Print()
            ' Waits through Delay(1000, Nothing) after the job has been handed to the printer.
            Delay(1000, Nothing)

        Else    'pdf-be való mentés

            ' An existing target file is deleted first, so a print that fails leaves no old PDF
            ' behind under the new name.
            If IO.File.Exists(cPdfFajneve) Then
                IO.File.Delete(cPdfFajneve)
            End If

            ' When PdfNyomtatoNeve returns the very printer name it was asked about, the document
            ' is printed to that printer with PrintToFile and the target path, which writes the
            ' PDF directly.
            If UA(PdfNyomtatoNeve("Microsoft Print to PDF"), -1) = UA("Microsoft Print to PDF", -1) Then

                PrintDocument1.PrinterSettings.PrinterName = PdfNyomtatoNeve("Microsoft Print to PDF")
                PrintDocument1.PrinterSettings.PrintFileName = cPdfFajneve
                PrintDocument1.PrinterSettings.PrintToFile = True
                PrintDocument1.Print()

            Else

                ' Postscript fájlba nyomtatunk, majd PDF-be alakítjuk
                Dim cTempFajl As String = System.IO.Path.GetTempPath() & System.IO.Path.GetRandomFileName

                ' Otherwise the output goes to a random temporary file on the current printer and
                ' Ps2Pdf converts it to the requested path; the temporary file is deleted
                ' afterwards if it still exists.
                PrintDocument1.PrinterSettings.PrintToFile = True
                PrintDocument1.PrinterSettings.PrintFileName = cTempFajl
                PrintDocument1.Print()

                Ps2Pdf(cTempFajl, cPdfFajneve)

                If File.Exists(cTempFajl) Then FileTorol(cTempFajl)

            End If
        End If

        Return True

' Reached only through On Error; Err.GetException passes the failing exception on to the message.
L0:

        HibaUz("Nyomtatás közben nem várt hiba történt", Err.GetException, False, True, False, "")

        Return False

    End Function

    ''' <summary>
    ''' Resets only the running page number; the total and the counted flag stay as they are.
    ''' </summary>
    Private Sub NyomtatasiValtozokIni()
        nOldalSzam = 0
    End Sub

    ''''
    ' Ha külön nem adunk printert, akkor a defaultot rendeli hozzá
    ''''
    Public Sub NyomtatasiNezet(Optional cNyomtatoneve As String = "", Optional cTalcaNeve As String = "", Optional cDokumentumneve As String = "")

        ' Preview mode is set first, so the counting pass and the preview rendering skip the
        ' hard-margin correction, and BeginPrint can tell a later print from the preview.
        lPreView = True

        If cNyomtatoneve <> "" Then
            Dim OPrinterSettings As System.Drawing.Printing.PrinterSettings = PrintDocument1.PrinterSettings
            PrintDocument1.PrinterSettings.PrinterName = cNyomtatoneve
        End If

        If cTalcaNeve <> "" Then

            Dim i As Integer = 0
            ' If no tray matches, the loop ends with i equal to the number of sources; the index
            ' inside the Try then fails and the default tray stays selected.
            For i = 0 To PrintDocument1.PrinterSettings.PaperSources.Count() - 1
                If PrintDocument1.PrinterSettings.PaperSources(i).SourceName = cTalcaNeve Then Exit For
            Next
            Try
                PrintDocument1.DefaultPageSettings.PaperSource = PrintDocument1.PrinterSettings.PaperSources(i)
            Catch ex As Exception
                ' Az alapértelmezett talcát használjuk
            End Try

        End If


        If cDokumentumneve <> "" Then PrintDocument1.DocumentName = cDokumentumneve

        PrintPreviewDialog1.Document = PrintDocument1
        ' The handler is removed before it is added, so repeated previews on one instance do not
        ' attach it twice. Only toolbars of type ToolBar are found; if the dialog has none, the
        ' loop does nothing.
        For Each tb As ToolBar In PrintPreviewDialog1.Controls.OfType(Of ToolBar)()
            RemoveHandler tb.ButtonClick, AddressOf PrintPreviewDialog1_Nyomtatas
            AddHandler tb.ButtonClick, AddressOf PrintPreviewDialog1_Nyomtatas
        Next

        Dim nSzelesseg As Single = Screen.PrimaryScreen.WorkingArea.Width * 1
        Dim nMagassag As Single = Screen.PrimaryScreen.WorkingArea.Height * 1

        Dim nX As Single = 0
        Dim nY As Single = 0

        PrintPreviewDialog1.StartPosition = FormStartPosition.CenterScreen
        PrintPreviewDialog1.WindowState = FormWindowState.Maximized

        PrintPreviewDialog1.ShowIcon = False

        ' The counting pass runs before ShowDialog so the preview pages already show the total;
        ' nOldalSzam is then reset so the preview rendering starts at page 1.
        GetPageCount(PrintDocument1)

        NyomtatasiValtozokIni()

        ' 1 means 100 percent.
        PrintPreviewDialog1.PrintPreviewControl.Zoom = 1

        pt.Dolgozom(frm_Main, False)

        ' ShowDialog blocks until the preview is closed; a print started inside the preview goes
        ' through BeginPrint.
        PrintPreviewDialog1.ShowDialog()

        PrintPreviewDialog1.Activate()


    End Sub

    ''' <summary>
    ''' Returns half the difference between the A4 width and the given width, in hundredths of an
    ''' inch: for C6 that is (827 − 449) / 2 = 189. A size wider than A4 gives a negative value.
    ''' </summary>
    Public Function KozepreIgazitashozA4en(oPS As PaperSize) As Single
        ' Visszaadja, mennyivel kell eltolni a papírt, hogy az A4-es lap közepére kerüljön

        Dim oValahanyszorisA4 As PaperSize = New System.Drawing.Printing.PaperSize("A4", Cm(21), Cm(29.7))
        ' The division result is stored in an Integer first, so the offset is rounded to a whole
        ' unit.
        Dim x As Integer = (oValahanyszorisA4.Width - oPS.Width) / 2

        KozepreIgazitashozA4en = x

    End Function

    ''' <summary>
    ''' Looks up a paper size by its exact name among the printer's sizes. If none matches, it shows
    ''' a message and returns the printer's default size instead of failing.
    ''' </summary>
    Public Function GetPaperSize(p As PrinterSettings, papName As String) As PaperSize
        Dim result As PaperSize = p.DefaultPageSettings.PaperSize
        For Each paper As PaperSize In p.PaperSizes
            If paper.PaperName = papName Then
                result = paper
                Return result
            End If
        Next

        MsgBox(pt_dic.x("Cls_printing osztály a kért papírméretet nem találta") & ": " & papName, MsgBoxStyle.Critical, Nothing)
        Return result
    End Function
#End Region ' NYOMTATÁS

    ' Mono: a nyomtatási kép eszköztárának Nyomtatás gombja (Tag 0) nem nyomtat (csak egy sort ír ki), ezért itt
    ' nyomtat; a dokumentumon a kép nyomtatásvezérlője maradt, helyette a nyomtatóra küldő kell.
    Private Sub PrintPreviewDialog1_Nyomtatas(sender As Object, e As ToolBarButtonClickEventArgs)
        ' Only the button whose Tag is the Integer 0 is handled; every other toolbar button works
        ' as usual.
        If Not (TypeOf e.Button.Tag Is Integer AndAlso CInt(e.Button.Tag) = 0) Then Exit Sub
        ' The controller is replaced because the document still holds the preview's controller,
        ' which would draw into the preview instead of the printer. The print then passes through
        ' BeginPrint like any other.
        PrintDocument1.PrintController = New StandardPrintController()
        PrintDocument1.Print()
    End Sub

    ''''
    ' Konstruktor. Beállítja a papír és font méretét, valamint a margókat.
    ' Paraméterek:
    ' cOldalMeret_ - A papírméret neveként kell átadni.
    ' lLandscape - Ha True az oldal fektetett
    ' VonalkodCimkeMeret - Vonalkód címke nyomtatához definiált oldalméret ("egyedi" papírméretnél)
    ''''
    Public Sub New(Optional cOldalMeret_ As String = "A4", Optional lLandscape As Boolean = False, Optional VonalkodCimkeMeret As cls_VonalkodCimkeNyomtato.NyomtatottCimke_Meret = Nothing)

        cOldalmeret = cOldalMeret_

        ' Any size except "egyedi", "A4", "A5" and the two leporello names is forced to landscape,
        ' whatever the caller asked, so "C6" with lLandscape False still comes out landscape.
        If cOldalmeret <> "egyedi" And cOldalmeret <> "A4" And cOldalmeret <> "A5" And cOldalmeret <> "Leporello 128x305" And cOldalmeret <> "Leporello 210x305" Then
            lLandscape = True
        End If

        Oldalbeallitas.Landscape = lLandscape

        ' The first FontIni runs before the Select so the fonts exist. It is repeated after the
        ' Select because the leporello cases change lLeporello.
        FontIni()

        ' Stays -1 for sizes without a standard paper code (custom labels, leporello, barcode
        ' labels), so RawKind is left alone further down.
        Dim RawKind As Integer = -1 ' A papírméret kódja (-1: nem állítjuk)

        Select Case cOldalmeret
            ' VonalkodCimkeMeret must be supplied for this case. Its millimetre sizes are divided
            ' by ten and turned into hundredths of an inch, so 40 mm becomes Cm(4) ≈ 157.48.
            Case "egyedi"

                'egyedi meret megadasa a kapott papirmeretbol
                psEgyedi = New System.Drawing.Printing.PaperSize(VonalkodCimkeMeret.cElnevezes, Cm(VonalkodCimkeMeret.nSzelessegMm / 10), Cm(VonalkodCimkeMeret.nMagassagMm / 10))

                'egyedi meret beallitasa
                Oldalbeallitas.PaperSize = psEgyedi

                ' Címke nyomtatása számára
                If VonalkodCimkeMeret.nSzelessegMm < 50 Then

                    ' Labels narrower than 50 mm get 0.15 cm margins, about 6 hundredths of an
                    ' inch, and wider ones 0.3 cm, about 12. CmX and CmY add nLmargo, nTmargo and
                    ' the offset fields, which are all still zero at this point.
                    Oldalbeallitas.Margins.Top = CmY(0.15)
                    Oldalbeallitas.Margins.Right = CmX(0.15)
                    Oldalbeallitas.Margins.Bottom = CmY(0.15)
                    Oldalbeallitas.Margins.Left = CmX(0.15)

                Else

                    Oldalbeallitas.Margins.Top = CmY(0.3)
                    Oldalbeallitas.Margins.Right = CmX(0.3)
                    Oldalbeallitas.Margins.Bottom = CmY(0.3)
                    Oldalbeallitas.Margins.Left = CmX(0.3)

                End If


                'nyomtatas szelessege
                nNyomtatasSzelesseg = Oldalbeallitas.PaperSize.Width - (Oldalbeallitas.Margins.Left + Oldalbeallitas.Margins.Right)

                ' ------------------------------------------------------------------------------------------------------------------------


            Case "Leporello 128x305"
                ' Setting lLeporello here makes the second FontIni call build the fonts one point
                ' larger.
                lLeporello = True
                Oldalbeallitas.PaperSize = psL128x305
                Oldalbeallitas.Margins.Top = CmY(1)
                Oldalbeallitas.Margins.Right = CmX(0.5)
                Oldalbeallitas.Margins.Bottom = CmY(1)
                Oldalbeallitas.Margins.Left = CmX(0.5)
            Case "Leporello 210x305"
                lLeporello = True
                Oldalbeallitas.PaperSize = psL210x305
                Oldalbeallitas.Margins.Top = CmY(1)
                Oldalbeallitas.Margins.Right = CmX(1)
                Oldalbeallitas.Margins.Bottom = CmY(1)
                Oldalbeallitas.Margins.Left = CmX(1)
            Case "A4"
                Oldalbeallitas.PaperSize = psA4
                Oldalbeallitas.Margins.Top = CmY(1)
                Oldalbeallitas.Margins.Right = CmX(1)
                Oldalbeallitas.Margins.Bottom = CmY(1)
                Oldalbeallitas.Margins.Left = CmX(1)
                ' 9 is used both for A4 and for the CSEKK layout, which also prints on an A4
                ' sheet.
                RawKind = 9
            Case "A5"
                Oldalbeallitas.PaperSize = psA5
                Oldalbeallitas.Margins.Top = CmY(1)
                Oldalbeallitas.Margins.Right = CmX(1)
                Oldalbeallitas.Margins.Bottom = CmY(1)
                Oldalbeallitas.Margins.Left = CmX(1)
                RawKind = 11
            Case "C6"
                Oldalbeallitas.PaperSize = psC6
                Oldalbeallitas.Margins.Top = Cm(0.5)
                Oldalbeallitas.Margins.Right = Cm(0.5)
                Oldalbeallitas.Margins.Bottom = Cm(0.5)
                Oldalbeallitas.Margins.Left = Cm(0.5)
                RawKind = 31 ' C6
            Case "C5"
                Oldalbeallitas.PaperSize = psC5
                Oldalbeallitas.Margins.Top = Cm(0.5)
                Oldalbeallitas.Margins.Right = Cm(0.5)
                Oldalbeallitas.Margins.Bottom = Cm(0.5)
                Oldalbeallitas.Margins.Left = Cm(0.5)
                RawKind = 28 ' C5
            Case "LA4"
                Oldalbeallitas.PaperSize = psLA4
                Oldalbeallitas.Margins.Top = Cm(0.5)
                Oldalbeallitas.Margins.Right = Cm(0.5)
                Oldalbeallitas.Margins.Bottom = Cm(0.5)
                Oldalbeallitas.Margins.Left = Cm(0.5)
                RawKind = 27
            Case "CSEKK"

                ' A4-es méretű lapra nyomtatott csekk
                Oldalbeallitas.PaperSize = psA4
                ' The cheque page is landscape (forced above). Top and bottom are built from the
                ' widths and left from the heights: top and bottom are (827 − 413) / 2 = 207 each
                ' and left is 1169 − 827 = 342, with no right margin.
                Oldalbeallitas.Margins.Top = Cm(0.0) + (psA4.Width - psCSEKK.Width) / 2
                Oldalbeallitas.Margins.Right = Cm(0.0)
                Oldalbeallitas.Margins.Bottom = Cm(0.0) + (psA4.Width - psCSEKK.Width) / 2
                Oldalbeallitas.Margins.Left = Cm(0.0) + (psA4.Height - psCSEKK.Height)
                RawKind = 9

            Case "vonalkod_kicsi"

                ' Barcode labels go back to portrait after the landscape forcing above, and with
                ' zero margins the whole label can be drawn on.
                Oldalbeallitas.PaperSize = psVonalkod_kicsi
                Oldalbeallitas.Landscape = False

                Oldalbeallitas.Margins.Top = 0
                Oldalbeallitas.Margins.Right = 0
                Oldalbeallitas.Margins.Bottom = 0
                Oldalbeallitas.Margins.Left = 0

            Case "vonalkod_nagy"

                Oldalbeallitas.PaperSize = psVonalkod_nagy
                Oldalbeallitas.Landscape = False

                Oldalbeallitas.Margins.Top = 0
                Oldalbeallitas.Margins.Right = 0
                Oldalbeallitas.Margins.Bottom = 0
                Oldalbeallitas.Margins.Left = 0

            Case Else
                ' An unsupported name only shows a message. The object is still built, keeping the
                ' paper size and margins the PageSettings already had.
                MsgBox("A cls_printing osztály nem támogatja ezt a méretet: " & cOldalmeret, MsgBoxStyle.Critical, Nothing)
        End Select
        ' -----------------------------------------------------------------------------------------


        ' Beállítja az alap margót a fent beállított margóra
        nLmargo = Oldalbeallitas.Margins.Left
        ' The left and right margins chosen above are copied into the fields the helpers use
        ' before the first page; top and bottom are loaded only in PrintPage.
        nRmargo = Oldalbeallitas.Margins.Right


        ' The second FontIni picks up the lLeporello value set by the leporello cases.
        FontIni()

        ' Nyomtatási színek beállítása
        Call pt.NyomtatasiSzinekIni(brushCimkekEsAdatok, brushVonalak, brushHatter)

        ' The default pens and fill brush come from the colours just filled in, so they have to be
        ' created after NyomtatasiSzinekIni.
        penAlapertelmezettKitoltes = New Pen(Me.brushHatter)
        penAlapertelmezettVonal = New Pen(Me.brushVonalak)
        brsAlapertelmezettKitoltes = brushHatter

        ' The same PageSettings object becomes the document's default page settings, and its paper
        ' size is also copied into the printer's default page settings.
        PrintDocument1.DefaultPageSettings = Me.Oldalbeallitas
        PrintDocument1.PrinterSettings.DefaultPageSettings.PaperSize = Me.Oldalbeallitas.PaperSize
        ' The standard paper code is set only for sizes that have one.
        If RawKind <> -1 Then PrintDocument1.PrinterSettings.DefaultPageSettings.PaperSize.RawKind = RawKind

        ' Az alsó lábléc felső szélének beállítása
        If lLandscape Then
            ' The footer starts 90 hundredths of an inch (about 2.3 cm) above the bottom edge, and
            ' in landscape the paper width is the vertical size; for A4 portrait that is 1169 − 90
            ' = 1079. The check uses the lLandscape parameter as forced above, not the
            ' PageSettings flag.
            nAlsolablecFelsoSzele = Oldalbeallitas.PaperSize.Width - 90
        Else
            nAlsolablecFelsoSzele = Oldalbeallitas.PaperSize.Height - 90
        End If

        ' With OriginAtMargins False the drawing origin is the corner of the printable area, not
        ' the margin. Every helper therefore adds the margins itself, and PrintPage shifts them by
        ' the hard margins on real printers.
        PrintDocument1.OriginAtMargins = False

        ' The third FontIni rebuilds every default font in Helvetica when this check returns True.
        If VanVirPrintNyomtatoTelepitve() Then
            cFont = cFontHelvetica
            FontIni()
        End If

        ' Both handlers are attached once per instance, here in the constructor.
        AddHandler PrintDocument1.BeginPrint, AddressOf PrintDocument_BeginPrint
        AddHandler PrintDocument1.PrintPage, AddressOf PrintDocument1_PrintPage

    End Sub

    ''' <summary>
    ''' Runs for every page of every run, including the counting pass and the preview rendering. On
    ''' page 1 it works out the printable area and the margins, then it draws the automatic footer
    ''' and raises OldaltartalmanakNyomtatasa for the content.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(sender As Object, e As PrintPageEventArgs)
        ' Mono a nyomtatón a szöveget pontokban (1/72"), a vonalakat század hüvelykben helyezi el: egységesen
        ' pont, 0,72-es nagyítással (század hüvelyk), különben a szövegek elcsúsznak és a lapról lelógnak.
        If Type.GetType("Mono.Runtime") IsNot Nothing AndAlso Not CType(sender, PrintDocument).PrintController.IsPreview Then
            e.Graphics.PageUnit = GraphicsUnit.Point
            e.Graphics.ScaleTransform(0.72F, 0.72F)
        End If

        Dim lMargoMutatasa As Boolean = False

        ' BeginPrint and NyomtatasiValtozokIni reset nOldalSzam, so each run (count, preview,
        ' print) starts again at 1.
        nOldalSzam += 1

        Static Daro As Integer = 0
        Daro += 1

        ' Only the counting pass raises the total; later runs leave it as it is.
        If Not lOldalakMegszamolva Then
            nOldalOsszesSzamolva += 1
        End If


        ' All layout values are worked out again on the first page of each run, so margin or plus
        ' changes made between runs take effect.
        If nOldalSzam = 1 Then

            '            ELSŐ OLDAL

            If PrintDocument1.DefaultPageSettings.Landscape Then

                With PrintDocument1.DefaultPageSettings.PaperSize
                    ' The printable sizes here use the margin fields as they were left by the
                    ' constructor or the previous run; the fields are reloaded from the page
                    ' settings right after this. In landscape the paper's width and height swap
                    ' roles.
                    nNyomtatasSzelesseg = .Height - (nRmargo + nLmargo)
                    nNyomtatasMagassag = .Width - (nBmargo + nTmargo)
                    nOldalSzelesseg = .Height
                    nOldalmagassag = .Width
                End With

            Else    ' Portrait

                With PrintDocument1.DefaultPageSettings.PaperSize
                    nNyomtatasSzelesseg = .Width - nLmargo - nRmargo
                    nNyomtatasMagassag = .Height - nTmargo - nBmargo
                    nOldalmagassag = .Height
                    nOldalSzelesseg = .Width
                End With

            End If

            ' A margók átvétele az oldalbeállításból
            With PrintDocument1.DefaultPageSettings.Margins
                ' From here on the margin fields match the page settings again, which undoes the
                ' hard-margin shift applied on the previous run's first page.
                nLmargo = .Left
                nRmargo = .Right
                nTmargo = .Top
                nBmargo = .Bottom
            End With

            ' Egyedi margók + esetleges utólagos plusz
            If nTmargoEgyediPlusz <> 0 Or nBmargoEgyediPlusz <> 0 Then

                ' A plus value moves the top margin down and raises the bottom margin, and the
                ' printable height is recomputed from the paper height: on A4 with 1 cm margins
                ' and a top plus of 20 it is 1169 − 59 − 39 = 1071.
                nTmargo += nTmargoEgyediPlusz
                nBmargo += nBmargoEgyediPlusz

                nNyomtatasMagassag = PrintDocument1.DefaultPageSettings.PaperSize.Height - nTmargo - nBmargo

            End If

            If cOldalmeret = "egyedi" Then

                ' Egyedi méretnél nincs margókorrekció

            Else

                ' Labels, previews and printers whose name contains PDF keep the margins as
                ' loaded.
                If lPreView Then

                    ' Előnézetben nincs margókorrekció

                Else

                    ' Nem PDF nyomtatónál a nyomtató nem nyomtatható szélével korrigálunk
                    If InStr(UCase(PrintDocument1.PrinterSettings.PrinterName), "PDF") = 0 Then
                        ' On a real printer the origin is at the hard margin, so subtracting
                        ' HardMarginX and HardMarginY from left and top keeps content at the same
                        ' place on the paper, and right and bottom grow by the same amounts. A
                        ' hard margin of 17 turns a left margin of 39 into 22.
                        nLmargo -= e.PageSettings.HardMarginX
                        nRmargo += e.PageSettings.HardMarginX
                        nTmargo -= e.PageSettings.HardMarginY
                        nBmargo += e.PageSettings.HardMarginY
                    End If

                End If

            End If

            If Fejlesztes() And lMargoMutatasa Then e.Graphics.DrawRectangle(Pens.Black, e.MarginBounds)

        End If

        ' The test uses PaperName, so custom label, envelope, cheque and barcode pages never get
        ' the automatic footer. The footer is drawn before the event, so the content is drawn over
        ' it.
        If lLablecNyomtatasaAutomata And (Oldalbeallitas.PaperSize.PaperName = "A4" Or Oldalbeallitas.PaperSize.PaperName = "A5" Or Oldalbeallitas.PaperSize.PaperName = "L128x305" Or Oldalbeallitas.PaperSize.PaperName = "L210x305") Then
            LablecNyomtatasa(e.Graphics, -1, 1, True)
        End If

        ' Content handlers run last, when the layout values for this run are already known.
        RaiseEvent OldaltartalmanakNyomtatasa(sender, e, Me)

    End Sub

    ''' <summary>
    ''' Converts centimetres to hundredths of an inch, the unit the printing graphics use here: 1 cm
    ''' is 1 / 2.54 ≈ 0.3937 in, so Cm(1) is about 39.37.
    ''' </summary>
    Public Function Cm(nCentimeter As Single) As Single
        Cm = SRound(Cm2Coll(nCentimeter) * 100, 4)      ' A nyomtatás egysége a század hüvelyk
    End Function

    ''' <summary>
    ''' Returns an absolute position: the converted value plus the current left or top margin plus
    ''' the centimetre offset. With a left margin of 39 and no offset, CmX(2) ≈ 78.74 + 39 = 117.74.
    ''' </summary>
    Public Function CmX(nCentimeter As Single) As Single
        CmX = SRound(Cm2Coll(nCentimeter) * 100 + nLmargo + Cm(nEltolasX_Cm), 4)
    End Function

    Public Function CmY(nCentimeter As Single) As Single
        CmY = SRound(Cm2Coll(nCentimeter) * 100 + nTmargo + Cm(nEltolasY_Cm), 4)
    End Function

    Private Function Cm2Coll(nCentimeter As Single) As Single
        Cm2Coll = SRound(nCentimeter / 2.54, 4)
    End Function

    Private Function Coll2Cm(nColl As Single) As Single
        Coll2Cm = SRound(nColl * 25.4, 4)
    End Function

    ''' <summary>
    ''' Draws the text at an absolute position, without adding the margins, and returns its measured
    ''' size so callers can stack blocks by their height.
    ''' </summary>
    Public Function DrawString_Meressel(ByRef g As Graphics, ByVal cSzoveg As String, ByVal oFnt As Font,
                                                             ByVal oBrushes As Brush, ByVal nX As Integer, ByVal nY As Integer) As SizeF

        g.DrawString(cSzoveg, oFnt, oBrushes, nX, nY)
        Return g.MeasureString(cSzoveg, oFnt)

    End Function

    Public Function SzovegMerese(ByRef g As Graphics, ByVal cSzoveg As String, ByVal oFnt As Font) As SizeF

        Return g.MeasureString(cSzoveg, oFnt)

    End Function

    ''' <summary>
    ''' Works from the device DPI: at 600 dpi one centimetre is about 236.2 pixels, and the argument
    ''' is divided by 100 before multiplying, so 100 gives 236.
    ''' </summary>
    Public Function Cm2PixelX(g As Graphics, nCmX As Single) As Integer
        ' Aktuális dpi / 2.54 -> megadja, hogy 1cm hány pixelt foglal el

        Dim nPixelPerCm As Single = g.DpiX / 2.54

        Cm2PixelX = CInt(nPixelPerCm * nCmX / 100)

    End Function

    ' FÜGGVÉNYEK 2 ''
    Public Function SzovegNyomtatY(szoveg As String, betutipus As Font, ecset As Brush, Optional nY As Integer = -1, Optional ByRef g As Graphics = Nothing, Optional igazitas As HorizontalAlignment = HorizontalAlignment.Left, Optional nHanyReszreOssza As Integer = 1,
                             Optional nHanyadikbaIrjon As Integer = 1, Optional lKellForditani As Boolean = False, Optional lHatterrel As Boolean = False) As SizeF

        ' Prints text across the printable width, or in one of nHanyReszreOssza equal parts of it:
        ' a width of 750 split into 3 puts part 2 at 250, also 250 wide. The x offset is relative
        ' to the left margin, nY -1 only measures, and the size returned is the one from
        ' SzovegNyomtatXY.
        Dim nEltolas As Single = 0
        Dim nNyomtathato As Single = Me.nNyomtatasSzelesseg

        If nHanyReszreOssza > 1 Then
            nNyomtathato = nNyomtathato / nHanyReszreOssza
            nEltolas = nNyomtathato * (nHanyadikbaIrjon - 1)
        End If

        If lHatterrel Then

            ' The background strip is as wide as the part and as high as the measured text, with
            ' the margins added; it is drawn before the text so the text stays on top.
            Dim recSor As Rectangle = New Rectangle(nEltolas + nLmargo, nY + nTmargo, nNyomtathato, SzovegMerese(g, szoveg, betutipus).Height)
            g.FillRectangle(Me.brsAlapertelmezettKitoltes, recSor)

        End If

        Return SzovegNyomtatXY(szoveg, betutipus, ecset, nEltolas, nY, g, igazitas, lKellForditani, nNyomtathato)

    End Function

    ' Szöveg nyomtatása
    Public Function SzovegNyomtatXY(szoveg As String, betutipus As Font, ecset As Brush, nX As Integer, nY As Integer, ByRef g As Graphics,
                             Optional igazitas As HorizontalAlignment = HorizontalAlignment.Left, Optional lKellForditani As Boolean = False,
                             Optional nSzelesseg As Single = 0, Optional lFillRectangle As Boolean = False, Optional lEredetiFontMindkétNyelvhez As Boolean = False) As SizeF

        ' Prints text at a position relative to the margins, in an optional box width and
        ' alignment, and can add a translation. With lKellForditani, the DataTable from t(szoveg)
        ' is read at row 0: the cT_Nyelv1 column replaces the text unless that language is HUN,
        ' and the cT_Nyelv2 column is printed below it in a smaller italic font. Returns the
        ' combined size of both lines.
        Dim dt As DataTable
        Dim cSZoveg_Eredeti As String = szoveg
        Dim cSzoveg2 As String = ""
        Dim nX_Valtozo As Single = 0
        Dim nY_Masodlagos As Single = 0

        Dim oFntMasodlagos As Font = betutipus
        ' The secondary font is half the size but never below 7 points, so 8 gives 7 and 16 gives
        ' 8; it is disposed at the end only when it was created here.
        If Not lEredetiFontMindkétNyelvhez Then oFntMasodlagos = New Font(betutipus.Name, Math.Max(betutipus.Size / 2, 7), FontStyle.Italic)

        If lKellForditani Then

            dt = t(szoveg)

            ' Ha nem magyar az elsődleges nyelv, akkor a fordítást írjuk ki
            If cT_Nyelv1 <> "HUN" Then
                cSZoveg_Eredeti = Trim(dt.Rows(0)(cT_Nyelv1))
                ' An all-uppercase source keeps the translation uppercase too, and a trailing
                ' colon on the source is put back on the translation below.
                If szoveg = UCase(szoveg) Then cSZoveg_Eredeti = UCase(cSZoveg_Eredeti)
            End If

            ' Másodlagos nyelv
            If cT_Nyelv2 <> "" Then
                ' Colons are removed from the secondary text; when Fejlesztes() returns True, an
                ' empty translation shows "HIBA=" followed by the source.
                cSzoveg2 = Replace(Trim(dt.Rows(0)(cT_Nyelv2)), ":", "")
                If Fejlesztes() And cSzoveg2 = "" Then cSzoveg2 = "HIBA=" + szoveg
            End If
            If SRight(szoveg, 1) = ":" Then If SRight(cSZoveg_Eredeti, 1) <> ":" Then cSZoveg_Eredeti = cSZoveg_Eredeti & ":"
        End If

        nX_Valtozo = nX

        Dim oMeret As SizeF = New SizeF

        ' When two languages are stacked, fonts of up to 12 points are replaced with the small
        ' bold default so both lines stay compact.
        If lKellForditani And cSzoveg2 <> "" And betutipus.Size <= 12 Then betutipus = fntAlapertelmezettKicsiKover

        ' If either coordinate is -1, the y passed to PrintBox becomes -1 and PrintBox only
        ' measures; otherwise x and y get the margins added.
        oMeret = PrintBox(cSZoveg_Eredeti, betutipus, nX_Valtozo + nLmargo, IIf((nY = -1 Or nX = -1), -1, nY + nTmargo), g, igazitas, nSzelesseg, ecset, lFillRectangle)

        ' Másodlagos nyelvű szöveg az elsődleges alá
        If lKellForditani And cT_Nyelv2 <> "" Then

            cSzoveg2 = Replace(cSzoveg2, ":", "")
            ' The secondary line starts right below the primary one, using the primary line's
            ' measured height.
            nY_Masodlagos = IIf(nY = -1, -1, nY + nTmargo + oMeret.Height)

            Dim oMasodlagosMeret As SizeF = New SizeF
            oMasodlagosMeret = g.MeasureString(cSzoveg2, oFntMasodlagos)
            ' The width returned is the widest of the two lines and the box, and the height is
            ' both lines together.
            oMeret.Width = Math.Max(Math.Max(oMeret.Width, oMasodlagosMeret.Width), nSzelesseg)
            oMeret.Height = oMeret.Height + oMasodlagosMeret.Height

            ' The secondary text is drawn only when both coordinates are real; when measuring,
            ' only its size is added.
            If nX <> -1 And nY <> -1 Then PrintBox(cSzoveg2, oFntMasodlagos, nX_Valtozo + nLmargo, IIf(nY = -1, -1, nY_Masodlagos), g, igazitas, nSzelesseg, ecset, lFillRectangle)

        End If

        If Not lEredetiFontMindkétNyelvhez Then oFntMasodlagos.Dispose()

        Return oMeret

    End Function

    ' Egy címkét jelenít meg, alatta az adattal
    ' Így például LABEL:
    '             DATA
    Public Function CimkeNyomtatAdattal(ByVal cCimke As String, ByVal cAdat As String, ByVal ecset As Brush, ByRef nX As Integer, nY As Integer, ByRef g As Graphics,
                                        Optional lKiemelt As Boolean = False, Optional cAdatMasodlagosNyelven As String = "", Optional nSzelesseg As Integer = 0) As SizeF

        '---------------------
        '   CÍMKE :ADAT
        '---------------------

        ' Ha az adat megegyezik a másodlagos adattal, akkor nem kell.
        If UA(cAdat, -1) = UA(cAdatMasodlagosNyelven, -1) Then cAdatMasodlagosNyelven = ""

        ' The label is printed in the bold label font with a colon and through translation, then
        ' the value in bold or normal below it, wrapped to nSzelesseg, then an optional small
        ' italic secondary value. The width returned is the widest of these and the height is
        ' their sum. A secondary value equal to the data, compared after UA, was cleared above so
        ' it is not printed twice.
        Dim x As SizeF
        Dim nYAktualis As Integer

        ' -1 right-aligns the whole block at the right margin: with a page 827 wide, a right
        ' margin of 39 and a widest text of 150, nX becomes 638, and ByRef passes that back to the
        ' caller.
        If nX = -1 Then
            Dim nSzelessegKintiHatter As Integer = g.MeasureString(cCimke, fntCimkeAdattal_Cimke).Width
            nSzelessegKintiHatter = Math.Max(nSzelessegKintiHatter, g.MeasureString(cAdat, fntCimkeAdattal_Adat).Width)
            nX = nOldalSzelesseg - (nSzelessegKintiHatter + nRmargo)
        End If

        nYAktualis = nY

        ' Cimke kiírása
        If Right(cCimke, 1) <> ":" Then cCimke = cCimke & ":"

        ' nX is an absolute x and SzovegNyomtatXY adds the left margin again, so the margin is
        ' subtracted first.
        x = SzovegNyomtatXY(cCimke, fntCimkeAdattal_Cimke, ecset, nX - nLmargo, nYAktualis, g, HorizontalAlignment.Left, True)

        nYAktualis = nYAktualis + x.Height

        ' Adat kiírása

        nYAktualis = nYAktualis + SzovegNyomtatXY(cAdat, IIf(lKiemelt, fntAlapertelmezettKover, fntAlapertelmezettNormal), ecset, nX - nLmargo, nYAktualis, g, HorizontalAlignment.Left, nSzelesseg:=nSzelesseg).Height


        ' Ha volt másodlagos nyelv, akkor azt szintén kinyomtatjuk
        If cAdatMasodlagosNyelven <> "" Then

            x.Height = x.Height + g.MeasureString(cAdatMasodlagosNyelven, fntAlapertelmezettKicsiDolt).Height
            x.Width = Math.Max(x.Width, g.MeasureString(cAdatMasodlagosNyelven, fntAlapertelmezettKicsiDolt).Width)

            SzovegNyomtatXY(cAdatMasodlagosNyelven, fntAlapertelmezettKicsiDolt, brushCimkekEsAdatok, nX - nLmargo, nYAktualis, g, HorizontalAlignment.Left, nSzelesseg:=nSzelesseg)

        End If

        x.Width = Math.Max(x.Width, g.MeasureString(cAdat, fntAlapertelmezettNormal).Width)

        ' The data height is measured again with the wrap width, so a value that wraps onto two
        ' lines counts as two. nY is ByVal, so the caller moves down by the returned height.
        x.Height = x.Height + g.MeasureString(cAdat, fntAlapertelmezettNormal, nSzelesseg).Height

        CimkeNyomtatAdattal = x

    End Function

#Region " VONALAK NYOMTATÁSA "
    ''' <summary>
    ''' Draws a horizontal line across the whole printable width at a y relative to the top margin
    ''' and returns 1, the height LablecNyomtatasa adds after the line.
    ''' </summary>
    Public Function VonalatHuz(nY As Integer, ByRef g As Graphics, Optional ecset As Pen = Nothing) As Integer

        If IsNothing(ecset) Then ecset = Me.penAlapertelmezettVonal

        Dim pt As Point
        pt.X = Me.nLmargo
        pt.Y = nY + nTmargo

        Dim pt2 As Point
        pt2.X = Me.nNyomtatasSzelesseg + nLmargo
        pt2.Y = pt.Y

        g.DrawLine(ecset, pt, pt2)

        VonalatHuz = 1

    End Function
#End Region

#Region " FEJLÉC NYOMTATÁSA "
    ''' <summary>
    ''' Older header layout: company details at the left margin, title centred, and the logo
    ''' right-aligned and scaled to at most Cm(3) high and Cm(4) wide. Returns the height of the
    ''' tallest of the three blocks.
    ''' </summary>
    Public Function FejlecNyomtatasa_regi(cCimKozepre As String, cBizonylatSorszama As String, ByRef g As Graphics,
                                     Optional nY As Integer = -1) As Integer

        ' Visszaadja a fejléc magasságát.

        Dim x As String
        Dim nMagasag As Integer = 0

        ' -1 starts at the top margin as an absolute y; the title gets nY − CmY(0) because
        ' SzovegNyomtatY works relative to the margin.
        If nY = -1 Then nY = CmY(0)

        x = CegAlapAdatok.cNev & vbCrLf _
        & CegAlapAdatok.cSzekhelyIranyitoszam & " " & CegAlapAdatok.cSzekhelyHelyseg & vbCrLf _
        & CegAlapAdatok.cSzekhelyCim & vbCrLf _
        & CegAlapAdatok.cAdoszam & vbCrLf

        ' Céginformációk
        nMagasag = Math.Max(nMagasag, DrawString_Meressel(g, x, fntAlapertelmezettKicsiKover, brushCimkekEsAdatok, CmX(0), nY).Height)

        ' Bizonylat címe középre
        nMagasag = Math.Max(nMagasag, SzovegNyomtatY(cCimKozepre, fntAlapertelmezettNormalNagyKover, brushCimkekEsAdatok, nY - CmY(0), g, HorizontalAlignment.Center).Height)

        ' Logo jobbra
        Dim cLogoSzerver As String = GetFile2Database(drPt_t_cegadatok("id"), "", "pt_t_cegadatok", "Fájl tartalma", "Fájl mérete (bájt)")
        Dim y As Image

        If cLogoSzerver <> "" Then

            y = Image.FromFile(cLogoSzerver)
            Dim rec As RectangleF

            ' Skálázás (arányos)
            If y.Height > Cm(3) Then
                ' The logo is first scaled in proportion to 3 cm high, then to 4 cm wide if it is
                ' still wider: a 236 × 200 image has a ratio of 200 / 118.11 ≈ 1.69 and becomes
                ' about 139 × 118.
                Dim nArany As Single = y.Height / Cm(3)
                y = New Bitmap(y, CInt(y.Width / nArany), CInt(y.Height / nArany))
            End If

            If y.Width > Cm(4) Then
                Dim nArany As Single = y.Width / Cm(4)
                y = New Bitmap(y, CInt(y.Width / nArany), CInt(y.Height / nArany))
            End If

            ' The logo's right edge lines up with the right edge of the printable area.
            rec = New RectangleF(nLmargo + nNyomtatasSzelesseg - y.Width, nY, y.Width, y.Height)
            g.DrawImage(y, rec)

            nMagasag = Math.Max(nMagasag, y.Height)

        End If

        Return nMagasag

    End Function

    ' Visszaadja a fejléc magasságát.
    Public Function FejlecNyomtatasa(cCimKozepre As String, Optional cBizonylatSorszama As String = "", Optional ByRef g As Graphics = Nothing,
                                     Optional nY As Integer = -1, Optional lSorszamVonalkoddal As Boolean = False, Optional lNegyzetNyomtatasaFejlecbe As Boolean = False) As Integer

        ' Current header: logo at the left margin, company details to its right, the document
        ' title right-aligned in the remaining width, and optionally the serial number under the
        ' title, with a barcode if asked. nY -1 starts at the top margin, and the return value is
        ' the height of the tallest part.
        Dim cCegAdatok As String

        Dim nMagasag As Integer = 0
        Dim nSzelesseg As Integer = 0

        If nY = -1 Then nY = CmY(0)

        ' Logo
        Dim cLogoSzerver As String
        Dim y As Image
        Dim nPozX As Integer = nLmargo

        ' The logo path comes from GetFile2Database for the record in drPt_t_cegadatok. An empty
        ' string means no logo, and any error while loading or drawing it is ignored so the header
        ' still prints.
        cLogoSzerver = GetFile2Database(drPt_t_cegadatok("id"), "", "pt_t_cegadatok", "Fájl tartalma", "Fájl mérete (bájt)")

        Dim nMagassagBox1 As Integer
        Dim nMagassagBox2 As Single
        Dim nMagasag2 As Single

        If cLogoSzerver <> "" Then

            Try

                y = Image.FromFile(cLogoSzerver)

                ' Skálázás (arányos)
                If y.Height > Cm(3) Then
                    Dim nArany As Single = y.Height / Cm(3)
                    y = KepAtmeretezese(y, CInt(y.Width / nArany), CInt(y.Height / nArany))
                End If

                If y.Width > Cm(4) Then
                    Dim nArany As Single = y.Width / Cm(4)
                    y = KepAtmeretezese(y, CInt(y.Width / nArany), CInt(y.Height / nArany))
                End If

                ' Megjelenítés
                Dim rec As RectangleF = New RectangleF(nLmargo, nY, y.Width, y.Height)
                g.DrawImage(y, rec)

                nMagasag = Math.Max(nMagasag, y.Height)
                ' The company text starts 10 hundredths of an inch to the right of the logo.
                nPozX = nPozX + (y.Width + 10)


            Catch ex As Exception

            Finally
                ' Finally disposes the image; KepAtmeretezese disposes the old image on each
                ' resize, so y always holds the only live one.
                If y IsNot Nothing Then y.Dispose()
            End Try

        End If

        ' Céginformációk nyomtatása
        cCegAdatok = CegAlapAdatok.cNev & vbCrLf _
        & CegAlapAdatok.cSzekhelyIranyitoszam & " " & CegAlapAdatok.cSzekhelyHelyseg & vbCrLf _
        & CegAlapAdatok.cSzekhelyCim & vbCrLf _
        & CegAlapAdatok.cAdoszam & vbCrLf

        nMagasag = Math.Max(nMagasag, DrawString_Meressel(g, cCegAdatok, fntAlapertelmezettKicsiKover, brushCimkekEsAdatok, nPozX, nY).Height)

        ' VÉGE : Céginformációk nyomtatása \\

        ' Bizonylat címe a céginformációktól jobbra
        nSzelesseg = nPozX + SzovegMerese(g, cCegAdatok, fntAlapertelmezettKicsiKover).Width

        ' The title box starts Cm(0.2), which CInt makes 8, to the right of the company text,
        ' measured from the left margin, and it fills the rest of the printable width, at least 1.
        ' With a margin of 39 and a logo 150 wide, the text starts at 199; if it is 200 wide it
        ' ends at 399, so the box starts at 399 − 39 + 8 = 368 and is 748 − 368 = 380 wide.
        nMagassagBox1 = Math.Max(0, nSzelesseg - nLmargo + CInt(Cm(0.2)))
        nMagassagBox2 = Math.Max(1, nNyomtatasSzelesseg - nMagassagBox1)

        ' The y passed here is relative to the top margin, as SzovegNyomtatXY expects.
        nMagasag2 = SzovegNyomtatXY(cCimKozepre, fntAlapertelmezettNormalNagyKover, brushCimkekEsAdatok, nMagassagBox1, nY - CmY(0), g, HorizontalAlignment.Right, False, nMagassagBox2, False, False).Height

        nMagasag = Math.Max(nMagasag, nMagasag2)

        ' Bizonylat sorszáma
        If cBizonylatSorszama <> "" Then

            Dim cSor As String = ""


            ' The serial lines are stacked right-aligned below the title, starting at the title's
            ' height, and nMagasag becomes the bottom of this stack when it reaches lower than the
            ' rest.
            Dim nY_ As Single = nMagasag2

            nY_ = nY_ + SzovegNyomtatY(pt_dic.x("Sorszám") & ":", fntAlapertelmezettKicsi, brushCimkekEsAdatok, nY_, g, HorizontalAlignment.Right).Height
            If lSorszamVonalkoddal Then

                nY_ = nY_ + SzovegNyomtatY(cBizonylatSorszama, fntAlapertelmezettNormalNagy, brushCimkekEsAdatok, nY_, g, HorizontalAlignment.Right).Height
                ' The asterisks are the Code 39 start and stop characters that the barcode font
                ' needs to form a readable code.
                nY_ = nY_ + SzovegNyomtatY("*" & cBizonylatSorszama & "*", fntVonalkod3of9_nagy, Brushes.Black, nY_, g, HorizontalAlignment.Right).Height
            Else

                nY_ = nY_ + SzovegNyomtatY(cBizonylatSorszama, fntAlapertelmezettNormalNagy, brushCimkekEsAdatok, nY_, g, HorizontalAlignment.Right).Height
            End If

            nMagasag = Math.Max(nY_, nMagasag)

        End If

        If lNegyzetNyomtatasaFejlecbe And CegTruckRepair() Then g.DrawRectangle(Pens.Gray, nSzelesseg, nY, 200, nMagasag - nY)

        Return nMagasag

    End Function

    ''' <summary>
    ''' Returns a new bitmap of the given size and disposes the source, so callers must use only the
    ''' image it returns.
    ''' </summary>
    Private Function KepAtmeretezese(kep As Image, nSzelesseg As Integer, nMagassag As Integer) As Image
        Dim oUj As Image = New Bitmap(kep, nSzelesseg, nMagassag)
        kep.Dispose()
        Return oUj
    End Function
#End Region ' FEJLÉC NYOMTATÁSA


    ' A lábléc nyomtatása: vonal, program adatai, nyomtatás időpontja és oldalszám
    Public Function LablecNyomtatasa(ByRef g As Graphics, Optional ByRef nY As Integer = -1, Optional nPeldanyszamAzOldalszamModositasahoz As Integer = 1,
                                      Optional lNyomtatasiIdopontFeltunteteseHabeVanKapcsolva As Boolean = True) As Integer

        ' g - Graphics objektum, így lehet rajzolni a lapra
        ' nY - a lábléc kezdő pozíciója (-1: az alsó lábléc felső széle)
        ' nPeldanyszamAzOldalszamModositasahoz - a példányszám, amivel az oldalszámot osztani kell
        ' Visszaad: két sor magassága

        Dim nSorkoz As Integer = Sorkoz(2, g)

        ' -1 puts the footer at nAlsolablecFelsoSzele, while an explicit y is lifted by
        ' nBmargoEgyediPlusz. nY is ByRef, so the caller sees where the footer ends.
        If nY = -1 Then
            nY = nAlsolablecFelsoSzele
        Else
            If Me.nBmargoEgyediPlusz <> 0 Then nY = nY - Me.nBmargoEgyediPlusz
        End If

        nY = nY + VonalatHuz(nY, g)

        Dim cNyomtatasiidopont As String = ""
        If lNyomtatasiIdopontFeltunteteseHabeVanKapcsolva Then
            ' Ha van ilyen beállítás
            If BVal(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_LablecbenNyomtatasIdopont", "")) Then
                ' The time stamp needs both the argument and the stored setting to be on.
                cNyomtatasiidopont = " - " & Format(Now, "yyyy.MM.dd HH:mm")
            End If
        End If

        ' Copyright
        SzovegNyomtatY(Chr(169) & " " & Snow(False, False).Year & " Példa Szoftverház Bt.", fntAlapertelmezettKicsi, brushCimkekEsAdatok, nY, g, HorizontalAlignment.Left)

        ' Program verziója
        SzovegNyomtatY(cTermekMegnevezeseVerzioszammal & cNyomtatasiidopont, fntAlapertelmezettKicsi, brushCimkekEsAdatok, nY, g, HorizontalAlignment.Right)

        ' Oldalszám
        Dim nOldal As Integer = TenylegesOldalszam(nOldalSzam, nPeldanyszamAzOldalszamModositasahoz)
        ' Copies repeat the same pages, so the counted total is divided by the copy count: 6
        ' counted pages over 2 copies show "/3", and at least 1 is shown.
        Dim nOldalok As Integer = Math.Max(1, nOldalOsszesSzamolva / nPeldanyszamAzOldalszamModositasahoz)
        nY = nY + SzovegNyomtatY(tx("Oldal", cT_Nyelv1) & ": " & nOldal & "/" & nOldalok, fntAlapertelmezettKover, brushCimkekEsAdatok, nY, g, HorizontalAlignment.Center).Height

        ' With a second language, the translated word is added under the page number.
        If cT_Nyelv2 <> "" Then nY = nY + SzovegNyomtatY(tx("Oldal", cT_Nyelv2), fntAlapertelmezettKicsiDolt, brushCimkekEsAdatok, nY, g, HorizontalAlignment.Center).Height

        ' Always returns the height of two lines of the normal font, whatever was printed.
        LablecNyomtatasa = nSorkoz

    End Function

    ' Az adott oldal sorszáma a saját példányán belül
    Private Function TenylegesOldalszam(nOldal As Integer, nOsszpeldany As Integer) As Integer

        ' Maps the running page number into one copy: 6 counted pages over 2 copies give 3 per
        ' copy, so page 4 shows 1 and page 6 shows 3 (6 Mod 3 = 0 maps to 3). Before counting has
        ' finished it returns 0, and a per-copy total of 0 is treated as 2.
        If lOldalakMegszamolva Then
            Dim nOldalOsszes As Integer = nOldalOsszesSzamolva / nOsszpeldany
            If nOldalOsszes = 0 Then nOldalOsszes = 2
            If nOldal Mod nOldalOsszes = 0 Then
                TenylegesOldalszam = nOldalOsszes
            Else
                TenylegesOldalszam = nOldal Mod nOldalOsszes
            End If
        Else
            Return 0
        End If

    End Function

    ''' <summary>
    ''' Draws a line between points relative to the margins, using the default line pen when none is
    ''' given.
    ''' </summary>
    Public Sub VonalNyomtat(nX1 As Integer, nY1 As Integer, nX2 As Integer, nY2 As Integer, g As Graphics, Optional oPen As Pen = Nothing)

        If IsNothing(oPen) Then oPen = Me.penAlapertelmezettVonal

        g.DrawLine(oPen, nX1 + nLmargo, nY1 + nTmargo, nX2 + nLmargo, nY2 + nTmargo)

    End Sub

    'A Print elött fut le
    Public Sub PrintDocument_BeginPrint(sender As Object, e As PrintEventArgs)

        ' Runs at the start of every print run. The first two calls on an instance that opens a
        ' preview are the counting pass and the preview rendering, so a later call with counted
        ' pages and an active preview is a print started from the preview. Then a printer is
        ' chosen, and cancelling the dialog cancels the run.
        nPrintDocument_BeginPrint_Hivas += 1

        ' Előnézetből indított nyomtatásnál nyomtatót lehet választani
        If Not PrintPreviewDialog1.IsDisposed And lOldalakMegszamolva And nPrintDocument_BeginPrint_Hivas > 2 And lPreView Then
            If Not NyomtatoValasztasaDialogussal() Then e.Cancel = True
            ' Clearing lPreView gives this real print the hard-margin correction and keeps later
            ' runs from being taken for preview prints.
            lPreView = False
            ' Monón az előnézet a dokumentumon hagyja a saját (előnézeti) nyomtatásvezérlőjét: a nyomtatóra új nyomtatás megy.
            If Not e.Cancel And Not IsNothing(Type.GetType("Mono.Runtime")) Then
                ' On Mono this run is cancelled and a new Print with a StandardPrintController
                ' starts in its place. lPreView is already False, so the nested BeginPrint passes
                ' straight through, and the preview controller is put back afterwards.
                e.Cancel = True
                Dim pcElonezet As PrintController = PrintDocument1.PrintController
                PrintDocument1.PrintController = New StandardPrintController
                PrintDocument1.Print()
                PrintDocument1.PrintController = pcElonezet
                Exit Sub
            End If
        End If

        ' Itt nullázom az oldalváltozókat
        NyomtatasiValtozokIni()

        ' Passes the call on to subscribers of this class's own BeginPrint event after the page
        ' number has been reset.
        RaiseEvent BeginPrint(sender, e)

    End Sub

    Public Event BeginPrint(sender As Object, e As PrintEventArgs)

    Public Function SzovegNyomtatY_Oszlopba(ByVal cSzoveg As String, ByVal fnt As Font, ByVal Ecset As Brush,
                                                 ByVal nOszlop As Integer, ByVal nY As Integer, ByRef g As Graphics, ByVal nIgazitas As HorizontalAlignment,
                                                 ByVal aOszlopokSzelesseg() As str_Oszlop, Optional ByVal lKellForditani As Boolean = False,
                                                 Optional ByVal lCsakMeres As Boolean = False, Optional cHatterSzin As Brush = Nothing) As SizeF
        ' Szöveges oszlopot nyomtat
        Dim nX As Integer = 0

        If IsNothing(cHatterSzin) Then cHatterSzin = Brushes.White

        ' A column's x is its nLeft when that is non-zero, otherwise the sum of the widths before
        ' it: widths 100 and 150 put column 2 at 250. The column width becomes the text's box
        ' width.
        If aOszlopokSzelesseg(nOszlop).nLeft = 0 Then
            ' Az előző oszlopok szélességéből számolom a pozíciót
            For i As Integer = 0 To nOszlop - 1
                nX = nX + aOszlopokSzelesseg(i).nSzelesseg
            Next
        Else
            ' Ha a LEFT meg van adva, akkor azt használom
            nX = aOszlopokSzelesseg(nOszlop).nLeft
        End If

        ' Measure-only mode sets x to -1, and SzovegNyomtatXY then draws nothing.
        If lCsakMeres Then nX = -1

        SzovegNyomtatY_Oszlopba = SzovegNyomtatXY(cSzoveg, fnt, Ecset, nX, nY, g, nIgazitas, lKellForditani, aOszlopokSzelesseg(nOszlop).nSzelesseg)

    End Function

    ''' <summary>
    ''' Prints RTF from charFrom through RichTextBoxPrintCtrl and stores its return value in
    ''' nNyomtatottKarakterekSzama, then estimates the height used by measuring the text character
    ''' by character. The estimate is kept in up to five static slots keyed by the text slice, so a
    ''' slice seen again skips the measuring; the printing itself always happens.
    ''' </summary>
    Public Function PrintRtf(ByVal cRtf As String, ByVal charFrom As Integer, ByVal charTo As Integer, ByRef e As PrintPageEventArgs, Optional ByVal nY As Integer = 0,
                             Optional ByRef nNyomtatottKarakterekSzama As Integer = -1, Optional ByVal lElonezet As Boolean = False) As SizeF
        Static cRtfElso As String = ""
        Static cRtfMasodik As String = ""
        Static cRtfHarmadik As String = ""
        Static cRtfNegyedik As String = ""
        Static cRtfOtodik As String = ""
        Static tElsoMeret As SizeF = Nothing
        Static tMasodikMeret As SizeF = Nothing
        Static nHarmadikMeret As SizeF = Nothing
        Static nNegyedikMeret As SizeF = Nothing
        Static nOtodikMeret As SizeF = Nothing

        ' Errors jump to L0, which disposes the control, reports only for non-empty RTF when
        ' Fejlesztes() returns True, and returns an empty size.
        On Error GoTo L0

        Dim oGfx As Graphics = e.Graphics
        Dim rtbp As New RichTextBoxPrintCtrl.RichTextBoxPrintCtrl()

        rtbp.Rtf = cRtf


        ' When the bottom plus in centimetres is set, y is shifted by the top margin before
        ' printing; the plus is passed on as an Integer after CInt.
        If nBmargoEgyediPluszCm = 0 Then
            nNyomtatottKarakterekSzama = rtbp.Print(charFrom, rtbp.Text.Length, e, nY, lElonezet, CInt(Me.nBmargoEgyediPluszCm))
        Else
            Dim nY_kor As Integer = nY + nTmargo    ' A felső margóval eltolva
            nNyomtatottKarakterekSzama = rtbp.Print(charFrom, rtbp.Text.Length, e, nY_kor, lElonezet, CInt(Me.nBmargoEgyediPluszCm))
        End If

        cRtf = Mid(cRtf, charFrom + 1, charFrom + nNyomtatottKarakterekSzama)

        ' Korábban kiszámolt méretek
        If cRtf = cRtfElso Then rtbp.Dispose() : Return tElsoMeret
        If cRtf = cRtfMasodik Then rtbp.Dispose() : Return tMasodikMeret
        If cRtf = cRtfHarmadik Then rtbp.Dispose() : Return nHarmadikMeret
        If cRtf = cRtfNegyedik Then rtbp.Dispose() : Return nNegyedikMeret
        If cRtf = cRtfOtodik Then rtbp.Dispose() : Return nOtodikMeret


        Dim nAdosszSzelesseg As Single = 0
        Dim nAktSor As Single = 0
        Dim nOsszmarg As Single = 0

        ' Wrapping is simulated: single-character widths are added up until the next one would
        ' pass the printable width or a line feed (code 10 from Sasc) appears, and then the line's
        ' tallest character height is added to the total. The character that causes the break is
        ' not counted on the new line.
        For i = charFrom To rtbp.Text.Length

            rtbp.SelectionStart = i
            rtbp.SelectionLength = 1

            Dim x As SizeF = oGfx.MeasureString(rtbp.SelectedText, rtbp.SelectionFont)

            If nAdosszSzelesseg + x.Width <= nNyomtatasSzelesseg And Sasc(rtbp.SelectedText) <> 10 Then
                nAdosszSzelesseg = nAdosszSzelesseg + x.Width
                nAktSor = Math.Max(x.Height, nAktSor)
            Else
                nOsszmarg = nOsszmarg + nAktSor
                nAktSor = 0
                nAdosszSzelesseg = 0
            End If

        Next

        rtbp.Dispose()

        nOsszmarg = nOsszmarg + nAktSor

        ' The width is always the printable width; only the height comes from the estimate.
        PrintRtf = New SizeF(nNyomtatasSzelesseg, nOsszmarg)

        ' A result goes into the first slot whose width is still 0; once all five are in use,
        ' sizes are returned without being stored.
        If tElsoMeret.Width = 0 Then tElsoMeret = PrintRtf : cRtfElso = cRtf : Return tElsoMeret
        If tMasodikMeret.Width = 0 Then tMasodikMeret = PrintRtf : cRtfMasodik = cRtf : Return tMasodikMeret
        If nHarmadikMeret.Width = 0 Then nHarmadikMeret = PrintRtf : cRtfHarmadik = cRtf : Return nHarmadikMeret
        If nNegyedikMeret.Width = 0 Then nNegyedikMeret = PrintRtf : cRtfNegyedik = cRtf : Return nNegyedikMeret
        If nOtodikMeret.Width = 0 Then nOtodikMeret = PrintRtf : cRtfOtodik = cRtf : Return nOtodikMeret


        Return PrintRtf

L0:
        If rtbp IsNot Nothing Then rtbp.Dispose()
        If Strim(cRtf, "", False) <> "" And Fejlesztes() Then HibaUz("RTF nyomtatási hiba." & vbCrLf & "RTF:" & vbCrLf & cRtf & vbCrLf, Err.GetException, False, True, False, "")

        Return New SizeF(0, 0)
    End Function

    ' ''
    ' Az oszlopfejléc függőleges elválasztó vonalai
    ' ''
    Public Sub OszlopFejlecFuggolegesVonalai(aOszlopSzelessegek() As str_Oszlop,
                                        nY1 As Integer, nY2 As Integer, ByRef g As Graphics)

        Dim i As Integer
        Dim nX As Integer = 0

        ' Draws a vertical line at the right edge of each element except the last, at running sums
        ' of the widths: widths 100, 150 and 200 with UBound 3 give lines at 100, 250 and 450,
        ' between y1 and y2 relative to the top margin.
        For i = 0 To UBound(aOszlopSzelessegek) - 1
            ' Az oszlopokat egy vonallal választom el
            nX = nX + aOszlopSzelessegek(i).nSzelesseg
            g.DrawLine(Me.penAlapertelmezettVonal, nX + nLmargo, nY1 + nTmargo, nX + nLmargo, nY2 + nTmargo)
        Next

    End Sub

    ''' <summary>
    ''' Draws text in a box at absolute coordinates and returns the measured size; if either
    ''' coordinate is -1 it only measures. The box is at least nSzelesseg wide, and alignment
    ''' applies inside it, so Right puts the text against the box's right edge.
    ''' </summary>
    Public Function PrintBox(cSzoveg As String, fntBetutipus As Font, nX1 As Single, nY1 As Single, ByRef g As Graphics, Optional nIgazitas As HorizontalAlignment = HorizontalAlignment.Left, Optional nSzelesseg As Single = 0,
                                   Optional ecset As Brush = Nothing, Optional lFillrectangle As Boolean = False) As SizeF

        ' Ha nX1 vagy nY1 = -1, akkor nem nyomtat, csak visszaadja a méretet

        Dim szoveg As SizeF

        Dim sf As New StringFormat

        If IsNothing(ecset) Then ecset = New SolidBrush(Color.Black)

        Select Case nIgazitas
            Case HorizontalAlignment.Left : sf.Alignment = StringAlignment.Near
            Case HorizontalAlignment.Center : sf.Alignment = StringAlignment.Center
            Case HorizontalAlignment.Right : sf.Alignment = StringAlignment.Far
        End Select

        Dim pont As New PointF(Math.Max(nX1, 0), Math.Max(nY1, 0))

        nSzelesseg = Sval(nSzelesseg)
        If nSzelesseg = 0 Then
            ' Measuring with a dot added makes trailing spaces count, since MeasureString leaves
            ' them out by default, and adds one dot's width. With a width given, the text wraps
            ' and the height covers all lines.
            szoveg = g.MeasureString(cSzoveg & ".", fntBetutipus)
        Else
            szoveg = g.MeasureString(cSzoveg & ".", fntBetutipus, CInt(nSzelesseg))
        End If


        Dim rec As Rectangle = New Rectangle(nX1, nY1, Math.Max(szoveg.Width, nSzelesseg), szoveg.Height)

        If nX1 <> -1 And nY1 <> -1 Then
            If lFillrectangle Then g.FillRectangle(brsAlapertelmezettKitoltes, rec)
            g.DrawString(cSzoveg, fntBetutipus, ecset, rec, sf)
        End If

        Return szoveg

    End Function

    ' ''
    ' Visszaadja a default nyomtató nevét és az első tálcájának nevét
    ' ''
    Public Sub GetDefaultPrinter(ByRef cPrinter As String, ByRef cTalca As String)

        ' A new PrinterSettings holds the system default printer. cTalca gets that printer's first
        ' paper source name and is left unchanged when it has none.
        Dim OPrinterSettings As New PrinterSettings
        cPrinter = OPrinterSettings.PrinterName
        Dim oPrintDocument As New PrintDocument
        oPrintDocument.PrinterSettings.PrinterName = cPrinter

        Dim ps As PaperSource

        For i As Integer = 0 To oPrintDocument.PrinterSettings.PaperSources.Count() - 1
            ps = oPrintDocument.PrinterSettings.PaperSources(i)
            cTalca = ps.SourceName
            Exit For
        Next

    End Sub

    ' ''
    ' Visszaadja, hogy a megadott nyomtató elérhető-e
    ' ''
    Public Function ElerhetoNyomtato(cNyomtatoNeve As String) As Boolean
        ' Any exception while the name is set counts as not available.
        Dim lva As Boolean = False
        Try
            Dim oTp As New PrintDocument
            oTp.PrinterSettings.PrinterName = cNyomtatoNeve

            lva = oTp.PrinterSettings.IsValid
        Catch ex As Exception
            lva = False
        End Try

        Return lva

    End Function

    Public Function VanPdfNyomtatoTelepitve() As Boolean

        ' True whenever PdfNyomtatoNeve("") returns any name.
        If PdfNyomtatoNeve("") <> "" Then
            Return True
        Else
            Return False
        End If

    End Function

    Public Function CimkeAdattalNyomtatasa(ByVal nY As Single, aCimkekAdattal() As str_CimkeAdattal, ByVal g As Graphics,
                                           Optional ByVal nSorDbMax As Integer = 5) As Size

        ' Címke-adat párokat nyomtat soronként nSorDbMax darabot, keretben

        Dim nX As Single
        Dim nSorMagassag As Single = 0
        Dim nFelSorkoz As Single = Sorkoz(1, g) / 2

        Dim nSorszam As Integer = 1
        ' Items are laid out nSorDbMax to a row in equal columns inside a frame: a printable width
        ' of 748 with a half line of 7 gives (748 − 14) / 5 ≈ 147 per column, starting half a line
        ' inside the left margin. nX holds absolute x values as CimkeNyomtatAdattal expects, while
        ' nY stays relative to the margin.
        Dim nOszlopSzelesseg As Integer = CInt(((nNyomtatasSzelesseg - 2 * nFelSorkoz) / nSorDbMax))
        nX = nLmargo + nFelSorkoz

        Dim nBecsultSorMagassag As Single = 0
        Dim nY_kor As Integer
        Dim nSorMagassagKint As Single

        For i = 0 To UBound(aCimkekAdattal)
            nBecsultSorMagassag = Math.Max(nBecsultSorMagassag, g.MeasureString(aCimkekAdattal(0).cCimke, fntCimkeAdattal_Cimke).Height + g.MeasureString(aCimkekAdattal(0).cErtek, fntCimkeAdattal_Adat).Height + Sorkoz(2, g))
        Next

        nY_kor = nY

        For i = 0 To UBound(aCimkekAdattal)

            nSorMagassagKint = nSorMagassag
            nSorMagassag = CimkeNyomtatAdattal(aCimkekAdattal(i).cCimke, aCimkekAdattal(i).cErtek, Brushes.Black, nX, nY, g, aCimkekAdattal(i).lKiemelt, "", nOszlopSzelesseg).Height
            ' The height kept is the largest of all items printed so far; it is not reset for each
            ' row.
            nSorMagassag = Math.Max(nSorMagassagKint, nSorMagassag)

            nX = nX + nOszlopSzelesseg

            nSorszam = nSorszam + 1

            ' A new row starts after nSorDbMax items, but not after the last item, so nY moves
            ' down only when more items follow.
            If nSorszam > nSorDbMax And i <> UBound(aCimkekAdattal) Then
                nSorszam = 1

                nY = nY + (nSorMagassag + Sorkoz(1, g) / 2)
                nX = nLmargo + nFelSorkoz

            End If

        Next

        If UBound(aCimkekAdattal) + 1 > nSorDbMax Then
            ' When the items need more than one row the height is doubled: 7 items at 5 to a row
            ' make two rows of the tallest item's height.
            nSorMagassag = nSorMagassag * 2
        End If

        ' The frame reaches 5 above the first row and 5 below the content across the whole
        ' printable width, and its size is returned.
        Dim rec As Rectangle = New Rectangle(nLmargo, nY_kor + nTmargo - 5, nNyomtatasSzelesseg, nSorMagassag + 10)
        g.DrawRectangle(Me.penAlapertelmezettVonal, rec)

        nY = nY + rec.Height

        Return rec.Size

    End Function

    ''' <summary>
    ''' Prints long text over as many pages as needed. The caller keeps nKinyomtatottKarakterekSzama
    ''' between PrintPage calls, starting at 0, and calls again on the next page while this returns
    ''' False; nY moves down by what was printed. cCim is printed once, before the first part.
    ''' </summary>
    Public Function HosszuSzovegKinyomtatva(cCim As String, ByVal cSzoveg As String, ByVal fnt As Font, ByVal ecset As Brush, ByRef nY As Single, ByRef g As Graphics,
                                            ByVal igazitas As HorizontalAlignment, ByRef nKinyomtatottKarakterekSzama As Integer, Optional ByVal nTegyeRaErreHaRaferEgyben As Single = 0) As Boolean
        ' Hosszú szöveget nyomtat, szükség esetén több oldalra tördelve.
        ' Visszaad: True, ha az egész szöveg kinyomtatásra került

        Dim aktYy = nY

        ' Ha egyben ráfér, akkor a megadott pozíció fölé kerül
        If nTegyeRaErreHaRaferEgyben > 0 And nKinyomtatottKarakterekSzama = 0 Then

            ' On the first call, if the whole text is shorter than the space up to
            ' nTegyeRaErreHaRaferEgyben, it is printed so that it ends exactly there: with nY at
            ' 700, a target of 1000 and a text 120 high, it starts at 880.
            Dim nMagasSorma As Single = nTegyeRaErreHaRaferEgyben - nY
            Dim nMag As Single = SzovegNyomtatY(cSzoveg, fnt, Brushes.Black, -1, g, HorizontalAlignment.Left).Height
            If nMag < nMagasSorma Then
                nY = nTegyeRaErreHaRaferEgyben - nMag
                nY = nY + SzovegNyomtatY(cSzoveg, fnt, ecset, nY, g, igazitas).Height
                nKinyomtatottKarakterekSzama = cSzoveg.Length
                Return True
            End If
        End If

        If nKinyomtatottKarakterekSzama < cSzoveg.Length Then

            Dim nMagasSorma As Single = nAlsolablecFelsoSzele - nY

            If nKinyomtatottKarakterekSzama = 0 And cCim <> "" Then

                ' A cím és legalább egy sor szöveg férjen rá a lapra
                If SzovegMerese(g, cCim, Me.fntAlapertelmezettNormalNagy).Height + SzovegMerese(g, cCim, fnt).Height > nMagasSorma Then
                    ' If the title and one line of text do not fit above the footer, nothing is
                    ' printed, nY is restored and False asks for a new page.
                    nY = aktYy
                    Return False
                Else
                    nY = nY + SzovegNyomtatY(cCim, Me.fntAlapertelmezettNormalNagy, ecset, nY, g, HorizontalAlignment.Left).Height
                End If

            End If

            Dim cSzamitottSZoveg As String = ""
            Dim nN As Integer = 0
            Dim nMagasSoremdd As Single

            ' The text grows one character at a time from where it stopped, remembering the last
            ' space, hyphen or comma, and its wrapped height is measured each time. When it
            ' becomes taller than the space left, only the part up to the last break is printed,
            ' the count moves on and False is returned; at the end of the text the rest is
            ' printed.
            For i = nKinyomtatottKarakterekSzama + 1 To cSzoveg.Length

                If Mid(cSzoveg, i, 1) = " " Or Mid(cSzoveg, i, 1) = "-" Or Mid(cSzoveg, i, 1) = "," Then nN = i
                cSzamitottSZoveg = cSzamitottSZoveg & Mid(cSzoveg, i, 1)
                nMagasSoremdd = SzovegNyomtatY(Mid(cSzoveg, nKinyomtatottKarakterekSzama + 1, i - nKinyomtatottKarakterekSzama), fnt, Brushes.Black, -1, g, HorizontalAlignment.Left).Height

                If nMagasSoremdd > nMagasSorma Or i = cSzoveg.Length Then

                    If nMagasSoremdd > nMagasSorma Then
                        ' If the part has no break character, Math.Max gives zero characters and
                        ' nothing is printed on this page.
                        cSzamitottSZoveg = Mid(cSzoveg, nKinyomtatottKarakterekSzama + 1, Math.Max(0, nN - nKinyomtatottKarakterekSzama))
                    End If

                    nY = nY + SzovegNyomtatY(cSzamitottSZoveg, fnt, ecset, nY, g, igazitas).Height
                    nKinyomtatottKarakterekSzama = nKinyomtatottKarakterekSzama + cSzamitottSZoveg.Length
                    If i < cSzoveg.Length Then Return False

                End If

            Next

        End If

        Return True

    End Function

    ' ''
    ' Hosszú táblázatot nyomtat, szükség esetén több oldalra tördelve.
    ' Visszaad: True, ha a táblázat összes sora kinyomtatásra került
    ' ''
    Public Function HosszuTablazatNyomtatasa(cCim As String, dtTabla As DataTable, ByRef nY As Single, ByRef g As Graphics, ByRef nKinyomtatottSorokSzama As Integer,
                                             ByRef aOszlopSzelessegek() As str_Oszlop, Optional fnt As Font = Nothing, Optional ecset As Brush = Nothing,
                                             Optional ByRef aSumOszlopokNevei() As String = Nothing) As Boolean

        ' Prints a DataTable over several pages. The header row repeats on each page, the title
        ' appears only on the first, even rows are shaded and totals can follow the last row. The
        ' caller keeps nKinyomtatottSorokSzama (starting at 0) and aOszlopSzelessegek between
        ' pages and calls again while this returns False.
        If IsNothing(fnt) Then fnt = Me.fntAlapertelmezettNormal

        Dim i As Integer
        Dim j As Integer
        Dim nSorM As Single

        Dim fntFelkover As New Font(fnt.Name, fnt.Size, FontStyle.Bold)
        If IsNothing(ecset) Then ecset = Brushes.Black

        ' Az ID mezőt nem nyomtatjuk
        For i = 0 To dtTabla.Columns.Count - 1

            ' Only the first column named ID, in any letter case, is removed, and it is removed
            ' from the caller's DataTable itself.
            If UCase(dtTabla.Columns(i).ColumnName) = "ID" Then
                dtTabla.Columns.RemoveAt(i)
                Exit For
            End If

        Next

        If IsNothing(aOszlopSzelessegek) Then

            ' ReDim to Count gives one element more than there are columns. Widths are computed
            ' only when the caller passed no array, so later pages reuse the first page's widths
            ' through ByRef.
            ReDim aOszlopSzelessegek(dtTabla.Columns.Count)

            Dim nOszlopSzErt As Single = 100
            Dim nSzld As Single = 100       'Dátum default méret
            Dim nOSzert As Single = 0       'A nem szöveges oszlopok szélességének összege
            Dim nNyomtatasSzelesseg_ As Single = nNyomtatasSzelesseg

            ' Az oszlopok típus szerinti beállítása
            For i = 0 To dtTabla.Columns.Count - 1

                aOszlopSzelessegek(i).cCim = dtTabla.Columns(i).ColumnName


                Select Case dtTabla.Columns(i).DataType.Name.ToString

                    ' Numeric columns get width 100, right alignment and the format ### ### ###
                    ' ##0.00; dates get 100 and yyyy.MM.dd; all other types start at 0.
                    Case "UInt64", "Int32", "Decimal", "Int64"
                        aOszlopSzelessegek(i).nSzelesseg = nOszlopSzErt
                        aOszlopSzelessegek(i).nAligment = HorizontalAlignment.Right
                        aOszlopSzelessegek(i).cFormat = "### ### ### ##0.00"

                    Case "DateTime"
                        aOszlopSzelessegek(i).nSzelesseg = nSzld
                        aOszlopSzelessegek(i).nAligment = HorizontalAlignment.Left
                        aOszlopSzelessegek(i).cFormat = "yyyy.MM.dd"

                    Case Else
                        ' Szöveges oszlop, a szélességét később számolom
                        aOszlopSzelessegek(i).nSzelesseg = 0

                End Select

            Next

            For i = 0 To dtTabla.Columns.Count - 1
                nOSzert = nOSzert + aOszlopSzelessegek(i).nSzelesseg
            Next

            Dim nAdosszSzoveg As Integer = 0

            ' A szöveges oszlopok mérete a tartalmuk alapján (az első sorokból)
            For i = 0 To dtTabla.Columns.Count - 1

                If dtTabla.Columns(i).DataType.Name.ToString = "String" Then

                    ' A string column starts at the width of its header in bold and grows to the
                    ' widest of its first 51 rows (indexes 0 to 50).
                    aOszlopSzelessegek(i).nSzelesseg = SzovegMerese(g, dtTabla.Columns(i).ColumnName, fntFelkover).Width

                    For j = 0 To Math.Min(50, dtTabla.Rows.Count - 1)
                        Dim x1 As Integer = SzovegMerese(g, Strim(dtTabla.Rows(j)(i), "", False), fnt).Width
                        aOszlopSzelessegek(i).nSzelesseg = Math.Max(aOszlopSzelessegek(i).nSzelesseg, x1)
                    Next
                    nAdosszSzoveg = nAdosszSzoveg + aOszlopSzelessegek(i).nSzelesseg

                End If

            Next

            ' String columns are scaled to fill the width the fixed columns leave: a printable
            ' width of 748, fixed columns of 200 and measured text widths of 150 and 250 give a
            ' factor of 548 / 400 = 1.37, so 205.5 and 342.5. Columns of other non-numeric types
            ' keep width 0 and are reported below.
            Dim nSzorzo As Single = (nNyomtatasSzelesseg_ - nOSzert) / nAdosszSzoveg

            ' A szöveges oszlopok kitöltik a maradék szélességet
            For i = 0 To dtTabla.Columns.Count - 1
                If dtTabla.Columns(i).DataType.Name.ToString = "String" Then aOszlopSzelessegek(i).nSzelesseg = aOszlopSzelessegek(i).nSzelesseg * nSzorzo
            Next

        End If

        ' Összegzendő oszlopok
        If Not IsNothing(aSumOszlopokNevei) Then
            For j = 0 To UBound(aSumOszlopokNevei)
                For i = 0 To UBound(aOszlopSzelessegek)

                    ' Each element gets a one-slot total set to 0 the first time it is seen; a
                    ' column is summed when its cCim matches one of the names given.
                    If IsNothing(aOszlopSzelessegek(i).nSum_Szamitott) Then
                        ReDim aOszlopSzelessegek(i).nSum_Szamitott(0)
                        aOszlopSzelessegek(i).nSum_Szamitott(0) = 0
                        aOszlopSzelessegek(i).lSum = False
                    End If

                    If aSumOszlopokNevei(j) = aOszlopSzelessegek(i).cCim Then
                        aOszlopSzelessegek(i).lSum = True
                    End If

                Next
            Next
        End If

        For i = 0 To dtTabla.Columns.Count - 1
            If aOszlopSzelessegek(i).nSzelesseg = 0 Then HibaUz("Oszlop méretezése nem sikerült: " & dtTabla.Columns(i).ColumnName, Err.GetException, False, False, False, "")
        Next

        If nKinyomtatottSorokSzama < dtTabla.Rows.Count Then

            Dim nMagasSorma As Single = nAlsolablecFelsoSzele - nY
            nSorM = 0
            Dim nSorSzam As Integer
            Dim nSor As Integer

            ' A fejléc magassága
            For i = 0 To dtTabla.Columns.Count - 1

                ' The header height is that of the tallest translated header, measured only; on
                ' the first page the title height is added.
                nSorM = Math.Max(nSorM, SzovegNyomtatY_Oszlopba(dtTabla.Columns(i).ColumnName, fntFelkover, ecset, i, nY, g, HorizontalAlignment.Left, aOszlopSzelessegek, True, True).Height)

            Next

            If nKinyomtatottSorokSzama = 0 And cCim <> "" Then
                nSorM = nSorM + SzovegMerese(g, cCim, Me.fntAlapertelmezettNormalNagy).Height
            End If

            Dim nCimMagassag As Single

            ' If the header does not fit above the footer, nothing is printed and False asks for a
            ' new page.
            If nMagasSorma > nSorM Then

                nCimMagassag = 0

                If nKinyomtatottSorokSzama = 0 And cCim <> "" Then nCimMagassag = SzovegNyomtatY(cCim, Me.fntAlapertelmezettNormalNagy, ecset, nY, g, HorizontalAlignment.Left).Height

                For i = 0 To dtTabla.Columns.Count - 1
                    SzovegNyomtatY_Oszlopba(dtTabla.Columns(i).ColumnName, fntFelkover, ecset, i, nY + nCimMagassag, g, aOszlopSzelessegek(i).nAligment, aOszlopSzelessegek, True, False)
                Next

                nY = nY + nSorM

            Else

                Return False

            End If


            ' Végigmegyek a nyomtatásra kerülő sorokon
            For nSor = nKinyomtatottSorokSzama + 1 To dtTabla.Rows.Count

                nSorSzam = nSor - 1
                nSorM = 0
                Dim nSorMEredeti As Single

                For j = 0 To dtTabla.Columns.Count - 1
                    If aOszlopSzelessegek(j).cFormat = "" Then
                        ' Each value is formatted once into cFormazott_Ertek, measured with left
                        ' alignment, and then printed from that same string.
                        aOszlopSzelessegek(j).cFormazott_Ertek = Strim(dtTabla.Rows(nSorSzam)(dtTabla.Columns(j).ColumnName), "", False)
                    Else
                        aOszlopSzelessegek(j).cFormazott_Ertek = Strim(Format(dtTabla.Rows(nSorSzam)(dtTabla.Columns(j).ColumnName), aOszlopSzelessegek(j).cFormat), "", False)
                    End If
                    nSorM = Math.Max(nSorM, SzovegNyomtatY_Oszlopba(aOszlopSzelessegek(j).cFormazott_Ertek, fnt, ecset, j, nY, g, System.Windows.Forms.HorizontalAlignment.Left, aOszlopSzelessegek, False, True).Height)
                Next

                nSorMEredeti = nSorM
                ' For the last row, the row height also keeps room for one bold line of totals, so
                ' the totals stay above the footer together with that row.
                If Not IsNothing(aSumOszlopokNevei) And nKinyomtatottSorokSzama + 1 = dtTabla.Rows.Count Then nSorM = nSorM + SzovegMerese(g, "X", fntFelkover).Height

                ' A row that does not fit above the footer ends the page with False, and the next
                ' call starts again at that row.
                If nY + nSorM < nAlsolablecFelsoSzele Then

                    ' Minden második sor háttere
                    If nSor Mod 2 = 0 Then
                        Dim rec As Rectangle = New Rectangle(nLmargo, nY + nTmargo, nNyomtatasSzelesseg, nSorM)
                        g.FillRectangle(brsAlapertelmezettKitoltes, rec)
                    End If

                    For j = 0 To dtTabla.Columns.Count - 1
                        SzovegNyomtatY_Oszlopba(aOszlopSzelessegek(j).cFormazott_Ertek, fnt, ecset, j, nY, g, aOszlopSzelessegek(j).nAligment, aOszlopSzelessegek, False, False)
                        ' Totals grow only for rows actually printed, so a row pushed to the next
                        ' page is counted once.
                        If aOszlopSzelessegek(j).lSum Then aOszlopSzelessegek(j).nSum_Szamitott(0) += dtTabla.Rows(nSorSzam).Item(dtTabla.Columns(j).ColumnName)
                    Next

                    nKinyomtatottSorokSzama = nKinyomtatottSorokSzama + 1

                    ' Az utolsó sor után az összesítés
                    If Not IsNothing(aSumOszlopokNevei) And nKinyomtatottSorokSzama = dtTabla.Rows.Count Then
                        ' The totals line sits right under the last row, using its height without
                        ' the extra room: a label in column 0 and each summed column right-aligned
                        ' in its own format.
                        Dim nYOsszesen As Single = nY + nSorMEredeti
                        SzovegNyomtatY_Oszlopba(pt_dic.x("Összesen") & " (" & dtTabla.Rows.Count & " " & pt_dic.x("sor") & "):", fntFelkover, ecset, 0, nYOsszesen, g, HorizontalAlignment.Left, aOszlopSzelessegek, False, False)

                        For j = 0 To UBound(aOszlopSzelessegek)
                            If aOszlopSzelessegek(j).lSum Then SzovegNyomtatY_Oszlopba(Format(aOszlopSzelessegek(j).nSum_Szamitott(0), aOszlopSzelessegek(j).cFormat), fntFelkover, ecset, j, nYOsszesen, g, HorizontalAlignment.Right, aOszlopSzelessegek, False, False)
                        Next

                    End If

                    nY = nY + nSorM

                Else
                    Return False
                End If

            Next

        End If

        HosszuTablazatNyomtatasa = True

    End Function

    ''' <summary>
    ''' Draws the image at a point relative to the margins only when nY is zero or more, and always
    ''' returns its size, so a negative y just measures it.
    ''' </summary>
    Public Function KepNyomtat(ByVal nX As Single, ByVal nY As Single, ByVal iKep As Image, ByRef g As Graphics) As Size

        Dim p As Point = New Point(nX + nLmargo, nY + nTmargo)

        If nY >= 0 Then g.DrawImage(iKep, p)

        Return iKep.Size

    End Function

    ''' <summary>
    ''' Draws the rectangle outline as four lines relative to the margins, with the default pen when
    ''' none is given.
    ''' </summary>
    Public Sub NegyzetNyomtat(nX1 As Integer, nY1 As Integer, nWidth As Integer, nHeight As Integer, ByRef g As Graphics, Optional oPen As Pen = Nothing)

        If IsNothing(oPen) Then oPen = Me.penAlapertelmezettVonal

        g.DrawLine(oPen, nX1 + nLmargo, nY1 + nTmargo, nX1 + nWidth + nLmargo, nY1 + nTmargo)
        g.DrawLine(oPen, nX1 + nLmargo, nY1 + nTmargo, nX1 + nLmargo, nY1 + nHeight + nTmargo)
        g.DrawLine(oPen, nX1 + nWidth + nLmargo, nY1 + nTmargo, nX1 + nWidth + nLmargo, nY1 + nTmargo + nHeight)
        g.DrawLine(oPen, nX1 + nLmargo, nY1 + nHeight + nTmargo, nX1 + nWidth + nLmargo, nY1 + nTmargo + nHeight)

    End Sub

    ''' <summary>
    ''' Returns True at once for a valid printer. Otherwise it warns, shows a print dialog bound to
    ''' PrintDocument1 so the choice goes into its settings, and returns whether the printer is
    ''' valid afterwards, or False when the dialog is cancelled.
    ''' </summary>
    Public Function NyomtatoEllenorzese() As Boolean
        ' Ellenorzi, hogy a kiválasztott nyomtató elérhető-e. Ha nem, lehetőséget ad egy másik választására (dialogus)

        If PrintDocument1.PrinterSettings.IsValid Then

            Return True

        Else

            MsgBox("A beállított nyomtató nem érhető el:" & vbCrLf & PrintDocument1.PrinterSettings.PrinterName & vbCrLf & vbCrLf & "Válasszon másik nyomtatót.", MsgBoxStyle.Exclamation, Nothing)

            Using printDialog As New PrintDialog()

                printDialog.Document = PrintDocument1
                printDialog.AllowCurrentPage = False
                printDialog.AllowSelection = False
                printDialog.AllowPrintToFile = False
                printDialog.UseEXDialog = True

                If printDialog.ShowDialog() <> DialogResult.OK Then
                    Return False
                End If
            End Using

            Return PrintDocument1.PrinterSettings.IsValid

        End If

    End Function

#Region " STRUKTÚRÁK "
    ''' <summary>
    ''' One label and value pair for CimkeAdattalNyomtatasa; lKiemelt prints the value in bold.
    ''' </summary>
    Public Structure str_CimkeAdattal
        Public cCimke As String
        Public cErtek As String
        Public lKiemelt As Boolean
    End Structure

    Public Structure str_Oszlop
        ' Táblázat oszlopának nyomtatási adatai
        Public cCim As String
        ''' <summary>
        ''' Width in hundredths of an inch; HosszuTablazatNyomtatasa computes it when the caller
        ''' passes no array.
        ''' </summary>
        Public nSzelesseg As Single

        ''' <summary>
        ''' A non-zero nLeft fixes the column's x relative to the left margin, while 0 means the
        ''' position follows from the widths before it.
        ''' </summary>
        Public nLeft As Single
        Public nAligment As HorizontalAlignment

        ' SUMMÁHAZ
        Public lSum As Boolean
        ''' <summary>
        ''' Running total in element 0, created on first use by HosszuTablazatNyomtatasa and
        ''' increased for each printed row of a summed column.
        ''' </summary>
        Public nSum_Szamitott() As Double
        Public cSum_Csoport() As String

        ''' <summary>
        ''' An empty cFormat prints the raw value; cFormazott_Ertek holds the current row's
        ''' formatted text between measuring and printing.
        ''' </summary>
        Public cFormat As String
        Public cFormazott_Ertek As String
        Public lMeretezheto As Boolean
    End Structure
#End Region


End Class
