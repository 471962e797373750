' Tests that drive the reminder program through the shared EmlekeztetoProgram fixture and the
' program's own forms and module. Each test instance first resets the reminder rows and forces a
' fresh read. It then opens windows through menu items, link clicks or reflection, waits for them,
' and checks both the form state and the rows in the company databases. Actions that open modal
' windows go through Indit, so the test thread is not blocked. Their errors, like the program's
' unhandled ones, collect in Hibak, which every in-process test expects empty and Dispose clears.
' Two tests start the exe separately, as processes or in their own AppDomain.
Imports most_emlekezteto
Imports R = most_emlekezteto.My.Resources.Resources

''' <summary>
''' One test per job of the reminder app (J-REM-01 … 05), driven through its own forms and module,
''' then tests of faults found in the rules those jobs rest on.
''' </summary>
<Collection("Emlekezteto")>
Public Class EmlekeztetoTests
    Implements IDisposable

    ''' <summary>
    ''' One fixture instance shared by every test of the "Emlekezteto" collection, so the UI thread
    ''' and databases outlive each test.
    ''' </summary>
    Private ReadOnly p As EmlekeztetoProgram

    ''' <summary>
    ''' xUnit builds a new instance per test, so each test starts from the same six reminders.
    ''' </summary>
    Public Sub New(program As EmlekeztetoProgram)
        p = program
        p.Alaphelyzet()
        ' Must follow Alaphelyzet: the re-read and minute check then see the fresh rows, not the
        ' previous test's changes.
        p.Ujraolvasas()
    End Sub

    ''' <summary>
    ''' Returns the first row whose text matches exactly, or Nothing; Assert.Null relies on that to
    ''' prove a row was deleted or never written to that database.
    ''' </summary>
    Private Function Sor(cDb As String, cSzoveg As String) As DataRow
        Return p.Lekerdez(cDb, "SELECT * FROM pt_emlekezteto WHERE ""Figyelmeztetés szövege""='" & cSzoveg & "'").Rows.Cast(Of DataRow).FirstOrDefault()
    End Function

    ''' <summary>
    ''' Icons are compared by their saved bytes rather than as Icon objects, and read on the UI
    ''' thread that owns the tray icon.
    ''' </summary>
    Private Function TalcaIkon() As Byte()
        Return p.UI(Function() EmlekeztetoProgram.IkonBajtjai(p.Foablak.NotifyIcon1.Icon))
    End Function

    <Fact>
    Public Sub J_REM_01_Indulaskor_minden_ceg_esedekes_emlekeztetoit_szamolja_es_a_legkorabbit_tartja()
        ' Copied with ToArray on the UI thread, so the checks below do not enumerate the list
        ' while the program may change it.
        Dim a = p.UI(Function() pt_emlekezteto.aAdatbazisok.ToArray())
        Assert.Equal({"Alfa Kft", "Béta Bt"}, a.Select(Function(x) x.cCeg))
        ' Users 1 and 5 come from the registry values the fixture wrote per database.
        Assert.Equal({EmlekeztetoProgram.AlfaFelhasznalo, EmlekeztetoProgram.BetaFelhasznalo}, a.Select(Function(x) x.nPt_t_felhasznalok_id))
        ' The earliest due reminder of either company is held for the balloon.
        Assert.Equal("Béta Bt", pt_emlekezteto.cKovetkezoFeladat_CegNeve)
        ' Béta's reminder, three days overdue, is earlier than Alfa's one-day and two-hour ones,
        ' so Béta and its id are held.
        Assert.Equal(CInt(Sor(EmlekeztetoProgram.Beta, "Béta: bevallás határidő")("id")), pt_emlekezteto.nKovetkezoFeladat_pt_emlekezteto_id)
        ' Overdue for the configured users: 2 at Alfa, 1 at Béta (not the other user's, not future ones).
        Assert.Equal(EmlekeztetoProgram.IkonBajtjai(R.most_emlekezteto_16x16_3), TalcaIkon())
        Assert.Empty(p.Hibak)
    End Sub

    <Fact>
    Public Sub J_REM_02_Uj_emlekezteto_a_kivalasztott_ceg_adatbazisaba_kerul()
        ' Béta (index 1) was chosen last time: with several companies the dialog opens on it.
        pt_emlekezteto.RegWrite("frm_UjEmlekezteto_cmb_Ceg", "1")
        ' Indit, not UI: the menu item opens a modal dialog, and a blocking Invoke would not
        ' return until it closed.
        p.Indit(Sub() p.Foablak.ÚjEmlékeztetőÍrásaToolStripMenuItem.PerformClick())
        Dim f = p.Ablak(Of frm_UjEmlekezteto)()
        ' Ablak only waits for visibility, so this also waits until the combo holds both
        ' companies.
        p.Varj(Function() p.UI(Function() f.cmb_Ceg.Items.Count = 2))
        Assert.Equal("Béta Bt", p.UI(Function() f.cmb_Ceg.Text))
        Dim dMikor As Date = Now.AddHours(3)
        p.UI(Sub()
                 f.dtp_Mikor.Value = dMikor
                 f.txt_Szoveg.Text = "Béta: árajánlat küldése"
                 f.cmd_Rogzit.PerformClick()
             End Sub)
        p.Varj(Function() p.UI(Function() Not f.Visible))
        Dim r = Sor(EmlekeztetoProgram.Beta, "Béta: árajánlat küldése")
        Assert.Equal(EmlekeztetoProgram.BetaFelhasznalo, CInt(r("Címzett pt_t_felhasznalo_id")))
        ' The stored time may be up to one second before dMikor, never after it.
        Assert.InRange(CDate(r("Figyelmeztetés időpontja")), dMikor.AddSeconds(-1), dMikor)
        ' The row went only to the selected company's database.
        Assert.Null(Sor(EmlekeztetoProgram.Alfa, "Béta: árajánlat küldése"))
        Assert.Empty(p.Hibak)
    End Sub

    <Fact>
    Public Sub J_REM_03_Attekintes_keres_es_torol_a_kivalasztott_cegnel()
        p.Indit(Sub() p.Foablak.ÖsszesMegtekintéseToolStripMenuItem.PerformClick())
        Dim f = p.Ablak(Of frm_EmlekeztetokAttekintese)()
        ' Re-reads the grid on each call; column 1 holds the reminder text.
        Dim Szovegek = Function() p.UI(Function() f.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(x) CStr(x.Cells(1).Value)).ToArray())
        p.UI(Sub() f.cmb_Ceg.SelectedIndex = f.cmb_Ceg.Items.IndexOf("Alfa Kft"))
        ' Alfa's three rows for user 1, earliest first; user 2's reminder is not listed.
        Assert.Equal({"Alfa: számla lejárt", "Alfa: ajánlat visszahívás", "Alfa: jövő heti tárgyalás"}, Szovegek())
        p.UI(Sub() f.txt_Kereses.Text = "számla")
        ' Asserted with no wait, so the grid is already filtered when the Text setter returns.
        Assert.Equal({"Alfa: számla lejárt"}, Szovegek())
        ' At Béta the future reminder with a reference number stays hidden until it is due.
        p.UI(Sub()
                 f.txt_Kereses.Text = ""
                 f.cmb_Ceg.SelectedIndex = f.cmb_Ceg.Items.IndexOf("Béta Bt")
             End Sub)
        Assert.Equal({"Béta: bevallás határidő"}, Szovegek())
        p.UI(Sub()
                 f.cmb_Ceg.SelectedIndex = f.cmb_Ceg.Items.IndexOf("Alfa Kft")
                 ' Row 1 is "Alfa: ajánlat visszahívás", the one the delete link then removes.
                 f.DataGridView1.CurrentCell = f.DataGridView1.Rows(1).Cells(1)
                 EmlekeztetoProgram.Kattint(f.lnk_Torol)
             End Sub)
        Assert.Equal({"Alfa: számla lejárt", "Alfa: jövő heti tárgyalás"}, Szovegek())
        Assert.Null(Sor(EmlekeztetoProgram.Alfa, "Alfa: ajánlat visszahívás"))
        ' Closes the overview so the next test starts with no dialog open.
        p.UI(Sub() f.cmd_Rogzit.PerformClick())
        p.Varj(Function() p.UI(Function() Not f.Visible))
        Assert.Empty(p.Hibak)
    End Sub

    <Fact>
    Public Sub J_REM_04_Esedekes_feladat_halasztasa_majd_elintezese()
        ' A click on the balloon opens the held (earliest) reminder.
        p.Indit(Sub() p.Foablak.FeladatSzerkeszteseUtemezesbol())
        Dim f = p.Ablak(Of frm_EgyFeladatElintezese)()
        ' The held reminder is Béta's id 1, as in the first test.
        Assert.Equal("Béta: bevallás határidő", p.UI(Function() f.txt_Szoveg.Text))
        p.UI(Sub() f.cmd_Rogzit.PerformClick())
        ' With no new time chosen, Rogzit shows this error and keeps the dialog open.
        Assert.Equal("Adjon meg egy új időpontot.", p.UI(Function() f.ErrorProvider1.GetError(f.lbl_UjIdopont)))
        p.UI(Sub()
                 ' The link sets the new time to an hour from now before Rogzit saves it.
                 EmlekeztetoProgram.Kattint(f.lnk_EgyOraMulva)
                 f.cmd_Rogzit.PerformClick()
             End Sub)
        ' Closing and re-checking run asynchronously. With Béta moved one hour ahead, Alfa's
        ' one-day-overdue reminder becomes the earliest due.
        p.Varj(Function() p.UI(Function() Not f.Visible AndAlso pt_emlekezteto.cKovetkezoFeladat_CegNeve = "Alfa Kft"))
        Dim dUj As Date = CDate(Sor(EmlekeztetoProgram.Beta, "Béta: bevallás határidő")("Figyelmeztetés időpontja"))
        ' A one-minute margin either side of the hour.
        Assert.InRange(dUj, Now.AddMinutes(59), Now.AddMinutes(61))
        ' Now Alfa's overdue invoice is next; this time it is done (deleted).
        p.Indit(Sub() p.Foablak.FeladatSzerkeszteseUtemezesbol())
        f = p.Ablak(Of frm_EgyFeladatElintezese)()
        Assert.Equal("Alfa: számla lejárt", p.UI(Function() f.txt_Szoveg.Text))
        p.UI(Sub() EmlekeztetoProgram.Kattint(f.lnk_Torles))
        ' After Alfa's id 1 is deleted, the earliest due is Alfa's id 2 (two hours overdue);
        ' Béta's is now in the future.
        p.Varj(Function() p.UI(Function() Not f.Visible AndAlso pt_emlekezteto.nKovetkezoFeladat_pt_emlekezteto_id = 2))
        Assert.Null(Sor(EmlekeztetoProgram.Alfa, "Alfa: számla lejárt"))
        Assert.Empty(p.Hibak)
    End Sub

    <Fact>
    Public Sub J_REM_05_Szunet_leallitja_a_figyelest_folytatas_azonnal_ellenoriz()
        ' Clicked through UI directly: pausing opens no modal window.
        p.UI(Sub() p.Foablak.SzünetToolStripMenuItem.PerformClick())
        Assert.True(p.UI(Function() p.Foablak.SzünetToolStripMenuItem.Checked))
        Assert.False(p.UI(Function() p.Foablak.tmr_WaitPercenkent.Enabled))
        Assert.Equal(EmlekeztetoProgram.IkonBajtjai(R.most_emlekezteto_szunet_16x16), TalcaIkon())
        ' Changed while paused, so only the resume's immediate check can reflect it.
        p.Vegrehajt(EmlekeztetoProgram.Alfa, "DELETE FROM pt_emlekezteto WHERE ""Figyelmeztetés szövege""='Alfa: számla lejárt'")
        p.UI(Sub() p.Foablak.SzünetToolStripMenuItem.PerformClick())
        Assert.True(p.UI(Function() p.Foablak.tmr_WaitPercenkent.Enabled))
        ' Two overdue after resuming: Alfa's two-hour one and Béta's postponed-by-nothing
        ' three-day one.
        Assert.Equal(EmlekeztetoProgram.IkonBajtjai(R.most_emlekezteto_16x16_2), TalcaIkon())
        Assert.Empty(p.Hibak)
    End Sub

    <Fact>
    Public Sub Hiba_Ha_egy_adatbazis_sem_erheto_el_az_uj_emlekezteto_ablak_nem_omlik_ossze()
        ' A company list naming a database that does not exist.
        p.CegekFajl("most_emlek_teszt_nincs_ilyen")
        Try
            p.Ujraolvasas()
            ' With no reachable database the program keeps no database list.
            Assert.Null(p.UI(Function() pt_emlekezteto.aAdatbazisok))
            p.Indit(Sub() p.Foablak.ÚjEmlékeztetőÍrásaToolStripMenuItem.PerformClick())
            Dim f = p.Ablak(Of frm_UjEmlekezteto)()
            ' Waits for the dialog's load timer to finish its attempt to fill the company list.
            p.Varj(Function() p.UI(Function() Not f.tmr_Load.Enabled))
            p.UI(Sub() f.cmd_Rogzit.PerformClick())
            ' With no company, Rogzit reports this error instead of throwing.
            Assert.Equal("Nincs kiválasztva cég.", p.UI(Function() f.ErrorProvider1.GetError(f.lbl_Ceg)))
            p.UI(Sub() f.cmd_Megsem.PerformClick())
            Assert.Empty(p.Hibak)
        Finally
            ' Restores both companies even on failure, since the next test's constructor re-reads
            ' this file.
            p.CegekFajl(EmlekeztetoProgram.Alfa, EmlekeztetoProgram.Beta)
        End Try
    End Sub

    <Fact>
    Public Sub Hiba_Attekintesbol_szerkesztve_a_kivalasztott_ceg_emlekeztetoje_nyilik_meg()
        ' The held reminder is Béta's id 1; Alfa's id 1 is edited from the overview.
        p.Indit(Sub() p.Foablak.ÖsszesMegtekintéseToolStripMenuItem.PerformClick())
        Dim f = p.Ablak(Of frm_EmlekeztetokAttekintese)()
        p.UI(Sub()
                 f.cmb_Ceg.SelectedIndex = f.cmb_Ceg.Items.IndexOf("Alfa Kft")
                 ' Row 0 at Alfa is Alfa's id 1, the same id as the held Béta reminder.
                 f.DataGridView1.CurrentCell = f.DataGridView1.Rows(0).Cells(1)
             End Sub)
        ' Indit again: the edit link opens a second modal window over the overview.
        p.Indit(Sub() EmlekeztetoProgram.Kattint(f.lnk_Szerkeszt))
        Dim fe = p.Ablak(Of frm_EgyFeladatElintezese)()
        Assert.Equal("Alfa: számla lejárt", p.UI(Function() fe.txt_Szoveg.Text))
        p.UI(Sub() fe.cmd_Megsem.PerformClick())
        p.Varj(Function() p.UI(Function() Not fe.Visible))
        p.UI(Sub() f.cmd_Rogzit.PerformClick())
        p.Varj(Function() p.UI(Function() Not f.Visible))
        Assert.Empty(p.Hibak)
    End Sub

    <Fact>
    Public Sub Hiba_A_buborek_a_masik_ceg_azonos_azonositoju_emlekeztetojet_mutatja()
        ' The tray balloon is a window of its own under X11: its title and text.
        Dim Buborek = Function() Application.OpenForms.Cast(Of Form)().Last(Function(x) x.Visible AndAlso x.GetType().DeclaringType Is GetType(NotifyIcon))
        ' Title is read by reflection on the balloon's own type and joined to its text with " | ".
        Dim Felirat = Function() p.UI(Function() Buborek().GetType().GetProperty("Title").GetValue(Buborek()).ToString() & " | " & Buborek().Text)
        ' One minute check shows the balloon for the held reminder.
        p.PercenkentiEllenorzes()
        Assert.Equal("MOST Emlékeztető - Béta Bt | Béta: bevallás határidő", Felirat())
        ' A click on the balloon opens Béta's id 1; it is done. Alfa's id 1 is next: the balloon is Alfa's.
        p.Indit(Sub() GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Buborek(), {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)}))
        Dim f = p.Ablak(Of frm_EgyFeladatElintezese)()
        Assert.Equal("Béta: bevallás határidő", p.UI(Function() f.txt_Szoveg.Text))
        p.UI(Sub() EmlekeztetoProgram.Kattint(f.lnk_Torles))
        p.Varj(Function() p.UI(Function() Not f.Visible AndAlso pt_emlekezteto.cKovetkezoFeladat_CegNeve = "Alfa Kft"))
        ' Id 1 now belongs to Alfa, so the balloon must pair that id with Alfa's company, not with
        ' Béta's deleted row.
        Assert.Equal(1, pt_emlekezteto.nKovetkezoFeladat_pt_emlekezteto_id)
        p.PercenkentiEllenorzes()
        Assert.Equal("MOST Emlékeztető - Alfa Kft | Alfa: számla lejárt", Felirat())
        Assert.Empty(p.Hibak)
    End Sub

    <Fact>
    Public Sub Hiba_Masodik_inditas_nem_indit_masodik_peldanyt()
        ' most starts the reminder at each login (at the first one twice): the running copy stays the only one.
        Dim cExe As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "most_emlekezteto.exe")
        ' The first copy of the exe, started outside this test process.
        Dim elso = Diagnostics.Process.Start(cExe)
        Dim masodik As Diagnostics.Process = Nothing
        Try
            ' Gives the first copy time to start before the second.
            Threading.Thread.Sleep(5000)
            masodik = Diagnostics.Process.Start(cExe)
            ' The second copy must end within 30 seconds on its own.
            Assert.True(masodik.WaitForExit(30000), "A második indítás is fut.")
            Assert.False(elso.HasExited)
        Finally
            ' Kills any copy still running, so no process outlives the test.
            For Each pr In {elso, masodik}.Where(Function(x) x IsNot Nothing AndAlso Not x.HasExited)
                pr.Kill()
                pr.WaitForExit()
            Next
        End Try
    End Sub

    <Fact>
    Public Sub Hiba_Kilepes_utan_a_program_veget_er_es_a_talcaikon_eltunik()
        ' The program starts as its exe does (My.Application), in a domain of its own, so its exit ends only that copy.
        Dim d = AppDomain.CreateDomain("most_emlekezteto", Nothing, AppDomain.CurrentDomain.SetupInformation)
        ' ExecuteAssembly returns only when the program ends, so it runs on its own thread and
        ' Join shows whether it ended.
        Dim fut As New Threading.Thread(Sub() d.ExecuteAssembly(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "most_emlekezteto.exe")))
        fut.Start()
        ' Runs KilepesIgen inside the program's domain, where Application.OpenForms lists that
        ' copy's forms.
        d.DoCallBack(AddressOf KilepesIgen)
        Assert.True(fut.Join(30000), "A program nem ért véget.")
        ' The result comes back through domain data, set inside the other domain.
        Assert.True(CBool(d.GetData("TalcaIkonEltunt")))
        AppDomain.Unload(d)
    End Sub

    ' In the program's domain: once it has loaded and hidden itself, Kilépés in the tray menu, then Yes.
    Private Shared Sub KilepesIgen()
        Dim f As frm_LoadEmlekezteto = Nothing
        Dim k As Form = Nothing
        Assert.True(Threading.SpinWait.SpinUntil(Function()
                                                     f = Application.OpenForms.OfType(Of frm_LoadEmlekezteto)().FirstOrDefault()
                                                     ' A 60-second minute timer and a hidden form mark
                                                     ' that loading has finished.
                                                     Return f IsNot Nothing AndAlso f.tmr_WaitPercenkent.Interval = 60000 AndAlso Not f.Visible
                                                 End Function, 30000))
        ' The tray icon's disposal is taken as its removal and recorded for the test in the
        ' default domain.
        AddHandler f.NotifyIcon1.Disposed, Sub() AppDomain.CurrentDomain.SetData("TalcaIkonEltunt", True)
        ' BeginInvoke, because the exit click waits on a message box.
        f.BeginInvoke(New Action(Sub() f.KilépésToolStripMenuItem.PerformClick()))
        Assert.True(Threading.SpinWait.SpinUntil(Function()
                                                     ' The confirmation is the visible form whose type is
                                                     ' nested in MessageBox.
                                                     k = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.Visible AndAlso x.GetType().DeclaringType Is GetType(MessageBox))
                                                     Return k IsNot Nothing
                                                 End Function, 30000))
        ' The Yes button is found by its text without the mnemonic ampersand and clicked on the
        ' box's own thread.
        k.Invoke(New Action(Sub() k.Controls.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = "Yes").PerformClick()))
    End Sub

    <Fact>
    Public Sub Hiba_Attekintes_tobb_cegnel_a_legutobb_valasztott_ceggel_nyilik()
        ' Béta (index 1) was chosen last time: the overview opens on it, with its reminders listed.
        pt_emlekezteto.RegWrite("frm_EmlekeztetokAttekintese_cmb_Ceg", "1")
        p.Indit(Sub() p.Foablak.ÖsszesMegtekintéseToolStripMenuItem.PerformClick())
        Dim f = p.Ablak(Of frm_EmlekeztetokAttekintese)()
        Assert.Equal("Béta Bt", p.UI(Function() f.cmb_Ceg.Text))
        ' Only Béta's due reminder is listed; its future one stays hidden.
        Assert.Equal({"Béta: bevallás határidő"}, p.UI(Function() f.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(x) CStr(x.Cells(1).Value)).ToArray()))
        p.UI(Sub() f.cmd_Rogzit.PerformClick())
        p.Varj(Function() p.UI(Function() Not f.Visible))
        Assert.Empty(p.Hibak)
    End Sub

    <Fact>
    Public Sub Hiba_Attekintesben_a_Mikor_cella_datuma_szerkesztheto()
        p.Indit(Sub() p.Foablak.ÖsszesMegtekintéseToolStripMenuItem.PerformClick())
        Dim f = p.Ablak(Of frm_EmlekeztetokAttekintese)()
        ' Three days ahead at 09:00 with no seconds, so it compares exactly after the database
        ' round trip.
        Dim dUj As Date = Now.Date.AddDays(3).AddHours(9)
        p.UI(Sub()
                 f.cmb_Ceg.SelectedIndex = f.cmb_Ceg.Items.IndexOf("Alfa Kft")
                 ' A click on the current date cell starts its editing, as F2 does.
                 f.DataGridView1.CurrentCell = f.DataGridView1.Rows(0).Cells(0)
                 f.DataGridView1.BeginEdit(True)
                 DirectCast(f.DataGridView1.EditingControl, DateTimePicker).Value = dUj
                 ' EndEdit commits the cell; the row is asserted right after, so the update is
                 ' already written when it returns.
                 f.DataGridView1.EndEdit()
             End Sub)
        Assert.Equal(dUj, CDate(Sor(EmlekeztetoProgram.Alfa, "Alfa: számla lejárt")("Figyelmeztetés időpontja")))
        ' Editing a cell does not close the overview.
        Assert.True(p.UI(Function() f.Visible))
        p.UI(Sub() f.cmd_Rogzit.PerformClick())
        Assert.Empty(p.Hibak)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' A failed test must not leave a dialog open for the next one.
        p.UI(Sub()
                 ' Copied with ToArray first, because closing a form removes it from OpenForms
                 ' during the loop.
                 For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal).ToArray()
                     f.Close()
                 Next
             End Sub)
        SyncLock p.Hibak
            ' Cleared under the same lock used by the writers, so the next test's Assert.Empty
            ' sees only its own errors.
            p.Hibak.Clear()
        End SyncLock
    End Sub

End Class
