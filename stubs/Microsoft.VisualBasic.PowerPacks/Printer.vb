' Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6: helyettesíti a Power Packs VB6-os
' Printer objektumát és a Printers gyűjteményt a blokknyomtatás (cls_PosNyomtato_VB6) által hívott
' tagokkal. A rajzolási parancsokat oldalanként gyűjti (koordináták twipben, mint a VB6-ban), és
' EndDoc-kor egy System.Drawing.Printing.PrintDocument-tel nyomtatja ki, vagy előnézetben mutatja.
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Windows.Forms

Namespace Printing.Compatibility.VB6

    Public Module NyomtatoGyujtemeny
        ''' <summary>A gépre telepített nyomtatók (a VB6 Printers gyűjteménye).</summary>
        Public ReadOnly Property Printers As List(Of Printer)
            Get
                Return (From n As String In PrinterSettings.InstalledPrinters Select New Printer(n)).ToList()
            End Get
        End Property
    End Module

    Public Class Printer
        Private Const TwipPerPont As Single = 20
        Private ReadOnly beallitas As New PrinterSettings()
        Private oldalak As New List(Of List(Of Action(Of Graphics)))
        Private ReadOnly meroKep As New Bitmap(1, 1)

        Public Property DocumentName As String = "document"
        Public Property PrintAction As PrintAction = PrintAction.PrintToPrinter
        Public Property CurrentX As Single
        Public Property CurrentY As Single
        ''' <summary>Vonalvastagság képpontban.</summary>
        Public Property DrawWidth As Short = 1
        Public Property RightToLeft As Boolean
        Public Property FontName As String = "Arial"
        Public Property FontSize As Single = 10
        Public Property FontBold As Boolean
        Public Property FontUnderline As Boolean

        Friend Sub New(cNyomtatoNeve As String)
            beallitas.PrinterName = cNyomtatoNeve
            UjOldal()
        End Sub

        Public ReadOnly Property DeviceName As String
            Get
                Return beallitas.PrinterName
            End Get
        End Property

        ''' <summary>Az aktuális betű (FontName, FontSize, FontBold, FontUnderline).</summary>
        Public ReadOnly Property Font As Font
            Get
                ' Each read builds a new Font from FontName, FontSize, FontBold and FontUnderline.
                ' There is no setter and no italic, whereas the Power Packs Printer lets Font be
                ' assigned.
                Return New Font(FontName, FontSize, If(FontBold, FontStyle.Bold, FontStyle.Regular) Or If(FontUnderline, FontStyle.Underline, FontStyle.Regular), GraphicsUnit.Point)
            End Get
        End Property

        Private Sub UjOldal()
            oldalak.Add(New List(Of Action(Of Graphics)))
        End Sub
        Private Sub Rogzit(a As Action(Of Graphics))
            oldalak(oldalak.Count - 1).Add(a)
        End Sub

        Private ReadOnly Property Dpi As Single
            Get
                Try
                    Dim r = beallitas.DefaultPageSettings.PrinterResolution
                    If r IsNot Nothing AndAlso r.X > 0 Then Return r.X
                Catch ex As Exception
                End Try
                Return 96
            End Get
        End Property

        ''' <summary>Egy egység hány twip (VB6 ScaleMode: 0/1 twip, 2 pont, 3 képpont, 4 karakter, 5 hüvelyk, 6 mm, 7 cm).</summary>
        Private Function Twip(nMod As Short, lFuggoleges As Boolean) As Single
            Select Case nMod
                Case 2 : Return 20
                Case 3 : Return 1440 / Dpi
                Case 4 : Return If(lFuggoleges, 240, 120)
                Case 5 : Return 1440
                Case 6 : Return 1440 / 25.4F
                Case 7 : Return 1440 / 2.54F
                Case Else : Return 1
            End Select
        End Function
        ''' <summary>
        ''' An omitted or unlisted scale code, including 0 (user scale) and 8 (HIMETRIC), is treated
        ''' as twips here. VB6 instead assumes HIMETRIC for an omitted source scale and converts the
        ''' user and HIMETRIC scales.
        ''' </summary>
        Public Function ScaleX(nErtek As Single, Optional nHonnan As Short = 0, Optional nHova As Short = 0) As Single
            Return nErtek * Twip(nHonnan, False) / Twip(nHova, False)
        End Function
        Public Function ScaleY(nErtek As Single, Optional nHonnan As Short = 0, Optional nHova As Short = 0) As Single
            Return nErtek * Twip(nHonnan, True) / Twip(nHova, True)
        End Function

        Private Function Formatum() As StringFormat
            Dim sf = New StringFormat(StringFormat.GenericTypographic)
            sf.FormatFlags = sf.FormatFlags Or StringFormatFlags.MeasureTrailingSpaces
            If RightToLeft Then sf.FormatFlags = sf.FormatFlags Or StringFormatFlags.DirectionRightToLeft
            Return sf
        End Function

        Public Function TextWidth(cSzoveg As String) As Single
            Using g = Graphics.FromImage(meroKep), f = Font, sf = Formatum()
                g.PageUnit = GraphicsUnit.Point
                Return (From s In Split(cSzoveg, vbLf) Select g.MeasureString(s, f, PointF.Empty, sf).Width).Max() * TwipPerPont
            End Using
        End Function
        Public Function TextHeight(cSzoveg As String) As Single
            Using g = Graphics.FromImage(meroKep), f = Font
                g.PageUnit = GraphicsUnit.Point
                Return f.GetHeight(g) * TwipPerPont * Split(cSzoveg, vbLf).Length
            End Using
        End Function

        ''' <summary>Kiírja a szöveget a CurrentX, CurrentY helyre, majd a következő sor elejére lép.</summary>
        Public Sub Print(cSzoveg As String)
            ' Takes one string only, whereas the Power Packs Print takes a parameter array of
            ' values. The text advances CurrentY by its full height, so a value with 3 lines moves
            ' down three font heights.
            Write(cSzoveg)
            CurrentX = 0
            CurrentY += TextHeight(cSzoveg)
        End Sub
        ''' <summary>Kiírja a szöveget a CurrentX, CurrentY helyre; a CurrentX a szöveg végére lép.</summary>
        Public Sub Write(cSzoveg As String)
            ' CurrentX and CurrentY are always read as twips, since there is no ScaleMode here.
            ' The Power Packs Printer reads them in its ScaleMode, which is twips by default.
            Dim f = Font, sf = Formatum(), x = CurrentX / TwipPerPont, y = CurrentY / TwipPerPont
            Rogzit(Sub(g) g.DrawString(cSzoveg, f, Brushes.Black, x, y, sf))
            CurrentX += TextWidth(cSzoveg)
        End Sub
        ''' <summary>Vonal a CurrentX, CurrentY pontból a megadottig; a végpont lesz az új aktuális pont.</summary>
        Public Sub Line(nX2 As Single, nY2 As Single)
            Dim x1 = CurrentX / TwipPerPont, y1 = CurrentY / TwipPerPont, x2 = nX2 / TwipPerPont, y2 = nY2 / TwipPerPont
            Dim w = DrawWidth * 72.0F / Dpi
            Rogzit(Sub(g)
                       Using p As New Pen(Color.Black, w)
                           g.DrawLine(p, x1, y1, x2, y2)
                       End Using
                   End Sub)
            CurrentX = nX2 : CurrentY = nY2
        End Sub
        Public Sub PaintPicture(kep As Image, nX As Single, nY As Single, Optional nSzelesseg As Single = 0, Optional nMagassag As Single = 0)
            If nSzelesseg = 0 Then nSzelesseg = ScaleX(kep.Width, 3, 1)
            If nMagassag = 0 Then nMagassag = ScaleY(kep.Height, 3, 1)
            Dim r As New RectangleF(nX / TwipPerPont, nY / TwipPerPont, nSzelesseg / TwipPerPont, nMagassag / TwipPerPont)
            Rogzit(Sub(g) g.DrawImage(kep, r))
        End Sub

        Public Sub NewPage()
            UjOldal()
            CurrentX = 0 : CurrentY = 0
        End Sub

        ''' <summary>Lezárja a dokumentumot: kinyomtatja, vagy PrintToPreview esetén előnézetben mutatja.</summary>
        Public Sub EndDoc()
            Dim kesz = oldalak
            oldalak = New List(Of List(Of Action(Of Graphics)))
            UjOldal()
            CurrentX = 0 : CurrentY = 0
            If kesz.All(Function(o) o.Count = 0) Then Exit Sub
            Using doc As New PrintDocument()
                doc.PrinterSettings = beallitas
                doc.DocumentName = DocumentName
                Dim n As Integer = 0
                AddHandler doc.BeginPrint, Sub() n = 0
                AddHandler doc.PrintPage, Sub(sender As Object, e As PrintPageEventArgs)
                                              e.Graphics.PageUnit = GraphicsUnit.Point
                                              For Each a In kesz(n)
                                                  a(e.Graphics)
                                              Next
                                              n += 1
                                              e.HasMorePages = n < kesz.Count
                                          End Sub
                If PrintAction = PrintAction.PrintToPreview Then
                    Using dlg As New PrintPreviewDialog() With {.Document = doc}
                        dlg.ShowDialog()
                    End Using
                Else
                    doc.PrinterSettings.PrintToFile = (PrintAction = PrintAction.PrintToFile)
                    doc.Print()
                End If
            End Using
        End Sub
    End Class
End Namespace
