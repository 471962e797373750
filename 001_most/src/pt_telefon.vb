''' <summary>
''' Publishes the current user's phone status to the pt_telefon_voip_kapcsolat table and keeps the
''' last published value in a module field that GetSajatStatusz reads back without a database query.
''' FelhasznaloStatuszKozzetesz either writes a given status or, when called without one, works it
''' out from the phone form: the do-not-disturb checkbox wins, then a visible call data sheet means
''' Vonalban, otherwise Elerheto. Publishing Elerheto switches on the form's away-from-desk
''' detection timer. HaMellekAkkorAnnakStatusza reads another extension's status from the same
''' table. TelefonModulDllFajlokEllenorzeseEsTelepitese checks for the SDK DLL the phone module
''' needs and offers to install it.
''' </summary>
Module pt_telefon

    ''' <summary>
    ''' A felhasználó telefonos státusza:
    ''' </summary>
    Public Enum TelefonFelhasznaloStatusz
        Ismeretlen = 0
        NincsBejelentkezve = 1
        Elerheto = 2
        Vonalban = 3
        NeZavarjanakModban = 4
        CsakBelsoHivasFogadasa = 5
        NincsGepnel = 6
    End Enum

    ''' <summary>
    ''' Visszaadja a saját telefonos státuszt.
    ''' </summary>
    Public Function GetSajatStatusz() As TelefonFelhasznaloStatusz
        ' Returns the cached value from the last publish, not a database read, so it stays
        ' Ismeretlen until FelhasznaloStatuszKozzetesz first stores a status.
        Return nUtoljaraKozzetettStatusz
    End Function
    ''' <summary>
    ''' Az utoljára közzétett státusz. Elérhető státusz közzétételekor bekapcsoljuk a "nincs a gépnél" észlelés időzítőjét.
    ''' </summary>
    Private nUtoljaraKozzetettStatusz As TelefonFelhasznaloStatusz = TelefonFelhasznaloStatusz.Ismeretlen

    ''' <summary>
    ''' A saját felhasználó telefonos státuszát közzétesszük.
    ''' </summary>
    Public Sub FelhasznaloStatuszKozzetesz(Optional ByVal nStatusz As TelefonFelhasznaloStatusz = -1)
        ' Any runtime error jumps to Hiba, which clears Err and ends the sub, so callers never get
        ' an exception; steps done before the failure, such as an UPDATE already sent, keep their
        ' effect.
        On Error GoTo Hiba

        If VanIlyenModul(ModulEnumok.Telefon) = False Then Exit Sub

        Dim sSQL As String

        ' The -1 default marks a call without an argument; any enum value, even Ismeretlen (0),
        ' takes the explicit branch.
        If nStatusz > -1 Then
            ' Egy konkrét statuszra kell állítani.
            If IsNothing(fRef_frm_Telefon) = False Then
                ' A checked do-not-disturb box overrides the request, e.g. a request for Elerheto
                ' (2) is stored as NeZavarjanakModban (4), and the timer below then stays off.
                If fRef_frm_Telefon.chk_NeZavarjanak.CheckState = CheckState.Checked Then
                    nStatusz = TelefonFelhasznaloStatusz.NeZavarjanakModban
                End If
            End If
            ' This branch finds the row by the logged-in user's id from the first row of
            ' dtPt_v_t_felhasznalo, while the no-argument branch uses the id of the row already
            ' loaded on the phone form.
            sSQL = "UPDATE pt_telefon_voip_kapcsolat SET [pt_x_telefonstatusz_id]=" & nStatusz & ",[Státusz frissítve]=NOW() WHERE [MOST Felhasználó pt_t_felhasznalo_id]=" & dtPt_v_t_felhasznalo.Rows(0).Item("id")
            SQL.Sql2Execute(sSQL, False, -1, True, 60, -1, "", "id")
            ' The cache changes only after Sql2Execute returns; if that call raises, the handler
            ' is reached and the previous value remains.
            nUtoljaraKozzetettStatusz = nStatusz

            ' Beállítjuk az időzítőt
            If nUtoljaraKozzetettStatusz = TelefonFelhasznaloStatusz.Elerheto Then
                ' The timer lives on the phone form, so this step relies on fRef_frm_Telefon being
                ' set.
                fRef_frm_Telefon.tmr_NincsAGepnelEszleles.Enabled = True
            End If
        Else
            ' Le kell kérdeznünk a jelenlegit
            If IsNothing(fRef_frm_Telefon) = True Then Exit Sub
            ' Without the form's loaded connection row there is no id to update, so a no-argument
            ' call does nothing.
            If IsNothing(fRef_frm_Telefon.dtPt_telefon_voip_kapcsolat) = True Then Exit Sub
            If fRef_frm_Telefon.dtPt_telefon_voip_kapcsolat.Rows.Count = 0 Then Exit Sub
            ' Do-not-disturb takes priority over every derived status and ends the call here.
            If fRef_frm_Telefon.chk_NeZavarjanak.CheckState = CheckState.Checked Then
                sSQL = "UPDATE pt_telefon_voip_kapcsolat SET [pt_x_telefonstatusz_id]=" & TelefonFelhasznaloStatusz.NeZavarjanakModban & ",[Státusz frissítve]=NOW() WHERE [id]=" & fRef_frm_Telefon.dtPt_telefon_voip_kapcsolat.Rows(0).Item("id")
                SQL.Sql2Execute(sSQL, False, -1, True, 60, -1, "", "id")
                nUtoljaraKozzetettStatusz = TelefonFelhasznaloStatusz.NeZavarjanakModban

                ' Beállítjuk az időzítőt
                If nUtoljaraKozzetettStatusz = TelefonFelhasznaloStatusz.Elerheto Then
                    fRef_frm_Telefon.tmr_NincsAGepnelEszleles.Enabled = True
                End If
                Exit Sub
            End If
            ' The row is first set to Elerheto; the checks below may overwrite it, and the cached
            ' field is set only in the branch that finally applies.
            sSQL = "UPDATE pt_telefon_voip_kapcsolat SET [pt_x_telefonstatusz_id]=" & TelefonFelhasznaloStatusz.Elerheto & ",[Státusz frissítve]=NOW() WHERE [id]=" & fRef_frm_Telefon.dtPt_telefon_voip_kapcsolat.Rows(0).Item("id")
            SQL.Sql2Execute(sSQL, False, -1, True, 60, -1, "", "id")
            ' Bejövő hívás folyamatban?
            If 0 And IsNothing(fRef_frm_Telefon.f_Telefon_BejovoHivasFogadasa) = False Then
                sSQL = "UPDATE pt_telefon_voip_kapcsolat SET [Státusz frissítve]=NOW(),[pt_x_telefonstatusz_id]=" & TelefonFelhasznaloStatusz.Vonalban & " WHERE [id]=" & fRef_frm_Telefon.dtPt_telefon_voip_kapcsolat.Rows(0).Item("id")
                SQL.Sql2Execute(sSQL, False, -1, True, 60, -1, "", "id")
                nUtoljaraKozzetettStatusz = TelefonFelhasznaloStatusz.Vonalban

                ' Beállítjuk az időzítőt
                If nUtoljaraKozzetettStatusz = TelefonFelhasznaloStatusz.Elerheto Then
                    fRef_frm_Telefon.tmr_NincsAGepnelEszleles.Enabled = True
                End If
                Exit Sub
            End If
            ' Bejövő hívásadatlap megjelenítve
            If IsNothing(fRef_frm_Telefon.fTelefon_HivasAdatlap) = True Then
                sSQL = "UPDATE pt_telefon_voip_kapcsolat SET [Státusz frissítve]=NOW(),[pt_x_telefonstatusz_id]=" & TelefonFelhasznaloStatusz.Elerheto & " WHERE [id]=" & fRef_frm_Telefon.dtPt_telefon_voip_kapcsolat.Rows(0).Item("id")
                SQL.Sql2Execute(sSQL, False, -1, True, 60, -1, "", "id")
                nUtoljaraKozzetettStatusz = TelefonFelhasznaloStatusz.Elerheto

                ' Beállítjuk az időzítőt
                If nUtoljaraKozzetettStatusz = TelefonFelhasznaloStatusz.Elerheto Then
                    fRef_frm_Telefon.tmr_NincsAGepnelEszleles.Enabled = True
                End If
                Exit Sub
            End If
            ' Van hívásadatlap megjelenítve, vagy van hívásadatlap ikon?
            If fRef_frm_Telefon.fTelefon_HivasAdatlap.Visible = True Then
                sSQL = "UPDATE pt_telefon_voip_kapcsolat SET [Státusz frissítve]=NOW(),[pt_x_telefonstatusz_id]=" & TelefonFelhasznaloStatusz.Vonalban & " WHERE [id]=" & fRef_frm_Telefon.dtPt_telefon_voip_kapcsolat.Rows(0).Item("id")
                SQL.Sql2Execute(sSQL, False, -1, True, 60, -1, "", "id")
                nUtoljaraKozzetettStatusz = TelefonFelhasznaloStatusz.Vonalban

                ' Beállítjuk az időzítőt
                If nUtoljaraKozzetettStatusz = TelefonFelhasznaloStatusz.Elerheto Then
                    fRef_frm_Telefon.tmr_NincsAGepnelEszleles.Enabled = True
                End If
                Exit Sub
            Else
                sSQL = "UPDATE pt_telefon_voip_kapcsolat SET [Státusz frissítve]=NOW(),[pt_x_telefonstatusz_id]=" & TelefonFelhasznaloStatusz.Elerheto & " WHERE [id]=" & fRef_frm_Telefon.dtPt_telefon_voip_kapcsolat.Rows(0).Item("id")
                SQL.Sql2Execute(sSQL, False, -1, True, 60, -1, "", "id")
                nUtoljaraKozzetettStatusz = TelefonFelhasznaloStatusz.Elerheto

                ' Beállítjuk az időzítőt
                If nUtoljaraKozzetettStatusz = TelefonFelhasznaloStatusz.Elerheto Then
                    fRef_frm_Telefon.tmr_NincsAGepnelEszleles.Enabled = True
                End If
                Exit Sub
            End If
        End If


        Exit Sub
