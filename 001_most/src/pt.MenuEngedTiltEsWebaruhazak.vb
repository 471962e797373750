' Holds module-level helpers for the billing screens, grouped in regions. They validate a
' customer's country and tax number (formal checks first, then an optional online check), read
' balances, partner item codes, delivery e-mail addresses and payment method ids from the
' database, and enable or disable main-menu items by installed module or user permission. Menu
' items carry state in their Tag: a disabled item is tagged, and later module checks keep tagged
' items disabled. The rest fills combo boxes, opens modal pickers that return an id, and provides
' small array, date, file and keyboard utilities.
Imports System.IO
Imports Devart.Data.PostgreSql

Partial Module pt


#Region "PTSZ"
    ''' <summary>
    ''' Returns True when the customer may be accepted, and reports the reason through cHibaOka and
    ''' lFormailagRendben. The checks run in order and stop at the first decisive one: no billing
    ''' module passes everything; an empty country fails; a foreign country passes; a Hungarian
    ''' company-like name with no tax number only shows a notice and passes; a non-empty malformed
    ''' tax number fails; otherwise the online check decides unless lOnlineNavotNeEllenorizze is
    ''' set. lSikeresNavOszKommunikacio is not reset here, so it keeps the caller's value unless a
    ''' branch sets it.
    ''' </summary>
    Function UgyfelnevEsAdoszamKomplexEllenorzese(cOrszag As String, cUgyfelNev As String, cAdoszam As String,
                                                         Optional ByRef cHibaOka As String = "",
                                                         Optional ByRef lFormailagRendben As Boolean = True,
                                                         Optional ByRef lSikeresNavOszKommunikacio As Boolean = False,
                                                         Optional lOnlineNavotNeEllenorizze As Boolean = False) As Boolean
        ' Reset the outputs so a failed call never carries a reason from an earlier call.
        cHibaOka = ""
        lFormailagRendben = True

        If Not VanIlyenModul(nModul_SzamlazoProgram, False) Then Return True


        If Strim(cOrszag, "", False) = "" Then
            lFormailagRendben = False
            cHibaOka = "Az ügyfél országa nincs megadva."
            Return False
        End If

        ' Foreign customers skip every tax-number rule, and the online flag is set to True so
        ' callers treat the check as completed.
        If MagyarOrszag(cOrszag) = False Then
            lSikeresNavOszKommunikacio = True
            lFormailagRendben = True
            Return True
        End If



        ' Only Hungarian customers reach this point. An empty tax number with a company-like name
        ' is reported but still accepted.
        If MagyarOrszag(cOrszag) And NevAlapjanCeg(cUgyfelNev) And Trim(cAdoszam) = "" Then

            MsgBox("Az ügyfél magyarországi és neve alapján kellene lennie belföldi adószámnak, de az üres!", MsgBoxStyle.Information, Nothing)
            lFormailagRendben = True
            Return True

        End If
        '------------
        If MagyarAdoszam(cAdoszam) = False And Trim(cAdoszam) <> "" Then
            lFormailagRendben = False
            cHibaOka = "Az adószám nem a várt 12345678-1-12 formátumú."
            Return False
        End If
        '-----------------------------------
        If lOnlineNavotNeEllenorizze = False Then
            ' AndAlso keeps an empty tax number from reaching the online check. The online call
            ' fills cHibaOka and the communication flag itself.
            If Trim(cAdoszam) <> "" AndAlso Not AdoszamEllenorzeseNavOsz(cAdoszam, cHibaOka, lSikeresNavOszKommunikacio) Then
                Return False
            End If
        End If

        Return True


    End Function

    ''' <summary>
    ''' Sums the outstanding amount of the customer's non-temporary document headers dated up to
    ''' dDatumig in the given currency, limited to document type id 3. The aggregate yields one row,
    ''' so the value is always read through Sval. If no row comes back, the result stays 0.
    ''' </summary>
    Function UgyfelSzamlaEgyenlege(nPt_t_ugyfel_id As Integer, dDatumig As Date, cPenznem As String) As Double

        UgyfelSzamlaEgyenlege = 0

        Dim dt As DataTable = SQL.Sql2DataTable("SELECT SUM([Hátralék]) AS [Hátralék] FROM pt_v_m_bizonylat_fej WHERE [pt_t_ugyfel_id]=" & nPt_t_ugyfel_id & " AND [tmp]=FALSE AND [Kelt]<='" & SQL.SqlDatum(dDatumig, False, True) & "' AND [Pénznem]='" & SqlT(cPenznem, -1, -1) & "' AND [pt_x_bizonylattipus_id]=" & 3, False, Nothing)
        If dt.Rows.Count = 1 Then
            UgyfelSzamlaEgyenlege = Convert.ToDouble(Sval(dt.Rows(0)("Hátralék")))
        End If


    End Function

    ''' <summary>
    ''' Returns and applies the enabled state. An item already tagged "letiltva_nincs_modul", or a
    ''' caller-forced dependency, stays disabled even if the module is present. For example, a
    ''' second call after the module was installed does not re-enable a tagged item.
    ''' </summary>
    Function MenuEngedTiltModulSzerint(nModul As Integer, ByRef mMenu As ToolStripMenuItem, Optional lLeKellTiltaniModuulOsszefuggesMiatt As Boolean = False) As Boolean
        Dim lFlag As Boolean


        If Strim(mMenu.Tag, "", False) = "letiltva_nincs_modul" Or lLeKellTiltaniModuulOsszefuggesMiatt Then
            lFlag = False
        Else
            lFlag = VanIlyenModul(nModul, False)
        End If
        mMenu.Enabled = lFlag
        ' The tag is written only on disabling, so enabled items keep whatever Tag they had.
        If Not lFlag Then mMenu.Tag = "letiltva_nincs_modul"

        If Fejlesztes() Then
            If lFlag Then
            Else
            End If
        End If

        Return lFlag

    End Function

    ''' <summary>
    ''' Permission handling is delegated entirely to pt_jogosultsagkezeles.
    ''' </summary>
    Sub MenurendszerEngedTiltJogosultsagSzerint()
        pt_jogosultsagkezeles.MenuJogosultsagokAlkalmazasa()
    End Sub

    ''' <summary>
    ''' Earlier permission logic: user group 1 is exempt. For any other group, each permission row
    ''' with viewing denied disables the menu item found by that name and tags it
    ''' "letiltva_jogosultsag". Names with no matching item are skipped, and no item is ever
    ''' re-enabled here.
    ''' </summary>
    Sub MenurendszerEngedTiltJogosultsagSzerint_20260909ig()
        ' The first row of dtPt_v_t_felhasznalo is taken as the logged-in user.
        If dtPt_v_t_felhasznalo.Rows(0)("pt_t_felhasznalocsoportok_id") <> 1 Then
            Dim dt As DataTable = SQL.Sql2DataTable("SELECT [Megtekintés],[Almenü elem neve] FROM pt_v_t_felhasznalocsoportok_engedelyek WHERE [pt_t_felhasznalocsoportok_id]=" & dtPt_v_t_felhasznalo.Rows(0)("pt_t_felhasznalocsoportok_id") & " " &
                                                    "AND [Megtekintés]=FALSE " &
                                                    "ORDER BY id", False, Nothing)
            For i As Integer = 0 To dt.Rows.Count - 1
                Dim mMenu As ToolStripMenuItem = Nothing
                mMenu = GetMenuItem(frm_Main_ref.MenuStrip1, dt.Rows(i)("Almenü elem neve"))
                If Not IsNothing(mMenu) Then
                    mMenu.Enabled = False
                    mMenu.Tag = "letiltva_jogosultsag"
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Returns the first argument that Strim does not reduce to "", unchanged. For example, ("  ",
    ''' "abc") gives "abc", and two blanks give "".
    ''' </summary>
    Function AmelyikAdatNemUres(c1 As String, c2 As String) As String
        If Strim(c1, "", False) <> "" Then
            Return c1
        ElseIf Strim(c2, "", False) <> "" Then
            Return c2
        Else
            Return ""
        End If
    End Function

    Function PartnerOldaliCikkszam(nPt_t_ugyfel_id As Integer, nPt_t_tetel_id As Integer) As String

        ' Non-positive ids short-circuit to "" without querying.
        If nPt_t_tetel_id <= 0 Or nPt_t_ugyfel_id <= 0 Then Return ""

        Dim dt As DataTable = SQL.Sql2DataTable("SELECT [Partner oldali cikkszám] FROM pt_t_tetel_partner_cikkszam WHERE [pt_t_ugyfel_id]=" & nPt_t_ugyfel_id & " AND [pt_t_tetel_id]=" & nPt_t_tetel_id & " LIMIT 1", False, Nothing)
        If dt.Rows.Count = 1 Then
            Return Strim(dt.Rows(0)("Partner oldali cikkszám"), "", False)
        End If

        Return ""
    End Function

    ''' <summary>
    ''' Both beep helpers only differ in the system sound played: Beep for success, Asterisk for
    ''' error.
    ''' </summary>
    Sub BeepOk()
        My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Beep)
    End Sub

    Sub BeepError()
        My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Asterisk)
    End Sub

    ''' <summary>
    ''' Opens a separate connection to the login database on the main host and lists the web shops
    ''' whose remote-access code matches. It binds their names as display text and their ids as
    ''' values, then preselects the first. Any failure, including an empty result, ends in the hiba
    ''' handler, which disposes the connection and shows user, host, database and SSL mode but not
    ''' the password.
    ''' </summary>
    Sub WebaruhazakCmbFeltolt(ByRef cmb_Webaruhazak As ComboBox)

        ' The handler also receives the Err.Raise below, so "no web shop found" is reported the
        ' same way as a connection error.
        On Error GoTo hiba

        Dim ConnectionStringBuilder As New PgSqlConnectionStringBuilder
        Dim cPgWebaruhazakKod As String = ""
        Dim cRegWebaruhazakKod As String = ""

        With ConnectionStringBuilder
            ' In the CegObnoVik branch the code "%" makes the ILIKE match every web shop.
            ' Otherwise the code is read from the registry and decrypted.
            If Not CegObnoVik() Then
                ' Credentials come from stored secrets through SQL.GetPw, and SSL is required. The
                ' other branch reuses the main connection's credentials without SSL.
                .Password = SQL.GetPw(SQL.secPgMostPasswordTm)
                .UserId = SQL.GetPw(SQL.secPgMostUser)
                .SslMode = SslMode.Require
                cRegWebaruhazakKod = DecryptData(RegRead("SQL_TAVOLIELERESKOD", ""))
            Else
                .Password = SQL.PGcon.Password
                .UserId = SQL.PGcon.UserId
                .SslMode = SslMode.Disable
                cRegWebaruhazakKod = "%"
            End If
            ' Only the host is shared with the main connection; the port and database name are
            ' fixed.
            .Host = SQL.PGcon.Host
            .Port = 5432
            .Database = "_pt_most_bejelentkezes"
            .Charset = "UTF8"
        End With

        Dim conn As PgSqlConnection = New PgSqlConnection(ConnectionStringBuilder.ConnectionString)
        conn.Open()
        Dim dt As New DataTable
        Dim da As New PgSqlDataAdapter
        Dim cmd As New PgSqlCommand

        cmd.Connection = conn


        cmd = New PgSqlCommand
        cmd.Connection = conn
        ' With a code that has no wildcards, ILIKE acts as a case-insensitive exact match on the
        ' remote-access code.
        cmd.CommandText = SQL.SqlForm("SELECT [Webáruház neve],[id] FROM pt_kod_es_webaruhazak WHERE [Távoli elérés kód] ILIKE '" & SqlT(cRegWebaruhazakKod, -1, -1) & "' ORDER BY [Webáruház neve]")
        da.SelectCommand = cmd

        dt = New DataTable
        da.Fill(dt)

        ' Zero matches are turned into an error carrying the host and the code used, so the
        ' handler message explains which lookup failed.
        If dt.Rows.Count = 0 Then Err.Raise(1, Nothing, "Nem található webáruház a(z) " & ConnectionStringBuilder.Host & " szerveren '" & cRegWebaruhazakKod & "' felhőkóddal.", Nothing, Nothing)

        ' DataSource is cleared first because a bound ComboBox does not allow its Items to be
        ' modified.
        cmb_Webaruhazak.DataSource = Nothing
        cmb_Webaruhazak.Items.Clear()

        cmb_Webaruhazak.DataSource = dt
        cmb_Webaruhazak.DisplayMember = "Webáruház neve"
        cmb_Webaruhazak.ValueMember = "id"

        If cmb_Webaruhazak.Items.Count > 0 Then cmb_Webaruhazak.SelectedIndex = 0
        conn.Dispose()

        Exit Sub

hiba:
        ' conn is checked because the error may occur before the connection object was created.
        If conn IsNot Nothing Then conn.Dispose()
        HibaUz("Adatbázishoz tartozó webáruházak elérési adatainak lekérdezése nem sikerült." &
               vbCrLf & "User: " & ConnectionStringBuilder.UserId &
               vbCrLf & "Host: " & ConnectionStringBuilder.Host &
               vbCrLf & "Database: " & ConnectionStringBuilder.Database &
               vbCrLf & "SSL mode: " & ConnectionStringBuilder.SslMode, Err.GetException, False, True, False, "")
        ' Clearing Err keeps the handled error from being seen by the caller.
        Err.Clear()

    End Sub

    Sub Afakulcsok2Cmb(ByRef cmb As ComboBox)

        ' Only active VAT rates are listed, ordered by name; "Összes" is passed to Sql2ComboBox as
        ' its last argument.
        SQL.Sql2ComboBox("SELECT [ÁFA neve],[id] FROM pt_t_afakulcs WHERE [Aktív]=TRUE ORDER BY [ÁFA neve]", cmb, Nothing, False, "", "Összes")

    End Sub

    ''' <summary>
    ''' Adds the e-mail addresses of the document's delivery address to aEmailTo. The stored
    ''' customer delivery address must match the document's name, city and address and have e-mail
    ''' sending enabled. Addresses are split on spaces and appended only if not already present.
    ''' Example: aEmailTo = {"a@x"} and stored "a@x b@y" gives {"a@x", "b@y"}.
    ''' </summary>
    Sub BizonylatSzallitasiCimenekEmaileenekFelolvasasa(nPt_m_bizonylat_fej_id As Integer, ByRef aEmailTo() As String)

        Dim dt As DataTable
        Dim dtu As DataTable

        dt = SQL.Sql2DataTable("SELECT * FROM pt_m_bizonylat_fej_szallitasicim WHERE [pt_m_bizonylat_fej_id]=" & nPt_m_bizonylat_fej_id & " LIMIT 1", False, Nothing)
        If dt.Rows.Count = 1 Then
            ' dtu first holds the document's customer id and is then reused for the address
            ' lookup.
            dtu = SQL.Sql2DataTable("SELECT [pt_t_ugyfel_id] FROM pt_m_bizonylat_fej WHERE [id]=" & nPt_m_bizonylat_fej_id & " LIMIT 1", False, Nothing)
            dtu = SQL.Sql2DataTable("SELECT [Email(ek)] FROM pt_t_ugyfel_szallitasicim WHERE [pt_t_ugyfel_id]=" & dtu.Rows(0)("pt_t_ugyfel_id") & " " &
                                                                                       "AND [Név]='" & SqlT(dt.Rows(0)("Név"), -1, -1) & "' " &
                                                                                       "AND [Helység]='" & SqlT(dt.Rows(0)("Helység"), -1, -1) & "' " &
                                                                                       "AND [Cím]='" & SqlT(dt.Rows(0)("Cím"), -1, -1) & "' " &
                                                                                       "AND [Email címre bizonylat küldése]=TRUE", False, Nothing)
            ' Exactly one matching stored address is required; zero or several leave the array
            ' untouched.
            If dtu.Rows.Count = 1 Then
                Dim aTmp() As String = Split(dtu.Rows(0)("Email(ek)"), " ")
                For i As Integer = 0 To UBound(aTmp)
                    If TombenKeres(aEmailTo, aTmp(i), False) < 0 Then
                        ' A Nothing array is created with one slot; otherwise it grows by one,
                        ' keeping its contents.
                        If IsNothing(aEmailTo) Then
                            ReDim aEmailTo(0)
                        Else
                            ReDim Preserve aEmailTo(UBound(aEmailTo) + 1)
                        End If
                        aEmailTo(UBound(aEmailTo)) = Strim(aTmp(i), "", False)
                    End If
                Next
            End If
        End If

    End Sub
#End Region

#Region "pt szerkesztő barátok"

    ''' <summary>
    ''' True when the first cMi.Length characters of cMinek, as returned by SLeft, equal cMi. For
    ''' example, ("Számla", "Szá") gives True.
    ''' </summary>
    Function SztringEleje(cMinek As String, cMi As String) As Boolean
        If SLeft(cMinek, cMi.Length) = cMi Then
            Return True
        Else
            Return False
        End If
    End Function

    Sub ComboboxFeltolteseDatumMezokkel(ByRef cmb As ComboBox, cTablaNeve As String)
        cmb.Items.Clear()
        cmb.Sorted = True
        ' LIMIT 0 returns only the schema, which is all that is needed to read column types.
        Dim dt As DataTable = SQL.Sql2DataTable("SELECT * FROM " & cTablaNeve & " LIMIT 0", False, Nothing)
        For i As Integer = 0 To dt.Columns.Count - 1
            ' Columns are recognised by the .NET type name, so both DateTime and Date columns are
            ' offered.
            If dt.Columns(i).DataType.Name.ToString() = "DateTime" Or dt.Columns(i).DataType.Name.ToString() = "Date" Then
                cmb.Items.Add(dt.Columns(i).ColumnName)
            End If
        Next
        If cmb.Items.Count > 0 Then cmb.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Returns a new bitmap of the given size filled with one colour. Width and height must be
    ''' positive, or the Bitmap constructor throws.
    ''' </summary>
    Function EgyszinuKep(nSzelessegPx As Integer, nMagassagPx As Integer, cHatterszin As Color) As Image

        Dim bitmap As Bitmap = New Bitmap(nSzelessegPx, nMagassagPx)

        Using g As Graphics = Graphics.FromImage(bitmap)
            Dim hatterecset As SolidBrush = New SolidBrush(cHatterszin)
            g.FillRectangle(hatterecset, 0, 0, nSzelessegPx, nMagassagPx)
            hatterecset.Dispose()
        End Using

        ' The PictureBox only carries the image to the return value and is disposed afterwards.
        Dim pic As New PictureBox()
        pic.Image = bitmap


        EgyszinuKep = pic.Image
        pic.Dispose()

    End Function

    ''' <summary>
    ''' True if the header's flag column is set, or if its closing text contains the marker
    ''' sentence. The id must exist, since Rows(0) is read without a count check.
    ''' </summary>
    Function PTSZbolAtvettBizonylat(nPt_m_bizonylat_fej_id As Integer) As Boolean
        Dim dt As DataTable = SQL.Sql2DataTable("SELECT [PTSZ programból átvett bizonylat],[Bizonylatzáró szöveg] FROM pt_m_bizonylat_fej WHERE [id]=" & nPt_m_bizonylat_fej_id, False, Nothing)


        If dt.Rows(0)("PTSZ programból átvett bizonylat") Then Return True
        ' The closing text is stored as RTF, so it is converted to plain text before the marker is
        ' searched.
        If InStr(Rtf2Txt(Sql2Rtf(Strim(dt.Rows(0)("Bizonylatzáró szöveg"), "", False))), "EZ A BIZONYLAT NEM A ZALDAVIK MOST SZOFTVERÉVEL KÉSZÜLT") > 0 Then Return True
        Return False

    End Function

    ''' <summary>
    ''' Logs the opened menu path, then prunes old log rows. The path is built by walking OwnerItem
    ''' links upward and stops below a split button. Example: File &gt; Export &gt; CSV collects
    ''' "Export/CSV/", the trailing slash is cut, and the top item is prefixed, giving
    ''' "File/Export/CSV".
    ''' </summary>
    Sub MenunyitasNaplozasa(ByRef mnu As ToolStripMenuItem)
        Dim cNev As String = ""
        Dim cm As ToolStripMenuItem = mnu

        Do Until IsNothing(cm.OwnerItem)
            cNev = cm.Text & "/" & cNev
            If cm.OwnerItem.GetType().Name <> "ToolStripSplitButton" Then
                cm = cm.OwnerItem
            Else
                Exit Do
            End If
        Loop

        cNev = SLeft(cNev, cNev.Length - 1)

        ' After the loop, cm is the top item or sits directly under a split button, so the prefix
        ' is that owner's text or the item's own text.
        cNev = R(If(cm.OwnerItem IsNot Nothing, cm.OwnerItem.Text, cm.Text)) & "/" & cNev

        SQL.Sql2Execute("INSERT INTO pt_x_login_naplo_tevekenyseg SET " &
                   "[pt_x_login_naplo_id]=" & frm_Main_ref.nPt_x_login_naplo_id & "," &
                   "[Menüpont]='" & SqlT(SRight(cNev, 255), -1, -1) & "'," &
                   "[Nyitás időpontja]=NOW() ", False, -1, True, 60, -1, "", "id")

        ' Each logged opening also deletes entries older than one year, which keeps the table
        ' bounded without a separate job.
        SQL.Sql2Execute("DELETE FROM pt_x_login_naplo_tevekenyseg WHERE [Nyitás időpontja]<='" & SQL.SqlDatum(Snow(False, False).AddYears(-1), False, True) & "'", False, -1, True, 60, -1, "", "id")

    End Sub

    ''' <summary>
    ''' Matches the name case-insensitively in full, or as a substring of the note. Only a single
    ''' match returns its id; none or several return -1, or raise unless lSilent. Example: "kártya"
    ''' matches the name "Kártya" and also a note containing "bankkártya", so two rows give -1.
    ''' </summary>
    Function FizetesiModMegnevezes2Id(cFizetesiModMegnevezes As String, lSilent As Boolean) As Integer
        Dim dt As DataTable

        Dim cInfo As String = pt_dic.x("A fizetési mód azonosítása a fizetési mód teljes egyezésével vagy a megjegyzésben lévő szöveggel részleges egyezéssel törénik.")

        dt = SQL.Sql2DataTable("SELECT [id] FROM pt_t_fizetesimod WHERE [Fizetési mód] ILIKE '" & SqlT(cFizetesiModMegnevezes, -1, -1) & "' OR [Megjegyzés] ILIKE '%" & SqlT(cFizetesiModMegnevezes, -1, -1) & "%' ", False, Nothing)
        Select Case dt.Rows.Count
            Case 0
                If Not lSilent Then Err.Raise(1, Nothing, "Nem található ez a fizetési mód a törzsben: " & cFizetesiModMegnevezes & vbCrLf & cInfo, Nothing, Nothing)
                Return -1
            Case 1
                Return dt.Rows(0)("id")
            Case Else
                If Not lSilent Then Err.Raise(1, Nothing, "Több fizetési mód is azonosítható ezzel: " & cFizetesiModMegnevezes & vbCrLf & cInfo, Nothing, Nothing)
                Return -1
        End Select
    End Function

    ''' <summary>
    ''' On equal dates both helpers return d2. Their return type is undeclared, so the result is an
    ''' Object.
    ''' </summary>
    Function MinDate(d1 As Date, d2 As Date)
        If d1 < d2 Then Return d1
        Return d2
    End Function

    Function MaxDate(d1 As Date, d2 As Date)
        If d1 > d2 Then Return d1
        Return d2
    End Function

    ''' <summary>
    ''' Reads column types from the grid's table but adds the header text from DataGridView1 at the
    ''' same index, so both column lists must stay in the same order. The given default is selected
    ''' first; otherwise the first item is selected.
    ''' </summary>
    Sub ComboboxFeltolteseDatumMezokkelGridbol(ByRef cmb As ComboBox, usrgrd As usr_datagridview, Optional cAlapertelmezettKeltmezoNeve As String = "")
        Dim [cType] As String

        cmb.Sorted = True

        For i As Integer = 0 To usrgrd.table.Columns.Count - 1
            [cType] = usrgrd.table.Columns(i).DataType.Name
            If [cType] = "DateTime" Or [cType] = "Date" Then
                cmb.Items.Add(usrgrd.DataGridView1.Columns(i).HeaderText)
            End If
        Next

        If cAlapertelmezettKeltmezoNeve <> "" Then CmbSelect(cmb, cAlapertelmezettKeltmezoNeve, False, False)

        If cmb.SelectedIndex < 0 And cmb.Items.Count > 0 Then cmb.SelectedIndex = 0
    End Sub

    Function MennyisegiKedvezmenySzazalek(nPt_t_tetel_id As Integer, nMennyiseg As Double) As Single

        ' The percentage is computed by a database function. Its single scalar is converted to
        ' Single on return.
        Dim dt As DataTable = SQL.Sql2DataTable("SELECT MennyisegiKedvezmenytetelreSzazalekban(" & nPt_t_tetel_id & "," & SqlSzam(nMennyiseg, False) & ")", False, Nothing)


        Return dt.Rows(0)(0)

    End Function

#End Region

#Region "frm_combokeresovel"
    ''' <summary>
    ''' Returns the selected value only when the dialog ends with OK, otherwise -1.
    ''' </summary>
    Function ComboboxKeresovel(cInfoSzoveg As String, aMezok() As String, cSqlTabla As String, cWhere As String) As Integer

        Dim f As New frm_ComboKeresovel(cInfoSzoveg, aMezok, cSqlTabla, cWhere)

        If ShowForm(f, Nothing, Nothing, Nothing, True, False) = DialogResult.OK Then
            Return f.Usr_ComboKeresovel1.SelectedValue
        Else
            Return -1
        End If


    End Function
