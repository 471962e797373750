' Drives the running program through its own windows to check start-up and login. The main
' window's title and status strip must match the database, the module menus must be enabled, and
' there must be exactly one open row in the login log. The tests then quit, restart, and enter a
' wrong password, which must be rejected, before logging in properly. They also check that
' quitting writes the logout time into the session's log row. Each test ends logged in again,
' because the program instance is shared with the next test.
Imports most

''' <summary>
''' Indítás és bejelentkezés (J-START-01/02), kilépés (J-START-12): a fixture indítása után, a
''' program saját ablakain át.
''' </summary>
<Collection("Most")>
Public Class StartTests

    ''' <summary>
    ''' Program instance injected for the Most collection; its running, logged-in state carries over
    ''' from test to test.
    ''' </summary>
    Private ReadOnly p As MostProgram

    Public Sub New(program As MostProgram)
        p = program
    End Sub

    ''' <summary>
    ''' Looks up a main menu item by its control name and reads its Enabled state through UI, as
    ''' every control access here does.
    ''' </summary>
    Private Function Engedelyezett(cMenu As String) As Boolean
        Dim m = p.MenuElem(cMenu)
        Return p.UI(Function() m.Enabled)
    End Function

    <Fact>
    Public Sub J_START_01_02_Indulas_es_bejelentkezes_a_bemutato_ceg_moduljaival_rossz_jelszot_elutasit()
        ' The expected company is the row with the lowest id and the expected name belongs to the
        ' configured login name, so the asserts follow the data rather than fixed text.
        Dim cCeg As String = CStr(p.SqlErtek("SELECT [Név] FROM pt_t_cegadatok ORDER BY [id] LIMIT 1"))
        Dim cNev As String = CStr(p.SqlErtek("SELECT [Név] FROM pt_t_felhasznalo WHERE [Bejelentkező név]=?", MostProgram.Felhasznalo))
        Assert.Contains(" - " & cCeg, p.UI(Function() p.Foablak.Text))
        Assert.Equal(cCeg, p.UI(Function() p.Foablak.tsl_CegNeve.Text))
        Assert.Equal(MostProgram.Adatbazis, p.UI(Function() p.Foablak.tsl_Adatbazis.Text))
        ' A bemutatóban bekapcsolt modulok az újraindítás óta élnek: hálózati (20) → a felhasználó neve
        ' látszik; számlázó (10), raktár (40), ügyfélhívó (65, a bemutatóban a hozzá kellő 1000-essel együtt).
        Assert.Equal(cNev, p.UI(Function() p.Foablak.tsl_FelhasznaloNeve.Text))
        Assert.True(Engedelyezett("ÚjSzámlaKészítéseToolStripMenuItem"))
        Assert.True(Engedelyezett("cmd_ÚjSzámlaKészítéseToolStripMenuItem"))
        Assert.True(Engedelyezett("RaktárToolStripMenuItem"))
        Assert.True(Engedelyezett("ÜgyfélhívóToolStripMenuItem"))
        ' Exactly one login-log row has no logout time: the session this test started in.
        Assert.Equal(1L, CLng(p.SqlErtek("SELECT COUNT(*) FROM pt_x_login_naplo WHERE [Kijelentkezés időpontja] IS NULL")))

        ' Új indításkor a rossz jelszót a bejelentkező ablak elutasítja: nincs belépés.
        p.Kilepes()
        ' Inditas hands back the login form itself, so the credentials are typed into it before
        ' any main window exists.
        Dim f = p.Inditas()
        p.Bejelentkezes(f, "rossz")
        ' The rejection is shown on the password field's error provider after the click is
        ' processed, so the test waits for a non-empty error first.
        p.Varj(Function() p.UI(Function() f.ErrorProvider1.GetError(f.txt_FelhasznaloJelszava)) <> "")
        Assert.Equal("Hibás bejelentkező név és/vagy jelszó!", p.UI(Function() f.ErrorProvider1.GetError(f.txt_FelhasznaloJelszava)))
        ' A rejected login leaves the login form visible with OK still enabled, while the main
        ' window stays hidden and not logged in.
        Assert.True(p.UI(Function() f.Visible AndAlso f.cmd_Rendben.Enabled AndAlso Not p.Foablak.lBelepve AndAlso Not p.Foablak.Visible))
        ' Quitting closed the previous session's row and the failed attempt opened none, so the
        ' count of open rows drops from one to zero.
        Assert.Equal(0L, CLng(p.SqlErtek("SELECT COUNT(*) FROM pt_x_login_naplo WHERE [Kijelentkezés időpontja] IS NULL")))
        ' The same form is reused with the correct password; finishing start-up restores the
        ' logged-in state that later tests rely on.
        p.Bejelentkezes(f)
        p.InditasBefejezese()
        Assert.Equal(cNev, p.UI(Function() p.Foablak.tsl_FelhasznaloNeve.Text))
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_START_12_Kilepes_a_belepesi_naplo_soraba_irja_a_kijelentkezest()
        ' The log row id of the current session is read from the main window before quitting,
        ' since that window is disposed afterwards.
        Dim nId As Integer = p.UI(Function() p.Foablak.nPt_x_login_naplo_id)
        Assert.Null(p.SqlErtek("SELECT [Kijelentkezés időpontja] FROM pt_x_login_naplo WHERE [id]=?", nId))
        Dim fRegi = p.Foablak
        p.Kilepes()
        ' Quitting disposes the old main window, so any reference taken before quitting must not
        ' be used again.
        Assert.True(fRegi.IsDisposed)
        Assert.NotNull(p.SqlErtek("SELECT [Kijelentkezés időpontja] FROM pt_x_login_naplo WHERE [id]=?", nId))
        ' Restart and login bring the shared program back to its usual running state for the next
        ' test.
        p.Bejelentkezes(p.Inditas())
        p.InditasBefejezese()
        p.NincsHiba()
    End Sub

End Class
