''' <summary>
''' Egyszerű táblázat eszköztár nélkül: a DataGridView1-et a hívó tölti (pl. pt.Sql2Datagrid), alatta az
''' aOsszeAdandoOszlopok oszlopainak összegei, jobbra egy folyamatjelző. A sKiemeltSorok sorai színezve.
''' </summary>
Public Class usr_datagridview_egyszeru

    ''' <summary>
    ''' Raised again at the end of the internal CellFormatting handler, after the highlight colour
    ''' is set, so a subscriber sees that colour and can override it.
    ''' </summary>
    Public Event CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs)

    ''' <summary>
    ''' Highlighting runs only when cIdOszlopNeve is non-empty and aId is not Nothing; a row whose
    ''' id-column value matches an entry of aId gets cKiemeltSorSzine as back colour.
    ''' </summary>
    Public sKiemeltSorok As usr_datagridview.sKiemeltSorok_tipus
    ''' <summary>Az összesítendő oszlopok nevei; a következő adatfeltöltéskor számolódnak.</summary>
    Public aOsszeAdandoOszlopok() As String = Nothing

    ''' <summary>
    ''' Column name to computed sum, rebuilt on every binding; its keys decide which sum boxes
    ''' OsszegMezokIgazitasa repositions.
    ''' </summary>
    Private dOsszegek As New Dictionary(Of String, Double)

    Public Sub GridOszlopFormaz(cOszlopNeve As String, cFormatum As String)
        ' Unknown columns are ignored; when a sum exists, its box is reformatted with the same
        ' format string so it matches the cells.
        If Not DataGridView1.Columns.Contains(cOszlopNeve) Then Exit Sub
        DataGridView1.Columns(cOszlopNeve).DefaultCellStyle.Format = cFormatum
        DataGridView1.Columns(cOszlopNeve).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        If dOsszegek.ContainsKey(cOszlopNeve) Then OsszegMezo(cOszlopNeve).Text = Trim(Format(dOsszegek(cOszlopNeve), cFormatum))
    End Sub

    ''' <summary>Az oszlop összegmezőjébe a megadott értéket írja nTizedesek tizedesjeggyel.</summary>
    Public Sub TxtSumKikenyszerit(cOszlopNeve As String, nErtek As Double, nTizedesek As Integer)
        ' Works only for a column whose sum box was already created at binding, so call it after
        ' the data load; the stored sum is overwritten too, so a later GridOszlopFormaz shows this
        ' value.
        Dim t As TextBox = OsszegMezo(cOszlopNeve)
        If IsNothing(t) Then Exit Sub
        dOsszegek(cOszlopNeve) = nErtek
        ' With nTizedesek = 2 the format ends in ".00"; with 0 or less it has no decimal part.
        t.Text = Trim(Format(nErtek, "### ### ### ##0" & IIf(nTizedesek > 0, "." & pt.Repeat("0", nTizedesek), "")))
    End Sub

    Sub HaNincsKijelolveSorDeVanEgySoraAkkorJeloljeKiAzAktualist()
        If DataGridView1.Rows.Count = 0 Then Exit Sub
        ' Makes the current row selected when nothing is, so GetIDFromSelectedRows has a row to
        ' read.
        If DataGridView1.SelectedRows.Count = 0 AndAlso DataGridView1.CurrentRow IsNot Nothing Then DataGridView1.CurrentRow.Selected = True
    End Sub

    ''' <summary>A kijelölt sorok közül az nIndex-edik azonosítója a cIdFieldName oszlopból; 0, ha nincs.</summary>
    Public Function GetIDFromSelectedRows(Optional nIndex As Integer = 0, Optional cIdFieldName As String = "id") As Integer
        ' An nIndex at or past the selection count gives 0, the same as no selection.
        If DataGridView1.SelectedRows.Count <= nIndex Then Return 0
        If Not DataGridView1.Columns.Contains(cIdFieldName) Then
            pt_MsgBox.MsgBox("Az usr_datagridview_egyszeru.GetIDFromSelectedRows függvény nem találta meg a(z) " & cIdFieldName & " oszlopot a(z) " & Me.Name & " táblázatban.", MsgBoxStyle.OkOnly, Nothing)
            Return 0
        End If
        Return CInt(pt.Sval(DataGridView1.SelectedRows(nIndex).Cells(cIdFieldName).Value))
    End Function

    Private Function OsszegMezo(cOszlopNeve As String) As TextBox
        ' Sum boxes are found by the name "sum_" plus the column name, among the panel's direct
        ' children only.
        Dim a() As Control = pnl_Osszesites.Controls.Find("sum_" & cOszlopNeve, False)
        If a.Length = 0 Then Return Nothing
        Return a(0)
    End Function

    ''' <summary>Adatfeltöltés után: összegek számítása és az összegmezők létrehozása az oszlopok alatt.</summary>
    Private Sub OsszegekSzamitasa()
        ' Walks backwards because disposing a control removes it from the collection; the progress
        ' bar is kept.
        For i As Integer = pnl_Osszesites.Controls.Count - 1 To 0 Step -1
            If pnl_Osszesites.Controls(i) IsNot ProgressBar1 Then pnl_Osszesites.Controls(i).Dispose()
        Next
        dOsszegek.Clear()
        ' With no column list, the old boxes are already gone and the dictionary is empty, so no
        ' sums are shown.
        If IsNothing(aOsszeAdandoOszlopok) Then Exit Sub
        For Each cOszlop As String In aOsszeAdandoOszlopok
            If Not DataGridView1.Columns.Contains(cOszlop) Then Continue For
            Dim nOsszeg As Double = 0
            For Each sor As DataGridViewRow In DataGridView1.Rows
                nOsszeg += pt.Sval(sor.Cells(cOszlop).Value)
            Next
            dOsszegek(cOszlop) = nOsszeg
            Dim t As New TextBox
            t.Name = "sum_" & cOszlop
            t.ReadOnly = True
            t.BorderStyle = BorderStyle.None
            t.TextAlign = HorizontalAlignment.Right
            t.Font = New Font(DataGridView1.Font, FontStyle.Bold)
            ' Uses the column's format as it is at binding; a format set later through
            ' GridOszlopFormaz reformats the box.
            t.Text = Trim(Format(nOsszeg, DataGridView1.Columns(cOszlop).DefaultCellStyle.Format))
            ToolTip1.SetToolTip(t, "SUM:" & DataGridView1.Columns(cOszlop).HeaderText)
            pnl_Osszesites.Controls.Add(t)
        Next
        OsszegMezokIgazitasa()
    End Sub

    Private Sub OsszegMezokIgazitasa()
        For Each cOszlop As String In dOsszegek.Keys
            Dim t As TextBox = OsszegMezo(cOszlop)
            If IsNothing(t) Then Continue For
            Dim col As DataGridViewColumn = DataGridView1.Columns(cOszlop)
            ' A column scrolled out of view hides its box.
            t.Visible = col.Displayed
            If col.Displayed Then
                ' The display rectangle is relative to the grid, so the grid's Left is added to
                ' place the box under the visible part of the column.
                t.Left = DataGridView1.Left + DataGridView1.GetColumnDisplayRectangle(col.Index, True).Left
                t.Width = col.Width
                t.Top = (pnl_Osszesites.Height - t.Height) / 2
            End If
        Next
    End Sub

    ''' <summary>
    ''' Sums are recomputed after each binding, so aOsszeAdandoOszlopok must be set before the grid
    ''' is filled.
    ''' </summary>
    Private Sub DataGridView1_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles DataGridView1.DataBindingComplete
        OsszegekSzamitasa()
    End Sub

    ''' <summary>
    ''' Width changes, scrolling and resizing all re-align the boxes to the columns.
    ''' </summary>
    Private Sub DataGridView1_ColumnWidthChanged(sender As Object, e As DataGridViewColumnEventArgs) Handles DataGridView1.ColumnWidthChanged
        OsszegMezokIgazitasa()
    End Sub

    Private Sub DataGridView1_Scroll(sender As Object, e As ScrollEventArgs) Handles DataGridView1.Scroll
        OsszegMezokIgazitasa()
    End Sub

    Private Sub usr_datagridview_egyszeru_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        OsszegMezokIgazitasa()
    End Sub

    Private Sub DataGridView1_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DataGridView1.CellFormatting
        ' Hibás cella formázása csendben kimarad.
        On Error GoTo hiba
        If sKiemeltSorok.cIdOszlopNeve <> "" AndAlso Not IsNothing(sKiemeltSorok.aId) Then
            Dim aktSor As DataGridViewRow = DataGridView1.Rows(e.RowIndex)
            For k As Integer = 0 To UBound(sKiemeltSorok.aId)
                ' The first id that matches colours the cell and ends the loop.
                If sKiemeltSorok.aId(k) = pt.Sval(aktSor.Cells(sKiemeltSorok.cIdOszlopNeve).Value) Then
                    e.CellStyle.BackColor = sKiemeltSorok.cKiemeltSorSzine
                    Exit For
                End If
            Next
        End If
        ' Any error above jumps to hiba, which also skips this event.
        RaiseEvent CellFormatting(sender, e)
        Exit Sub
hiba:
        Err.Clear()
    End Sub

End Class
