' Lays out receipts on a VB6-compatible Printer object in twips, placing text, rules, images and
' columns within the fixed width nWidth that is set when the printer is chosen. The constructor
' picks the printer by device name and takes screen Graphics from the main form. GetSize measures
' text on that Graphics and scales the result by a printer-to-screen ratio computed once, and
' WriteLine, WriteText and WriteOszlopba use those sizes to position text. Most write methods put
' CurrentY back where they started unless a line-feed flag is passed, so several calls can fill
' one line before the caller advances. EndDoc or EndJob ends the document.
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6

Public Class cls_PosNyomtato_VB6
    Public oPrinter As Printer
    Private _Align As TextAlignment = TextAlignment.Default
    Public nWidth As Integer
    ''' <summary>
    ''' Printer-to-screen ratio cached by GetSize; 0 means it has not been computed yet.
    ''' </summary>
    Public nSizeFSizeArany As Single = 0
    ''' <summary>
    ''' Screen Graphics used only for measuring in GetSize; all output goes through oPrinter.
    ''' </summary>
    Private g As Graphics

    Sub New(cPrinterneve As String, Optional lElonezet As Boolean = False)
        g = frm_Main_ref.CreateGraphics
        SetPrinterName(cPrinterneve, lElonezet)
    End Sub

    ''' <summary>
    ''' Picks the first printer whose DeviceName equals PrinterName. If none matches, oPrinter stays
    ''' Nothing, the DocumentName assignment raises, and L0 reports the name; that path returns
    ''' False. lAbort is overwritten first, so HibaUz always receives False.
    ''' </summary>
    Private Function SetPrinterName(PrinterName As String, Optional lElonezet As Boolean = False, Optional lAbort As Boolean = False) As Boolean
        lAbort = False
        On Error GoTo L0
        For Each oPr As Printer In Printers
            If oPr.DeviceName = PrinterName Then
                oPrinter = oPr
                Exit For
            End If
        Next
        oPrinter.DocumentName = Application.ProductName & "-" & Format(Now, "yyyy.MM.dd HH:mm")
        ' Converts 72 millimetres (scale mode 6) to twips (mode 1), about 4082, the width that
        ' every alignment, column and wrapping calculation measures against.
        nWidth = oPrinter.ScaleX(72, 6, 1)
        If lElonezet Then
            oPrinter.PrintAction = PrintAction.PrintToPreview
        End If
        Return True
L0:
        HibaUz(x("Nyomtató kiválasztása nem sikerült") & ": " & PrinterName, Err.GetException, lAbort, True, False, "")
    End Function


    Public Enum TextAlignment As Byte
        [Default] 'Block Justified
        Left
        Center
        Right
    End Enum

    Public Property Alignment As TextAlignment
        Get
            Return _Align
        End Get
        Set(value As TextAlignment)
            _Align = value
        End Set
    End Property

    Public Sub AlignLeft()
        _Align = TextAlignment.Left
    End Sub
    Public Sub AlignCenter()
        _Align = TextAlignment.Center
    End Sub
    Public Sub AlignRight()
        _Align = TextAlignment.Right
    End Sub

    Public Property FontName As String
        Get
            Return oPrinter.FontName
        End Get
        Set(value As String)
            oPrinter.FontName = value
        End Set
    End Property

    Public Property FontSize As Single
        Get
            Return oPrinter.FontSize
        End Get
        Set(value As Single)
            oPrinter.FontSize = value
        End Set
    End Property

    Public Property Bold As Boolean
        Get
            Return oPrinter.FontBold
        End Get
        Set(value As Boolean)
            oPrinter.FontBold = value
        End Set
    End Property

    ''' <summary>
    ''' Draws a rule from the left edge to nWidth, 40 twips plus half the pen width below the
    ''' current position. With the default width 2 it returns 40 + 2 + 40 = 82, the same distance
    ''' CurrentY advances when lSoremeles is True; otherwise CurrentY goes back to nTop.
    ''' </summary>
    Public Function DrawLine(Optional lSoremeles As Boolean = False, Optional ByVal nDrawWidth As Short = 2) As Integer
        Dim nTop As Single = oPrinter.CurrentY
        Dim nMargin As Integer = 40
        oPrinter.CurrentX = 0 ' Tartsuk magunk a vonalat az oldal bal szélénél
        oPrinter.DrawWidth = nDrawWidth
        oPrinter.CurrentY += nMargin + (oPrinter.DrawWidth / 2)
        oPrinter.Line(nWidth, oPrinter.CurrentY)
        If lSoremeles Then
            oPrinter.CurrentY += (oPrinter.DrawWidth / 2) + nMargin
        Else
            oPrinter.CurrentY = nTop
        End If
        Return nMargin + oPrinter.DrawWidth + nMargin
    End Function

    Public Sub NormalFont()
        Me.FontSize = 9
    End Sub
    Public Sub NormalSmallestFont()
        Me.FontSize = 8.5
    End Sub
    Public Sub BigFont()
        Me.FontSize = 15
    End Sub
    Public Sub SmallFont()
        Me.FontSize = 7.2
    End Sub
    Public Sub VerySmallFont()
        Me.FontSize = 6
    End Sub

    ''' <summary>
    ''' Sets size, name and bold in that order; with the defaults this gives a 9.5-point regular
    ''' FontA1x1.
    ''' </summary>
    Public Sub SetFont(Optional FontSize As Single = 9.5, Optional FontName As String = "FontA1x1", Optional BoldType As Boolean = False)
        Me.FontSize = FontSize
        Me.FontName = FontName
        Me.Bold = BoldType
    End Sub

    Public Sub PrintLogo(cImgFilename As String)
        ' Image.FromFile throws OutOfMemoryException for files it cannot decode, so an unreadable
        ' logo is skipped silently while other exceptions still propagate.
        Try
            PrintImage(cImgFilename)
        Catch ex As OutOfMemoryException

        End Try

    End Sub
    ''' <summary>
    ''' The picture always comes from cFileName: any img argument is replaced, and an empty or
    ''' missing file makes the method return without printing. The copy into a new Bitmap lets the
    ''' Using block dispose the file-backed image.
    ''' </summary>
    Public Sub PrintImage(cFileName As String, Optional img As Drawing.Image = Nothing)
        Dim nHorzJust As Single = 0
        Dim nTop As Single = oPrinter.CurrentY
        If (cFileName <> "") AndAlso IO.File.Exists(cFileName) Then
            Using imgFile As Drawing.Image = Drawing.Image.FromFile(cFileName)
                img = New Drawing.Bitmap(imgFile)
            End Using
        Else
            Exit Sub
        End If
        Dim nResize As Single = 1
        Dim nLeft As Integer = 0
        ' ScaleX(…, 3, 1) turns pixels into twips. A wider image is shrunk to exactly nWidth at
        ' the left edge, and a narrower one keeps its size and is centred; for example, 2000 twips
        ' within 4082 gives nLeft 1041.
        If oPrinter.ScaleX(img.Width, 3, 1) > nWidth Then
            nResize = nWidth / oPrinter.ScaleX(img.Width, 3, 1)
            nLeft = 0
        Else
            nLeft = (nWidth - oPrinter.ScaleX(img.Width, 3, 1) * nResize) / 2
        End If


        oPrinter.PaintPicture(img, nLeft, oPrinter.CurrentY,
                              oPrinter.ScaleX(img.Width, 3, 1) * nResize, oPrinter.ScaleY(img.Height, 3, 1) * nResize)
        ' Moves CurrentY below the image so the next output starts beneath it.
        oPrinter.CurrentY += oPrinter.ScaleY(img.Height, 3, 1) * nResize
    End Sub

    Public Sub NewPage()
        oPrinter.NewPage()
    End Sub
    Public Property RTL As Boolean
        Get
            Return oPrinter.RightToLeft
        End Get
        Set(value As Boolean)
            oPrinter.RightToLeft = value
        End Set
    End Property

    Public Sub FeedPaper(Optional ByVal nlines As Integer = 3)
        For i As Integer = 1 To nlines
            ' Each empty WriteLine with a line feed advances by one line of the current font.
            WriteLine("", True)
        Next
    End Sub

    Public Sub GotoCol(Optional ByVal ColNumber As Integer = 0)
        ' Splits nWidth into 48 equal columns to match 48-character lines; with nWidth 4082,
        ' column 10 starts near 850 twips.
        Dim nColWidth As Single = (nWidth / 48)
        oPrinter.CurrentX = nColWidth * ColNumber
    End Sub
    Public Sub GotoSixth(Optional nSixth As Integer = 1)
        ' nSixth is 1-based: 1 is the left edge and 4 is halfway.
        Dim nColWidth As Single = (nWidth / 6)
        oPrinter.CurrentX = nColWidth * (nSixth - 1)
    End Sub
    Public Sub UnderlineOn()
        oPrinter.FontUnderline = True
    End Sub
    Public Sub UnderlineOff()
        oPrinter.FontUnderline = False
    End Sub
    Public Sub EndDoc()
        oPrinter.EndDoc()
    End Sub
    Public Sub EndJob()
        EndDoc()
    End Sub
    ''' <summary>
    ''' Places the text by _Align using its measured width, prints it, and restores CurrentY unless
    ''' lSoremeles is set. For example, Center with a width of 1000 in 4082 starts at 1541. The
    ''' returned size lets callers add up heights.
    ''' </summary>
    Public Function WriteLine(Text As String, Optional lSoremeles As Boolean = False) As Size
        Dim nTop As Single = oPrinter.CurrentY
        Dim sz As Size = GetSize(Text)
        Select Case _Align
            Case TextAlignment.Default
            Case TextAlignment.Left
                oPrinter.CurrentX = 0
            Case TextAlignment.Center
                oPrinter.CurrentX = (nWidth - sz.Width) / 2
            Case TextAlignment.Right
                oPrinter.CurrentX = nWidth - sz.Width
        End Select
        oPrinter.Print(Text)
        If Not lSoremeles Then oPrinter.CurrentY = nTop
        Return sz
    End Function
    Public Function GetSize(cSzoveg As String) As Size
        ' The ratio comes from one test string measured by oPrinter.TextWidth and on screen, only
        ' on the first call and with the font current at that moment; later font changes reuse it.
        ' For example, 2400 twips against 160 pixels gives 15, so text 100 pixels wide reports
        ' 1500.
        If nSizeFSizeArany = 0 Then
            Dim cTestCharacters As String = "1234567890 ABCDEFG asdfg ,."
            nSizeFSizeArany = oPrinter.TextWidth(cTestCharacters) / g.MeasureString(cTestCharacters, oPrinter.Font).Width
        End If
        Dim SzoveSzelessegek As SizeF = g.MeasureString(cSzoveg, oPrinter.Font)
        Dim szOut As Size = New Size(SzoveSzelessegek.Width * nSizeFSizeArany, SzoveSzelessegek.Height * nSizeFSizeArany)
        Return szOut
    End Function
    Public Function WriteChars(Text As String) As Single
        oPrinter.Write(Text)
        ' The height comes from the printer's own TextHeight, not from GetSize.
        Return oPrinter.TextHeight(Text)
    End Function
    Public Sub CutPaper()
        ' Starts a new page, just as NewPage does.
        oPrinter.NewPage()
    End Sub
    Public Function WriteText(cSzoveg As String, Optional lSoremeles As Boolean = False, Optional nX As Single = -1) As Integer
        Dim nTop As Single = oPrinter.CurrentY
        Dim nFejlecMagassag As Integer
        Dim i, nH As Integer, j As Integer
        Dim aSorok() As String
        Dim cUjszoveg As String
        Dim aSzavak() As String
        Dim lUjsor As Boolean
        ' When nX is 0 or more, the text is printed once at that X without wrapping, and its
        ' GetSize height is returned.
        If nX > -1 Then
            oPrinter.CurrentX = nX
            oPrinter.Print(cSzoveg)
            Dim sz As Size = GetSize(cSzoveg)
            If Not lSoremeles Then oPrinter.CurrentY = nTop
            Return sz.Height
        End If
        nFejlecMagassag = 0
        ' Each source line is wrapped on its own. An empty line splits into one empty word, which
        ' leaves cUjszoveg empty, so blank lines print nothing and add no height.
        aSorok = Split(cSzoveg, vbNewLine)
        cUjszoveg = ""
        For i = 0 To UBound(aSorok)
            cUjszoveg = ""
            aSzavak = Split(aSorok(i), " ")
            For j = 0 To UBound(aSzavak)
                ' A word starts an empty line, or joins the current line only while the joined text stays narrower than
                ' nWidth. Otherwise the line so far is printed and the word starts a new one, so a
                ' single word wider than nWidth is still printed alone on one line.
                If cUjszoveg = "" OrElse GetSize(cUjszoveg & IIf(cUjszoveg = "", "", " ") & aSzavak(j)).Width < nWidth Then
                    cUjszoveg += IIf(cUjszoveg = "", "", " ") & aSzavak(j)
                    lUjsor = False
                Else
                    ' Each printed line's height goes into nFejlecMagassag, the total this method
                    ' returns.
                    nH = WriteLine(cUjszoveg, True).Height
                    cUjszoveg = ""
                    lUjsor = True
                    nFejlecMagassag += nH
                    cUjszoveg = aSzavak(j)
                End If
            Next
            If cUjszoveg <> "" Then
                nH = WriteLine(cUjszoveg, True).Height
                nFejlecMagassag += nH
            End If
        Next
        ' Goes back to nTop unless lSoremeles is set, even though the wrapped lines themselves
        ' advanced CurrentY.
        If Not lSoremeles Then oPrinter.CurrentY = nTop
        Return nFejlecMagassag
    End Function
    Public Function WriteTextBox(c As String, nX As Single, nY As Single, nWidth As Single, lNovekedhet As Boolean) As Size
        Dim sz As Size = GetSize(c)
        Return sz
    End Function
    Public Function GetDpiX() As Integer
        ' One inch (mode 5) converted to pixels (mode 3) gives dots per inch.
        Return oPrinter.ScaleX(1, 5, 3)
    End Function
    Public Function GetDpiY() As Integer
        Return oPrinter.ScaleY(1, 5, 3)
    End Function

    ''' <summary>
    ''' aOszlopSzelessegekTw holds column widths in twips from left to right, and nOszlop is
    ''' 0-based. With widths 1000, 2000, 1000, column 1 and text 800 wide, Center gives 1000 + 600 =
    ''' 1600, Right gives 3000 − 800 = 2200, and any other value gives 1000.
    ''' </summary>
    Public Function WriteOszlopba(cText As String, nOszlop As Integer,
                                  aOszlopSzelessegekTw() As Integer,
                                  nAligment As TextAlignment,
                                  Optional lSoremeles As Boolean = False) As Size
        Dim sz As Size = GetSize(cText)
        Dim nLeft As Integer = 0
        Dim i As Integer
        Select Case nAligment
            Case TextAlignment.Center
                For i = 0 To nOszlop - 1
                    nLeft += aOszlopSzelessegekTw(i)
                Next
                nLeft += (aOszlopSzelessegekTw(nOszlop) - sz.Width) / 2
            Case TextAlignment.Right
                For i = 0 To nOszlop
                    nLeft += aOszlopSzelessegekTw(i)
                Next
                nLeft -= sz.Width
            Case Else
                For i = 0 To nOszlop - 1
                    nLeft += aOszlopSzelessegekTw(i)
                Next
        End Select
        ' Passing nLeft as nX prints without wrapping and restores CurrentY, so any line feed is
        ' applied here by the measured height.
        WriteText(cText, , nLeft)
        If lSoremeles Then
            oPrinter.CurrentY += sz.Height
        End If
        Return sz
    End Function

    Public Sub Lablec()
        AlignCenter()
        VerySmallFont()
        DrawLine(True)
        WriteText(Chr(169) & " ZaldaVik MOST " & Verzio3(), True)
        oPrinter.CurrentY += GetSize("X").Height * 3

        WriteText("^", True)
    End Sub

End Class