#End Region

#Region "frm_x_GriddelValaszt"
    ''' <summary>
    ''' Loads cSQL into the grid and, on OK, returns the selected row's value from cIdOszlopNeve.
    ''' Cancelling returns 0, not -1 as ComboboxKeresovel does.
    ''' </summary>
    Function GriddelValaszt(cSQL As String, cMagyarazoSzovegVlasztashoz As String, Optional cIdOszlopNeve As String = "id") As Integer

        Dim f As New frm_x_GriddelValaszt
        f.Text = cMagyarazoSzovegVlasztashoz
        f.lbl_Info.Text = cMagyarazoSzovegVlasztashoz
        f.Usr_datagridview1.Adatfeltoltes(cSQL, Nothing, "", Nothing, Nothing, "", "", "", "", False)
        f.cIdMezoNeve = cIdOszlopNeve

        If ShowForm(f, Nothing, Nothing, Nothing, True, False) = DialogResult.OK Then
            Return f.Usr_datagridview1.GetID(cIdOszlopNeve)
        Else
            Return 0
        End If

    End Function
#End Region

    ''' <summary>
    ''' Megadja az ország adott nyelven mit tartalmaz
    ''' </summary>
    Function OrszagNyelveken(cOrszagNeveHun As String, Optional cNyelv1 As String = "", Optional cNyelv2 As String = "") As String
        ' Without languages, the Hungarian name is returned. HUN yields the Hungarian name; any
        ' other code, including an empty first code, yields the "Ország ENG" column, or the
        ' Hungarian name if the country is not found. A second code appends "-" and its name. For
        ' example, ("", "HUN") gives the English name followed by "-" and the Hungarian one.
        If cNyelv1 = "" And cNyelv2 = "" Then Return cOrszagNeveHun

        Dim dt As DataTable

        If cNyelv1 = "HUN" Then
            OrszagNyelveken = cOrszagNeveHun
        Else
            dt = SQL.Sql2DataTable("SELECT * FROM pt_t_orszag WHERE [Ország]='" & SqlT(cOrszagNeveHun, -1, -1) & "' LIMIT 1", False, Nothing)
            If dt.Rows.Count = 1 Then
                OrszagNyelveken = dt.Rows(0)("Ország ENG")
            Else
                OrszagNyelveken = cOrszagNeveHun
            End If
        End If

        If cNyelv2 <> "" Then
            OrszagNyelveken &= "-"

            If cNyelv2 = "HUN" Then
                OrszagNyelveken &= cOrszagNeveHun
            Else
                dt = SQL.Sql2DataTable("SELECT * FROM pt_t_orszag WHERE [Ország]='" & SqlT(cOrszagNeveHun, -1, -1) & "' LIMIT 1", False, Nothing)
                If dt.Rows.Count = 1 Then
                    OrszagNyelveken &= dt.Rows(0)("Ország ENG")
                Else
                    OrszagNyelveken &= cOrszagNeveHun
                End If
            End If

        End If

    End Function


    ''' <summary>
    ''' Copies the non-null, non-empty elements in order. The result can be a zero-length array but
    ''' never Nothing.
    ''' </summary>
    Function Array_UresErtekekTorlese(myArray() As String) As String()
        Dim newArray(-1) As String

        For Each element As String In myArray
            If Not String.IsNullOrEmpty(element) Then
                Array.Resize(newArray, newArray.Length + 1)
                newArray(newArray.Length - 1) = element
            End If
        Next

        Return newArray
    End Function

    ''' <summary>
    ''' Returns False on any exception, such as a locked file or a bad path. File.Delete does not
    ''' throw for a missing file, so that case returns True.
    ''' </summary>
    Function FileDelete(cFileNeve As String) As Boolean
        Try
            File.Delete(cFileNeve)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Pre-increment: n = 4 becomes 5 and 5 is returned.
    ''' </summary>
    Function Inc(ByRef n As Integer) As Integer
        n += 1
        Return n
    End Function

    ''' <summary>
    ''' Only Checked maps to True; Indeterminate counts as False.
    ''' </summary>
    Function CheckState2Bool(n As System.Windows.Forms.CheckState)
        If n = System.Windows.Forms.CheckState.Checked Then
            Return True
        Else
            Return False
        End If
    End Function

    Function IsShiftKeyPressed() As Boolean
        ' Tests only the Shift bit, so Shift held together with Ctrl or Alt also returns True.
        Return (Control.ModifierKeys And Keys.Shift) = Keys.Shift
    End Function

    ''' <summary>
    ''' Shows the message with the text log in a viewer set up for "csv", using a value derived from
    ''' the title through Eke. It returns the dialog result from ShowForm.
    ''' </summary>
    Function MsgBox_SzovegesNaploval(cCim As String, cUzenet As String, cSzovegesNaplo As String, frmFormOwnerhez As Form) As MsgBoxResult

        Dim f As New frm_x_MsgBox_SzovegesNaploval

        f.Text = cCim
        f.txt_Uzenet.Text = cUzenet
        f.Usr_TextMgjelenito1.Ini(cSzovegesNaplo, Eke(cCim, True), "csv")

        Return ShowForm(f, frm_Main_ref.ToolTip1, frmFormOwnerhez, Nothing, True, True)

    End Function



End Module
