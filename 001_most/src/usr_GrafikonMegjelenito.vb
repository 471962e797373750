' Draws a WinForms Chart from a DataTable and lets the user print it. GrafikonFeltoltes is the
' entry point: an empty table only shows the no-data panel, a table of three or more columns goes
' to GrafikonFeltoltes2, and a one- or two-column table is data-bound to the chart. In the
' data-bound case a second table can be merged in as an extra comparison column. Megjegyzes must
' be called before GrafikonFeltoltes for its text to replace the title. The print link starts a
' cls_printing job whose page callback draws a header with the title stored by the last
' GrafikonFeltoltes call, then the chart, then a footer.
Imports System.Windows.Forms.DataVisualization.Charting

Public Class usr_GrafikonMegjelenito

    ''' <summary>
    ''' Title override set by Megjegyzes; only the data-bound path of GrafikonFeltoltes reads it,
    ''' and only when a non-empty title is also passed.
    ''' </summary>
    Dim cCim As String = ""
    ''' <summary>
    ''' Title of the last chart filled by GrafikonFeltoltes, kept for the printed page header.
    ''' </summary>
    Dim cGrafikonCime_ As String = ""
    ''' <summary>
    ''' Print job from the most recent print click; the page callback draws its header and footer
    ''' through this field.
    ''' </summary>
    Dim p As cls_printing

    ''' <summary>
    ''' Pivots a three-column table: column 0 gives the X categories, column 1 names the series, and
    ''' column 2 holds the values. For each category and series, the first matching row's value is
    ''' plotted, or 0 if there is none; duplicate rows are not added together. Example: rows
    ''' (A,s1,5), (A,s2,3), (B,s1,7) give s1 = A:5, B:7 and s2 = A:3, B:0. Any runtime error jumps
    ''' to L0 and is reported through pt.HibaUz, which can leave the chart partly filled.
    ''' </summary>
    Public Sub GrafikonFeltoltes2(ByVal dt As DataTable, ByVal cGrafikonCime As String, ByVal cXtengelyCime As String, ByVal cYtengelyCime As String, ByVal l3D As Boolean, ByVal lErtekekMegjelenitese As Boolean)
        On Error GoTo L0
        '
        Chart1.Series.Clear()
        Chart1.Titles.Clear()
        Chart1.Titles.Add(cGrafikonCime)
        Chart1.Titles(0).Font = New Font(Chart1.Titles(0).Font.Name, Chart1.Titles(0).Font.Size + 2, FontStyle.Bold)
        Chart1.ChartAreas(0).AxisX.Title = cXtengelyCime
        If cYtengelyCime <> "" Then
            Chart1.ChartAreas(0).AxisY.Title = cYtengelyCime
        Else
            ' Without an explicit Y title, the value column's own name is used.
            Chart1.ChartAreas(0).AxisY.Title = dt.Columns(2).ColumnName
        End If
        Chart1.ChartAreas(0).AxisY.LabelStyle.Format = "### ### ##0"
        Chart1.ChartAreas(0).Area3DStyle.Enable3D = l3D
        '
        Dim cReszlet As String = ""
        Dim cSeriesek As String()
        Dim cSourceAdatok As String() = Nothing
        Dim dv As System.Data.DataView
        Dim nOsszeg As Integer
        '
        cSeriesek = dt2DistinctErtekek(dt, dt.Columns(1).ColumnName)
        ' Creates one series per distinct column-1 value, in first-seen order; a blank value
        ' becomes the series "üres".
        For n As Integer = 0 To UBound(cSeriesek)
            Chart1.Series.Add(cSeriesek(n))
            Chart1.Series(cSeriesek(n)).IsValueShownAsLabel = lErtekekMegjelenitese
            Chart1.Series(cSeriesek(n)).LabelFormat = "### ### ### ##0"
        Next
        '
        cSourceAdatok = dt2DistinctErtekek(dt, dt.Columns(0).ColumnName)
        dv = New System.Data.DataView(dt)
        '
        For i As Integer = 0 To UBound(cSourceAdatok)
            If cSourceAdatok(i) = "üres" Then
                ' The "üres" placeholder stands for empty or null categories.
                dv.RowFilter = "TRIM(ISNULL(CONVERT([" & dt.Columns(0).ColumnName & "], 'System.String'), ''))='' OR CONVERT([" & dt.Columns(0).ColumnName & "], 'System.String')='üres' "
            Else
                ' Single quotes are doubled so the category can sit inside the RowFilter string
                ' literal, and the column name is bracketed so names with spaces still parse.
                dv.RowFilter = "[" & dt.Columns(0).ColumnName & "]='" & cSourceAdatok(i).Replace("'", "''") & "' "
            End If
            For j As Integer = 0 To UBound(cSeriesek)
                nOsszeg = 0
                For k As Integer = 0 To dv.Count - 1
                    ' Blank series values are mapped to "üres" the same way dt2DistinctErtekek
                    ' maps them, so the comparison lines up with the series names.
                    cReszlet = pt.Strim(dv.Item(k).Item(dt.Columns(1).ColumnName), "", False)
                    If cReszlet = "" Then cReszlet = "üres"
                    If cSeriesek(j) = cReszlet Then
                        ' The value is assigned to an Integer, so any fractional part is lost in
                        ' the conversion.
                        nOsszeg = dv.Item(k).Item(dt.Columns(2).ColumnName)
                        Exit For
                    End If
                Next
                Chart1.Series(cSeriesek(j)).Points.AddXY(cSourceAdatok(i), nOsszeg)
            Next
        Next
        Exit Sub
