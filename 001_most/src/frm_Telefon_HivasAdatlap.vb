''' <summary>
''' Egy folyamatban lévő (bejövő vagy kimenő) hívás adatlapja. Kimenő hívásnál a megjelenéskor
''' indítja a hívást; a beszélgetés alatt némítás, átkapcsolás és bontás végezhető. A hívás vége
''' (HivasVege, a frm_Telefon eseményeiből is) után a Rögzít a pt_telefon_beszelgetes_naplo táblába
''' írja a hívást és a jegyzetet, sikeres kapcsolatnál pedig lezárja a szám nem fogadott hívásait és a
''' felhívandók közül azt, amelyikből a hívás indult.
''' </summary>
Public Class frm_Telefon_HivasAdatlap

    Public cHivasIrany As String = ""                           ' "Be" vagy "Ki"
    Public nLineId As Integer = 0
    Public nConnectionId As Integer = 0
    Public nPt_t_ugyfel_id As Integer = 0
    Public nPt_telefon_felhivandok_id As Integer = 0
    Public dHívásKezdeteIdőpont As Date = Now                   ' bejövő hívásnál a csengetés kezdete

    Private dKapcsolatLetrejott As Date = Nothing               ' Nothing: nem jött létre beszélgetés
    Private dKapcsolatBefejezve As Date = Nothing
    Private lHivasVege As Boolean = False
    Private lRogzitve As Boolean = False
    Private lNemitva As Boolean = False

    Private Sub frm_Telefon_HivasAdatlap_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        usrcmb_Ugyfel.Ini({"Számlázási név", "id"}, "pt_v_t_ugyfel", "[Aktív]=TRUE AND [Számlázási név]<>''", "Számlázási név", False, False, False)
        If nPt_t_ugyfel_id > 0 Then usrcmb_Ugyfel.SelectedValue = nPt_t_ugyfel_id

        If UCase(cHivasIrany) = "BE" Then
            ' A bejövő hívást a felhasználó már fogadta: a beszélgetés él.
            lbl_HivasIranya.Text = pt_dic.x("Bejövő hívás")
            BeszelgetesLetrejott()
            cmd_Nemit.Enabled = True
            cmd_Atkapcsol.Enabled = True
        Else
            lbl_HivasIranya.Text = pt_dic.x("Kimenő hívás")
            lbl_Allapot.Text = pt_dic.x("Hívás folyamatban...")
        End If
    End Sub

    Private Sub frm_Telefon_HivasAdatlap_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If UCase(cHivasIrany) <> "KI" Then Exit Sub
        Try
            fRef_frm_Telefon.AbtoPhone.SetCurrentLine(nLineId)
            ' Sikertelen hívásnál a telefon (OnClearedCall) már itt bezárja az adatlapot.
            fRef_frm_Telefon.AbtoPhone.StartCall(txt_Hivotelefonszama.Text)
        Catch ex As Exception
            HibaUz("A hívás indítása nem sikerült: " & txt_Hivotelefonszama.Text, ex, False, True, False, "")
            If Not Me.IsDisposed Then HivasVege()
        End Try
    End Sub

    Private Sub BeszelgetesLetrejott()
        If dKapcsolatLetrejott <> Nothing Then Exit Sub
        dKapcsolatLetrejott = Now
        lbl_Allapot.Text = pt_dic.x("Beszélgetés folyamatban.")
        tmr_Idotartam.Enabled = True
    End Sub

    ''' <summary>
    ''' Kimenő hívásnál a telefon a beszélgetés létrejöttekor (OnEstablishedCall) engedélyezi a
    ''' némítás gombot: ez jelzi a kapcsolat időpontját.
    ''' </summary>
    Private Sub cmd_Nemit_EnabledChanged(sender As Object, e As EventArgs) Handles cmd_Nemit.EnabledChanged
        If cmd_Nemit.Enabled And Not lHivasVege Then BeszelgetesLetrejott()
    End Sub

    Private Sub tmr_Idotartam_Tick(sender As Object, e As EventArgs) Handles tmr_Idotartam.Tick
        lbl_Idotartam.Text = TimeSpan.FromSeconds(Math.Floor((Now - dKapcsolatLetrejott).TotalSeconds)).ToString()
    End Sub

    ''' <summary>
    ''' A vonal bontása után: a gombok letiltva, a jegyzet kiegészíthető és rögzíthető.
    ''' </summary>
    Public Sub HivasVege()
        If lHivasVege Then Exit Sub
        lHivasVege = True
        dKapcsolatBefejezve = Now
        tmr_Idotartam.Enabled = False
        cmd_Nemit.Enabled = False
        cmd_Atkapcsol.Enabled = False
        cmd_Elutasit.Enabled = False
        cmd_Rogzit.Enabled = True
        lbl_Allapot.Text = IIf(dKapcsolatLetrejott = Nothing, pt_dic.x("A hívás nem jött létre."), pt_dic.x("A hívás befejeződött. A jegyzet kiegészítése után rögzítse az adatlapot."))
        txt_SzovegesJegyzet.Focus()
    End Sub

    Private Sub cmd_Elutasit_Click(sender As Object, e As EventArgs) Handles cmd_Elutasit.Click
        Try
            fRef_frm_Telefon.AbtoPhone.SetCurrentLine(nLineId)
            fRef_frm_Telefon.AbtoPhone.HangUpLastCall()
        Catch ex As Exception
            HibaUz("A hívás bontása nem sikerült.", ex, False, True, False, "")
        End Try
        HivasVege()
    End Sub

    Private Sub cmd_Nemit_Click(sender As Object, e As EventArgs) Handles cmd_Nemit.Click
        lNemitva = Not lNemitva
        fRef_frm_Telefon.AbtoPhone.SetCurrentLine(nLineId)
        fRef_frm_Telefon.AbtoPhone.RecordMuted = IIf(lNemitva, frm_Telefon.nMuted, frm_Telefon.nUnMute)
        cmd_Nemit.Text = IIf(lNemitva, pt_dic.x("Némítás ki"), pt_dic.x("Némítás"))
    End Sub

    ''' <summary>
    ''' Az elérhető munkatársak listája; a választott mellékre kapcsolja a hívást. A cél mellék
    ''' [Kapcsolt hívás jelző] mezőjébe a hívó száma és az átkapcsoló neve kerül (a frm_Telefon
    ''' bejövő hívásnál ebből mutatja, ki kapcsolta).
    ''' </summary>
    Private Sub cmd_Atkapcsol_Click(sender As Object, e As EventArgs) Handles cmd_Atkapcsol.Click
        Dim dt As DataTable = SQL.Sql2DataTableP("SELECT [Felhasználó],[MOST Felhasználó],[Kijelzett név] FROM pt_v_telefon_voip_kapcsolat " &
                                                "WHERE [pt_x_telefonstatusz_id]=? AND [id]<>? ORDER BY [MOST Felhasználó]",
                                                {TelefonFelhasznaloStatusz.Elerheto, fRef_frm_Telefon.dtPt_telefon_voip_kapcsolat.Rows(0)("id")})
        If dt.Rows.Count = 0 Then
            pt_MsgBox.MsgBox(pt_dic.x("Nincs elérhető munkatárs."), MsgBoxStyle.Information, R(cmd_Atkapcsol.Text))
            Exit Sub
        End If
        Dim cmnu As New ContextMenuStrip
        For Each dr As DataRow In dt.Rows
            Dim mi As ToolStripItem = cmnu.Items.Add(Strim(dr("MOST Felhasználó")) & " - " & Strim(dr("Kijelzett név")) & " (" & Strim(dr("Felhasználó")) & ")")
            mi.Tag = Strim(dr("Felhasználó"))
            AddHandler mi.Click, Sub(s As Object, ev As EventArgs) Atkapcsolas(CStr(CType(s, ToolStripItem).Tag))
        Next
        cmnu.Show(cmd_Atkapcsol, New Point(0, cmd_Atkapcsol.Height))
    End Sub

    Private Sub Atkapcsolas(cMellek As String)
        Dim cStatusz As String = ""
        If HaMellekAkkorAnnakStatusza(cMellek, cStatusz) <> TelefonFelhasznaloStatusz.Elerheto Then
            pt_MsgBox.MsgBox(pt_dic.x("A kiválasztott mellék nem kapcsolható, mert: ") & cStatusz, MsgBoxStyle.Information, R(cmd_Atkapcsol.Text))
            Exit Sub
        End If
        SQL.Sql2ExecuteP("UPDATE pt_telefon_voip_kapcsolat SET [Kapcsolt hívás jelző]=? WHERE [Felhasználó]=?",
                        {Strim(CsakszamMaradhat(txt_Hivotelefonszama.Text, 250) & ";" & Strim(fRef_frm_Telefon.dtPt_telefon_voip_kapcsolat.Rows(0)("Kijelzett név"))), Strim(cMellek)}, False, -1, True, 60, -1, "", "id")
        RegWrite_AB("kapcsoltmellek_" & Strim(fRef_frm_Telefon.dtPt_telefon_voip_kapcsolat.Rows(0)("Felhasználó")), cMellek, True)
        Try
            fRef_frm_Telefon.AbtoPhone.SetCurrentLine(nLineId)
            fRef_frm_Telefon.AbtoPhone.TransferCall(cMellek)
        Catch ex As Exception
            HibaUz("A hívás átkapcsolása nem sikerült: " & cMellek, ex, False, True, False, "")
            Exit Sub
        End Try
        If txt_SzovegesJegyzet.Text <> "" Then txt_SzovegesJegyzet.AppendText(vbCrLf)
        txt_SzovegesJegyzet.AppendText(pt_dic.x("Átkapcsolva") & ": " & cMellek)
        HivasVege()
    End Sub

    Private Sub cmd_Rogzit_Click(sender As Object, e As EventArgs) Handles cmd_Rogzit.Click
        If Rogzites() Then Me.Close()
    End Sub

    ''' <summary>
    ''' A hívás naplózása. Sikeres kapcsolatnál a szám nem fogadott hívásai elértnek, a
    ''' felhívandó tétel sikeresen felhívottnak számít.
    ''' </summary>
    Private Function Rogzites() As Boolean
        If lRogzitve Then Return True
        If Not lHivasVege Then HivasVege()
        Dim nUgyfel As Integer = IIf(usrcmb_Ugyfel.SelectedValue > 0, usrcmb_Ugyfel.SelectedValue, Math.Max(nPt_t_ugyfel_id, 0))
        Dim nNaploId As Integer = 0
        Dim lLetrejott As Boolean = dKapcsolatLetrejott <> Nothing

        SQL.BeginTransaction("Hívás rögzítése", IsolationLevel.ReadCommitted, Nothing)
        SQL.Add2TransactionP("INSERT INTO pt_telefon_beszelgetes_naplo SET [pt_t_ugyfel_id]=?,[Telefonszám]=?,[pt_t_felhasznalo_id]=?,[Hívás iránya]=?,[Híváskód]=?," &
                            "[Hívás kezdete időpont]=?,[Kapcsolat létrejött időpont]=?,[Kapcsolat befejezve időpont]=?,[Szöveges jegyzet]=?",
                            {nUgyfel, SLeft(Strim(txt_Hivotelefonszama.Text), 50), dtPt_v_t_felhasznalo.Rows(0)("id"), IIf(UCase(cHivasIrany) = "BE", "Bejövő", "Kimenő"), Strim(txt_Hivaskod.Text),
                             dHívásKezdeteIdőpont, IIf(lLetrejott, dKapcsolatLetrejott, DBNull.Value), dKapcsolatBefejezve, Strim(txt_SzovegesJegyzet.Text)}, nNaploId, -1, False, "id")
        If lLetrejott Then
            ' A -1 az élő beszélgetés jele (frm_Telefon), a 0 a még el nem ért hívóé.
            SQL.Add2TransactionP("UPDATE pt_telefon_nemfogadott SET [Azóta első sikeres pt_telefon_beszelgetes_naplo_id]=?,[Utólagos kapcsolatfelvétel időpontja]=NOW() " &
                                "WHERE [Telefonszám]=? AND [Azóta első sikeres pt_telefon_beszelgetes_naplo_id]<=0", {nNaploId, Strim(txt_Hivotelefonszama.Text)}, -1, -1, False, "id")
            If nPt_telefon_felhivandok_id > 0 Then
                SQL.Add2TransactionP("UPDATE pt_telefon_felhivandok SET [Azóta első sikeres pt_telefon_beszelgetes_naplo_id]=? " &
                                    "WHERE [id]=? AND [Azóta első sikeres pt_telefon_beszelgetes_naplo_id]=0", {nNaploId, nPt_telefon_felhivandok_id}, -1, -1, False, "id")
            End If
        ElseIf UCase(cHivasIrany) = "KI" Then
            ' Sikertelen visszahívás: az élő beszélgetés jele visszaáll "még nem elért"-re.
            SQL.Add2TransactionP("UPDATE pt_telefon_nemfogadott SET [Azóta első sikeres pt_telefon_beszelgetes_naplo_id]=0 " &
                                "WHERE [Telefonszám]=? AND [Azóta első sikeres pt_telefon_beszelgetes_naplo_id]=-1", {Strim(txt_Hivotelefonszama.Text)}, -1, -1, False, "id")
        End If
        If Not SQL.EndTransaction() Then Return False
        lRogzitve = True

        If Not IsNothing(fRef_frm_Telefon) AndAlso Not fRef_frm_Telefon.IsDisposed Then
            fRef_frm_Telefon.FillGridHivasNaplo()
            fRef_frm_Telefon.FillFridNemFogadottHivasok()
            fRef_frm_Telefon.FillGridFelhivandok()
        End If
        Return True
    End Function

    Private Sub frm_Telefon_HivasAdatlap_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Az ablak bezárásával a hívás sem maradhat naplózatlanul.
        If e.CloseReason = CloseReason.UserClosing And Not lRogzitve Then
            If Not lHivasVege Then cmd_Elutasit.PerformClick()
            If Not Rogzites() Then e.Cancel = True
        End If
    End Sub

    Private Sub frm_Telefon_HivasAdatlap_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        tmr_Idotartam.Enabled = False
        FelhasznaloStatuszKozzetesz(-1)
    End Sub
End Class
