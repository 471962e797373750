''' <summary>
''' Összesítő lekérdezés grafikonon és táblázatban. A lekérdezést vagy a Feltoltes adja meg (tábla,
''' mezők, csoportosítás, dátummező a Tól-Ig szűréshez, szűrhető mezők), vagy a nyilvános SQL
''' részek (cSQL_cWhereKifejezes, aSQL_GroupByMezok, aSQL_OrderByMezok, nSQL_LIMIT) a
''' pt_v_m_bizonylat_tetel nézetre. Az első oszlop az X tengely, a többi egy-egy adatsor.
''' </summary>
Public Class frm_x_GrafikonEsTablazat
    ''' <summary>
    ''' Zero means no limit. A positive value appends " LIMIT ?" and adds the number as the last
    ''' query parameter.
    ''' </summary>
    Public nSQL_LIMIT As Integer = 0
    ''' <summary>
    ''' Also acts as the "configured" switch: Load and Frissites do nothing while this is Nothing.
    ''' </summary>
    Public aSQL_GroupByMezok() As String = Nothing
    ''' <summary>
    ''' When set, used verbatim as ORDER BY. Without a select list, each expression with ASC/DESC
    ''' removed also becomes a value column.
    ''' </summary>
    Public aSQL_OrderByMezok() As String = Nothing
    ''' <summary>
    ''' May begin with "WHERE "; SqlOsszeallitas strips that prefix.
    ''' </summary>
    Public cSQL_cWhereKifejezes As String = ""
    Public cSzuresSzoveges As String = ""
    Public cXTengelyCime As String = ""
    Public cYTengelyCime As String = ""

    Private cTablaNeve As String = "pt_v_m_bizonylat_tetel"
    ''' <summary>
    ''' Nothing means the column list is built from the GROUP BY and ORDER BY fields.
    ''' </summary>
    Private aSelectMezok() As String = Nothing
    Private cDatumMezo As String = ""
    Private lIdosor As Boolean = False
    Private lOszlopDiagram As Boolean = False
    Private lTortaDiagram As Boolean = False
    Private cRendezesIranya As String = ""
    ''' <summary>
    ''' Before Load, Feltoltes only stores settings and Load draws the chart. After Load, Feltoltes
    ''' redraws at once.
    ''' </summary>
    Private lLoaded As Boolean = False

    ''' <summary>
    ''' cDatumMezo: a Tól-Ig szűrés mezője; lIdosor: az X tengely ez a dátum (nap/hét/hónap/év
    ''' szerint összevonva); lOszlopDiagram: idősornál oszlop-, különben vonaldiagram;
    ''' aSzuroMezok: ezekre a mezőkre lehet szövegesen szűrni; cRendezesIranya: idősornál a dátum,
    ''' különben az első értékoszlop szerinti rendezés iránya (üresen az X tengely szerint);
    ''' lTortaDiagram: kördiagram.
    ''' </summary>
    Public Sub Feltoltes(cDatumMezo_ As String, lIdosor_ As Boolean, lOszlopDiagram_ As Boolean, aSzuroMezok_() As String, cTablaNeve_ As String,
                         aSelectMezok_() As String, aGroupByMezok_() As String, cRendezesIranya_ As String, cWhereKifejezes_ As String, lTortaDiagram_ As Boolean)
        cDatumMezo = cDatumMezo_ : lIdosor = lIdosor_ : lOszlopDiagram = lOszlopDiagram_ : lTortaDiagram = lTortaDiagram_
        cTablaNeve = cTablaNeve_ : aSelectMezok = aSelectMezok_ : aSQL_GroupByMezok = aGroupByMezok_
        cRendezesIranya = cRendezesIranya_ : cSQL_cWhereKifejezes = cWhereKifejezes_
        ' Index 0 means no filter. Brackets are removed because SqlOsszeallitas adds them back;
        ' for example, "[Partner]" is shown as "Partner" and queried as CAST([Partner] AS TEXT).
        cmb_SzuroMezo.Items.Clear()
        cmb_SzuroMezo.Items.Add(pt_dic.x("Nincs szűrés"))
        For Each c As String In aSzuroMezok_
            cmb_SzuroMezo.Items.Add(Replace(Replace(c, "[", ""), "]", ""))
        Next
        cmb_SzuroMezo.SelectedIndex = 0
        ' In a single-line If, both colon-separated calls depend on lLoaded.
        If lLoaded Then Beallitas() : Frissites()
    End Sub

    Private Sub frm_x_GrafikonEsTablazat_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The default period is the last year, up to now.
        dtp_Tol.Value = Now.AddYears(-1)
        dtp_Ig.Value = Now
        cmb_Idoszak.SelectedIndex = 0
        lLoaded = True
        ' Both calls run only if grouping fields were set before the form loaded.
        If Not IsNothing(aSQL_GroupByMezok) Then Beallitas() : Frissites()
    End Sub

    Private Sub Beallitas()
        grp_Datum.Visible = cDatumMezo <> ""
        cmb_Idoszak.Visible = lIdosor : lbl_Idoszak.Visible = lIdosor
        grp_Szuro.Visible = cmb_SzuroMezo.Items.Count > 1
        lbl_Szures.Text = cSzuresSzoveges
    End Sub

    ''' <summary>
    ''' Fills aErtekek in placeholder order: date bounds, then filter text, then limit. This matches
    ''' the order of the ? marks in the returned text.
    ''' </summary>
    Private Function SqlOsszeallitas(aErtekek As List(Of Object)) As String
        Dim aSel As New List(Of String), aGroup As New List(Of String), aWhere As New List(Of String)
        Dim cDatumKif As String = ""
        ' Combo index 0–3 picks day, week, month or year; for example, index 2 gives
        ' DATE_TRUNC('month',[Kelt])::date. A negative index falls back to day.
        If lIdosor And cDatumMezo <> "" Then cDatumKif = "DATE_TRUNC('" & {"day", "week", "month", "year"}(Math.Max(cmb_Idoszak.SelectedIndex, 0)) & "',[" & cDatumMezo & "])::date"
        For Each c As String In aSQL_GroupByMezok
            ' The date field is replaced with the same truncated expression used in the select
            ' list, so rows group per period and the selected value matches GROUP BY.
            aGroup.Add(IIf(cDatumKif <> "" And c = "[" & cDatumMezo & "]", cDatumKif, c))
        Next
        If IsNothing(aSelectMezok) Then
            ' A szűrő ablakból: a csoportosító mezők és a rendezés kifejezése mint érték.
            aSel.AddRange(aSQL_GroupByMezok)
            For Each c As String In aSQL_OrderByMezok
                ' For example, "SUM([Nettó]) DESC" becomes "SUM([Nettó]) AS [Érték]", or the Y
                ' title is used as the alias. The replacement is case-sensitive, so " desc" is not
                ' removed.
                aSel.Add(Trim(Replace(Replace(c, " DESC", ""), " ASC", "")) & " AS [" & IIf(cYTengelyCime <> "", cYTengelyCime, pt_dic.x("Érték")) & "]")
            Next
        Else
            For Each c As String In aSelectMezok
                ' The alias keeps the original field name, so grid and chart headers stay the same
                ' after truncation.
                aSel.Add(IIf(cDatumKif <> "" And c = "[" & cDatumMezo & "]", cDatumKif & " AS [" & cDatumMezo & "]", c))
            Next
        End If
        Dim cW As String = Trim(cSQL_cWhereKifejezes)
        ' The prefix check ignores case; "where [x]=1" becomes "[x]=1".
        If UCase(pt.SLeft(cW, 6)) = "WHERE " Then cW = Mid(cW, 7)
        If cW <> "" Then aWhere.Add("(" & cW & ")")
        If cDatumMezo <> "" Then
            aWhere.Add("[" & cDatumMezo & "]>=? AND [" & cDatumMezo & "]<=?")
            ' The upper bound is the Ig day plus one day minus one second, that is 23:59:59 on
            ' that day, so the whole last day is included.
            aErtekek.AddRange({dtp_Tol.Value.Date, dtp_Ig.Value.Date.AddDays(1).AddSeconds(-1)})
        End If
        If cmb_SzuroMezo.SelectedIndex > 0 And pt.Strim(txt_SzuroErtek.Text) <> "" Then
            ' Case-insensitive substring match. The CAST lets numeric and date fields be searched
            ' as text.
            aWhere.Add("CAST([" & cmb_SzuroMezo.Text & "] AS TEXT) ILIKE ?")
            aErtekek.Add("%" & pt.Strim(txt_SzuroErtek.Text) & "%")
        End If
        Dim cOrder As String
        If Not IsNothing(aSQL_OrderByMezok) Then
            cOrder = String.Join(",", aSQL_OrderByMezok)
        ElseIf cRendezesIranya <> "" Then
            ' Orders by column position: a time series by column 1 (the date), otherwise by column
            ' 2 (the first value). For example, "DESC" gives "2 DESC".
            cOrder = IIf(lIdosor, "1 ", "2 ") & cRendezesIranya
        Else
            cOrder = "1"
        End If
        If nSQL_LIMIT > 0 Then aErtekek.Add(nSQL_LIMIT)
        Return "SELECT " & String.Join(",", aSel) & " FROM " & cTablaNeve & IIf(aWhere.Count > 0, " WHERE " & String.Join(" AND ", aWhere), "") &
               " GROUP BY " & String.Join(",", aGroup) & " ORDER BY " & cOrder & IIf(nSQL_LIMIT > 0, " LIMIT ?", "")
    End Function

    Private Sub Frissites()
        If IsNothing(aSQL_GroupByMezok) Then Exit Sub
        ErrorProvider1.Clear()
        ' The range is checked only when the date group is shown, that is, when a date field is
        ' set.
        If grp_Datum.Visible And dtp_Tol.Value > dtp_Ig.Value Then
            pt.SetError(dtp_Ig, ErrorProvider1, pt_dic.x("Hibás időszak!"))
            Exit Sub
        End If
        pt.Dolgozom(Me, True)
        Dim aErtekek As New List(Of Object)
        Dim dt As DataTable = pt.SQL.Sql2DataTableP(SqlOsszeallitas(aErtekek), aErtekek.ToArray)
        pt.Dolgozom(Me, False)
        ' A Nothing result leaves the previous grid and chart in place.
        If IsNothing(dt) Then Exit Sub
        grd_Tablazat.DataSource = dt
        ' Column 0 is the X-axis label and keeps the default format; only value columns are
        ' number-formatted and right-aligned.
        For i As Integer = 1 To grd_Tablazat.Columns.Count - 1
            grd_Tablazat.Columns(i).DefaultCellStyle.Format = "# ### ### ##0.##"
            grd_Tablazat.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Next
        GrafikonRajzolas(dt)
    End Sub

    Private Sub GrafikonRajzolas(dt As DataTable)
        Dim ch As System.Windows.Forms.DataVisualization.Charting.Chart = Usr_GrafikonMegjelenito1.Chart1
        Usr_GrafikonMegjelenito1.pnl_NincsAdat.Dock = DockStyle.Fill
        Usr_GrafikonMegjelenito1.pnl_NincsAdat.Visible = dt.Rows.Count = 0
        ch.DataSource = Nothing
        ch.Series.Clear()
        ch.Titles.Clear()
        ch.Titles.Add(pt.R(Me.Text))
        ch.ChartAreas(0).AxisX.Title = IIf(cXTengelyCime <> "", cXTengelyCime, dt.Columns(0).ColumnName)
        ' An explicit Y title wins. Otherwise the single value column's name is used when there
        ' are exactly 2 columns; with several series it stays empty.
        ch.ChartAreas(0).AxisY.Title = IIf(cYTengelyCime <> "", cYTengelyCime, IIf(dt.Columns.Count = 2, dt.Columns(dt.Columns.Count - 1).ColumnName, ""))
        ch.ChartAreas(0).AxisY.LabelStyle.Format = "### ### ##0"
        ' A pie chart uses only the first value column. Math.Min(1, columns − 1) gives 0 when
        ' there is only one column, so no series is added.
        For n As Integer = 1 To IIf(lTortaDiagram, Math.Min(1, dt.Columns.Count - 1), dt.Columns.Count - 1)
            Dim s As System.Windows.Forms.DataVisualization.Charting.Series = ch.Series.Add(dt.Columns(n).ColumnName)
            ' Pie if requested. A time series gets columns or lines. Everything else gets
            ' horizontal bars.
            s.ChartType = IIf(lTortaDiagram, System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Pie, IIf(lIdosor, IIf(lOszlopDiagram, System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Column, System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line), System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Bar))
            s.IsValueShownAsLabel = Not lIdosor
            s.LabelFormat = "# ### ### ##0"
            For Each r As DataRow In dt.Rows
                Dim x As Object = r(0)
                ' Dates become "yyyy.MM.dd" text, so the X axis treats them as categories. Values
                ' pass through Sval, so NULL and text become numbers.
                s.Points.AddXY(IIf(TypeOf x Is Date, Format(x, "yyyy.MM.dd"), pt.Strim(x)), CDbl(pt.Sval(r(n))))
            Next
        Next
        ' The legend appears only with several series or for a pie.
        If ch.Legends.Count > 0 Then ch.Legends(0).Enabled = ch.Series.Count > 1 Or lTortaDiagram
    End Sub

    Private Sub cmd_Frissites_Click(sender As Object, e As EventArgs) Handles cmd_Frissites.Click
        Frissites()
    End Sub

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.Close()
    End Sub
End Class