Hiba:
        If VanIlyenModul(ModulEnumok.Telefon) Then ' ez azert kell, h ha lokalisan mentunk a tablat (BetoltesLokalisMappabol, akkor ne jelezzen hibat)
        End If
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Looks up the row whose Felhasználó column equals the extension, escaped through SqlT, and
    ''' joins the status table for its text. With exactly one row it fills cStatuszSzoovegesen
    ''' through Strim and returns the stored status id. With no row it returns Elerheto and leaves
    ''' the text argument unchanged.
    ''' </summary>
    Public Function HaMellekAkkorAnnakStatusza(cMellek As String, Optional ByRef cStatuszSzoovegesen As String = "") As TelefonFelhasznaloStatusz
        Dim sSQL As String

        sSQL = "SELECT * FROM pt_telefon_voip_kapcsolat LEFT JOIN pt_x_telefonstatusz ON pt_x_telefonstatusz.id = pt_x_telefonstatusz_id WHERE [Felhasználó]='" & SqlT(cMellek, -1, -1) & "' LIMIT 1"
        Dim dt As DataTable = SQL.Sql2DataTable(sSQL, False, Nothing)
        If dt.Rows.Count = 1 Then
            cStatuszSzoovegesen = Strim(dt.Rows(0).Item("Státusz"), "", False)
            Return CInt(dt.Rows(0).Item("pt_x_telefonstatusz_id"))
        Else
            Return TelefonFelhasznaloStatusz.Elerheto
        End If
    End Function

    ''' <summary>
    ''' A telefon függő dll-ek.
    ''' Most csak az SipVoIpSDK.dll van ilyen. Ha nélküle akarjuk indítani a MOST-ot, akkor 2 dolog függ attól, hogy meg van-e ez a dll-. A CTI szerver indítása, és a pt_telefon modul.
    ''' </summary>
    Public Function TelefonModulDllFajlokEllenorzeseEsTelepitese() As Boolean
        ' Ellenőrizzük, hogy az App.Folder-ben levő “SIPVoIPSDK.dll” létezik-e:
        Dim sDll As String = IO.Path.Combine(Application.StartupPath, "SIPVoIPSDK.dll")
        ' Callers should go on with phone features only when this returns True.
        If IO.File.Exists(sDll) = True Then Return True ' Van. Nincs további dolgunk. Kilépünk. Folytathatjuk üzleti logikával.

        Dim ret As DialogResult = MessageBox.Show("A Telefon Modul nincs telepítve." & vbCrLf & vbCrLf & "A funkció használatához szükséges a ZaldaVik MOST Telefon Modul telepítése." & vbCrLf & vbCrLf & "Szeretné most letölteni és telepíteni?", "Telefon Modul", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        If ret = DialogResult.Yes Then
            Try
                Dim sInstaller As String = IO.Path.Combine(IO.Path.GetTempPath(), "zaldavik_most_telefon_modul_telepito.exe")
                Using wc As New Net.WebClient()
                    wc.DownloadFile("https://downloads.example/download/zaldavik_most_telefon_modul_telepito.exe", sInstaller)
                End Using
                ' The installer runs as a separate process and is not awaited, so this call still
                ' returns False; a later call finds the DLL once installation has finished.
                Process.Start(sInstaller)
                Return False ' Kilépünk. Nem folytathatjuk üzleti logikával.
            Catch ex As Exception
                MessageBox.Show("A Telefon Modul telepítőjének letöltése sikertelen." & vbCrLf & vbCrLf & ex.Message, "Hiba", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False ' Kilépünk. Nem folytathatjuk üzleti logikával.
            End Try
        End If

        Return False ' Kilépünk. Nem folytathatjuk üzleti logikával.
    End Function

End Module
