Imports most

''' <summary>
''' Indítás, főablak, háttérfeladatok (J-START-03…21) és e-mail / SMS / telefon (J-COMM-*): a
''' program saját menüin, ablakain és gombjain át, az eredmény az adatbázisban, fájlban, képernyőn.
''' </summary>
<Collection("Most")>
Public Class startShellTests

    Private ReadOnly p As MostProgram

    Public Sub New(program As MostProgram)
        p = program
    End Sub

    ' A megnyílt szövegbekérő ablakba írja a szöveget, és megnyomja a Rendben gombot.
    Private Sub SzovegetBeir(cSzoveg As String)
        Dim f = p.Ablak(Of frm_x_SzovegBeker)()
        p.UI(Sub() f.TextBox1.Text = cSzoveg)
        p.Indit(Sub() f.cmd_Rendben.PerformClick())
        p.Varj(Function() p.UI(Function() f.IsDisposed OrElse Not f.Visible))
    End Sub

    ' A rács sorai (a megjelenített oszlop értékei).
    Private Function RacsErtekek(g As DataGridView, cOszlop As String) As List(Of String)
        Return p.UI(Function() g.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells(cOszlop).FormattedValue)).ToList())
    End Function

    <Fact>
    Public Sub J_START_03_Belepesi_kepernyo_atlepese_a_kovetkezo_inditaskor_bejelentkezo_ablak_nelkul_lep_be()
        Dim m = CType(p.Menu("BelepesiKepernyoAtlepeseToolStripMenuItem"), ToolStripMenuItem)
        p.Varj(Function() p.UI(Function() m.Checked))
        Assert.Equal("1", p.UI(Function() pt.RegRead("LOGIN_BelepesikepernyoAtlepese", 0)))
        p.Kilepes()
        Assert.Null(p.Inditas(False))
        p.InditasBefejezese()
        Assert.Empty(p.UI(Function() Application.OpenForms.OfType(Of frm_Login)().Where(Function(f) f.Visible).ToList()))
        Assert.Equal(MostProgram.Adatbazis, p.UI(Function() p.Foablak.tsl_Adatbazis.Text))
        Assert.True(p.UI(Function() CType(p.MenuElem("BelepesiKepernyoAtlepeseToolStripMenuItem"), ToolStripMenuItem).Checked))
        ' Kikapcsolva a következő indításkor újra a bejelentkező ablak jön.
        p.Menu("BelepesiKepernyoAtlepeseToolStripMenuItem")
        p.Varj(Function() p.UI(Function() pt.RegRead("LOGIN_BelepesikepernyoAtlepese", 0)) = "0")
        p.Ujrainditas()
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_COMM_07_SMS_sablonszovegek_mentese()
        p.Menu("SMSBeérkezettRendelésSzövegeToolStripMenuItem")
        SzovegetBeir("Kedves Ügyfelünk! A rendelt tétele beérkezett.")
        p.Menu("SMSElkészültJavításSzövegeToolStripMenuItem")
        SzovegetBeir("A javítás elkészült, átvehető.")
        Assert.Equal("Kedves Ügyfelünk! A rendelt tétele beérkezett.", p.SqlErtek("SELECT [SMS beérkezett rendelés szövege] FROM pt_t_sz_sablonszoveg"))
        Assert.Equal("A javítás elkészült, átvehető.", p.SqlErtek("SELECT [SMS elkészült javítás szövege] FROM pt_t_sz_sablonszoveg"))
        ' Újra megnyitva a mentett szöveg jelenik meg; a Mégsem nem változtat rajta.
        p.Menu("SMSElkészültJavításSzövegeToolStripMenuItem")
        Dim f = p.Ablak(Of frm_x_SzovegBeker)()
        Assert.Equal("A javítás elkészült, átvehető.", p.UI(Function() f.TextBox1.Text))
        p.UI(Sub() f.TextBox1.Text = "más")
        p.Indit(Sub() f.cmd_Megsem.PerformClick())
        p.Varj(Function() p.UI(Function() f.IsDisposed OrElse Not f.Visible))
        Assert.Equal(1L, CLng(p.SqlErtek("SELECT COUNT(*) FROM pt_t_sz_sablonszoveg")))
        Assert.Equal("A javítás elkészült, átvehető.", p.SqlErtek("SELECT [SMS elkészült javítás szövege] FROM pt_t_sz_sablonszoveg"))
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_COMM_06_SMS_kuldes_naplo()
        Dim nFelh = CInt(p.SqlErtek("SELECT [id] FROM pt_t_felhasznalo WHERE [Bejelentkező név]=?", MostProgram.Felhasznalo))
        p.Sql("INSERT INTO pt_sms_naplo ([pt_t_felhasznalo_id],[Telefonszám],[Üzenet szövege]) VALUES (?,'36301234567','Első üzenet'),(?,'36709876543','Második üzenet') RETURNING [id]", nFelh, nFelh)
        p.Menu("SMSKüldésNaplóToolStripMenuItem")
        Dim f = p.Ablak(Of frm_l_SmsNaplo)()
        Dim g = f.Usr_datagridview1.DataGridView1
        p.Varj(Function() RacsErtekek(g, "Telefonszám").Count >= 2)
        Dim a = RacsErtekek(g, "Telefonszám")
        Assert.Equal({"36301234567", "36709876543"}, a.Skip(a.Count - 2))
        Assert.Contains("Második üzenet", RacsErtekek(g, "Üzenet szövege"))
        p.UI(Sub() f.Close())
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_COMM_02_Hivasnaplo_a_beszelgetesekkel_es_hosszukkal()
        Dim nFelh = CInt(p.SqlErtek("SELECT [id] FROM pt_t_felhasznalo WHERE [Bejelentkező név]=?", MostProgram.Felhasznalo))
        p.Sql("INSERT INTO pt_telefon_beszelgetes_naplo ([pt_t_felhasznalo_id],[Telefonszám],[Hívás iránya],[Hívás kezdete időpont],[Kapcsolat létrejött időpont],[Kapcsolat befejezve időpont],[Szöveges jegyzet]) VALUES " &
              "(?,'+36301112233','Bejövő',NOW()-INTERVAL '10 minutes',NOW()-INTERVAL '9 minutes',NOW()-INTERVAL '6 minutes 30 seconds','Árajánlatot kért'),(?,'+36209998877','Kimenő',NOW()-INTERVAL '5 minutes',NULL,NULL,'Nem vette fel') RETURNING [id]", nFelh, nFelh)
        p.Menu("HívásnaplóToolStripMenuItem")
        Dim f = p.Ablak(Of frm_x_datagridview)()
        Dim g = f.Usr_datagridview1.DataGridView1
        p.Varj(Function() RacsErtekek(g, "Telefonszám").Count >= 2)
        ' Legújabb elöl; a beszélgetés hossza a kapcsolat létrejöttétől a befejezéséig.
        Assert.Equal({"+36209998877", "+36301112233"}, RacsErtekek(g, "Telefonszám").Take(2))
        Assert.Equal({"", "00:02:30"}, RacsErtekek(g, "Beszélgetés perc").Take(2))
        Assert.Equal("Árajánlatot kért", RacsErtekek(g, "Szöveges jegyzet")(1))
        p.UI(Sub() f.Close())
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_START_15_Ablakok_elrendezese()
        p.Menu("SMSKüldésNaplóToolStripMenuItem")
        Dim f1 = p.Ablak(Of frm_l_SmsNaplo)()
        p.Menu("HívásnaplóToolStripMenuItem")
        Dim f2 = p.Ablak(Of frm_x_datagridview)()
        p.Menu("AblakokToolStripMenuItem")
        Assert.True(p.UI(Function() p.Foablak.LépcsőzetesToolStripMenuItem.Enabled))
        p.Menu("FüggőlegesElrendezésToolStripMenuItem")
        p.Varj(Function() p.UI(Function() f1.WindowState = FormWindowState.Normal AndAlso f2.WindowState = FormWindowState.Normal))
        Dim r1 = p.UI(Function() f1.Bounds), r2 = p.UI(Function() f2.Bounds)
        Assert.Equal(r1.Top, r2.Top)
        Assert.NotEqual(r1.Left, r2.Left)
        p.Menu("LépcsőzetesToolStripMenuItem")
        p.Varj(Function() p.UI(Function() f1.Top <> f2.Top AndAlso f1.Left <> f2.Left))
        p.Menu("VízszintesElrendezésToolStripMenuItem")
        p.Varj(Function() p.UI(Function() f1.Left = f2.Left AndAlso f1.Top <> f2.Top))
        p.UI(Sub()
                 f1.Close()
                 f2.Close()
             End Sub)
        ' Csak a MOST Asztal nyitva: nincs mit elrendezni.
        p.Menu("AblakokToolStripMenuItem")
        Assert.False(p.UI(Function() p.Foablak.LépcsőzetesToolStripMenuItem.Enabled))
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_START_17_Hosszu_folyamat_megszakitasa()
        p.UI(Sub() p.Foablak.ProgressBarStart(500, "Próba folyamat", True))
        Assert.True(p.UI(Function() p.Foablak.pnl_ProgressBarMegsem.Visible AndAlso p.Foablak.cmd_ProgressBarMegsem.Enabled))
        p.UI(Sub() p.Foablak.cmd_ProgressBarMegsem.PerformClick())
        Assert.False(p.UI(Function() p.Foablak.cmd_ProgressBarMegsem.Enabled))
        Assert.Equal("Megszakítás folyamatban...", p.UI(Function() p.Foablak.lbl_Szoveg.Text))
        p.UI(Sub() p.Foablak.ProgressBarStop())
        Assert.False(p.UI(Function() p.Foablak.pnl_ProgressBarMegsem.Visible))
        ' A következő folyamat újra megszakítható állapotból indul.
        p.UI(Sub() p.Foablak.ProgressBarStart(10, "Másik", True))
        Assert.True(p.UI(Function() p.Foablak.cmd_ProgressBarMegsem.Enabled))
        p.UI(Sub() p.Foablak.ProgressBarStop())
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_START_18_Allapotsor_cegnev_es_nyelv()
        p.Indit(Sub() p.Foablak.tsl_CegNeve.PerformClick())
        Dim c = p.Ablak(Of frm_F_Cegadatok)()
        p.Indit(Sub() c.cmd_Megsem.PerformClick())
        p.Varj(Function() p.UI(Function() c.IsDisposed OrElse Not c.Visible))
        p.Indit(Sub() p.Foablak.tsl_Nyelv.PerformClick())
        Dim n = p.Ablak(Of frm_x_NyelvValasztas)()
        p.Varj(Function() p.UI(Function() n.cmb_Nyelv.SelectedIndex = 0))
        ' A választás változatlan: bezárul, nem indul újra a program.
        p.Indit(Sub() n.cmd_Rendben.PerformClick())
        p.Varj(Function() p.UI(Function() n.IsDisposed OrElse Not n.Visible))
        Assert.True(p.UI(Function() p.Foablak.Visible AndAlso Not p.Foablak.IsDisposed))
        p.NincsHiba()
    End Sub

End Class
