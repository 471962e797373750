' Acts as a desktop-like background window: the form is kept maximized and sent behind other
' windows, and it shows either a solid color or a stored background image, plus a company logo.
' When the form first becomes visible, a one-shot timer decides whether to show the demo panel and
' then loads the background and logo through BeallitasokBeolvasasa. The same routine runs again
' when the appearance settings dialog returns OK. Logo loading first writes a ".png" copy beside
' the logo file, with near-white made transparent, and displays that copy if it exists.
Imports System.Runtime.InteropServices
Public Class frm_x_MostAsztal
#Region "Beállítások beolvasása"
    Private Sub Label2_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub RichTextBox1_TextChanged(sender As Object, e As EventArgs)

    End Sub
#End Region
#Region "Eseményvezérőlők"

#End Region

    ''' <summary>
    ''' When the stored setting is true, any image is cleared and a color read from the registry is
    ''' used; otherwise the background file is fetched from the database into a local file and
    ''' loaded.
    ''' </summary>
    Private Sub HatterKepBeolvasasa()

        'AsztalHatterénekSzíne
        If pt.BVal(pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_rdo_HatterSzin", "")) Then
            BackgroundImage = Nothing
            BackColor = pt.Integer2Color(pt.RegRead_AB("AsztalHatterénekSzíne", 0, True, 0))
        Else
            Dim cFileName As String
            cFileName = pt.GetFile2Database(-1, "programhatter", "pt_fajltarolo", "Fájl tartalma", "Fájl mérete (bájt)")
            If IO.File.Exists(cFileName) Then
                ' The old image is disposed only after its replacement is assigned, so the form
                ' never holds a disposed image.
                Dim oRegiKep As Image = BackgroundImage
                ' The file is copied into a new Bitmap and the loaded image is then released, so
                ' the form does not keep the file open.
                Using oKep As Image = System.Drawing.Image.FromFile(cFileName)
                    BackgroundImage = New Bitmap(oKep)
                End Using
                If oRegiKep IsNot Nothing Then oRegiKep.Dispose()
            End If

        End If
    End Sub


    Private Sub lnk_Hatterkep_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_Hatterkep.LinkClicked
        If pt.FajlBeallitasokForm("Megjelenés") = DialogResult.OK Then BeallitasokBeolvasasa()

    End Sub

    Private Sub pct_Logo_Click(sender As Object, e As EventArgs) Handles pct_Logo.Click
        If frm_Main.FelhasználóAdataiToolStripMenuItem.Enabled Then frm_Main.FelhasználóAdataiToolStripMenuItem.PerformClick() : LogoBeolvasasa()
    End Sub
    Sub LogoBeolvasasa()
        Dim cLogoFile As String
        pt.drPt_t_cegadatok_ini()
        ' The logo file comes from the company data row, selected by its id.
        cLogoFile = pt.GetFile2Database(drPt_t_cegadatok("id"), "", "pt_t_cegadatok", "Fájl tartalma", "Fájl mérete (bájt)")
        ' With no logo file, the picture box stays hidden and nothing else changes.
        If cLogoFile = "" Or Not IO.File.Exists(cLogoFile) Then pct_Logo.Visible = False : Exit Sub
        pct_Logo.Visible = False
        Dim nWidth As Integer = 300
        ' AutoSize makes the box as wide as the image, which is the width the 300-pixel limit
        ' below checks.
        pct_Logo.SizeMode = PictureBoxSizeMode.AutoSize
        TeddAtlatszova(cLogoFile)
        Dim cKepFile As String = cLogoFile & ".png"
        If Not IO.File.Exists(cKepFile) Then cKepFile = cLogoFile
        Using oKep As Image = Drawing.Image.FromFile(cKepFile) '.Png rész miatt.
            pct_Logo.Image = New Bitmap(oKep)
        End Using
        pct_Logo.Tag = cLogoFile
        pct_Logo.Refresh()
        ' Wider logos are scaled down with their aspect ratio kept, e.g. 600x200 gives a ratio of
        ' 0.5 and a 300x100 stretched box.
        If pct_Logo.Width > nWidth Then
            Dim arany As Double = nWidth / pct_Logo.Width
            Dim nNewWidht As Integer = CInt(pct_Logo.Width * arany)
            Dim nNewHeight As Integer = CInt(pct_Logo.Height * arany)
            pct_Logo.SizeMode = PictureBoxSizeMode.StretchImage
            pct_Logo.Width = nNewWidht
            pct_Logo.Height = nNewHeight
        End If
        ' Right-aligns the logo with the right edge of the demo info panel.
        pct_Logo.Left = pnl_DemoInfo.Left + pnl_DemoInfo.Width - pct_Logo.Width
        pct_Logo.Visible = True
    End Sub
    ''' <summary>
    ''' Works byte by byte, not pixel by pixel: each byte above 220 becomes 255. For example, bytes
    ''' 230, 225, 240 become pure white and then transparent, while 230, 200, 240 become 255, 200,
    ''' 255 and stay visible.
    ''' </summary>
    Private Sub TeddAtlatszova(cFileName As String)
        On Error GoTo Err_
        Dim bmp As New Bitmap(cFileName)
        Dim rect As Rectangle = New Rectangle(0, 0, bmp.Width, bmp.Height)
        Dim bmpData As Imaging.BitmapData = bmp.LockBits(rect, Imaging.ImageLockMode.ReadWrite, bmp.PixelFormat)
        Dim ptr As IntPtr = bmpData.Scan0
        ' Stride can be negative for bottom-up bitmaps, hence Abs; the count includes row padding.
        Dim bytes As Integer = Math.Abs(bmpData.Stride) * bmp.Height
        Dim rgbValues(bytes - 1) As Byte
        Marshal.Copy(ptr, rgbValues, 0, bytes)
        For i As Integer = 0 To rgbValues.Length - 1
            If rgbValues(i) > 220 Then         'Ennél fehérebb szürkéssek és változtatása
                rgbValues(i) = Byte.MaxValue
            End If
        Next
        Marshal.Copy(rgbValues, 0, ptr, bytes)
        bmp.UnlockBits(bmpData)
        ' Clearing the reference stops the error handler from unlocking a second time if
        ' MakeTransparent or Save fails.
        bmpData = Nothing

        bmp.MakeTransparent(Color.White)

        bmp.Save(cFileName & ".png")
        bmp.Dispose()
        Exit Sub
