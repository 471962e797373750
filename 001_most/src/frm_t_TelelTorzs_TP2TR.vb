''' <summary>
''' QuaviNix (TP) tételek és/vagy árak küldése az ObnoVik (TR) adatbázisába. A cél adatbázis ugyanazon
''' a PostgreSQL szerveren (vagy a megadott szerveren) van, ugyanazzal a felhasználóval; a szerver és
''' az adatbázis neve beállításként (pt_x_reg) megmarad. A tételek párosítása a tétel kulcsmezője
''' (set_sql_cmb_TetelKivalasztasaUjBizonylatKeszitesekor, alapból Megnevezés) szerint: a meglévő
''' tételek árai frissülnek, a hiányzók felvitelre kerülnek (ÁFA, mértékegység és tételcsoport név
''' szerint párosítva). Minden írás egy tranzakcióban a cél adatbázisban.
''' </summary>
Public Class frm_t_TelelTorzs_TP2TR

    ''' <summary>
    ''' Ids of the rows selected in the owner's grid. The array stays empty when the owner is not a
    ''' frm_t_Torzskarbantarto, and then only the "all active" option is offered.
    ''' </summary>
    Private aKijeloltIdk() As Integer = {}

    Private Sub frm_t_TelelTorzs_TP2TR_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TabPage1.Text = Me.Text
        ' The target server defaults to the current connection's host. The database name defaults
        ' to empty, so on the first run it has to be typed in.
        txt_CelSzerver.Text = pt.RegRead_AB("TP2TR cél szerver", pt.SQL.PGcon.Host, True, 0)
        txt_CelAdatbazis.Text = pt.RegRead_AB("TP2TR cél adatbázis", "", True, 0)
        Dim fo As frm_t_Torzskarbantarto = TryCast(Me.Owner, frm_t_Torzskarbantarto)
        If Not IsNothing(fo) Then aKijeloltIdk = fo.Usr_datagridview1.GetIDFromAllSelectedRows("id")
        ' Shows the selection count in the caption. For example, three selected rows add " (3)".
        rdo_Kijelolt.Text &= " (" & aKijeloltIdk.Length & ")"
        rdo_Kijelolt.Enabled = aKijeloltIdk.Length > 0
        rdo_Kijelolt.Checked = aKijeloltIdk.Length > 0
        rdo_Osszes.Checked = aKijeloltIdk.Length = 0
    End Sub

    ''' <summary>Név → id párok a cél adatbázis egy törzstáblájából (kisbetű-nagybetű nem számít).</summary>
    Private Function CelLekepezes(cSql As String) As Dictionary(Of String, Integer)
        ' Keys are normalised with pt.UA, and the first row for each name wins. The ORDER BY of
        ' each query therefore decides duplicates; for example, the VAT query puts active rows
        ' first.
        Dim d As New Dictionary(Of String, Integer)
        ' Reads through the open transaction on the target connection, so it only works after
        ' BeginTransaction.
        For Each r As DataRow In pt.SQL.Sql2DataTableTranzakcioban(cSql).Rows
            If Not d.ContainsKey(pt.UA(r(0))) Then d(pt.UA(r(0))) = CInt(r(1))
        Next
        Return d
    End Function

    ''' <summary>
    ''' A name missing from the target leaves n at 0, so a missing VAT, unit or group is written as
    ''' id 0.
    ''' </summary>
    Private Function CelId(d As Dictionary(Of String, Integer), xNev As Object) As Integer
        Dim n As Integer = 0
        d.TryGetValue(pt.UA(xNev), n)
        Return n
    End Function

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        ErrorProvider1.Clear()
        If pt.TextBoxUres(txt_CelSzerver, ErrorProvider1) Then Exit Sub
        If pt.TextBoxUres(txt_CelAdatbazis, ErrorProvider1) Then Exit Sub
        ' Refuses only when both the database and the server match the current connection. The
        ' same database name on another server is allowed.
        If pt.UA(txt_CelAdatbazis.Text) = pt.UA(pt.SQL.PGcon.Database) And pt.UA(txt_CelSzerver.Text) = pt.UA(pt.SQL.PGcon.Host) Then
            pt.SetError(txt_CelAdatbazis, ErrorProvider1, pt_dic.x("A cél adatbázis nem lehet az éppen használt adatbázis."))
            Exit Sub
        End If
        If Not chk_UjTetelek.Checked And Not chk_Arak.Checked Then
            pt.SetError(chk_Arak, ErrorProvider1, pt_dic.x("Legalább az egyiket ki kell választani."))
            Exit Sub
        End If
        ' The settings are saved before the connection is tried, so they are kept even when the
        ' target cannot be reached.
        pt.RegWrite_AB("TP2TR cél szerver", pt.Strim(txt_CelSzerver.Text), True, 0)
        pt.RegWrite_AB("TP2TR cél adatbázis", pt.Strim(txt_CelAdatbazis.Text), True, 0)

        ' The key column name is placed into the target lookup SQL and read from each source row,
        ' so it must be a pt_t_tetel column in both databases.
        Dim cKulcs As String = pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_cmb_TetelKivalasztasaUjBizonylatKeszitesekor", "")
        If cKulcs = "" Then cKulcs = "Megnevezés"
        ' The joined VAT, unit and group names let these be matched by name in the target, where
        ' the ids differ.
        Dim dtTP As DataTable = pt.SQL.Sql2DataTable("SELECT t.*,a.[ÁFA neve],m.[Mértékegység],cs.[Tétel csoport] FROM pt_t_tetel t " &
                                                     "LEFT JOIN pt_t_afakulcs a ON a.[id]=t.[pt_t_afakulcs_id] LEFT JOIN pt_t_mennyisegiegyseg m ON m.[id]=t.[pt_t_mennyisegiegyseg_id] " &
                                                     "LEFT JOIN pt_t_tetel_csoport cs ON cs.[id]=t.[pt_t_tetel_csoport_id] " &
                                                     "WHERE " & IIf(rdo_Kijelolt.Checked, "t.[id] IN " & pt.SQL.Array2WhereInhez(aKijeloltIdk), "t.[Aktív]=TRUE") & " ORDER BY t.[id]", False, Nothing)

        ' Port, user and password are copied from the current connection. Only the host and the
        ' database name come from the form.
        Dim cs As New Devart.Data.PostgreSql.PgSqlConnectionStringBuilder
        cs.Host = pt.Strim(txt_CelSzerver.Text)
        cs.Port = pt.SQL.PGcon.Port
        cs.UserId = pt.SQL.PGcon.UserId
        cs.Password = pt.SQL.PGcon.Password
        cs.Database = pt.Strim(txt_CelAdatbazis.Text)
        cs.ConnectionTimeout = 10
        cs.Charset = "UTF8"
        Dim conTR As New Devart.Data.PostgreSql.PgSqlConnection(cs.ConnectionString)
        Try
            conTR.Open()
        Catch ex As Exception
            pt.HibaUz(pt_dic.x("A cél adatbázis nem érhető el:") & " " & cs.Host & " / " & cs.Database, ex, False, True, False, "")
            Exit Sub
        End Try

        pt.Dolgozom(Me, True)
        Dim nUj As Integer = 0, nAr As Integer = 0, nKihagyva As Integer = 0
        ' From here on, the transaction queries and writes go to conTR. The three name lookups are
        ' built once for the whole run.
        pt.SQL.BeginTransaction(Me.Text, IsolationLevel.ReadCommitted, conTR)
        Dim dAfa As Dictionary(Of String, Integer) = CelLekepezes("SELECT [ÁFA neve],[id] FROM pt_t_afakulcs ORDER BY [Aktív] DESC,[id]")
        Dim dMe As Dictionary(Of String, Integer) = CelLekepezes("SELECT [Mértékegység],[id] FROM pt_t_mennyisegiegyseg ORDER BY [id]")
        Dim dCsoport As Dictionary(Of String, Integer) = CelLekepezes("SELECT [Tétel csoport],[id] FROM pt_t_tetel_csoport ORDER BY [id]")
        For Each r As DataRow In dtTP.Rows
            Dim cKulcsErtek As String = pt.Strim(r(cKulcs))
            ' Rows with a blank key can't be matched and are counted as skipped.
            If cKulcsErtek = "" Then
                nKihagyva += 1
                Continue For
            End If
            Dim cArak As String = "[Eladási nettó egységár]=?,[Eladási bruttó egységár]=?,[Hivatalos listaár]=?,[Pénznem]=?"
            ' The order of these values must match the four placeholders in cArak, because both
            ' the update and the insert append them.
            Dim aArak() As Object = {pt.Sval(r("Eladási nettó egységár")), pt.Sval(r("Eladási bruttó egységár")), pt.Sval(r("Hivatalos listaár")), pt.Strim(r("Pénznem"))}
            ' When several target items share the key, the active one with the lowest id is
            ' chosen.
            Dim dtTR As DataTable = pt.SQL.Sql2DataTableTranzakciobanP("SELECT [id] FROM pt_t_tetel WHERE [" & cKulcs & "]=? ORDER BY [Aktív] DESC,[id] LIMIT 1", {cKulcsErtek})
            If dtTR.Rows.Count > 0 Then
                If Not chk_Arak.Checked Then
                    nKihagyva += 1
                    Continue For
                End If
                ' Parameters are the four prices, then the target id. A failed statement ends the
                ' loop, and EndTransaction then reports the failure.
                If Not pt.SQL.Add2TransactionP("UPDATE pt_t_tetel SET " & cArak & " WHERE [id]=?", aArak.Concat({CInt(dtTR.Rows(0)("id"))}).ToArray, -1, -1, False, "id") Then Exit For
                nAr += 1
            ElseIf chk_UjTetelek.Checked Then
                ' The eight item values come first and the prices follow, matching the SET order.
                ' New items are always active.
                If Not pt.SQL.Add2TransactionP("INSERT INTO pt_t_tetel SET [Megnevezés]=?,[Cikkszám]=?,[Besorolási szám (VTSZ, SZJ, TESZOR)]=?,[Szolgáltatás (nem vezet készletet)]=?,[Szolgáltatás]=?," &
                                              "[pt_t_afakulcs_id]=?,[pt_t_mennyisegiegyseg_id]=?,[pt_t_tetel_csoport_id]=?,[Aktív]=TRUE," & cArak,
                                              New Object() {pt.Strim(r("Megnevezés")), pt.Strim(r("Cikkszám")), pt.Strim(r("Besorolási szám (VTSZ, SZJ, TESZOR)")), pt.BVal(r("Szolgáltatás (nem vezet készletet)")),
                                                            pt.BVal(r("Szolgáltatás")), CelId(dAfa, r("ÁFA neve")), CelId(dMe, r("Mértékegység")), CelId(dCsoport, r("Tétel csoport"))}.Concat(aArak).ToArray,
                                              -1, -1, False, "id") Then Exit For
                nUj += 1
            Else
                nKihagyva += 1
            End If
        Next
        ' The connection is closed and the busy state is cleared whatever the outcome. On failure
        ' the form stays open with no summary.
        Dim lOk As Boolean = pt.SQL.EndTransaction()
        conTR.Close()
        pt.Dolgozom(Me, False)
        If Not lOk Then Exit Sub

        ' For example, 10 rows with 2 blank keys, 5 existing items and 3 missing ones, with both
        ' options checked, give new 3, prices 5, skipped 2.
        pt_MsgBox.MsgBox(pt_dic.x("Kész:") & " " & Me.Text & vbCrLf & pt_dic.x("Felvitt új tételek:") & " " & nUj & vbCrLf & pt_dic.x("Árak frissítve:") & " " & nAr & vbCrLf & pt_dic.x("Kihagyott tételek:") & " " & nKihagyva, MsgBoxStyle.Information, Me.Text)
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

End Class
