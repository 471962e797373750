' Prints the contents of the form's rich text box, topped on every page by a company header and
' logo, through a cls_printing object. The OK button creates the printer, wires its begin-print
' and page events, and opens a print preview. At begin-print the logo is loaded and shrunk to fit,
' and the character counter is reset. Each page then draws the header text and logo, a rule, and
' the next slice of RTF, and requests another page while characters remain.
Imports Microsoft.VisualBasic.ApplicationServices
Imports System.ComponentModel
Imports System.Drawing.Printing


Public Class frm_x_RtfNyomtat
    ''' <summary>
    ''' Logo path; an empty value means no logo, and the page handler checks it before drawing
    ''' imgLogo.
    ''' </summary>
    Dim cLogoFileName As String
    Dim imgLogo As Image = Nothing

    Dim p As cls_printing
    Dim nTeszt As Integer = 0
    Dim nY As Integer = 0
    ''' <summary>
    ''' Character position reached in the rich text; it carries progress from one page call to the
    ''' next.
    ''' </summary>
    Dim nNyomtatottKarakterSorszama As Integer = 0

    Private Sub cmd_Megsem_Click_1(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        ' A new printer object is built on each click, so handlers never pile up on an old
        ' instance.
        p = New cls_printing("A4", False, Nothing)
        AddHandler p.OldaltartalmanakNyomtatasa, AddressOf OldaltartalmanakNyomtatasa_Event
        AddHandler p.BeginPrint, AddressOf BeginPrint_Event
        ' The handlers must be attached before this call, since the preview raises both events.
        p.NyomtatasiNezet("", "", "")
    End Sub

    Public Sub BeginPrint_Event(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs)
        'Nyomtatás indítása után megnyitom a fájlt
        '------------------------------------------
        cLogoFileName = pt.LogoFileNevenekBeolvasasa(pt.drPt_t_cegadatok("id"))
        ' Reset at each begin-print so that a preview and any later print both start from the
        ' first character.
        nNyomtatottKarakterSorszama = 0
        nTeszt = 0
        Dim FI As New System.IO.FileInfo(cLogoFileName)
        ' A zero-length logo file is treated as having no logo.
        If FI.Length = 0 Then cLogoFileName = ""

        ' The previous run's logo is released before the new one is read.
        If imgLogo IsNot Nothing Then
            imgLogo.Dispose()
            imgLogo = Nothing
        End If
        If cLogoFileName <> "" Then
            ' The bytes are read into memory first, so the image does not keep the file open.
            imgLogo = Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(cLogoFileName)))
            ' Scaling keeps the aspect ratio: a 600-pixel-tall image with a limit of 200 gives a
            ' factor of 3, so both sides are divided by 3.
            If imgLogo.Height > p.Cm(5) Then
                Dim OszFakt As Single = imgLogo.Height / p.Cm(5)
                Dim imgUj As Image = New Bitmap(imgLogo, imgLogo.Width / OszFakt, imgLogo.Height / OszFakt)
                imgLogo.Dispose()
                imgLogo = imgUj
            End If
            ' The width limit is checked after the height step, so an image can be shrunk twice.
            If imgLogo.Width > p.Cm(7) Then
                Dim OszFakt As Single = imgLogo.Width / p.Cm(7)
                Dim imgUj As Image = New Bitmap(imgLogo, imgLogo.Width / OszFakt, imgLogo.Height / OszFakt)
                imgLogo.Dispose()
                imgLogo = imgUj
            End If
        End If

    End Sub

    Public Sub OldaltartalmanakNyomtatasa_Event(ByRef sender As Object, ByRef e As System.Drawing.Printing.PrintPageEventArgs, ByRef cls As cls_printing)
        Dim g As Graphics = e.Graphics
        Dim nFelezoganalKezdoderakY As Integer = cls.nNyomtatasMagassag / 2
        nY = p.nTmargo
        nY = 0

        '--------------------------------------------------------------------------------------


        Dim nLogoMagassag As Integer
        Dim cFejlec As String
        Dim cFejlecKiegeszites As String = ""
        '-------------------------------------------------------------
        If pt.Strim(pt.drPt_t_cegadatok("Weboldal"), "", False) <> "" Then cFejlecKiegeszites = cFejlecKiegeszites & vbCrLf & "Web: " & pt.Strim(pt.drPt_t_cegadatok("Weboldal"), "", False)
        If pt.Strim(pt.drPt_t_cegadatok("Email"), "", False) <> "" Then cFejlecKiegeszites = cFejlecKiegeszites & vbCrLf & "Email: " & pt.Strim(pt.drPt_t_cegadatok("Email"), "", False)
        If pt.Strim(pt.drPt_t_cegadatok("Telefon"), "", False) <> "" Then cFejlecKiegeszites = cFejlecKiegeszites & vbCrLf & "Tel: " & pt.Strim(pt.drPt_t_cegadatok("Telefon"), "", False)
        If pt.Strim(pt.drPt_t_cegadatok("Fax"), "", False) <> "" Then cFejlecKiegeszites = cFejlecKiegeszites & vbCrLf & "Fax: " & pt.Strim(pt.drPt_t_cegadatok("Fax"), "", False)
        If cFejlecKiegeszites <> "" Then cFejlecKiegeszites = vbCrLf & cFejlecKiegeszites
        cFejlec = pt.Strim(pt.drPt_t_cegadatok("Név"), "", False) & vbCrLf & pt.Strim(pt.drPt_t_cegadatok("Székhely irányítószám"), "", False) & " " & pt.Strim(pt.drPt_t_cegadatok("Székhely helység"), "", False) & vbCrLf & pt.Strim(pt.drPt_t_cegadatok("Székhely cím"), "", False) & cFejlecKiegeszites
        ' The header is drawn at the origin, and its height is the starting value for the header
        ' block height.
        nLogoMagassag = p.SzovegNyomtatXY(cFejlec, p.fntAlapertelmezettKover, Brushes.Black, 0, 0, g, HorizontalAlignment.Left, False, p.nNyomtatasSzelesseg, False, False).Height


        If cLogoFileName <> "" Then
            'Cég emblémája:
            Dim nLogoRect As RectangleF = New RectangleF(p.nLmargo + p.nNyomtatasSzelesseg - imgLogo.Width, p.nTmargo, imgLogo.Width, imgLogo.Height)
            g.DrawImage(imgLogo, nLogoRect)
            ' Whichever is taller, the logo or the header text, decides where the rule goes.
            nLogoMagassag = Math.Max(nLogoRect.Height, nLogoMagassag)
        End If

        nY += nLogoMagassag + p.Sorkoz(1, g, Nothing)               'Fejléc és emblémája
        p.VonalatHuz(nY, g, Nothing)

        nY += p.Sorkoz(1, g, Nothing)

        'Oldal tartalmának nyomtatása -----------------------------------------
        '----------------------------------------------------------------------

        nY += p.PrintRtf(Usr_RichTextBox1.RichTextBox1.Rtf, nNyomtatottKarakterSorszama, Usr_RichTextBox1.RichTextBox1.TextLength, e, nY, nNyomtatottKarakterSorszama, False).Height
        '----------------------------------------------------------------------


        If nNyomtatottKarakterSorszama < Usr_RichTextBox1.RichTextBox1.Text.Length Then
            e.HasMorePages = True
        Else
            e.HasMorePages = False
        End If

        ' The footer is drawn on every page, after the body.
        p.LablecNyomtatasa(g, -1, 1, True)

    End Sub

    Private Sub Panel1_Paint(sender As Object, e As PaintEventArgs) Handles Panel1.Paint

    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
End Class