' Reports the error and releases the bitmap; the caller still loads the ".png" if one exists,
' otherwise the original file.
Err_:
        HibaUz(x("Logo átlátszóvá alakítása közben hiba történt."), Err.GetException(), False, True, False, "")
        If bmp IsNot Nothing Then
            If bmpData IsNot Nothing Then bmp.UnlockBits(bmpData)
            bmp.Dispose()
        End If
    End Sub
    Public Sub BeallitasokBeolvasasa()
        HatterKepBeolvasasa()
        LogoBeolvasasa()
    End Sub

    ''' <summary>
    ''' Any move forces the window back to maximized and behind other windows.
    ''' </summary>
    Private Sub frm_x_MostAsztal_LocationChanged(sender As Object, e As EventArgs) Handles Me.LocationChanged
        WindowState = FormWindowState.Maximized
        SendToBack()
    End Sub

    Private Sub frm_x_MostAsztal_ResizeBegin(sender As Object, e As EventArgs) Handles Me.ResizeBegin
        If WindowState <> FormWindowState.Maximized Then WindowState = FormWindowState.Maximized : SendToBack()
    End Sub

    Private Sub frm_x_MostAsztal_ResizeEnd(sender As Object, e As EventArgs) Handles Me.ResizeEnd
        If WindowState <> FormWindowState.Maximized Then WindowState = FormWindowState.Maximized : SendToBack()
    End Sub

    Private Sub frm_x_MostAsztal_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' A Static flag lasts across calls, so the load timer starts only on the first time the
        ' form is shown.
        Static VoltMar As Boolean = False
        If Visible Then
            If VoltMar Then Exit Sub
            VoltMar = True
            tmr_Load.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' The timer disables itself, so loading runs once, after the form is visible. lDemo is only
    ''' ever cleared here, never set.
    ''' </summary>
    Private Sub tmr_Load_Tick(sender As Object, e As EventArgs) Handles tmr_Load.Tick
        tmr_Load.Enabled = False
        If CegAlapAdatok.cNev <> "Példa Kft." Then lDemo = False
        If lDemo Then
            pnl_DemoInfo.Visible = True
            WebBrowser1.DocumentText = _
        "<small>A program jelenleg bemutató üzemmódban fut. Ez azt jelenti, hogy szabadon kipróbálható, tesztelhető, de éles felhasználásra nem alkalmas és nem is használható.</br>" +
        "<hr>Telefonos ügyfélszolgálat, azonnali segítség: <strong>06 1 234 5678</strong></br>" +
        "Weboldal és megrendelés: <a title='Termék weboldalának nyitása.' target='blank' href='http://www.termek.example'>www.termek.example</a></small>"
        Else
            pnl_DemoInfo.Visible = False
        End If

        BeallitasokBeolvasasa()
        ' Both links are enabled only when the main form's settings menu item is enabled.
        lnk_Hatterkep.Enabled = frm_Main_ref.BeállításokToolStripMenuItem.Enabled
        lnk_LogoCsere.Enabled = frm_Main_ref.BeállításokToolStripMenuItem.Enabled
    End Sub

    Private Sub lnk_LogoCsere_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_LogoCsere.LinkClicked
        If frm_Main.FelhasználóAdataiToolStripMenuItem.Enabled Then
            frm_Main.FelhasználóAdataiToolStripMenuItem.PerformClick() : LogoBeolvasasa()
        Else
            ' Without permission, an error marker is set on the link instead of opening the
            ' dialog.
            SetError(lnk_LogoCsere, ErrorProvider1, "Nincs jogosultsága a logót lecserélni.")
        End If
    End Sub

    Private Sub frm_x_MostAsztal_Load(sender As Object, e As EventArgs) Handles Me.Load
    End Sub
    ''' <summary>
    ''' Opens the online invoicing login data dialog through the main form's menu item, or shows a
    ''' warning if that item is disabled.
    ''' </summary>
    Private Sub lnk_NAV_Osz_beallitasa_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
        If frm_Main_ref.OnlineSzámlarendszerBejelentkezésiAdataiToolStripMenuItem.Enabled Then
            frm_Main_ref.OnlineSzámlarendszerBejelentkezésiAdataiToolStripMenuItem.PerformClick()
        Else
            MsgBox(x("Önnek ez a művelet nincs engedélyezve!"), MsgBoxStyle.Exclamation, Nothing)
        End If
    End Sub

End Class
