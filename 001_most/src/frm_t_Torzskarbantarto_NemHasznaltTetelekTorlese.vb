''' <summary>
''' Lists rows of pt_t_tetel whose last-modification time is before a chosen day and that no other
''' public base table points at, and prepares their deletion in batches. Pressing Lista runs
''' ListaFeltoltese, which loads the referencing columns once from information_schema and builds one
''' shared WHERE condition with TorolhetoFeltetelSql. It then counts the matching rows and fills the
''' grid. The cutoff and SQL of that listing stay cached in fields until a date change clears them,
''' and ListaAktualis checks them against the picker. TetelCsomagTorlese deletes the item's own
''' side-table rows before the items, inside one transaction.
''' </summary>
Public Class frm_t_Torzskarbantarto_NemHasznaltTetelekTorlese
    ''' <summary>
    ''' One table/column pair whose column name matched the pt_t_tetel_id pattern in
    ''' information_schema.
    ''' </summary>
    Private Class TetelHivatkozas
        Public TablaNeve As String
        Public MezoNeve As String
    End Class

    ''' <summary>
    ''' Row limit per batch in KovetkezoTorolhetoIdCsomag.
    ''' </summary>
    Private Const TorlesiCsomagMeret As Integer = 10000
    Private Const KijeloltTorlesiCsomagMeret As Integer = 500
    ''' <summary>
    ''' About five years back; the picker starts at today minus 1825 days.
    ''' </summary>
    Private Const AlapertelmezettVedelmiNapok As Integer = 1825

    ''' <summary>
    ''' A non-empty value marks a valid listing; ListaErvenytelenitese sets it back to "" and
    ''' MuveletFolyamatban reads it.
    ''' </summary>
    Private cUtolsoListaSql As String = ""
    ''' <summary>
    ''' Exclusive cutoff, one day after the picked date; ListaAktualis compares it with the picker.
    ''' </summary>
    Private dUtolsoHatarDatum As Date = Date.MinValue
    Private nOsszesTalalat As Long = 0
    ''' <summary>
    ''' Starts True so the ValueChanged raised while Load sets up the picker does not show the "date
    ''' changed" message.
    ''' </summary>
    Private lBetoltesFolyamatban As Boolean = True
    ''' <summary>
    ''' Columns that block deletion: any row pointing at an item keeps that item.
    ''' </summary>
    Private aTetelHivatkozasok As New List(Of TetelHivatkozas)
    ''' <summary>
    ''' The item's own side tables; they do not block deletion and are removed together with the
    ''' item.
    ''' </summary>
    Private aTetelSegedadatok As New List(Of TetelHivatkozas)

    Private Sub frm_t_NemHasznalttetelekTorlese_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DateTimePicker1.Format = DateTimePickerFormat.[Short]
        DateTimePicker1.MaxDate = Today
        ' Setting Value here raises ValueChanged, which the flag above ignores.
        DateTimePicker1.Value = Today.AddDays(-AlapertelmezettVedelmiNapok)

        Usr_datagridview1.TorlesMegengedett = False
        Usr_datagridview1.DataGridView1.MultiSelect = True
        Usr_datagridview1.DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        Usr_datagridview1.DataGridView1.ReadOnly = True

        ' Cleared before ListaErvenytelenitese so later date changes invalidate the list.
        lBetoltesFolyamatban = False
        ListaErvenytelenitese("A lista elkészítéséhez kattintson a Lista gombra.")
    End Sub

    Private Sub cmdLista_Click(sender As Object, e As EventArgs) Handles cmdLista.Click
        ErrorProvider1.Clear()
        If ComboBoxUres(cmb_TetelCsoport, ErrorProvider1, False, lbl_TetelCsoport) Then Exit Sub
        Dolgozom(Me, True)
        ListaFeltoltese()
        Dolgozom(Me, False)
    End Sub

    Private Sub DateTimePicker1_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker1.ValueChanged
        ' Ignores changes made during Load; afterwards any date change forces a new listing.
        If lBetoltesFolyamatban Then Exit Sub

        ListaErvenytelenitese("A dátum megváltozott; törlés előtt készítse el újra a listát.")
    End Sub

    ''' <summary>
    ''' Resets the cached listing so both delete buttons stay off and ListaAktualis fails until
    ''' Lista runs again.
    ''' </summary>
    Private Sub ListaErvenytelenitese(ByVal cUzenet As String)
        cUtolsoListaSql = ""
        dUtolsoHatarDatum = Date.MinValue
        nOsszesTalalat = 0
        cmdKijeloltekTorlese.Enabled = False
        cmdOsszesTorlese.Enabled = False
        lblEredmeny.Text = cUzenet
        lblEredmeny.ForeColor = SystemColors.GrayText
    End Sub

    Private Sub ListaFeltoltese()
        ' MaxDate already limits the picker; this is a second check.
        If DateTimePicker1.Value.Date > Today Then
            MsgBox("A dátum nem lehet a mai napnál későbbi.", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If

        ' Disables the controls and shows the wait text; the Finally block turns them back on.
        MuveletFolyamatban(True, "A soha nem használt tételek keresése folyamatban...")
        Try
            TetelHivatkozasokBetoltese()

            ' Adding a day makes the limit exclusive: picking day D gives "< D+1", so changes made
            ' late on D still count.
            dUtolsoHatarDatum = DateTimePicker1.Value.Date.AddDays(1)
            cUtolsoListaSql = ListaSql(dUtolsoHatarDatum)

            ' The count has no group filter, so it covers every group even when the grid is
            ' filtered.
            Dim dDeleteTable As DataTable = SQL.Sql2DataTable("SELECT COUNT(*) AS [Darab] FROM pt_t_tetel t WHERE " & TorolhetoFeltetelSql("t", dUtolsoHatarDatum), False, Nothing)
            ' When the result is not exactly one row, nOsszesTalalat keeps its earlier value.
            If dDeleteTable.Rows.Count = 1 Then
                nOsszesTalalat = CType(dDeleteTable.Rows(0)("Darab"), Long)
            End If
            dDeleteTable.Dispose()

            Usr_datagridview1.Adatfeltoltes(cUtolsoListaSql, Nothing, "pt_t_tetel", Nothing, Nothing, "", "", "", "", False)

            Dim nGridSorok As Integer = Usr_datagridview1.table.Rows.Count
            ' Replaces the grid's own record total with the full count from above.
            Usr_datagridview1.txt_MindosszesenrekordTablaban.Text = Format(nOsszesTalalat, "### ### ### ##0") & " sor"
            Usr_datagridview1.txt_MindosszesenrekordTablaban.ToolTipText = "Összes törölhető tétel."

            lblEredmeny.Text = "Összes törölhető tétel: " & Format(nOsszesTalalat, "N0") & "; a gridben megjelenítve: " & Format(nGridSorok, "N0") & "."
            lblEredmeny.ForeColor = If(nOsszesTalalat = 0, SystemColors.GrayText, Color.DarkGreen)
            cmdKijeloltekTorlese.Enabled = nGridSorok > 0
            cmdOsszesTorlese.Enabled = nOsszesTalalat > 0
        Catch ex As Exception
            ' The Finally block still runs MuveletFolyamatban(False), which sees the cleared state
            ' and leaves the delete buttons disabled.
            ListaErvenytelenitese("A lista elkészítése nem sikerült.")
            MsgBox("A lista elkészítése nem sikerült:" & vbCrLf & ex.Message, MsgBoxStyle.Critical, Me.Text)
        Finally
            MuveletFolyamatban(False)
        End Try
    End Sub

    Private Function ListaSql(ByVal dHatarDatumKizarolagos As Date) As String
        ' The group filter is added only when the combo value is above zero; rows are ordered by
        ' id.
        Return "SELECT t.[id] AS [Tétel ID], t.[Megnevezés], t.[Cikkszám], t.[Vonalkód], pt_t_tetel_csoport.[Tétel csoport], t.[Aktív], t.[Utolsó módosítás időpontja] FROM pt_t_tetel t LEFT JOIN pt_t_tetel_csoport ON pt_t_tetel_csoport.[id]=t.[pt_t_tetel_csoport_id] WHERE " & TorolhetoFeltetelSql("t", dHatarDatumKizarolagos) & " " & IIf(cmb_TetelCsoport.SelectedValue > 0, "AND [pt_t_tetel_csoport_id]=" & cmb_TetelCsoport.SelectedValue & " ", "") & "ORDER BY t.[id]"
    End Function

    Private Function TorolhetoFeltetelSql(ByVal cTetelAlias As String, ByVal dHatarDatumKizarolagos As Date) As String
        ' Rows with a NULL modification time never qualify, however old the item is.
        Dim cSql As String = cTetelAlias & ".[Utolsó módosítás időpontja] IS NOT NULL AND " & cTetelAlias & ".[Utolsó módosítás időpontja]< '" & SQL.SqlDatum(dHatarDatumKizarolagos, False, True) & "' "

        ' Each referencing column adds one NOT EXISTS subquery, so ten columns give ten subqueries
        ' per row checked.
        For Each aktHivatkozas As TetelHivatkozas In aTetelHivatkozasok
            cSql &= "AND NOT EXISTS (SELECT 1 FROM [" & SqlAzonosito(aktHivatkozas.TablaNeve) & "] h WHERE h.[" & SqlAzonosito(aktHivatkozas.MezoNeve) & "]=" & cTetelAlias & ".[id]) "
        Next

        Return cSql
    End Function

    Private Sub TetelHivatkozasokBetoltese()
        ' Loads only once per form; later listings reuse the cached lists.
        If aTetelHivatkozasok.Count > 0 Then Exit Sub

        ' Looks at base tables in the public schema other than pt_t_tetel, taking columns whose
        ' lower-cased name ends in pt_t_tetel_id, in table and column order.
        Dim cHivatkozasSql As String = "SELECT c.table_name AS [Tábla neve], c.column_name AS [Mező neve] FROM information_schema.columns c INNER JOIN information_schema.tables t ON t.table_schema=c.table_schema AND t.table_name=c.table_name WHERE c.table_schema='public' AND t.table_type='BASE TABLE' AND c.table_name<>'pt_t_tetel' AND LOWER(c.column_name) LIKE '%pt_t_tetel_id' ORDER BY c.table_name, c.ordinal_position"
        Dim dFkTable As DataTable = SQL.Sql2DataTable(cHivatkozasSql, False, Nothing)
        For Each dRow As DataRow In dFkTable.Rows
            Dim aktHivatkozas As New TetelHivatkozas() With {
                .TablaNeve = CType(dRow("Tábla neve"), String),
                .MezoNeve = CType(dRow("Mező neve"), String)
            }

            If TetelSajatSegedadata(aktHivatkozas.TablaNeve) Then
                aTetelSegedadatok.Add(aktHivatkozas)
            Else
                aTetelHivatkozasok.Add(aktHivatkozas)
            End If
        Next
        dFkTable.Dispose()

        ' Raised when no blocking column was found; ListaFeltoltese catches it, and because the
        ' list stays empty the next listing queries again.
        If aTetelHivatkozasok.Count = 0 Then Throw New Exception("Nem sikerült meghatározni a tételre hivatkozó adatbázistáblákat.")
    End Sub

    Private Function TetelSajatSegedadata(ByVal cTablaNeve As String) As Boolean
        ' Compared in lower case, so the schema's letter case does not matter.
        Select Case LCase(cTablaNeve)
            Case "pt_t_tetel_akciosar", "pt_t_tetel_arkategoria_csoport", "pt_t_tetel_artortenet", "pt_t_tetel_egyedimezo", "pt_t_tetel_idegenelnevezesek",
                 "pt_t_tetel_ifa", "pt_t_tetel_keresztreferencia_cikkszam", "pt_t_tetel_mennyisegi_kedvezmeny", "pt_t_tetel_partner_cikkszam",
                 "pt_t_tetel_ugyfel_egyediarak", "pt_t_tetel_vonalkodok"
                Return True
            Case Else
                Return False
        End Select
    End Function

    Private Function SqlAzonosito(ByVal cAzonosito As String) As String
        ' Doubles each "]" so the name stays inside the [ ] quoting, e.g. a]b becomes [a]]b].
        Return Replace(cAzonosito, "]", "]]")
    End Function

    Private Sub cmdKijeloltekTorlese_Click(sender As Object, e As EventArgs) Handles cmdKijeloltekTorlese.Click
        MsgBox("Fejlesztés alatt!", MsgBoxStyle.Exclamation, Me.Text)
    End Sub

    Private Sub cmdOsszesTorlese_Click(sender As Object, e As EventArgs) Handles cmdOsszesTorlese.Click
        MsgBox("Fejlesztés alatt!", MsgBoxStyle.Exclamation, Me.Text)
    End Sub

    Private Function KovetkezoTorolhetoIdCsomag() As Integer()
        ' Uses the cached cutoff and takes the lowest ids first, with no group filter.
        Dim dIdTable As DataTable = SQL.Sql2DataTable("SELECT t.[id] FROM pt_t_tetel t WHERE " & TorolhetoFeltetelSql("t", dUtolsoHatarDatum) & " ORDER BY t.[id] LIMIT " & TorlesiCsomagMeret.ToString, False, Nothing)

        Dim aId As New List(Of Integer)
        For Each dRow As DataRow In dIdTable.Rows
            aId.Add(CType(dRow("id"), Integer))
        Next

        dIdTable.Dispose()
        Return aId.ToArray()
    End Function

    Private Function TetelCsomagTorlese(ByVal aId As Integer()) As Integer
        ' An empty batch returns 0 without opening a transaction; -1 means a step failed.
        If aId Is Nothing OrElse aId.Length = 0 Then Return 0
        If Not SQL.BeginTransaction("Nem használt tételek törlése", IsolationLevel.ReadCommitted, Nothing) Then Return -1

        Dim cIdWhere As String = SQL.Array2WhereInhez(aId)
        ' Checks the condition again inside the transaction, so an id that gained a reference
        ' after listing is skipped.
        Dim cTorlendoIdLekerdezes As String = "SELECT t.[id] " &
                                              "FROM pt_t_tetel t " &
                                              "WHERE t.[id] IN " & cIdWhere & " AND " & TorolhetoFeltetelSql("t", dUtolsoHatarDatum)

        ' Side-table rows go first because they point at the items; the subquery limits them to
        ' ids that still qualify.
        For Each aktHivatkozas As TetelHivatkozas In aTetelSegedadatok
            Dim dummyId As Integer = 0
            Dim cCsakSajatTetelTorles As String = "DELETE FROM [" & SqlAzonosito(aktHivatkozas.TablaNeve) & "] " &
                                                  "WHERE [" & SqlAzonosito(aktHivatkozas.MezoNeve) & "] IN (" & cTorlendoIdLekerdezes & ")"
            If Not SQL.Add2Transaction(cCsakSajatTetelTorles, -1, dummyId, False, "id") Then Return -1
        Next

        Dim nTorolt As Integer = 0
        Dim cTorles As String = "DELETE FROM pt_t_tetel t " &
                                "WHERE t.[id] IN " & cIdWhere & " AND " & TorolhetoFeltetelSql("t", dUtolsoHatarDatum)
        ' The result returned is whatever nTorolt holds after this call.
        If Not SQL.Add2Transaction(cTorles, -1, nTorolt, False, "id") Then Return -1

        If Not SQL.EndTransaction() Then Return -1
        Return nTorolt
    End Function

    Private Function ListaAktualis() As Boolean
        ' The list is current only if one exists and its cutoff still equals the picker date plus
        ' one day.
        If cUtolsoListaSql <> "" AndAlso dUtolsoHatarDatum.CompareTo(DateTimePicker1.Value.Date.AddDays(1)) = 0 Then Return True

        MsgBox("A törlés előtt készítse el újra a listát.", MsgBoxStyle.Exclamation, Me.Text)
        Return False
    End Function

    Private Sub MuveletFolyamatban(ByVal lFolyamatban As Boolean, Optional ByVal cAllapot As String = "")
        Me.UseWaitCursor = lFolyamatban
        cmdLista.Enabled = Not lFolyamatban
        DateTimePicker1.Enabled = Not lFolyamatban
        ' Delete buttons need an idle form, a listing, and rows in the grid or a positive total
        ' count.
        cmdKijeloltekTorlese.Enabled = Not lFolyamatban AndAlso cUtolsoListaSql <> "" AndAlso Usr_datagridview1.table.Rows.Count > 0
        cmdOsszesTorlese.Enabled = Not lFolyamatban AndAlso cUtolsoListaSql <> "" AndAlso nOsszesTalalat > 0
        If cAllapot <> "" Then
            lblEredmeny.Text = cAllapot
            lblEredmeny.ForeColor = SystemColors.GrayText
            lblEredmeny.Refresh()
        End If
        ' Lets the label and cursor repaint before the long query blocks the UI thread.
        Application.DoEvents()
    End Sub

    Private Sub frm_t_Torzskarbantarto_NemHasznaltTetelekTorlese_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' The group combo is filled on Shown, after Load has finished.
        FillTetelCsoportCombo(cmb_TetelCsoport, True)
    End Sub

End Class
