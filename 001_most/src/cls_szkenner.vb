' Scans one or more pages into temporary image files and combines them into a single PDF in the
' temp folder. Szkennelj resets the shared lCancelled flag, recomputes the scan extents from nDpi
' and calls ValahanyOldalBeszkennelese, which scans one page at a time and asks the user after
' each page whether to continue. Each image is scaled to fit a PDF page and centred, and the page
' images are then deleted. The PDF path is returned, or an empty string when scanning is
' cancelled, yields no pages or fails.
Imports PdfSharp
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf
Imports System.IO

Partial Public Class cls_szkenner

    ''' <summary>
    ''' Checked between pages and before the PDF is built; once it is set, no PDF is produced.
    ''' </summary>
    Public Shared lCancelled As Boolean

    Public Shared Function Szkennelj() As String
        Try
            lCancelled = False

            Dim cTempFiles() As String
            Dim cFileNeve As String = System.IO.Path.GetTempPath() & "pt_most_scan_" & Format(Now, "yyyyMMddHHmmss") & ".pdf"

            ' The field initializers ran once with the default 200, so dpi and the extents are
            ' recomputed here to pick up a changed nDpi. At 200 dpi the extents are 1640 by 2320.
            dpi = nDpi
            horizextent = dpi * 8.2
            vertextent = dpi * 11.6

            cTempFiles = ValahanyOldalBeszkennelese()

            Dim i As Integer
            If Not IsNothing(cTempFiles) And Not lCancelled Then
                Dim document As New PdfDocument()
                Dim page As PdfSharp.Pdf.PdfPage
                For i = 0 To UBound(cTempFiles)
                    page = document.AddPage()
                    Dim gfx As XGraphics = XGraphics.FromPdfPage(page)

                    ' Képek feltöltése
                    Dim image As XImage
                    image = XImage.FromFile(cTempFiles(i))

                    ' Képek méretezése és elrendezése
                    Dim ScaleFactor As Double = Math.Min(gfx.PageSize.Width / image.PixelWidth, gfx.PageSize.Height / image.PixelHeight)
                    Dim imageWidth As Double = image.PixelWidth * ScaleFactor
                    Dim imageHeight As Double = image.PixelHeight * ScaleFactor
                    Dim centerX As Double = (gfx.PageSize.Width - imageWidth) / 2
                    Dim centerY As Double = (gfx.PageSize.Height - imageHeight) / 2
                    gfx.DrawImage(image, centerX, centerY, imageWidth, imageHeight)
                    gfx.Dispose()
                    image.Dispose()

                Next
                document.Save(cFileNeve)
                document.Close()
                If Not System.IO.File.Exists(cFileNeve) Then
                    Err.Raise(1, , "A szkennelés cél PDF fájl nem jött létre: " & cFileNeve)
                End If
                ' The page images are deleted only after the PDF is confirmed to exist. The
                ' cancelled branch deletes them without building a PDF.
                For i = 0 To UBound(cTempFiles)
                    FileDelete(cTempFiles(i))
                Next
            Else
                If Not IsNothing(cTempFiles) Then
                    For i = 0 To UBound(cTempFiles)
                        FileDelete(cTempFiles(i))
                    Next
                End If
                cFileNeve = ""
            End If
            Return cFileNeve
        Catch ex As Exception
            HibaUz("Szkennelés sikerteleten.", ex, False, True, False, "")
            Return ""
        End Try
    End Function
    Private Const wiaFormatBMP = "{B96B3CAB-0728-11D3-9D7B-0000F81EF32E}"
    Private Const wiaFormatPNG = "{B96B3CAF-0728-11D3-9D7B-0000F81EF32E}"
    Private Const wiaFormatGIF = "{B96B3CB0-0728-11D3-9D7B-0000F81EF32E}"
    Private Const wiaFormatJPEG = "{B96B3CAE-0728-11D3-9D7B-0000F81EF32E}"
    Private Const wiaFormatTIFF = "{B96B3CB1-0728-11D3-9D7B-0000F81EF32E}"

    Public Shared nDpi As Integer = 200
    Public Shared nColor As Integer = 2
    Private Shared fileformat As String = wiaFormatJPEG ' A kép formátuma
    Private Shared dpi As Integer = nDpi
    Private Shared horizextent = dpi * 8.2 ' A beolvasási terület szélessége (8.2 inch)
    Private Shared vertextent = dpi * 11.6 ' A beolvasási terület magassága (11.6 inch)
    Private colorcode As Integer = 1 '1=Szürke-árnyalatos

    ''' <summary>
    ''' Returns the page file paths in scan order, or Nothing if no page was added. A missing page
    ''' file raises an error that Szkennelj catches, which shows a message and returns an empty
    ''' string.
    ''' </summary>
    Public Shared Function ValahanyOldalBeszkennelese() As Array

        Dim cFelsorolas() As String = Nothing
        Dim lTovabb As Boolean = True
        Dim cAktOldal As String
        Do While lTovabb And Not lCancelled
            cAktOldal = EgyOldalBeszkennelese()
            If Not System.IO.File.Exists(cAktOldal) Then
                Err.Raise(1, , "Szkennelés közben hiba történt, nem jött létre az oldalhoz tartozó fájl: " & cAktOldal)
                cAktOldal = ""
            End If
            If cAktOldal <> "" Then
                If IsNothing(cFelsorolas) Then
                    ReDim cFelsorolas(0)
                Else
                    ' The array grows by one element for each page, so after the first page UBound
                    ' is 0 and the prompt reports 1 page.
                    ReDim Preserve cFelsorolas(UBound(cFelsorolas) + 1)
                End If
                cFelsorolas(UBound(cFelsorolas)) = cAktOldal
                If Not lCancelled Then
                    If pt_MsgBox.MsgBox("Eddig " & UBound(cFelsorolas) + 1 & " oldal lett beszkennelve. További oldalak szkennelése?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, Nothing) = vbNo Then
                        lTovabb = False
                    Else
                        lTovabb = True
                    End If
                Else
                    lTovabb = False
                End If
            Else
                lTovabb = False
                cFelsorolas = Nothing
            End If
        Loop

        Return cFelsorolas
    End Function

End Class
