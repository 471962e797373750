' Compares each customer's net item value in the first and second half of a chosen period and
' shows the resulting trend in a grid. Every filter change calls Fillgrid, which rebuilds three
' PostgreSQL temp tables in sequence (step1 → step2 → step3), each built from the one before. A
' final query then aggregates step3, optionally grouped per customer and/or per item. The lLoaded
' flag keeps Fillgrid from running until the form has finished setting its default filters.
Imports System.Data.SqlClient
Imports Devart.Data.PostgreSql
Imports System.Windows

Public Class frm_l_LemorzsolodasLekerdezes


    ''' <summary>
    ''' Set only at the end of the Load handler; until then Fillgrid returns at once, so filter
    ''' events raised during setup run no queries.
    ''' </summary>
    Private lLoaded As Boolean = False


    Private Sub frm_l_LemorzsolodasLekerdezes_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        TabPage1.Text = Me.Text

        ' Defaults the range to the last year; any refresh this triggers is ignored because
        ' lLoaded is still False.
        UsrDtp_VizsgaltIdoszak.UtóbbiEgyÉvesIdőszakToolStripMenuItem.PerformClick()

        ' The web-customer filter is usable only when module 105 is present.
        chk_WebesUgyfelek.Enabled = VanIlyenModul(105, False)

        BizonylatTipusokFelolvasasaCmbbe(cmb_BizonylatTipus, False, "Összes")
        CmbSelect(cmb_BizonylatTipus, "Számla", False, False)


        lLoaded = True
        Fillgrid()

    End Sub


    Private Sub Fillgrid()

        If (Not lLoaded) Then
            Exit Sub
        End If

        ' Errors are trapped only when Fejlesztes() returns False; otherwise they propagate
        ' uncaught.
        If Not Fejlesztes() Then On Error GoTo hiba

        ErrorProvider1.Clear()

        Dim lSQL As String = ""

        Dim lÖ As Integer
        Dim lFigyelembe As DateTime

        ' Whole days between the two pickers; the trend divides by this span, so it must be at
        ' least 7.
        lÖ = DateDiff(DateInterval.Day, UsrDtp_VizsgaltIdoszak.dtp_UsrTol.Value, UsrDtp_VizsgaltIdoszak.dtp_UsrIg.Value)

        If lÖ < 7 Then
            SetError(UsrDtp_VizsgaltIdoszak, ErrorProvider1, pt_dic.x("Túl rövid időszak, legalább 7 nap szükséges a trend megállapításához."))
            Exit Sub
        End If

        ' Midpoint splitting the range into two halves: a 10-day range gives from + 5 days, and
        ' 365 days gives from + 182.5 days, because lÖ / 2 is a floating division.
        lFigyelembe = UsrDtp_VizsgaltIdoszak.dtp_UsrTol.Value.AddDays(lÖ / 2)

        Dolgozom(Me, True)

        ' Dropping first lets a refresh recreate a table that an earlier run left behind, instead
        ' of failing on CREATE.
        SQL.Sql2Execute("DROP TABLE IF EXISTS step1", False, -1, True, 60, -1, "", "id")

        lSQL = ""
        lSQL += "CREATE TEMP TABLE step1 AS "
        lSQL += "SELECT SUM([Tétel nettó érték KV]) AS [Tétel nettó érték KV],[pt_t_ugyfel_id],[pt_t_tetel_id],"
        lSQL += "'" & Format(UsrDtp_VizsgaltIdoszak.dtp_UsrTol.Value, "yyyy-MM-dd") & "'::DATE AS [Első nap],"
        lSQL += "'" & Format(UsrDtp_VizsgaltIdoszak.dtp_UsrIg.Value, "yyyy-MM-dd") & "'::DATE AS [Utolsó nap],"
        lSQL += "CASE "
        ' Rows dated on or before the midpoint fall into period 1, later rows into period 2, so
        ' step1 holds at most two rows per customer and item.
        lSQL += "  WHEN [Kelt] <= '" & SQL.SqlDatum(lFigyelembe, True, False) & "' THEN 1 "
        lSQL += "  WHEN [Kelt] > '" & SQL.SqlDatum(lFigyelembe, True, False) & "' THEN 2 "
        lSQL += "END AS [Időszak] "
        lSQL += "FROM pt_v_m_bizonylat_tetel "
        lSQL += "WHERE " & UsrDtp_VizsgaltIdoszak.SqlBetween("Kelt", "") & " "

        lSQL += "AND pt_x_bizonylattipus_id=" & cmb_BizonylatTipus.SelectedValue & " "

        lSQL += "AND [tmp]=FALSE "

        ' Tri-state filter: unchecked keeps only rows with an empty web ID, checked keeps only
        ' rows with a non-empty one, and indeterminate adds no condition.
        Select Case chk_WebesUgyfelek.CheckState
            Case CheckState.Unchecked
                lSQL += "AND [Webes azonosító]='' "
            Case CheckState.Checked
                lSQL += "AND [Webes azonosító]<>'' "
        End Select

        lSQL += "GROUP BY [pt_t_ugyfel_id],[pt_t_tetel_id],[Időszak]"

        SQL.Sql2Execute(lSQL, False, -1, True, 60, -1, "", "id")

        SQL.Sql2Execute("DROP TABLE IF EXISTS step2", False, -1, True, 60, -1, "", "id")

        lSQL = ""
        ' Pivots the period number into two value columns, filling the other column with 0, so
        ' step3 can sum each half separately.
        lSQL += "CREATE TEMP TABLE step2 AS "
        lSQL += "SELECT [pt_t_ugyfel_id],[pt_t_tetel_id],[Első nap],[Utolsó nap],"
        lSQL += "CASE "
        lSQL += "  WHEN [Időszak]=1 THEN [Tétel nettó érték KV] "
        lSQL += "  ELSE 0 "
        lSQL += "END AS [Időszak 1],"
        lSQL += "CASE "
        lSQL += "  WHEN [Időszak]=2 THEN [Tétel nettó érték KV] "
        lSQL += "  ELSE 0 "
        lSQL += "END AS [Időszak 2] "
        lSQL += "FROM  step1 "

        SQL.Sql2Execute(lSQL, False, -1, True, 60, -1, "", "id")

        SQL.Sql2Execute("DROP TABLE IF EXISTS step3", False, -1, True, 60, -1, "", "id")

        lSQL = ""
        lSQL += "CREATE TEMP TABLE step3 AS "
        ' Trend is the daily change between halves, cast to integer; for example, period 1 = 1000,
        ' period 2 = 400 over 30 days gives (400 − 1000) / 30 = −20.
        lSQL += "SELECT pt_t_ugyfel_id,pt_t_tetel_id, sum([Időszak 1]) as [SUM:Időszak 1], sum([Időszak 2]) AS [SUM:Időszak 2],[Első nap],[Utolsó nap], extract(day from [Utolsó nap]::timestamp - [Első nap]::timestamp) AS [Napok száma],"
        lSQL += "(SUM([Időszak 2] - [Időszak 1]) / extract(day from [Utolsó nap]::timestamp - [Első nap]::timestamp))::INTEGER AS [Trend mutató] "
        lSQL += "FROM step2 "
        lSQL += "GROUP BY pt_t_ugyfel_id,pt_t_tetel_id,[Első nap],[Utolsó nap] "

        SQL.Sql2Execute(lSQL, False, -1, True, 60, -1, "", "id")


        Dim lOsszeg As String

        lSQL = ""
        lOsszeg = ""


        lSQL += "SELECT "
        ' Counts step3 rows, which are customer and item pairs, not individual document lines.
        lSQL += "COUNT(*) AS [Tranzakciók száma],"


        ' Each ticked box adds its columns to both SELECT and GROUP BY; with neither ticked, the
        ' query returns one total row.
        If chk_Ugyfelre.CheckState = CheckState.Checked Then
            lOsszeg += "pt_v_t_ugyfel.[Számlázási név],"
            lOsszeg += "pt_v_t_ugyfel.[Ügyfél ID],"
        End If


        If chk_tetelre.CheckState = CheckState.Checked Then
            lOsszeg += "pt_v_t_tetel.[Megnevezés],"
            lOsszeg += "pt_v_t_tetel.[Tétel ID],"
        End If


        lSQL += lOsszeg & " "
        lSQL += "SUM(step3.[Trend mutató]) AS [Trend mutató] "
        lSQL += "FROM step3 "

        lSQL += "LEFT JOIN pt_v_t_ugyfel ON pt_v_t_ugyfel.id=step3.[pt_t_ugyfel_id] "
        lSQL += "LEFT JOIN pt_v_t_tetel ON pt_v_t_tetel.id=step3.[pt_t_tetel_id] "

        If lOsszeg <> "" Then
            ' Drops the trailing comma, which the SELECT needed before the SUM but GROUP BY cannot
            ' have.
            lOsszeg = SLeft(lOsszeg, lOsszeg.Length - 1)
            lSQL += "GROUP BY " & lOsszeg & " "
        End If

        Usr_datagridview1.Adatfeltoltes(lSQL, Nothing, "", Nothing, Nothing, "", "", "", "", False)

        Dolgozom(Me, False)

