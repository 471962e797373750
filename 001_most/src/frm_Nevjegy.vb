''' <summary>
''' Shows an about window with the owner company's details, product name, version and build date,
''' and facts about the running environment. Load fills only the static text. The database queries
''' and file checks wait for tmr_Load, which VisibleChanged starts each time the form becomes
''' visible and whose tick stops it at once, so they run once per showing, after the form is on
''' screen. The tick also picks demo or licensed mode, which decides whether the module grid or a
''' demo notice fills the same area.
''' </summary>
Public Class frm_Nevjegy

    Private Sub frm_Nevjegy_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim build_date As String = GetBuildDateString()
        Me.txt_Tulaj.Text = CegAlapAdatok.cNev & vbCr & vbLf & CegAlapAdatok.cSzekhelyIranyitoszam & " " & CegAlapAdatok.cSzekhelyHelyseg & vbCr & vbLf & CegAlapAdatok.cSzekhelyCim & vbCr & vbLf & vbCr & vbLf & CegAlapAdatok.cAdoszam

        Me.lbl_CR.Text = System.Windows.Forms.Application.ProductName & " " & System.Windows.Forms.Application.ProductVersion & " - " & build_date & vbCrLf & "(C) 2012 ZaldaVik Kft." & vbCrLf & "Tel.: +36 1 555 0100" & vbCrLf & "Email: info@vendor.example" & vbCrLf & "Web: www.vendor.example" & vbCrLf & "Minden jog fenntartva!"
    End Sub

    Private Sub tmr_Load_Tick(sender As System.Object, e As System.EventArgs) Handles tmr_Load.Tick
        ' The timer is stopped first so the queries run only once; otherwise they would repeat on
        ' every interval while the form stays open.
        tmr_Load.Enabled = False
        txt_ComputerName.Text = Environ("COMPUTERNAME")
        ' Demo mode applies if the shared lDemo flag is already set or the company name equals the
        ' sample name. Both branches overwrite lDemo, so this form changes the shared flag.
        If lDemo Or CegAlapAdatok.cNev = "Példa Kft." Then
            lDemo = True
            txt_Demo.Visible = True
            ' The notice takes the grid's position and size so that it replaces the grid, which is
            ' then hidden.
            txt_Demo.Location = grd_Modulok.Location
            txt_Demo.Size = grd_Modulok.Size
            txt_Demo.Text = vbCrLf & "A program jelenleg bemutató üzemmódban fut. Ez azt jelenti, hogy szabadon kipróbálható, tesztelhető, de éles felhasználásra nem alkalmas és nem is használható."
            grd_Modulok.Visible = False
            lnk_Rendeles.Text = "Megrendelés"
        Else
            lDemo = False
            txt_Demo.Visible = False
            ' Only licenses expiring after now are kept, and grouping with MAX lists a module
            ' licensed several times once, with its latest expiry.
            grd_Modulok.DataSource = SQL.Sql2DataTable("SELECT [Modul neve], MAX([Licensz lejár]) AS [Licensz lejár] FROM pt_x_modulok WHERE [Licensz lejár]>NOW() GROUP BY [Modul neve] ", False, Nothing)
            lnk_Rendeles.Text = "Megrendelés, további modulok"
        End If

        Dim dtMerete As DataTable = SQL.Sql2DataTable("SELECT pg_database_size(current_database())", False, Nothing)
        ' Bytes are divided by 1024 twice and rounded to two decimals, so 52428800 bytes shows as
        ' 50 MB. The query is assumed to return a row.
        Me.lbl_Meret.Text = "Adatbázis mérete: " & Math.Round((dtMerete.Rows(0).Item(0) / 1024) / 1024, 2) & " MB"

        Dim adatb_motor_verzioszama As String
        Dim dt_version As DataTable = SQL.Sql2DataTable("SELECT version()", False, Nothing)
        adatb_motor_verzioszama = dt_version.Rows(0).Item(0)
        Me.txt_AdatbazisMotorVerzioSzama.Text = adatb_motor_verzioszama
        dt_version.Dispose()

        Me.txt_Utvonal.Text = System.Windows.Forms.Application.ExecutablePath

        ' The connector version is a fixed literal and is not read from any assembly.
        Me.txt_AdatbazisKonnektor.Text = "8.1.151.0"


        'NAV Online Számla v3.0
        Dim fileName As String = System.IO.Path.GetDirectoryName(System.Windows.Forms.Application.ExecutablePath) & "\OnlineSzamla_30.dll"
        ' The DLL is looked for in the executable's folder. If it is found, its product version is
        ' shown, with the full path added when Fejlesztes returns True.
        Dim fileExists As Boolean = System.IO.File.Exists(fileName)
        If fileExists = True Then
            Dim myFileVersionInfo As FileVersionInfo = FileVersionInfo.GetVersionInfo(fileName)
            Me.txt_NavOnlineSzamla.Text = myFileVersionInfo.ProductVersion
            If Fejlesztes() = True Then
                Me.txt_NavOnlineSzamla.Text &= "  (" & fileName & ")"
            End If
        Else
            Me.txt_NavOnlineSzamla.Text = "HIBA: FÁJL NEM TALÁLHATÓ: " & fileName
        End If


    End Sub

    Private Sub frm_Nevjegy_VisibleChanged(sender As Object, e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible = True Then
            tmr_Load.Enabled = True
        End If
    End Sub

    Private Sub Label1_Click(sender As System.Object, e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub PictureBox3_Click(sender As System.Object, e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub lnk_Rendeles_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_Rendeles.LinkClicked
        WebesPtMegrendelesFeladasa()
    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As System.EventArgs) Handles PictureBox1.Click
        ' Dolgozom is called with True before the browser process starts and with False after it.
        Dolgozom(Me, True)
        System.Diagnostics.Process.Start("https://www.vendor.example")
        Dolgozom(Me, False)
    End Sub

    Private Sub lnk_DevartVersion_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
        MsgBox("Szerver verzió: " & SQL.PGcon.ServerVersion, MsgBoxStyle.OkOnly, Nothing)
    End Sub

    Private Sub lnk_WinVer_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_WinVer.LinkClicked
        ' The link is disabled to block repeat clicks. Process.Start does not wait for winver to
        ' exit, so the link is enabled again right away.
        lnk_WinVer.Enabled = False
        Dolgozom(frm_Main_ref, True)
        System.Diagnostics.Process.Start("winver.exe")
        lnk_WinVer.Enabled = True
        Dolgozom(frm_Main_ref, False)
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' The path returned by GetTxtDataFilePath("") is opened with whatever the shell associates
        ' with it.
        System.Diagnostics.Process.Start(GetTxtDataFilePath(""))
    End Sub
End Class
