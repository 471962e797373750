' Logs a user in against a PostgreSQL database in one of two modes: local, where the user names
' the server and database, or remote, where a fixed-length access code is looked up in a separate
' lookup database that returns the database and server to use. When the form becomes visible, its
' fields are filled from settings read through pt.RegRead. A one-shot timer then sets focus, may
' start the reminder program and may press OK on its own. The OK handler calls
' SzerverAdatokMegadva to fill cSzerverNeve, nSzerverPort, cAdatbazisNeve and cJelszo, connects,
' and looks up the user row. On success it saves the connection and login settings and closes with
' DialogResult.OK. While grp_TobbCeg is visible, OK only copies the chosen company's connection
' data into the controls, and a second OK performs the login.
Imports System.ComponentModel
Imports System.Net
Imports System.DirectoryServices

Public Class frm_Login
    ''' <summary>
    ''' Filled only by SzerverAdatokMegadva. Read by the connect calls in cmd_Rendben_Click and
    ''' lnk_KapcsolataldaNozese_LinkClicked, and by SaveKapcsolodas.
    ''' </summary>
    Public cSzerverNeve As String
    ''' <summary>
    ''' 5432 is the standard PostgreSQL port. Both connect paths also fall back to it when the
    ''' stored port evaluates to zero.
    ''' </summary>
    Public nSzerverPort As Integer = 5432
    Public cAdatbazisNeve As String
    Public cJelszo As String
    ''' <summary>
    ''' Becomes True only at the end of the load timer tick. Until then, CheckState changes of
    ''' chk_BelepesiKepernyoAtlepese are not written back through pt.RegWrite.
    ''' </summary>
    Dim lLoaded As Boolean = False

    ''' <summary>
    ''' Returning DialogResult.Cancel lets the caller of ShowDialog tell that no login took place.
    ''' </summary>
    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        ErrorProvider1.Clear()
        'Kapcsolódás
        pt.RegWrite("frm_Login_Nyelv_SelectedIndex", cmb_Nyelv.SelectedIndex)

        ' Company-selection step. The selected pt.aTobbCeg entry is copied into the controls: an
        ' empty cFelhokod means a local server entry, any other value is a remote code. No
        ' connection is made here; the user must press OK again.
        If grp_TobbCeg.Visible Then
            'Több céges beállítás esetén
            With pt.aTobbCeg(lst_Cegek.SelectedIndex)
                If .cFelhokod = "" Then
                    rdo_Helyi.Checked = True
                    txt_SqlSzerver.Text = .cSzerverNeve
                    nud_SqlPort.Value = pt.Sval(.nSzerverPort)
                    txt_SqlAdatbazis.Text = .cAdatbazisNeve
                Else
                    rdo_Tavoli.Checked = True
                    txt_TavoliEleresKod.Text = .cFelhokod
                End If
            End With
            ' Hiding the group and enabling TabControl1 again sends the next OK press into the
            ' Else branch, which performs the real login.
            grp_TobbCeg.Visible = False
            TabControl1.Enabled = True
        Else
            pt.EgyBeallitasMenteseVezerloAlapjan(set_reg_chk_NekeszuljonBiztonsagiMentes, True, "", 0)
            ' On failure, SzerverAdatokMegadva has already selected TabPage2 and set the error on
            ' the control, so leaving the method is enough.
            If Not SzerverAdatokMegadva() Then Exit Sub
            pt.Dolgozom(Me, True)
            ' The buttons and labels are disabled and the form is repainted with DoEvents before
            ' the synchronous connect. The busy state is therefore visible, and OK or Cancel
            ' cannot be pressed again while the connection is being made.
            cmd_Megsem.Enabled = False
            Label1.Enabled = False
            Label2.Enabled = False
            cmd_Rendben.Enabled = False
            Me.Refresh()
            Application.DoEvents()
            ' The company name is recorded only when the list has entries. With an empty list,
            ' pt.cTobbCeg_KivalasztottCeg keeps its previous value.
            If lst_Cegek.Items.Count > 0 Then
                pt.cTobbCeg_KivalasztottCeg = lst_Cegek.Text
            End If
            '
            If pt.Sval(nSzerverPort) = 0 Then nSzerverPort = 5432
            ' The port is passed as a string. A zero value was replaced with 5432 just before this
            ' call.
            If pt.SQL.Kapcsolodas(cSzerverNeve, CStr(nSzerverPort), cAdatbazisNeve, cJelszo, False, "") Then
                ' The connection settings are saved right after a successful connect and before
                ' the user check. A wrong password therefore does not lose newly entered server
                ' data.
                SaveKapcsolodas()

                pt_reset.pt_felhasznalo_RendszergazdaLetrehozasaHaNincs()

                ' A negative result from this probe of pt_v_t_felhasznalo leads to
                ' NezetekLetrehozasaFrissitese being called before the user lookup below reads
                ' that view.
                If pt.SQL.Sql2Execute("SELECT id FROM pt_v_t_felhasznalo LIMIT 1", True, -1, False, 60, -1, "", "id") < 0 Then
                    pt.SQL.NezetekLetrehozasaFrissitese(False)
                End If

                ' Both branches first set Aktív back to TRUE on the row with id 1. In the normal
                ' branch, the lookup matches the name, Aktív and the encrypted password against
                ' Jelszó. When pt.Fejlesztes() is true, the password is not checked, and LIMIT 1
                ' takes the first active row with that name.
                If Not pt.Fejlesztes() Then
                    pt.SQL.Sql2Execute("UPDATE pt_t_felhasznalo SET [Aktív]=TRUE WHERE [id]=1 AND [Aktív]=FALSE ", False, -1, True, 60, -1, "", "id")
                    pt.dtPt_v_t_felhasznalo = pt.SQL.Sql2DataTable("SELECT * FROM pt_v_t_felhasznalo WHERE [Bejelentkező név]='" & pt.SqlT(txt_FelhasznaloNeve.Text, -1, -1) & "' AND [Aktív]=TRUE AND [Jelszó]='" & pt.EncryptData(txt_FelhasznaloJelszava.Text) & "'", False, Nothing)
                Else
                    pt.SQL.Sql2Execute("UPDATE pt_t_felhasznalo SET [Aktív]=TRUE WHERE [id]=1 AND [Aktív]=FALSE ", False, -1, True, 60, -1, "", "id")
                    pt.dtPt_v_t_felhasznalo = pt.SQL.Sql2DataTable("SELECT * FROM pt_v_t_felhasznalo WHERE [Bejelentkező név]='" & pt.SqlT(txt_FelhasznaloNeve.Text, -1, -1) & "' AND [Aktív]=TRUE LIMIT 1", False, Nothing)
                End If


                ' Exactly one row is required. Zero rows, and in the normal branch two active rows
                ' with the same name and password, both fall to the error branch.
                If pt.dtPt_v_t_felhasznalo.Rows.Count = 1 Then
                    pt.drPt_v_t_felhasznalo_akt = pt.dtPt_v_t_felhasznalo.Rows(0)

                    pt.RegRead_AB_gyorstar_ini()

                    pt.SQL.AdatbazisModositasok()

                    ' Login log rows older than one year are deleted. For example, a login on the
                    ' 10th of a month keeps entries back to the 10th of the same month of the
                    ' previous year.
                    Dim dtGyujtoDatum As Date = DateAdd(DateInterval.Year, -1, Now)
                    pt.SQL.Sql2Execute("DELETE FROM pt_x_login_naplo WHERE [Bejelentkezés időpontja]<'" & pt.SQL.SqlDatum(dtGyujtoDatum, False, False) & "' ", True, -1, False, 60, -1, "", "id")


                    ' This check relies on pt.EncryptData giving the same output for the same
                    ' input, as the password lookup above also does. A stored password equal to
                    ' the encrypted form of 1234 is detected here.
                    If pt.dtPt_v_t_felhasznalo.Rows(0).Item("Jelszó") = pt.EncryptData("1234") Then
                        ' When 1234_JelszoTiltasa is set, the password must be changed in
                        ' frm_f_SajatJelszoMegvaltoztatasa. Any result other than OK ends the
                        ' whole application with End. The busy state is switched off while that
                        ' dialog is open and switched on again afterwards.
                        If CBool(pt.RegRead_AB("1234_JelszoTiltasa", 0, True, 0)) Then
                            'Jelentkezés a programba az 1234 jelszóval nem engedélyezett 2021.11.09.
                            pt.Dolgozom(Me, False)
                            pt_MsgBox.MsgBox("A jelenlegi jelszó 1234, de ennek használata nem engedélyezett." + Chr(13) + Chr(10) + Chr(13) + Chr(10) + "A következő ablakban a jelszót MEG KELL VÁLTOZTATNI!", MsgBoxStyle.Exclamation, Me.Text)
                            Dim frm As New frm_f_SajatJelszoMegvaltoztatasa
                            frm.Text = pt_dic.x("Saját jelszó megváltoztatása")
                            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                                'A jelszó megváltoztatva. Ok.
                            Else
                                End
                            End If
                            pt.Dolgozom(Me, True)
                        End If
                    End If

                    ' Runs only when the reminder executable exists. The setting name joins the
                    ' computer name, the database host and the database name, so each such
                    ' combination stores the id of the last user who ran this block. The block
                    ' runs again whenever the stored id is empty or differs from the current
                    ' user's id.
                    If IO.File.Exists(pt.Most_EmlekeztetoExe()) Then
                        Dim cSetting As String = "Emlekezteto_bekapcsolva_" & Environ("COMPUTERNAME") & "_" & pt.SQL.PGcon.Host & "_" & pt.SQL.PGcon.Database
                        If pt.RegRead(cSetting, "") = "" Or pt.Sval(pt.RegRead(cSetting, "")) <> pt.dtPt_v_t_felhasznalo.Rows(0).Item("id") Then
                            pt.RegWrite(cSetting, pt.dtPt_v_t_felhasznalo.Rows(0).Item("id"))
                            ' The shortcut is created, reminders are filled for Arajanlat,
                            ' Dijbekero and Szamla, and the reminder program is started only while
                            ' the MostEmlekeztetoInditasa value under Beállítások is absent.
                            ' GetSetting then returns the MEG_NEM_VOLT default.
                            If GetSetting(Application.ProductName, "Beállítások", "MostEmlekeztetoInditasa", "MEG_NEM_VOLT") = "MEG_NEM_VOLT" Then
                                pt.Shortcut_Letrehoz()

                                pt.Bizonylathoz_EmlekeztetoToltese(pt.Biztip.Arajanlat)
                                pt.Bizonylathoz_EmlekeztetoToltese(pt.Biztip.Dijbekero)
                                pt.Bizonylathoz_EmlekeztetoToltese(pt.Biztip.Szamla)

                                Dim cEmlekeztetoIndito As String = pt.Most_EmlekeztetoExe()
                                Process.Start(cEmlekeztetoIndito)

                            End If
                        End If
                    End If
                    ' The password is stored encrypted only when Remember me is checked. Otherwise
                    ' the stored value is set to an empty string, and frm_Login_VisibleChanged
                    ' then leaves the password box as it is. The user name is saved in both cases.
                    If chk_JegyezzeMeg.CheckState = CheckState.Checked Then
                        pt.RegWrite("LOGIN_PASSWORD", pt.EncryptData(txt_FelhasznaloJelszava.Text))
                    Else
                        pt.RegWrite("LOGIN_PASSWORD", "")
                    End If
                    pt.RegWrite("LOGIN_USERNAME", (txt_FelhasznaloNeve.Text))
                    ' The caller sees OK only after a single matching user row.
                    ' pt.drPt_v_t_felhasznalo_akt now holds that row.
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Me.Close()
                Else
                    ' Wrong name or password: the form returns to the user tab and the error is
                    ' shown on the password box. Execution then falls through to re-enable the
                    ' controls below.
                    TabControl1.SelectedTab = TabPage1
                    pt.DolgozomForm("", False)
                    pt.SetError(txt_FelhasznaloJelszava, ErrorProvider1, "Hibás bejelentkező név és/vagy jelszó!")
                End If
            End If
            ' These lines run on every path that reaches them, including after Me.Close(), because
            ' Close does not leave the method.
            cmd_Megsem.Enabled = True
            cmd_Rendben.Enabled = True
            Label1.Enabled = True
            Label2.Enabled = True

            ' The language applies only when most.dic exists. Index 1 calls pt_dic.Ini with ENG;
            ' other indexes call nothing. The flag image on the main form follows the combo index.
            If IO.File.Exists("most.dic") Then
                pt.frm_Main_ref.tsl_Nyelv.Image = ImageList1.Images(cmb_Nyelv.SelectedIndex)
                pt.frm_Main_ref.tsl_Nyelv.Visible = True

                Select Case cmb_Nyelv.SelectedIndex
                    Case Is = 1
                        pt_dic.Ini("ENG")
                End Select
            End If


            pt.Dolgozom(Me, False)

        End If
    End Sub

    Private Sub frm_Login_HelpButtonClicked(sender As Object, e As CancelEventArgs) Handles Me.HelpButtonClicked
        pt.OnlineSugo(Me, e, "")
    End Sub

    ''' <summary>
    ''' When pt.cSzamlaFileNeveInditaskor is set and pt.FelugyeletNelkuliSzamlazas() is true, the
    ''' bring-to-front timer is stopped and the form is sent back so it does not take focus. The
    ''' language controls appear only when most.dic exists.
    ''' </summary>
    Private Sub frm_Login_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        'Form készen
        If pt.cSzamlaFileNeveInditaskor = "" Then
        Else
            If pt.FelugyeletNelkuliSzamlazas() Then
                tmr_BringToFront.Enabled = False
                Me.SendToBack()
            End If
        End If

        If pt.lDemo Then
            Usr_InfoText1.Visible = True
        Else
            Usr_InfoText1.Visible = False
        End If

        If IO.File.Exists("most.dic") Then
            pct_Nyelv.Visible = True
            lbl_Nyelv.Visible = True
            cmb_Nyelv.Visible = True
            ' A stored index of -1 is replaced with 0 below, which selects the first set of texts
            ' in cmb_Nyelv_SelectedIndexChanged.
            cmb_Nyelv.SelectedIndex = pt.RegRead("frm_Login_Nyelv_SelectedIndex", 0)
            If cmb_Nyelv.SelectedIndex < 0 Then
                cmb_Nyelv.SelectedIndex = 0
            End If
        End If

    End Sub

    ''' <summary>
    ''' Connection test: same validation and connect as OK, but without the user check. Settings are
    ''' saved only if the user answers Yes.
    ''' </summary>
    Private Sub lnk_KapcsolataldaNozese_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnk_KapcsolataldaNozese.LinkClicked
        If Not SzerverAdatokMegadva() Then Exit Sub
        pt.Dolgozom(Me, True)
        If pt.Sval(nSzerverPort) = 0 Then nSzerverPort = 5432
        If pt.SQL.Kapcsolodas(cSzerverNeve, CStr(nSzerverPort), cAdatbazisNeve, cJelszo, False, "") Then
            If pt_MsgBox.MsgBox("Sikeres kapcsolódás! Szeretné elmenteni ezeket a kapcsolódási beállításokat?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Text) = MsgBoxResult.Yes Then SaveKapcsolodas()
        End If
        pt.Dolgozom(Me, False)
    End Sub
    ''' <summary>
    ''' Returns True only when every check passes. Each failure selects TabPage2, sets an error on
    ''' the offending control and leaves with the default False; False is also returned when neither
    ''' radio button is checked. Local mode requires a server and a database name. Remote mode
    ''' requires a code of exactly MaxLength characters that the lookup resolves to a database name.
    ''' </summary>
    Function SzerverAdatokMegadva() As Boolean
        ErrorProvider1.Clear()

        If rdo_Helyi.Checked Then

            If Trim(txt_SqlSzerver.Text) = "" Then
                TabControl1.SelectedTab = TabPage2
                pt.SetError(txt_SqlSzerver, ErrorProvider1, "Kötelező adat hiányzik.")
                Exit Function
            End If
            If Trim(txt_SqlAdatbazis.Text) = "" Then
                TabControl1.SelectedTab = TabPage2
                pt.SetError(lbl_Adatbazis, ErrorProvider1, "Kötelező adat hiányzik.")
                Exit Function
            End If
            ' The trimmed name is passed through pt.CsakSzamEsBetuMaradhat with "_" allowed, then
            ' lowercased, and compared with the trimmed input. For example, "pt_most" passes,
            ' while "PT_most" lowercases to "pt_most", which differs from the input, so it is
            ' rejected.
            If LCase(pt.CsakSzamEsBetuMaradhat(Trim(txt_SqlAdatbazis.Text), "_")) <> Trim(txt_SqlAdatbazis.Text) Then
                TabControl1.SelectedTab = TabPage2
                pt.SetError(lbl_Adatbazis, ErrorProvider1, "Csak kisbetűk, számok és _ (aláhúzás) karakter használható!")
                Exit Function
            End If

            cSzerverNeve = txt_SqlSzerver.Text
            nSzerverPort = pt.Sval(nud_SqlPort.Value)
            cAdatbazisNeve = txt_SqlAdatbazis.Text
            ' In local mode the database password is taken from secPgMostPasswordLocal, not from
            ' anything the user types.
            cJelszo = pt.SQL.GetPw(pt.SQL.secPgMostPasswordLocal)

            Return True

        ElseIf rdo_Tavoli.Checked Then
            ' A code shorter than MaxLength is rejected before any network access.
            If txt_TavoliEleresKod.Text.Length <> txt_TavoliEleresKod.MaxLength Then
                TabControl1.SelectedTab = TabPage2
                pt.SetError(txt_TavoliEleresKod, ErrorProvider1, "A távoli eléréshez szükséges kód hiányzik.")
                Exit Function
            End If
            ' pt.cTmServer is only the starting value; TaveleresKod2AdatbazisNeve may replace it
            ' through its ByRef parameter.
            cSzerverNeve = pt.cTmServer

            Dim lTmAlapertelmezetBeallitas As Boolean = True

            '-- Alapértelmezett taveleresuser és tavelerespassword feltöltése---------

            If Not pt.SQL.secPgMostUserTm.IsReadOnly Then

                ' The SecureStrings are filled only once. After MakeReadOnly, IsReadOnly is True
                ' and later calls skip this block, which avoids AppendChar on a read-only
                ' SecureString, which throws. Clear runs first so no earlier characters remain.
                pt.SQL.secPgMostUserTm.Clear()
                '
                For Each cBetu As Char In "<TM_DB_USER>"
                    pt.SQL.secPgMostUserTm.AppendChar(cBetu)
                Next
                pt.SQL.secPgMostUserTm.MakeReadOnly()
                '
                pt.SQL.secPgMostPasswordTm.Clear()
                For Each cBetu As Char In "<TM_DB_PASSWORD>"
                    pt.SQL.secPgMostPasswordTm.AppendChar(cBetu)
                Next
                pt.SQL.secPgMostPasswordTm.MakeReadOnly()
                '
            End If
            '-------------------------------------------------------------------------

            cAdatbazisNeve = TaveleresKod2AdatbazisNeve(txt_TavoliEleresKod.Text, cSzerverNeve)
            ' An empty result covers an unknown code, more than one matching code, and a failed
            ' connection to the lookup server.
            If cAdatbazisNeve = "" Then
                TabControl1.SelectedTab = TabPage2
                pt.SetError(txt_TavoliEleresKod, ErrorProvider1, "A megadott távelérési kód hibás!")
                Exit Function
            End If
            cJelszo = pt.SQL.GetPw(pt.SQL.secPgMostPasswordTm)
            Return True
        End If
        SzerverAdatokMegadva = False
    End Function

    ''' <summary>
    ''' Resolves a remote code through the _pt_most_bejelentkezes database on pt.cTmServer. It first
    ''' counts failed attempts from this computer, domain and user within the last day, then looks
    ''' the code up. Exactly one match returns the database name, sets cSzerverNeve and records the
    ''' login time. Any other count records a failed attempt and returns an empty string.
    ''' </summary>
    Function TaveleresKod2AdatbazisNeve(ByVal cKod As String, ByRef cSzerverNeve As String) As String

        ' pt.cFelhokod is set before the lookup, so it holds the code even when the lookup fails.
        pt.cFelhokod = cKod

        Dim cs As New Devart.Data.PostgreSql.PgSqlConnectionStringBuilder
        Dim cAdatbazisNeve As String = ""

        With cs
            .Host = pt.cTmServer
            ' For hosts ending in the 15-character suffix shown, SSL is required and IPv4 is
            ' forced.
            If pt.SRight(pt.cTmServer, 15) = ".zaldavik.hu" Then
                .SslMode = Devart.Data.PostgreSql.SslMode.Require
                .ForceIPv4 = True
            End If
            .Password = pt.SQL.GetPw(pt.SQL.secPgMostPasswordTm)
            .UserId = pt.SQL.GetPw(pt.SQL.secPgMostUserTm)
            .Port = 5432
            .Database = "_pt_most_bejelentkezes"
            .Charset = "UTF8"
        End With

        Dim pgcon As New Devart.Data.PostgreSql.PgSqlConnection(cs.ConnectionString)

        Try
            pgcon.Open()
            Dim dt As New DataTable
            Dim myDataAdapter As New Devart.Data.PostgreSql.PgSqlDataAdapter()
            Dim myCommand As New Devart.Data.PostgreSql.PgSqlCommand
            myCommand.Connection = pgcon
            myCommand.CommandText = pt.SQL.SqlForm("SELECT * FROM pt_kod_es_adatbazis_hibasprobak WHERE [Próbálkozás időpontja] > NOW()-cast('1 day' as interval) AND [COMPUTERNAME]='" & pt.SqlT(Environ("COMPUTERNAME"), -1, -1) & "' AND [USERDOMAIN]='" & pt.SqlT(Environ("USERDOMAIN"), -1, -1) & "' AND [USERNAME]='" & pt.SqlT(Environ("USERNAME"), -1, -1) & "'")
            myDataAdapter.SelectCommand = myCommand

            myDataAdapter.Fill(dt)
            ' Up to 10 failed attempts within a day are allowed; the 11th recorded attempt ends
            ' the application.
            If dt.Rows.Count > 10 Then
                pt_MsgBox.MsgBox("Túl sok hibás próbálkozás!", MsgBoxStyle.Critical, Me.Text)
                End
                Return ""
            End If

            myCommand = New Devart.Data.PostgreSql.PgSqlCommand
            myCommand.Connection = pgcon
            ' The query matches the code itself or the code followed by X. If both rows exist, the
            ' count is 2 and the code is treated as failed.
            myCommand.CommandText = pt.SQL.SqlForm("SELECT * FROM pt_kod_es_adatbazis WHERE [Távoli elérés kód]='" & pt.SqlT(cKod, -1, -1) & "' OR [Távoli elérés kód]='" & pt.SqlT(cKod, -1, -1) & "X' ")
            myDataAdapter.SelectCommand = myCommand


            dt = New DataTable
            myDataAdapter.Fill(dt)


            If dt.Rows.Count = 1 Then
                cAdatbazisNeve = pt.Strim(dt.Rows(0).Item("Adatbázis neve"), "", False)
                ' An empty Szerver neve means the database lives on the same host as the lookup
                ' database.
                If pt.Strim(dt.Rows(0).Item("Szerver neve"), "", False) = "" Then
                    cSzerverNeve = pgcon.Host
                Else
                    cSzerverNeve = pt.Strim(dt.Rows(0).Item("Szerver neve"), "", False)
                End If
                myCommand.CommandText = pt.SQL.SqlForm("UPDATE pt_kod_es_adatbazis SET [Utolsó bejelentkezés időpontja]=NOW() WHERE [id]=" & dt.Rows(0).Item("id") & " " & "LIMIT 1")
                myCommand.ExecuteNonQuery()
            Else
                ' This row is what the attempt count above reads. Both zero matches and multiple
                ' matches add one.
                myCommand.CommandText = pt.SQL.SqlForm("INSERT INTO pt_kod_es_adatbazis_hibasprobak SET [Próbálkozás időpontja]=Now(),[Próbált kód]='" & pt.SqlT(cKod, -1, -1) & "',[COMPUTERNAME]='" & pt.SqlT(Environ("COMPUTERNAME"), -1, -1) & "',[USERDOMAIN]='" & pt.SqlT(Environ("USERDOMAIN"), -1, -1) & "',[USERNAME]='" & pt.SqlT(Environ("USERNAME"), -1, -1) & "'")
                myCommand.ExecuteNonQuery()
            End If
            pgcon.Close()
        Catch ex As Exception
            pt.HibaUz("Nem sikerült a szerver elérése.", ex, False, True, False, "")
            Me.cmd_Megsem.Enabled = True
            Me.cmd_Rendben.Enabled = True
            Return ""
        Finally
            ' Runs on every path, including the Return in the Catch block, so the connection is
            ' always disposed.
            pgcon.Dispose()
        End Try

        Return cAdatbazisNeve
    End Function

    ''' <summary>
    ''' A 13-character value with "-" at zero-based positions 8 and 10, such as "12345678-1-23",
    ''' keeps only its first eight characters ("12345678"; Mid is 1-based). Any other value keeps
    ''' all characters minus "-", "/" and "_"; for example, "1234/5_6" becomes "123456".
    ''' </summary>
    Function Adoszam2AbNev(ByVal cAdoszam As String) As String
        Dim cRet As String = ""
        cAdoszam = Trim(cAdoszam)
        If cAdoszam.Length = 13 AndAlso cAdoszam(8) = "-" AndAlso cAdoszam(10) = "-" Then
            cRet = Mid(cAdoszam, 1, 8)
        Else
            cRet = cAdoszam
        End If
        cRet = Replace(cRet, "-", "")
        cRet = Replace(cRet, "/", "")
        cRet = Replace(cRet, "_", "")
        Return cRet
    End Function
    ''' <summary>
    ''' Writes the SQL_ keys that frm_Login_VisibleChanged reads back. In remote mode the server and
    ''' database are stored empty and the port as 5432. The code is always stored encrypted; in
    ''' local mode it is empty, because rdo_Helyi_CheckedChanged clears it.
    ''' </summary>
    Sub SaveKapcsolodas()

        ' Csak az utolsó kapcsolódási adatok mentése.
        '---------------------------------------------

        Const cBaseKey As String = "SQL_"
        pt.RegWrite((cBaseKey + "TIPUS"), CStr(0))

        pt.RegWrite((cBaseKey + "CALNETO"), CStr(IIf(rdo_Tavoli.Checked, 1, 0)))
        pt.RegWrite((cBaseKey + "SERVER"), CStr(IIf(rdo_Helyi.Checked, cSzerverNeve, "")))
        pt.RegWrite((cBaseKey + "PORT"), CStr(IIf(rdo_Helyi.Checked, nSzerverPort, 5432)))
        pt.RegWrite((cBaseKey + "DATABASE"), (IIf(rdo_Helyi.Checked, cAdatbazisNeve, "")))

        pt.RegWrite((cBaseKey + "TAVOLIELERESKOD"), pt.EncryptData(txt_TavoliEleresKod.Text))


    End Sub

    Private Sub chk_JegyezzeMeg_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chk_JegyezzeMeg.CheckedChanged
        ' Stored as the numeric CheckState, which frm_Login_VisibleChanged turns back into a state
        ' with CInt.
        pt.RegWrite("LOGIN_SavePassword", CStr(chk_JegyezzeMeg.CheckState))
    End Sub

    Private Sub frm_Login_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        'Mindig lefut a .Show után

        If Me.Visible Then

            Me.Text = Application.ProductName + " " + pt.Verzio3() + " [Bejelentkezés]"
            txt_SqlSzerver.Text = pt.RegRead("SQL_SERVER", "127.0.0.1")
            nud_SqlPort.Value = pt.Sval(pt.RegRead("SQL_PORT", 5432))
            If nud_SqlPort.Value = 0 Then nud_SqlPort.Value = 5432

            txt_SqlAdatbazis.Text = pt.RegRead("SQL_DATABASE", "pt_most")



            txt_FelhasznaloNeve.Text = pt.RegRead("LOGIN_USERNAME", "Rendszergazda")
            chk_JegyezzeMeg.CheckState = CInt(pt.RegRead("LOGIN_SavePassword", "0"))

            ' An empty user name forces Remember me off, so no stored password is filled in.
            If txt_FelhasznaloNeve.Text = "" Then chk_JegyezzeMeg.CheckState = CheckState.Unchecked
            If chk_JegyezzeMeg.CheckState = CheckState.Checked Then
                Dim cKod As String = pt.RegRead("LOGIN_PASSWORD", "")

                If cKod <> "" Then
                    txt_FelhasznaloJelszava.Text = pt.DecryptData(cKod)
                End If
            End If
            ' Checking either radio button clears the other mode's inputs through its
            ' CheckedChanged handler. For that reason the code is filled only after rdo_Tavoli is
            ' checked.
            If pt.Sval(pt.RegRead("SQL_CALNETO", "0")) = 0 Then
                rdo_Helyi.Checked = True
            Else
                rdo_Tavoli.Checked = True
                '
                txt_TavoliEleresKod.Text = pt.DecryptData(pt.RegRead("SQL_TAVOLIELERESKOD", ""))
            End If

            pt.FormForm(Me, ErrorProvider1, ToolTip1)

            ' The remaining start-up work is left to tmr_Load, so it runs after the form is on
            ' screen.
            tmr_Load.Enabled = True
        End If
    End Sub

    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles tmr_Load.Tick
        ' Disabling the timer first makes the tick run only once per showing.
        tmr_Load.Enabled = False
        TabControl1.SelectedTab = TabPage1
        txt_FelhasznaloNeve.Focus()

        If pt.cSzamlaFileNeveInditaskor = "" Then
            Me.BringToFront()
            Me.Focus()
            Me.Activate()
        Else
            If pt.FelugyeletNelkuliSzamlazas() Then
                tmr_BringToFront.Enabled = False
                Me.SendToBack()
            End If
        End If

        ' The reminder program is started when the stored setting is on and the program is
        ' installed.
        If pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_reg_chk_MostEmlekeztetoInditasa", "") Then
            If pt.MostEmlekeztetotelepitveVan() Then
                Dim cEmlekeztetoExe As String = pt.Most_EmlekeztetoExe()
                Process.Start(cEmlekeztetoExe)
            End If
        End If

        pt.TobbCegKezelese(Me)
        nud_SqlPort.ThousandsSeparator = False


        ' Startup with an invoice file presses OK automatically. So does
        ' LOGIN_BelepesikepernyoAtlepese equal to 1, using the values filled from stored settings.
        If pt.cSzamlaFileNeveInditaskor <> "" Then
            cmd_Rendben.PerformClick()
        End If

        If pt.RegRead("LOGIN_BelepesikepernyoAtlepese", 0) = 1.0 Then
            cmd_Rendben.PerformClick()
        End If

        ' From here on, changes to chk_BelepesiKepernyoAtlepese are written back.
        lLoaded = True

    End Sub

    ''' <summary>
    ''' Opens the product website in the default browser, with the busy state shown around the call.
    ''' </summary>
    Private Sub PictureBox1_Click(sender As Object, e As EventArgs)
        pt.Dolgozom(Me, True)
        System.Diagnostics.Process.Start("http://most.zaldavik.hu")
        pt.Dolgozom(Me, False)
    End Sub

    Private Sub LinkLabel2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
        PictureBox1_Click(Me, EventArgs.Empty)
    End Sub

    Private Sub rdo_Helyi_CheckedChanged(sender As Object, e As EventArgs) Handles rdo_Helyi.CheckedChanged
        ' Each mode's panel is enabled only while its radio button is checked, and the other
        ' mode's inputs are cleared. Validation and SaveKapcsolodas therefore see data for one
        ' mode only.
        pnl_Helyi.Enabled = rdo_Helyi.Checked
        If rdo_Helyi.Checked Then
            txt_TavoliEleresKod.Text = ""
        End If
    End Sub

    Private Sub rdo_Tavoli_CheckedChanged(sender As Object, e As EventArgs) Handles rdo_Tavoli.CheckedChanged
        pnl_Tavoli.Enabled = rdo_Tavoli.Checked
        If rdo_Tavoli.Checked Then
            txt_SqlAdatbazis.Text = ""
            txt_SqlSzerver.Text = ""
        End If
    End Sub

    Private Sub pct_helyi_Click(sender As Object, e As EventArgs)
        rdo_Helyi.Checked = True
    End Sub

    Private Sub pct_tavoli_Click(sender As Object, e As EventArgs)

        rdo_Tavoli.Checked = True
    End Sub

    Private Sub tmr_BringToFront_Tick(sender As Object, e As EventArgs) Handles tmr_BringToFront.Tick
        tmr_BringToFront.Enabled = False
        ' Setting TopMost and then clearing it raises the window above others once without keeping
        ' it always on top.
        Me.TopMost = True
        Me.BringToFront()
        Me.TopMost = False
        Me.Focus()
    End Sub

    Private Sub lnk_EzenAGepen_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_EzenAGepen.LinkClicked
        txt_SqlSzerver.Text = "127.0.0.1"

        ' The database name is filled only when empty, so a name already typed is kept.
        If pt.Strim(txt_SqlAdatbazis.Text, "", False) = "" Then
            txt_SqlAdatbazis.Text = "pt_most"
        End If
    End Sub

    Private Sub lnk_kodkeres_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
        System.Diagnostics.Process.Start("http://most.zaldavik.hu/contact")
    End Sub

    Private Sub txt_SqlAdatbazis_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_SqlAdatbazis.KeyPress

    End Sub

    Private Sub txt_SqlAdatbazis_LostFocus(sender As Object, e As EventArgs) Handles txt_SqlAdatbazis.LostFocus

    End Sub

    Private Sub txt_SqlAdatbazis_TextChanged(sender As Object, e As EventArgs) Handles txt_SqlAdatbazis.TextChanged

    End Sub

    ''' <summary>
    ''' Collects every address that DNS returns for the local host name as strings in a Collection,
    ''' showing each one in a message box and on the console. The args parameter is not read.
    ''' </summary>
    Function GetAllIP2(Optional ByVal args() As String = Nothing) As Collection

        Dim hostname As New String(CType("", Char()))
        Dim CollectionIP_ As New Collection

        hostname = Dns.GetHostName()
        Console.WriteLine("Local Machine's Host Name: " & hostname)


        Dim Hostinfo As IPHostEntry = Dns.GetHostEntry(hostname)
        Dim arrIP As IPAddress() = Hostinfo.AddressList


        For i As Integer = 0 To arrIP.Length - 1

            CollectionIP_.Add(arrIP(i).ToString)
            pt_MsgBox.MsgBox(arrIP(i).ToString, MsgBoxStyle.OkOnly, Nothing)
            Console.WriteLine("IP Address {0}: {1} ", i, arrIP(i).ToString)

        Next

        GetAllIP2 = CollectionIP_

    End Function

    Private Sub lnk_HelyiHalozaton_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
        Dim mydirectoryEntry As DirectoryServices.DirectoryEntry
        pt.DolgozomForm("Hálózat felderítése folyamatban...", False)
        mydirectoryEntry = New DirectoryServices.DirectoryEntry

        'WinNT:   ://    domain This is the domain name you are querying.
        mydirectoryEntry.Path = "WinNT://ZALDAVIK"


        ' Lists the children of the WinNT domain entry and shows each child whose schema class is
        ' Computer in a message box.
        For Each de As DirectoryEntry In mydirectoryEntry.Children
            If (de.SchemaClassName = "Computer") Then
                pt_MsgBox.MsgBox(de.Name, MsgBoxStyle.OkOnly, Nothing)
            End If
        Next
        pt.DolgozomForm("", False)
    End Sub

    Private Sub lnk_TobbCegKezeles_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_TobbCegKezeles.LinkClicked
        pt.TobbCegBeallitasa()

    End Sub
    Private Sub lnk_NemValasztokceget_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_NemValasztokceget.LinkClicked
        grp_TobbCeg.Visible = False
        TabControl1.Enabled = True
    End Sub

    Private Sub lst_Cegek_DoubleClick(sender As Object, e As EventArgs) Handles lst_Cegek.DoubleClick
        ' A double-click selects a company and presses OK in one step.
        cmd_Rendben.PerformClick()
    End Sub

    Private Sub lst_Cegek_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lst_Cegek.SelectedIndexChanged

    End Sub

    Private Sub lnk_TobbCeg2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_TobbCeg2.LinkClicked
        lnk_TobbCegKezeles_LinkClicked(sender, e)
    End Sub

    Private Sub cmb_Nyelv_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_Nyelv.SelectedIndexChanged
        ' A combo with no selection changes nothing. Index 0 sets Hungarian texts and index 1
        ' English; any other index changes only the flag image.
        If cmb_Nyelv.SelectedIndex < 0 Then Exit Sub

        pct_Nyelv.Image = ImageList1.Images(cmb_Nyelv.SelectedIndex)

        Select Case cmb_Nyelv.SelectedIndex
            Case Is = 0
                lbl_BejelentkezoNev.Text = "Bejelentkező név:"
                lbl_Jelszo.Text = "Jelszó:"
                chk_JegyezzeMeg.Text = "Emlékezzen rám"
                cmd_Megsem.Text = "Mégsem"
                cmd_Rendben.Text = "Rendben"
                TabPage1.Text = "Felhasználó"
                TabPage2.Text = "Adatelérés"
                Usr_InfoText1.Szoveg = "Az alapértelmezett bejelentkező név Rendszergazda, jelszó 1234."
                rdo_Helyi.Text = "Adatbázis a felhasználó számítógépén"
                lbl_helyigep.Text = "Sz.gép neve vagy IP címe:"
                lnk_EzenAGepen.Text = "Ezen a gépen"
                lbl_Adatbazis.Text = "Adatbázis neve:"
                rdo_Tavoli.Text = "Adatok tárolása a ZaldaVik Kft szerverén"
                lbl_tavolikod.Text = "Felhőkód:"
                lnk_TobbCegKezeles.Text = "Több cég kezelése"
            Case Is = 1
                lbl_BejelentkezoNev.Text = "Login name:"
                lbl_Jelszo.Text = "Password"
                chk_JegyezzeMeg.Text = "Remember me"
                cmd_Megsem.Text = "Cancel"
                cmd_Rendben.Text = "OK"
                TabPage1.Text = "User"
                TabPage2.Text = "Database"
                Usr_InfoText1.Szoveg = "The default login name is Rendszergazda with 1234 password."
                rdo_Helyi.Text = "Database on the user computer (LAN, VPN, etc...)"
                lbl_helyigep.Text = "Computer name or IP:"
                lnk_EzenAGepen.Text = "On this computer"
                lbl_Adatbazis.Text = "Database name:"
                rdo_Tavoli.Text = "Store data at ZaldaVik side"
                lbl_tavolikod.Text = "Cloud code:"
                lnk_TobbCegKezeles.Text = "Handling more companies"
        End Select

    End Sub


    Private Sub ToolStripStatusLabel1_Click(sender As Object, e As EventArgs) Handles tsl_Logo.Click
        System.Diagnostics.Process.Start("https://zaldavik.hu")
    End Sub

    Private Sub lnk_BelepesiKepernyoAtlepese_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
        ' Skipping the login screen later presses OK with the stored values, and the password is
        ' filled only when Remember me is checked, so it is forced on and locked.
        chk_JegyezzeMeg.CheckState = CheckState.Checked
        chk_JegyezzeMeg.Enabled = False
        pt.RegWrite("LOGIN_BelepesikepernyoAtlepese", CStr(1))
    End Sub

    Private Sub lnk_UjVerzioEllenorzese_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_UjVerzioEllenorzese.LinkClicked
        pt.UjVerzioEllenorzese(Me, sender)
    End Sub

    Private Sub txt_TavoliEleresKod_GotFocus(sender As Object, e As EventArgs) Handles txt_TavoliEleresKod.GotFocus
        rdo_Tavoli.Checked = True
    End Sub

    Private Sub txt_TavoliEleresKod_TextChanged(sender As Object, e As EventArgs) Handles txt_TavoliEleresKod.TextChanged

    End Sub

    Private Sub lnk_Tavsegitsegkerese_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_Tavsegitsegkerese.LinkClicked
        pt.TavsegitsegKerese()
    End Sub

    Private Sub pct_helyi_Click_1(sender As Object, e As EventArgs)
        rdo_Helyi.Checked = True
    End Sub
    Private Sub pct_tavoli_Click_1(sender As Object, e As EventArgs)

        rdo_Tavoli.Checked = True
    End Sub


    Private Sub lnk_FeliratkozasHirlevelre_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_FeliratkozasHirlevelre.LinkClicked
        Dim frm As New frm_x_PtHirlevelFeliratkozas
        frm.chk_Nem.Visible = False
        pt.ShowForm(frm, ToolTip1, Me, sender, True, True)
    End Sub

    Private Sub chk_BelepesiKepernyoAtlepese_CheckedChanged(sender As Object, e As EventArgs) Handles chk_BelepesiKepernyoAtlepese.CheckedChanged
        ' Keeps the same rule as above: while skipping is on, Remember me stays checked and cannot
        ' be changed.
        If chk_BelepesiKepernyoAtlepese.CheckState = CheckState.Checked Then
            chk_JegyezzeMeg.Enabled = False
            chk_JegyezzeMeg.CheckState = CheckState.Checked
        Else
            chk_JegyezzeMeg.Enabled = True
        End If

    End Sub

    Private Sub chk_BelepesiKepernyoAtlepese_CheckStateChanged(sender As Object, e As EventArgs) Handles chk_BelepesiKepernyoAtlepese.CheckStateChanged
        If lLoaded = True Then
            pt.RegWrite("LOGIN_BelepesikepernyoAtlepese", CStr(chk_BelepesiKepernyoAtlepese.CheckState))
        End If
    End Sub

    Private Sub cmd_FelhokodMutat_Click(sender As Object, e As EventArgs) Handles cmd_FelhokodMutat.Click
        ' vbNullChar means no masking, so the code toggles between hidden and shown.
        If txt_TavoliEleresKod.PasswordChar = vbNullChar Then
            txt_TavoliEleresKod.PasswordChar = "*"
        Else
            txt_TavoliEleresKod.PasswordChar = Microsoft.VisualBasic.ChrW(0)
        End If
    End Sub

    Private Sub cmd_FelhasznaloJelszavaMutat_Click(sender As Object, e As EventArgs) Handles cmd_FelhasznaloJelszavaMutat.Click
        ' This toggle tests for "*" rather than for vbNullChar, but still switches between hidden
        ' and shown.
        If txt_FelhasznaloJelszava.PasswordChar = "*" Then
            txt_FelhasznaloJelszava.PasswordChar = Microsoft.VisualBasic.ChrW(0)
        Else
            txt_FelhasznaloJelszava.PasswordChar = "*"
        End If
    End Sub

    Private Sub lnk_Nevjegy_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
        ' The about dialog is shown modally.
        Dim frm As New frm_Nevjegy
        frm.ShowDialog()
    End Sub
End Class