Folyt:

        Exit Sub
' Clears the busy state, reports the error, then resumes at Folyt to leave the method.
hiba:
        Dolgozom(Me, False)
        HibaUz("Nem sikerült az adatok lekérdezése, megjelenítése.", Err.GetException, False, False, False, "")

        Resume Folyt

    End Sub

    Private Sub UsrDtp_VizsgaltIdoszak_Load(sender As Object, e As EventArgs) Handles UsrDtp_VizsgaltIdoszak.Load
    End Sub

    Private Sub UsrDtp_VizsgaltIdoszak_Valtoztatva() Handles UsrDtp_VizsgaltIdoszak.Valtoztatva
        Fillgrid()
    End Sub

    Private Sub chk_Ugyfelre_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Ugyfelre.CheckedChanged
        Fillgrid()
    End Sub

    Private Sub chk_tetelre_CheckedChanged(sender As Object, e As EventArgs) Handles chk_tetelre.CheckedChanged
        Fillgrid()
    End Sub

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.Close()
    End Sub

    Private Sub Usr_datagridview1_Load(sender As Object, e As EventArgs) Handles Usr_datagridview1.Load

    End Sub

    Private Sub Usr_datagridview1_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles Usr_datagridview1.CellFormatting

        If Not Fejlesztes() Then On Error GoTo hiba

        Dim lsender As DataGridView = CType(sender, DataGridView)
        Dim lRow As DataGridViewRow = lsender.Rows.Item(e.RowIndex)

        ' Rows are green only for a positive trend; zero or negative trends are shown in red.
        If Sval(lRow.Cells("Trend mutató").Value) > 0 Then
            lRow.DefaultCellStyle.ForeColor = Color.Green
        Else
            lRow.DefaultCellStyle.ForeColor = Color.Red
        End If


Fin:
        Exit Sub
hiba:
        ' Formatting errors, such as a missing "Trend mutató" column, are discarded so painting
        ' continues.
        Err.Clear()

    End Sub

    Private Sub chk_WebesUgyfelek_CheckedChanged(sender As Object, e As EventArgs) Handles chk_WebesUgyfelek.CheckedChanged
        Fillgrid()
    End Sub

    Private Sub cmb_BizonylatTipus_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_BizonylatTipus.SelectedIndexChanged
        Fillgrid()
    End Sub
End Class
