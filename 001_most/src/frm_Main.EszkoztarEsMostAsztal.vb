Partial Public Class frm_Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A főablak hátterében lévő MOST Asztal (MDI gyermek ablak).
    ''' </summary>
    Private fMostAsztal As frm_x_MostAsztal

    ''' <summary>
    ''' A Shown-ban megnyitott Dolgozom ablak Dolgozz eseménye: belépés után itt fut le a betöltés
    ''' (adatbázis módosítások, menü és licensz szerinti tiltások, belépési napló, értesítések).
    ''' Az ablakot sikeres betöltés végén a FrmTmrLoadTick zárja be.
    ''' </summary>
    Private Sub dw(ByRef f As frm_X_Dolgozom)
        Try
            FrmTmrLoadTick()
        Catch ex As Exception
            f.Close()
            ' Félig felépített (nem tiltott) menüvel nem maradhat futva a program.
            pt.HibaUz("A program betöltése (menürendszer, engedélyek és egyebek) nem sikerült.", ex, Not pt.Fejlesztes(), True, False, "")
        End Try
    End Sub

    ''' <summary>
    ''' Az eszköztár gombjai ("cmd_" + menüpont neve) a menüpontjuk állapotát követik, ezért a
    ''' modul és jogosultság szerinti tiltások után is le kell futnia. Beállítja az eszköztár színét
    ''' és felrakja a felhasználó egyedi gombjait.
    ''' </summary>
    Public Sub ToolbarIni()
        If pt.Sval(pt.RegRead_AB("EszközSávHatterénekSzíne", 0, True, 0)) > 0 Then
            ToolStrip1.BackColor = pt.Integer2Color(pt.RegRead_AB("EszközSávHatterénekSzíne", 0, True, 0))
        End If
        ToolbarIni_EgyediGombok()
        For Each oGomb As ToolStripItem In ToolStrip1.Items
            If TypeOf oGomb.Tag Is ToolStripMenuItem Then
                oGomb.Enabled = MenupontElerheto(oGomb.Tag)
            ElseIf oGomb.Name.StartsWith("cmd_") Then
                Dim cMenuNeve As String = Mid(oGomb.Name, 5)
                If Not cMenuNeve.EndsWith("ToolStripMenuItem") Then cMenuNeve &= "ToolStripMenuItem"
                Dim mi As ToolStripMenuItem = pt.GetMenuItem(MenuStrip1, cMenuNeve)
                If Not IsNothing(mi) Then oGomb.Enabled = MenupontElerheto(mi)
            End If
        Next
    End Sub

    ''' <summary>
    ''' A menübár testreszabásánál (pt_x_egyeditoolbar) kiválasztott menüpontok gombjai. Ha a
    ''' felhasználónak van egyedi eszköztára, akkor a menüpontokhoz tartozó alap gombok és
    ''' elválasztóik helyett ezek látszanak; a "fix" elemek mindig maradnak.
    ''' </summary>
    Public Sub ToolbarIni_EgyediGombok()
        For i As Integer = ToolStrip1.Items.Count - 1 To 0 Step -1
            If TypeOf ToolStrip1.Items(i).Tag Is ToolStripMenuItem Then ToolStrip1.Items(i).Dispose()
        Next
        If IsNothing(pt.dtPt_v_t_felhasznalo) Then Exit Sub

        Dim dt As DataTable = pt.SQL.Sql2DataTableP("SELECT [Főmenü neve],[Menüpont neve] FROM pt_x_egyeditoolbar WHERE [pt_t_felhasznalo_id]=? ORDER BY [id]", {pt.dtPt_v_t_felhasznalo.Rows(0)("id")}, False)
        If IsNothing(dt) Then Exit Sub
        Dim nHely As Integer = 0
        For Each dr As DataRow In dt.Rows
            Dim cFomenu As String = pt.R(pt.Strim(dr("Főmenü neve"))), cMenupont As String = pt.R(pt.Strim(dr("Menüpont neve")))
            Dim mi As ToolStripMenuItem = (From oFo In MenuStrip1.Items.OfType(Of ToolStripMenuItem)() Where pt.R(oFo.Text) = cFomenu
                                           From m In oFo.DropDownItems.OfType(Of ToolStripMenuItem)() Where pt.R(m.Text) = cMenupont Select m).FirstOrDefault()
            If IsNothing(mi) Then Continue For
            Dim oGomb As New ToolStripButton(mi.Text, mi.Image, AddressOf EgyediGomb_Click)
            oGomb.Name = "egyedi_" & mi.Name
            oGomb.Tag = mi
            oGomb.ToolTipText = pt.R(mi.Text)
            oGomb.Enabled = MenupontElerheto(mi)
            ToolStrip1.Items.Insert(nHely, oGomb)
            nHely += 1
        Next
        dt.Dispose()

        If nHely > 0 Then
            For Each oElem As ToolStripItem In ToolStrip1.Items
                If oElem.Name Like "cmd_*ToolStripMenuItem" OrElse oElem Is cmd_EUAdószámEllenőrzése OrElse oElem.Name Like "ToolStripSeparator*" Then oElem.Visible = False
            Next
        End If
    End Sub

    Private Sub EgyediGomb_Click(sender As Object, e As EventArgs)
        CType(CType(sender, ToolStripItem).Tag, ToolStripMenuItem).PerformClick()
    End Sub

    ''' <summary>
    ''' Egy menüpont csak akkor érhető el, ha ő és minden szülő menüje engedélyezett.
    ''' </summary>
    Private Function MenupontElerheto(mi As ToolStripItem) As Boolean
        Do While Not IsNothing(mi)
            If Not mi.Enabled Then Return False
            mi = mi.OwnerItem
        Loop
        Return True
    End Function

    ''' <summary>
    ''' A MOST Asztal a főablak hátterében maximalizált MDI gyermek ablak. Először a belépés utáni
    ''' betöltés rakja össze (lForce=False); lForce esetén (beállítások, cégadatok módosítása,
    ''' maximalizálás) a háttér és a logó újra beolvasásra kerül. Belépés előtt nincs mit újrarakni.
    ''' </summary>
    Public Sub MostAsztalOsszerak(lForce As Boolean)
        On Error GoTo hiba
        If IsNothing(fMostAsztal) OrElse fMostAsztal.IsDisposed Then
            If lForce And IsNothing(fMostAsztal) Then Exit Sub
            fMostAsztal = New frm_x_MostAsztal
            fMostAsztal.MdiParent = Me
            ' Az első megjelenéskor a saját időzítője olvassa be a hátteret, a logót és a demó infót.
            fMostAsztal.Show()
        ElseIf lForce Then
            fMostAsztal.BeallitasokBeolvasasa()
        End If
        fMostAsztal.WindowState = FormWindowState.Maximized
        fMostAsztal.SendToBack()
        Exit Sub
hiba:
        pt.HibaUz("A MOST Asztal összeállítása nem sikerült.", Err.GetException(), False, True, False, "")
    End Sub

    ''' <summary>
    ''' Az új bizonylat gombok közül csak azok engedélyezettek, amelyek bizonylattípusához van aktív
    ''' (nem módosított) bizonylat tömb, és a menüpontjuk is elérhető. A bizonylat tömbök
    ''' karbantartása után is meghívódik.
    ''' </summary>
    Public Sub NemAktivBizonylattipusokGombjainakKikapcsolasa()
        Dim dt As DataTable = pt.SQL.Sql2DataTable("SELECT DISTINCT [pt_x_bizonylattipus_id] FROM pt_t_bizonylat_tombok WHERE [Aktív]=TRUE AND [Módosítva]=FALSE", False, Nothing)
        If IsNothing(dt) Then Exit Sub
        Dim aTipusok As New List(Of Integer)
        For Each dr As DataRow In dt.Rows
            aTipusok.Add(pt.Sval(dr(0)))
        Next
        dt.Dispose()
        Dim Beallit = Sub(oGomb As ToolStripItem, mi As ToolStripMenuItem, nTipus As Integer) oGomb.Enabled = MenupontElerheto(mi) AndAlso aTipusok.Contains(nTipus)
        Beallit(cmd_ÚjSzámlaKészítéseToolStripMenuItem, ÚjSzámlaKészítéseToolStripMenuItem, pt.Biztip.Szamla)
        Beallit(cmd_ÚjDíjbekérőKészítéseToolStripMenuItem, ÚjDíjbekérőKészítéseToolStripMenuItem, pt.Biztip.Dijbekero)
        Beallit(cmd_ÚjSzállítólevélToolStripMenuItem, ÚjSzállítólevélToolStripMenuItem, pt.Biztip.Szallito)
        Beallit(cmd_ÚjÁrajánlatToolStripMenuItem, ÚjÁrajánlatToolStripMenuItem, pt.Biztip.Arajanlat)
        Beallit(cmd_ÚjBejövőRendelésToolStripMenuItem, ÚjBejövőRendelésToolStripMenuItem, pt.Biztip.BejovoRendeles)
        Beallit(cmd_ÚjKimenőRendelésKészítéseToolStripMenuItem, ÚjKimenőRendelésKészítéseToolStripMenuItem, pt.Biztip.KimenoRendeles)
    End Sub

    ''' <summary>
    ''' Napi első belépéskor automata biztonsági mentés a beállított könyvtárba, a hét napja
    ''' szerinti fájlba (egy hétig visszamenőleg marad mentés). Ha a mai mentés már elkészült,
    ''' vagy a "Napi első belépéskori mentés kikapcsolása" be van jelölve, nem ment.
    ''' </summary>
    Public Sub AutomataAdatMentes()
        On Error GoTo hiba
        If pt.BVal(pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_reg_chk_NekeszuljonBiztonsagiMentes")) Then Exit Sub
        Dim cKonyvtar As String = pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_reg_txt_BiztonsagiMentesKonyvtara")
        If Not IO.Directory.Exists(cKonyvtar) Then
            pt.HibaUz("Az automata biztonsági mentés nem készült el, mert a beállított könyvtár nem elérhető: " & cKonyvtar & vbCrLf & "Beállítása: Fájl / Beállítások / Biztonsági mentés.", Nothing, False, False, False, "")
            Exit Sub
        End If
        Dim cFileNeve As String = IO.Path.Combine(cKonyvtar, "pt_most_" & pt.SQL.PGcon.Database & "_" & IIf(Now.DayOfWeek = DayOfWeek.Sunday, 7, Now.DayOfWeek) & ".mostbak")
        If IO.File.Exists(cFileNeve) AndAlso IO.File.GetLastWriteTime(cFileNeve).Date = Today Then Exit Sub
        pt.SQL.AdatbazisMentese(cFileNeve, "Napi automata biztonsági mentés: " & cFileNeve)
        Exit Sub
hiba:
        pt.HibaUz("Az automata biztonsági mentés közben hiba történt.", Err.GetException(), False, True, False, "")
    End Sub

    ''' <summary>
    ''' Napi első belépéskor e-mailben elküldi a pénztárgépes fogyást (tételenként) az utoljára
    ''' elküldött nap utáni naptól tegnapig; elsőre csak a tegnapit. Az elküldött utolsó napot a
    ''' cég beállításai között tárolja, így sikertelen küldés esetén a következő belépéskor pótolja.
    ''' </summary>
    Public Sub AutomatikusPenztargepJelentesKuldese()
        On Error GoTo hiba
        Dim cEmail As String = pt.Strim(pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_txt_AutomatikusPenztargepJelentes_EmailCime"))
        If cEmail = "" Then Exit Sub
        Dim dTol As Date = Today.AddDays(-1)
        Dim dUtolso As Date
        If Date.TryParseExact(pt.RegRead_AB("AutomatikusPenztargepJelentes_ElkuldveDatum", "", True, 0), "yyyy.MM.dd", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, dUtolso) Then dTol = dUtolso.AddDays(1)
        If dTol >= Today Then Exit Sub

        Dim dt As DataTable = pt.SQL.Sql2DataTableP("SELECT CAST([Nyugta kelt] AS DATE) AS [Nap],[Tétel megnevezés],[Mértékegység],SUM([Mennyiség]) AS [Mennyiség],SUM([Bruttó érték]) AS [Bruttó érték] FROM pt_pzt_nyugta " &
                                                   "WHERE [tmp]=FALSE AND [Nyugta sorszám]<>'' AND [Nyugta kelt]>=? AND [Nyugta kelt]<? " &
                                                   "GROUP BY 1,2,3 ORDER BY 1,2", {dTol.Date, Today}, False)
        Dim cIdoszak As String = Format(dTol, "yyyy.MM.dd") & IIf(dTol < Today.AddDays(-1), " - " & Format(Today.AddDays(-1), "yyyy.MM.dd"), "")
        Dim cSzoveg As String = "Pénztárgépes fogyás: " & cIdoszak & vbCrLf
        Dim cNap As String = ""
        Dim nOsszesen As Double = 0
        For Each dr As DataRow In dt.Rows
            If Format(dr("Nap"), "yyyy.MM.dd") <> cNap Then cNap = Format(dr("Nap"), "yyyy.MM.dd") : cSzoveg &= vbCrLf & cNap & vbCrLf
            cSzoveg &= "  " & pt.Strim(dr("Tétel megnevezés")) & ": " & Format(dr("Mennyiség"), "#,##0.##") & " " & pt.Strim(dr("Mértékegység")) & ", bruttó " & Format(dr("Bruttó érték"), "#,##0.##") & vbCrLf
            nOsszesen += pt.Sval(dr("Bruttó érték"))
        Next
        If dt.Rows.Count = 0 Then cSzoveg &= vbCrLf & "Az időszakban nem volt pénztárgépes eladás." & vbCrLf
        cSzoveg &= vbCrLf & "Összesen bruttó: " & Format(nOsszesen, "#,##0.##")
        dt.Dispose()

        If pt.EmailKuldesEgy(Split(Replace(cEmail, " ", ""), ";"), "Pénztárgépes fogyás - " & pt.CegAlapAdatok.cNev & " - " & cIdoszak, cSzoveg, Nothing, "", 0, True, "", True) Then
            pt.RegWrite_AB("AutomatikusPenztargepJelentes_ElkuldveDatum", Format(Today.AddDays(-1), "yyyy.MM.dd"), True, 0)
            If pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_txt_AutomatikusPenztargepJelentes_TranzakciokTorlese") = "1" Then pt.SQL.Sql2ExecuteP("DELETE FROM pt_pzt_nyugta WHERE [tmp]=FALSE AND [Nyugta sorszám]<>'' AND [Nyugta kelt]>=? AND [Nyugta kelt]<?", {dTol.Date, Today})
        End If
        Exit Sub
hiba:
        pt.HibaUz("A pénztárgépes fogyás jelentés küldése nem sikerült.", Err.GetException(), False, True, False, "")
    End Sub

    ''' <summary>
    ''' Buborék üzenet a főablak tálca ikonjával (például bejövő hívásnál). Cím nélkül a főablak
    ''' fejléce a cím.
    ''' </summary>
    Public Sub Notify(cSzoveg As String, eIkon As ToolTipIcon, Optional nIdotartam As Integer = 5000, Optional cCim As String = "")
        If IsNothing(NotifyIcon1.Icon) Then NotifyIcon1.Icon = Icon
        NotifyIcon1.Visible = True
        NotifyIcon1.ShowBalloonTip(nIdotartam, IIf(cCim = "", Text, cCim), cSzoveg, eIkon)
    End Sub

End Class
