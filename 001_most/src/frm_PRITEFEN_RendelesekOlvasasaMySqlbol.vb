''' <summary>
''' A PRITEFEN webáruház rendeléseinek felolvasása a webáruház MySQL adatbázisából (elérés:
''' frm_PRITEFEN_RendelesekOlvasasaMySqlbol_MySqlSetup_Adatlap) bejövő rendelés bizonylatokká, a
''' többi webáruház-illesztéshez (cls_ShopRenter) hasonlóan: ügyfél felvétele vagy frissítése email
''' cím alapján, hiányzó tétel felvétele cikkszám alapján, bizonylat a kiválasztott tömbbe, sorszám
''' és előfoglalás. Egy rendelés csak egyszer kerül be ([Webes azonosító] = a rendelés azonosítója).
''' A webáruház táblái:
'''   rendeles (id, datum, email, nev, ceg, adoszam, telefon, irsz, telepules, cim, orszag,
'''             szall_nev, szall_irsz, szall_telepules, szall_cim, szall_orszag, fizetesi_mod, megjegyzes)
'''   rendeles_tetel (rendeles_id, cikkszam, megnevezes, mennyiseg, brutto_egysegar)
''' lPerformStart: a robot (frm_Robot) indítja, ilyenkor megjelenéskor fut és bezár; a hiba a cError-ba,
''' a felvett rendelések száma az nRendelesDb-be kerül.
''' </summary>
Public Class frm_PRITEFEN_RendelesekOlvasasaMySqlbol

    Public lPerformStart As Boolean = False
    Public cError As String = ""
    Public nRendelesDb As Integer = 0

    Private Sub frm_PRITEFEN_RendelesekOlvasasaMySqlbol_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The block list holds only incoming-order blocks that are active and not modified; its
        ' display text is the block name and its value is the block id that Felolvasas later
        ' reads.
        SQL.Sql2ComboBox("SELECT [Tömb elnevezése],[id] FROM pt_t_bizonylat_tombok WHERE [pt_x_bizonylattipus_id]=" & Biztip.BejovoRendeles & " AND [Aktív]=TRUE AND [Módosítva]=FALSE ORDER BY [Tömb elnevezése]", cmb_Tomb, Nothing, False, "", "Összes")
        If cmb_Tomb.Items.Count > 0 Then
            ' Restores the block used last time, which cmd_Start_Click stores under the form and
            ' control name; the default is 0. If the stored id is no longer in the list,
            ' SelectedIndex stays negative, so the first block is chosen.
            cmb_Tomb.SelectedValue = CInt(Sval(RegRead_AB(Me.Name & "_" & cmb_Tomb.Name, 0, True, 0)))
            If cmb_Tomb.SelectedIndex < 0 Then cmb_Tomb.SelectedIndex = 0
        End If
        ' Az utolsó felolvasott rendelés napjától (még nincs ilyen: az utolsó 30 nap).
        Dim dt As DataTable = SQL.Sql2DataTableP("SELECT MAX([Vevői rendelés dátuma]) FROM pt_m_bizonylat_fej WHERE [pt_x_bizonylattipus_id]=? AND [Webes azonosító] LIKE 'PRITEFEN-%'", {Biztip.BejovoRendeles}, True)
        ' The start date is the latest customer-order date among incoming orders already imported
        ' with the PRITEFEN- prefix. Because the web query uses datum>=, that day is fetched again
        ' and its imported orders are skipped by the duplicate check in Felolvasas. With no
        ' earlier import, the last 30 days are used.
        If Not IsNothing(dt) AndAlso dt.Rows.Count = 1 AndAlso Not IsDBNull(dt.Rows(0)(0)) Then
            dtp_Datumtol.Value = CDate(dt.Rows(0)(0)).Date
        Else
            dtp_Datumtol.Value = Today.AddDays(-30)
        End If
    End Sub

    Private Sub frm_PRITEFEN_RendelesekOlvasasaMySqlbol_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Only the robot sets lPerformStart; in that mode the import runs unattended and the form
        ' closes, leaving cError and nRendelesDb for the caller to read.
        If Not lPerformStart Then Exit Sub
        ' Repaints the form before the long import starts, so the window is not left blank while
        ' the work runs.
        Refresh()
        Felolvasas()
        Me.Close()
    End Sub

    Private Sub Naplo(cSzoveg As String)
        txt_Naplo.AppendText(Format(Now, "HH:mm:ss") & " - " & cSzoveg & vbCrLf)
        ' DoEvents lets each log line show while the import loop is still running on the UI
        ' thread.
        Application.DoEvents()
    End Sub

    Private Sub cmd_Start_Click(sender As Object, e As EventArgs) Handles cmd_Start.Click
        ErrorProvider1.Clear()
        ' A value of zero or less means no usable block is selected, so nothing is started.
        If Sval(cmb_Tomb.SelectedValue) <= 0 Then
            SetError(cmb_Tomb, ErrorProvider1, "Nincs aktív bejövő rendelés bizonylattömb (Törzsadatok / Bizonylattömbök).")
            Exit Sub
        End If
        ' Saves the chosen block so the next Load, including a robot run, picks the same block.
        RegWrite_AB(Me.Name & "_" & cmb_Tomb.Name, Sval(cmb_Tomb.SelectedValue), True, 0)
        Felolvasas()
        If cError <> "" Then
            HibaUz("Rendelések felolvasása (PRITEFEN) közben hiba történt: " & cError, Nothing, False, False, False, "")
        Else
            pt_MsgBox.MsgBox(pt_dic.x("Felvett új rendelések száma") & ": " & nRendelesDb, MsgBoxStyle.Information, Me.Text)
        End If
    End Sub

    Private Sub lnk_MySqlBeallitas_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_MySqlBeallitas.LinkClicked
        ShowForm(New frm_PRITEFEN_RendelesekOlvasasaMySqlbol_MySqlSetup_Adatlap, ToolTip1, Me, sender, True, False)
    End Sub

    Private Function MySqlKapcsolat() As MySql.Data.MySqlClient.MySqlConnection
        Dim b As New MySql.Data.MySqlClient.MySqlConnectionStringBuilder
        b.Server = RegRead_AB("txt_PRITEFEN_MySql_Szerver", "", True, 0)
        ' The port defaults to 3306 when none is stored.
        b.Port = CUInt(Sval(RegRead_AB("nud_PRITEFEN_MySql_Port", "3306", True, 0)))
        b.Database = RegRead_AB("txt_PRITEFEN_MySql_Adatbazis", "", True, 0)
        b.UserID = RegRead_AB("txt_PRITEFEN_MySql_Felhasznalo", "", True, 0)
        b.Password = RegRead_AB("txt_PRITEFEN_MySql_Jelszo", "", True, 0)
        ' utf8mb4 lets accented and other multi-byte characters in names and addresses arrive
        ' intact.
        b.CharacterSet = "utf8mb4"
        ' This is thrown before any connection is made. Felolvasas catches it and puts its text
        ' into cError.
        If b.Server = "" Then Throw New Exception("A webáruház MySQL elérése nincs beállítva.")
        Return New MySql.Data.MySqlClient.MySqlConnection(b.ConnectionString)
    End Function

    ''' <summary>
    ''' A dtp_Datumtol óta leadott, még fel nem vett rendelések felvétele.
    ''' </summary>
    Public Sub Felolvasas()
        ' Clears the result fields first, so a robot run that reads them never sees a previous
        ' run's values.
        cError = ""
        nRendelesDb = 0
        cmd_Start.Enabled = False
        Dolgozom(Me, True)
        Try
            ' The block, the default VAT rate and the piece unit are all checked before the web
            ' database is opened, so missing master data stops the run before any order is
            ' written.
            Dim nTomb As Integer = CInt(Sval(cmb_Tomb.SelectedValue))
            If nTomb <= 0 Then Throw New Exception("Nincs aktív bejövő rendelés bizonylattömb.")
            Dim dtAfa As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_t_afakulcs WHERE [Alapértelmezett]=TRUE LIMIT 1")
            If dtAfa.Rows.Count = 0 Then Throw New Exception("Nincs alapértelmezett ÁFA kulcs beállítva az ÁFA törzsben.")
            Dim dtMe As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_t_mennyisegiegyseg WHERE [Mértékegység] ILIKE 'DARAB' OR [Mértékegység] ILIKE 'DB' ORDER BY [id] LIMIT 1")
            If dtMe.Rows.Count = 0 Then Throw New Exception("Nincs 'Darab' vagy 'Db' mennyiségi egység a mennyiségi egység törzsben.")

            Using con As MySql.Data.MySqlClient.MySqlConnection = MySqlKapcsolat()
                Naplo(pt_dic.x("Kapcsolódás a webáruház adatbázisához..."))
                con.Open()
                Dim dtRendelesek As New DataTable
                ' Orders are processed oldest first, with id breaking ties between orders of the
                ' same date.
                Using cmd As New MySql.Data.MySqlClient.MySqlCommand("SELECT * FROM rendeles WHERE datum>=@datumtol ORDER BY datum,id", con)
                    cmd.Parameters.AddWithValue("@datumtol", dtp_Datumtol.Value.Date)
                    Using da As New MySql.Data.MySqlClient.MySqlDataAdapter(cmd)
                        da.Fill(dtRendelesek)
                    End Using
                End Using
                Naplo(pt_dic.x("Rendelések a webáruházban a megadott naptól") & ": " & dtRendelesek.Rows.Count)
                ' Math.Max keeps Maximum at 1 or more, so an empty result still gives a valid
                ' progress bar.
                ProgressBar1.Maximum = Math.Max(dtRendelesek.Rows.Count, 1)
                ProgressBar1.Value = 0

                For Each r As DataRow In dtRendelesek.Rows
                    ProgressBar1.Increment(1)
                    ' For example, web order id 1234 becomes PRITEFEN-1234. This key is stored in
                    ' the header and used to detect orders that were already imported.
                    Dim cWebesAzonosito As String = "PRITEFEN-" & Strim(r("id"))
                    ' Only non-temporary headers (tmp=FALSE) count as already imported.
                    If SQL.Sql2DataTableP("SELECT [id] FROM pt_m_bizonylat_fej WHERE [Webes azonosító]=? AND [pt_x_bizonylattipus_id]=? AND [tmp]=FALSE LIMIT 1", {Strim(cWebesAzonosito), Biztip.BejovoRendeles}).Rows.Count > 0 Then Continue For

                    Dim dtTetelek As New DataTable
                    Using cmd As New MySql.Data.MySqlClient.MySqlCommand("SELECT cikkszam,megnevezes,mennyiseg,brutto_egysegar FROM rendeles_tetel WHERE rendeles_id=@id", con)
                        cmd.Parameters.AddWithValue("@id", r("id"))
                        Using da As New MySql.Data.MySqlClient.MySqlDataAdapter(cmd)
                            da.Fill(dtTetelek)
                        End Using
                    End Using
                    ' Each order is written in its own transaction, so orders finished before a
                    ' failure stay saved and are counted in nRendelesDb.
                    EgyRendelesRogzitese(r, dtTetelek, cWebesAzonosito, nTomb, dtAfa.Rows(0), dtMe.Rows(0))
                    nRendelesDb += 1
                    Naplo(pt_dic.x("Felvett rendelés") & ": " & cWebesAzonosito & " - " & Strim(r("nev")))
                Next
            End Using
        Catch ex As Exception
            ' A failure inside EgyRendelesRogzitese leaves its transaction open, so it is
            ' cancelled here before the error text is stored. The loop stops at the first failing
            ' order.
            If SQL.lTransactionActive Then SQL.CancelTransaction()
            cError = ex.Message
            Naplo(pt_dic.x("HIBA") & ": " & cError)
        End Try
        ' Runs after both success and failure, so the count is always logged and the controls are
        ' re-enabled.
        Naplo(pt_dic.x("Felvett új rendelések száma") & ": " & nRendelesDb)
        Dolgozom(Me, False)
        cmd_Start.Enabled = True
    End Sub

    Private Function Mezo(r As DataRow, cNev As String) As String
        ' A column missing from the web table reads as an empty string instead of raising an
        ' error.
        If Not r.Table.Columns.Contains(cNev) Then Return ""
        Return Strim(r(cNev))
    End Function

    ''' <summary>
    ''' Egy rendelés: ügyfél, tételek, fej és tételsorok egy tranzakcióban, majd sorszám és előfoglalás.
    ''' </summary>
    Private Sub EgyRendelesRogzitese(r As DataRow, dtTetelek As DataTable, cWebesAzonosito As String, nTomb As Integer, drAfa As DataRow, drMe As DataRow)
        Dim cSql As String
        Dim cEmail As String = Mezo(r, "email")
        ' CDate throws if the order date is null or invalid; the exception stops the run through
        ' Felolvasas.
        Dim dKelt As Date = CDate(r("datum"))

        SQL.BeginTransaction("Egy rendelés rögzítése.", IsolationLevel.ReadCommitted, Nothing)

        'Ügyfél: új, vagy a fontosabb adatai frissülnek.
        Dim dtUgyfel As DataTable = SQL.Sql2DataTableTranzakciobanP("SELECT [id] FROM pt_t_ugyfel WHERE [Email]=? AND [Email]<>'' LIMIT 1", {Strim(cEmail)})
        Dim aErtekek As New List(Of Object)
        ' The INSERT variant puts Email first, so its value is added to aErtekek first. The values
        ' must stay in the same order as the ? placeholders.
        cSql = IIf(dtUgyfel.Rows.Count = 0, "INSERT INTO pt_t_ugyfel SET [Email]=?,", "UPDATE pt_t_ugyfel SET ")
        If dtUgyfel.Rows.Count = 0 Then aErtekek.Add(Strim(cEmail))
        cSql &= "[Számlázási név]=?,"
        ' The billing name is the company name when one is given; otherwise it is the person's
        ' name.
        aErtekek.Add(Strim(IIf(Mezo(r, "ceg") <> "", Mezo(r, "ceg"), Mezo(r, "nev"))))
        ' The tax number is written only when the order has one, so an existing customer's tax
        ' number is not erased.
        If Mezo(r, "adoszam") <> "" Then cSql &= "[Adószám]=?," : aErtekek.Add(Strim(Mezo(r, "adoszam")))
        cSql &= "[Számlázási település]=?,[Számlázási irányítószám]=?,[Számlázási ország]=?,[Számlázási cím]=?,"
        cSql &= "[Postázási név]=?,[Postázási település]=?,[Postázási irányítószám]=?,[Postázási ország]=?,[Postázási cím]=?,[Telefon]=?,"
        ' This order must match the placeholders added by the two preceding cSql lines: four
        ' billing fields, five shipping fields, then the phone.
        For Each cMezo As String In {"telepules", "irsz", "orszag", "cim", "szall_nev", "szall_telepules", "szall_irsz", "szall_orszag", "szall_cim", "telefon"}
            aErtekek.Add(Strim(Mezo(r, cMezo)))
        Next
        cSql &= "[Webes regisztráció]=TRUE,[Utolsó módosítás időpontja]=NOW() "
        Dim nUgyfel As Integer = 0
        If dtUgyfel.Rows.Count = 0 Then
            ' nUgyfel is passed in to receive the new customer's id, which the following re-read
            ' uses.
            SQL.Add2TransactionP(cSql, aErtekek.ToArray, nUgyfel)
        Else
            ' For an update, the id is appended last to fill the WHERE placeholder.
            nUgyfel = dtUgyfel.Rows(0)("id")
            aErtekek.Add(nUgyfel)
            SQL.Add2TransactionP(cSql & "WHERE [id]=?", aErtekek.ToArray)
        End If
        ' The customer row is read back inside the transaction, so the header copies the values as
        ' stored rather than the raw web fields.
        Dim drUgyfel As DataRow = SQL.Sql2DataTableTranzakciobanP("SELECT * FROM pt_t_ugyfel WHERE [id]=? LIMIT 1", {nUgyfel}).Rows(0)

        'Fizetési mód: a webes név szerint, ha nincs ilyen, az alapértelmezett.
        Dim dtFiz As DataTable = SQL.Sql2DataTableTranzakciobanP("SELECT * FROM pt_t_fizetesimod WHERE [Fizetési mód] ILIKE ? LIMIT 1", {Strim(Mezo(r, "fizetesi_mod"))})
        If dtFiz.Rows.Count = 0 Then dtFiz = SQL.Sql2DataTableTranzakcioban("SELECT * FROM pt_t_fizetesimod WHERE [Alapértelmezett]=TRUE LIMIT 1")
        If dtFiz.Rows.Count = 0 Then Throw New Exception("A rendelés fizetési módja (" & Mezo(r, "fizetesi_mod") & ") nincs a fizetési módok törzsben, és alapértelmezett fizetési mód sincs.")
        Dim cFiz As String = Strim(dtFiz.Rows(0)("Fizetési mód"))
        Dim cTargy As String = "Megrendelés a PRITEFEN webáruházból."

        cSql = "INSERT INTO pt_m_bizonylat_fej SET [pt_x_bizonylattipus_id]=?,[Kelt]=?,[Bizonylat megjegyzés]=?,[pt_t_ugyfel_id]=?,[Ügyfél neve]=?,[Ügyfél címe]=?,[Pénznem]='HUF'," &
               "[Fizetési mód]=?,[pt_t_fizetesimod_id]=?,[Fizetési mód elsődleges]=?,[Fizetési mód másodlagos]=?,[Csomagolás csomagok száma]=1,[Nyelv1]='HUN',[Nyelv2]=''," &
               "[pt_t_bizonylat_tombok_id]=?,[Bizonylat sorszám]=?,[pt_t_felhasznalo_id]=?,[pt_t_cegadatok_id]=?,[Ügyfél adószám]=?,[Kapcsolattartó neve]=?," &
               "[Bizonylat tárgya]=?,[Bizonylat tárgya szöveg]=?,[Határidő]=?,[Ügyfél település]=?,[Ügyfél irányítószám]=?,[Ügyfél ország]=?,[Ügyfél cím]=?," &
               "[Ügyfél email]=?,[Ügyfél telefon]=?,[Webes azonosító]=?,[Vevői rendelés sorszáma]=?,[Vevői rendelés dátuma]=?"
        Dim nFej As Integer = 0
        ' The header is stored with a placeholder serial prefixed with tmp; the numbering call
        ' after the lines is made once the order is complete. The deadline is 7 days from today.
        SQL.Add2TransactionP(cSql, {Biztip.BejovoRendeles, dKelt, Strim(Mezo(r, "megjegyzes")), nUgyfel, Strim(drUgyfel("Számlázási név")), Strim(UgyfelcimeOrszaganakMegfeleloen(nUgyfel)),
                                    cFiz, dtFiz.Rows(0)("id"), cFiz, cFiz, nTomb, "tmp" & TmpSorszam(), dtPt_v_t_felhasznalo.Rows(0)("id"), drPt_t_cegadatok("id"),
                                    Strim(drUgyfel("Adószám")), Strim(drUgyfel("Kapcsolattartó neve")), Rtf2Sql(Txt2Rtf(cTargy, True)), cTargy, Now.AddDays(7).Date,
                                    Strim(drUgyfel("Számlázási település")), Strim(drUgyfel("Számlázási irányítószám")), Strim(drUgyfel("Számlázási ország")), SLeft(Strim(drUgyfel("Számlázási cím")), 100),
                                    Strim(drUgyfel("Email")), Strim(drUgyfel("Telefon")), Strim(cWebesAzonosito), Strim(r("id")), dKelt}, nFej)

        Dim nSorrend As Integer = 0
        For Each t As DataRow In dtTetelek.Rows
            nSorrend += 1
            ' Article numbers are upper-cased before lookup. A new article is stored cut to 30
            ' characters, and the re-read uses that same cut value so it finds the inserted row.
            Dim cCikkszam As String = UCase(Strim(t("cikkszam")))
            Dim dtTetel As DataTable = SQL.Sql2DataTableTranzakciobanP("SELECT * FROM pt_t_tetel WHERE [Cikkszám]=? LIMIT 1", {cCikkszam})
            If dtTetel.Rows.Count = 0 Then
                SQL.Add2TransactionP("INSERT INTO pt_t_tetel SET [Cikkszám]=?,[Megnevezés]=?,[Pénznem]='HUF',[pt_t_mennyisegiegyseg_id]=?,[pt_t_afakulcs_id]=?",
                                     {SLeft(cCikkszam, 30), Strim(t("megnevezes")), drMe("id"), drAfa("id")})
                dtTetel = SQL.Sql2DataTableTranzakciobanP("SELECT * FROM pt_t_tetel WHERE [Cikkszám]=? LIMIT 1", {SLeft(cCikkszam, 30)})
            End If
            Dim drTetel As DataRow = dtTetel.Rows(0)
            Dim dtTetelAfa As DataTable = SQL.Sql2DataTableTranzakciobanP("SELECT * FROM pt_t_afakulcs WHERE [id]=? LIMIT 1", {CInt(Sval(drTetel("pt_t_afakulcs_id")))})
            ' If the article's own VAT rate cannot be found, the default rate is used instead.
            Dim drTetelAfa As DataRow = If(dtTetelAfa.Rows.Count = 1, dtTetelAfa.Rows(0), drAfa)
            Dim nKulcs As Double = Sval(drTetelAfa("ÁFA kulcs"))
            Dim nMennyiseg As Double = Sval(t("mennyiseg"))
            Dim nBruttoEgysegar As Double = Sval(t("brutto_egysegar"))
            Dim nNettoEgysegar As Double = Netto(nBruttoEgysegar, nKulcs)
            ' Example: quantity 3 at a net unit price of 100.333 gives 300.999, which rounds to
            ' 301.00. VAT is rounded separately, and the gross value is net plus VAT.
            Dim nNetto As Double = Math.Round(nMennyiseg * nNettoEgysegar, 2)
            Dim nAfa As Double = Math.Round(Afa(nNetto, nKulcs), 2)
            Dim cMe As String = Strim(drMe("Mértékegység"))

            SQL.Add2TransactionP("INSERT INTO pt_m_bizonylat_tetel SET [pt_m_bizonylat_fej_id]=?,[pt_t_tetel_id]=?,[Tétel megnevezés]=?,[Tétel megnevezés elsődleges]=?," &
                                "[Tétel megnevezés másodlagos]=?,[Cikkszám]=?,[Megjegyzés]='',[Mértékegység]=?,[Mértékegység elsődleges]=?,[Mértékegység másodlagos]=?," &
                                "[Mennyiség]=?,[Tétel nettó egységár]=?,[Tétel bruttó egységár]=?,[Tétel nettó érték]=?,[Tétel ÁFA érték]=?,[Tétel bruttó érték]=?," &
                                "[ÁFA kulcs]=?,[ÁFA neve]=?,[ÁFA neve elsődleges]=?,[ÁFA neve másodlagos]=?,[Sorrend]=?,[pt_t_mennyisegiegyseg_id]=?,[pt_t_afakulcs_id]=?",
                                {nFej, drTetel("id"), Strim(drTetel("Megnevezés")), Strim(drTetel("Megnevezés")), Strim(drTetel("Megnevezés")), SLeft(cCikkszam, 30), cMe, cMe, cMe,
                                 nMennyiseg, nNettoEgysegar, nBruttoEgysegar, nNetto, nAfa, nNetto + nAfa, nKulcs, Strim(drTetelAfa("ÁFA neve")), Strim(drTetelAfa("ÁFA neve")),
                                 Strim(drTetelAfa("ÁFA neve")), nSorrend, drMe("id"), drTetelAfa("id")})
        Next

        ' Recomputes the header totals from the lines that were just inserted.
        BizonylatNettoAfaBruttoErteke(nFej, 0, 0, 0, True)
        KovetkezoBizonylatSorszamKiirasa(nTomb, nFej)
        'Rátesszük az előfoglalási listára.
        pt_raktar.UjBizonylat2Foglalas(nFej, False, 0)
        ' A failed commit is turned into an exception; Felolvasas catches it and records the
        ' message in cError.
        If Not SQL.EndTransaction() Then Throw New Exception("A rendelés (" & cWebesAzonosito & ") rögzítése nem sikerült.")
    End Sub

    Private Sub cmd_Bezar_Click(sender As Object, e As EventArgs) Handles cmd_Bezar.Click
        Me.Close()
    End Sub
End Class