L0:
        pt.HibaUz("Grafikon rajzolása közben nem várt hiba történt.", Err.GetException, False, True, False, "")
    End Sub
    ''' <summary>
    ''' lFeketeFeher is ByRef: the three-column path sets it to False, which tells the caller that
    ''' the grey hatched style was not applied. When dt2 is passed, dt is modified in place: a
    ''' column is added and two columns are swapped.
    ''' </summary>
    Public Sub GrafikonFeltoltes(ByVal dt As DataTable, ByVal cGrafikonCime As String, ByVal cXtengelyCime As String, ByVal cYtengelyCime As String, ByVal l3D As Boolean, ByVal lErtekekMegjelenitese As Boolean, ByRef lFeketeFeher As Boolean, Optional ByVal dt2 As DataTable = Nothing)
        Dim n As Integer
        Dim i As Integer
        Dim c As System.Windows.Forms.DataVisualization.Charting.Series
        Dim t As Title
        '
        If dt.Rows.Count = 0 Then
            pnl_NincsAdat.Dock = DockStyle.Fill
            pnl_NincsAdat.Visible = True
            Exit Sub
        End If
        pnl_NincsAdat.Visible = False
        If dt.Columns.Count > 2 Then
            cGrafikonCime_ = cGrafikonCime
            GrafikonFeltoltes2(dt, cGrafikonCime, cXtengelyCime, cYtengelyCime, l3D, lErtekekMegjelenitese)
            lFeketeFeher = False
            Exit Sub
        End If
        '
        Me.UseWaitCursor = True
        cGrafikonCime_ = cGrafikonCime
        '
        if not IsNothing(dt2) then
            ' The column-count check above leaves dt with at most two columns, so with two the new
            ' column is index 2. Every row starts at 0, so a row with no match in dt2 shows a zero
            ' bar.
            dt.Columns.Add("Előző év")
            for i = 0 to dt.Rows.Count-1
                dt.Rows(i).Item(2)=0
            next

            for n = 0 to dt2.Rows.Count-1
                For i = 0 To dt.Rows.Count - 1
                    ' A dt2 row is copied to every dt row whose column 0 gives the same pt.SRight
                    ' result with length 2. A later dt2 row overwrites an earlier match.
                    If pt.SRight(pt.Strim(dt.Rows(i).Item(0), "", False),2)=pt.SRight(pt.Strim(dt2.Rows(n).Item(0), "", False),2) Then
                        dt.Rows(i).Item(2) = Int(dt2.Rows(n).Item(1))
                    End If
                Next
            next
        
            
            dim cColumn1caption as String = dt.Columns(1).ColumnName
            dim cColumn2caption as String = dt.Columns(2).ColumnName
            ' The names go through temporary names because a DataTable rejects duplicate column
            ' names, which a direct swap would briefly create. Example: "Darab" and "Előző év" end
            ' as "Előző év" at index 1 and "Darab" at index 2.
            dt.Columns(1).ColumnName = "tmp1"
            dt.Columns(2).ColumnName = "tmp2"
            dt.Columns(1).ColumnName = cColumn2caption
            dt.Columns(2).ColumnName = cColumn1caption


            ' After the swap, column 2 carries the original value column's name, so that name
            ' becomes the default Y title.
            If cYtengelyCime = "" Then cYtengelyCime = dt.Columns(2).ColumnName

            ' Swaps the values to follow the names, which puts the comparison data first as series
            ' 0. Each value passes through the Integer n on the way.
            For i = 0 To dt.Rows.Count - 1
                n=dt.Rows(i).Item(1)
                dt.Rows(i).Item(1) = dt.Rows(i).Item(2)
                dt.Rows(i).Item(2) = n
            Next
        End If

        '
        Chart1.DataSource = dt
        With Chart1.ChartAreas(0)
            .Area3DStyle.Enable3D = l3D
            .AxisX.MajorGrid.Enabled = True
            .AxisX.Interval = 1
            .AxisY.MajorGrid.Enabled = False
            .AxisX.MajorGrid.LineColor = Color.LightGray
            .AxisY.LabelStyle.Format = "### ### ##0"
            .AxisY.Title = cYtengelyCime
            If cXtengelyCime <> "" Then
                .AxisX.Title = cXtengelyCime
            Else
                .AxisX.Title = pt.Strim(dt.Columns(0).Caption, "", False)
            End If
            If cYtengelyCime <> "" Then
                .AxisY.Title = cYtengelyCime
            Else
                .AxisY.Title = pt.Strim(dt.Columns(1).Caption, "", False)
            End If
        End With
        'Grafikon címének beállítása
        Chart1.Titles.Clear()
        If cGrafikonCime <> "" Then
            ' The Megjegyzes text replaces the title, but no title is shown at all when
            ' cGrafikonCime is empty.
            t = Chart1.Titles.Add(IIf(cCim <> "", cCim, cGrafikonCime))
        End If
        '
        Chart1.Series.Clear()
        '
        'Series beállítása
        For n = 1 To dt.Columns.Count - 1
            Chart1.Series.Add(dt.Columns(n).Caption)
            c = Chart1.Series(dt.Columns(n).Caption)
            With c
                .Name = dt.Columns(n).Caption
                Chart1.Series(.Name).XValueMember = dt.Columns(0).Caption
                Chart1.Series(.Name).YValueMembers = dt.Columns(n).Caption
                Chart1.Series(.Name).YValueType = ChartValueType.Double
                Chart1.Series(.Name).ChartType = SeriesChartType.Column
                If lFeketeFeher Then
                    ' Black-and-white mode tells series apart by hatch pattern, and only the first
                    ' three series get one.
                    Select Case n
                        Case 1
                            Chart1.Series(0).BackHatchStyle = ChartHatchStyle.Cross
                            Chart1.Series(0).Color = Color.Gray
                        Case 2
                            Chart1.Series(1).BackHatchStyle = ChartHatchStyle.DiagonalCross
                            Chart1.Series(1).Color = Color.Gray
                        Case 3
                            Chart1.Series(2).BackHatchStyle = ChartHatchStyle.DiagonalBrick
                            Chart1.Series(2).Color = Color.Gray
                    End Select
                End If
                Chart1.Series(.Name).IsValueShownAsLabel = lErtekekMegjelenitese
                Chart1.Series(.Name).LabelFormat = "# ### ### ###"
                If lFeketeFeher Then
                    Chart1.Series(.Name).LabelBackColor = Color.White
                    Chart1.Series(.Name).LabelForeColor = Color.Black
                    Chart1.Series(.Name).LabelBorderColor = Color.LightGray
                Else
                    Chart1.Series(.Name).LabelBackColor = Color.AliceBlue
                    Chart1.Series(.Name).LabelForeColor = Color.DarkBlue
                    Chart1.Series(.Name).LabelBorderColor = Color.LightBlue
                End If
            End With
        Next
        '
        If Not lFeketeFeher Then
            Dim cColor1 As Color = ColorTranslator.FromHtml("#4A8DB7")
            Dim cColor2 As Color = ColorTranslator.FromHtml("#E85F23")
            ' A single series gets the first colour. With dt2, the comparison series 0 gets the
            ' second colour and the current-data series gets the first.
            If dt.Columns.Count = 2 Then
                Chart1.Series(0).Color = cColor1
            End If
            if not IsNothing(dt2) then
                Chart1.Series(0).Color = cColor2
                Chart1.Series(1).Color = cColor1
            end if

        Else
            ' This overrides the Cross pattern the loop gave a lone series, replacing it with
            ' DiagonalCross.
            If dt.Columns.Count = 2 Then
                Chart1.Series(0).BackHatchStyle = ChartHatchStyle.DiagonalCross
                Chart1.Series(0).Color = Color.Gray
            End If
            if not IsNothing(dt2) then
                Chart1.Series(0).BackHatchStyle = ChartHatchStyle.Cross
                Chart1.Series(0).Color = Color.Gray
                Chart1.Series(1).BackHatchStyle = ChartHatchStyle.DiagonalCross
                Chart1.Series(1).Color = Color.Gray

            End If
        End If

        '
        'Legenda beállítása 
        If dt.Columns.Count > 2 Then
            Chart1.Legends(0).Enabled = True
        Else
            Chart1.Legends(0).Enabled = False
        End If
        Me.UseWaitCursor = False
    End Sub
    Private Sub lnk_Print_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnk_Print.LinkClicked
        ' Each click builds a new print job and subscribes to it. The page content comes from
        ' OldaltartalmanakNyomtatasa.
        p = New cls_printing("A4", True, Nothing)
        AddHandler p.OldaltartalmanakNyomtatasa, AddressOf OldaltartalmanakNyomtatasa
        AddHandler p.BeginPrint, AddressOf PrintDocument_BeginPrint
        p.NyomtatasiNezet("", "", "")
    End Sub

    Private Sub PrintDocument_BeginPrint(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintEventArgs)
    End Sub
    Private Sub OldaltartalmanakNyomtatasa(ByRef sender As Object, ByRef e As System.Drawing.Printing.PrintPageEventArgs, ByRef cls As cls_printing)
        '
        Dim g As System.Drawing.Graphics = e.Graphics

        '
        p.FejlecNyomtatasa(cGrafikonCime_, "", g, -1, False, False)

        ' The chart is placed below a 100-unit band left for the header, spanning the printable
        ' width from the left margin.
        Dim r As New System.Drawing.Rectangle(p.nLmargo, 100, p.nNyomtatasSzelesseg, p.nNyomtatasMagassag - 100)
        Chart1.Printing.PrintPaint(g, r)

        '
        p.LablecNyomtatasa(g, -1, 1, True)


    End Sub
    ''' <summary>
    ''' Stores a title override for the next data-bound chart; GrafikonFeltoltes2 and the printed
    ''' header do not use it.
    ''' </summary>
    Public Sub Megjegyzes(ByVal cMegjegyzes As String)
        cCim = cMegjegyzes
    End Sub

    ''' <summary>
    ''' Returns the distinct values of one column in first-seen order, comparing them as pt.Strim
    ''' results. Because the entries are distinct, at most one can be empty, and that one is renamed
    ''' "üres" so it can be used as a series name and a category label.
    ''' </summary>
    Private Function dt2DistinctErtekek(ByVal dt As DataTable, ByVal cOszlopNeve As String) As String()
        Dim cReturn() As String = Nothing
        Dim l As Boolean
        '
        For n As Integer = 0 To dt.Rows.Count - 1
            If IsNothing(cReturn) Then
                ReDim cReturn(0)
                cReturn(0) = pt.Strim(dt.Rows(n).Item(cOszlopNeve), "", False)
            Else
                l = False
                For i As Integer = 0 To UBound(cReturn)
                    If cReturn(i) = pt.Strim(dt.Rows(n).Item(cOszlopNeve), "", False) Then
                        l = True
                        Exit For
                    End If
                Next
                If Not l Then
                    ReDim Preserve cReturn(UBound(cReturn) + 1)
                    cReturn(UBound(cReturn)) = pt.Strim(dt.Rows(n).Item(cOszlopNeve), "", False)
                End If
            End If
        Next
        For i As Integer = 0 To UBound(cReturn)
            If cReturn(i) = "" Then
                cReturn(i) = "üres"
                Exit For
            End If
        Next
        dt2DistinctErtekek = cReturn
    End Function
End Class
