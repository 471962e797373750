' Applies per-form column settings to DataGridView1 and handles the grid's search, filter,
' column-chooser, export and ID lookup controls. OszlopBeKiKapcsolasa reads visibility and width
' per column through pt.RegRead_AB and pt.RegRead, using keys built from FindFormName, the
' control's Name and the header text, then picks number and date formats from the matching column
' of table. cElozoOszlopok stores the last OszlopokNevei() result so a repeated call on the same
' columns does nothing unless forced. Typing in the filter box is debounced through tmr_Szures
' into Szures, while the search box walks rows from the current one with Keresestablazatban and
' colours itself by the outcome. The Get* functions read ids or cell values from the current row
' or from SelectedRows, matching columns by header text or by column name.
Partial Public Class usr_datagridview
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Shows or hides columns, restores widths and sets formats. It leaves at once when the control
    ''' is not yet on a form, or when reading the form name throws, because every settings key needs
    ''' that name.
    ''' </summary>
    Public Sub OszlopBeKiKapcsolasa(Optional lForce As Boolean = False)
        Dim a As Integer
        Dim nElsőLáthatóOszlop As Integer

        Try
            If IsNothing(Me.FindForm) Then Exit Sub
            If IsNothing(Me.FindForm.Name) Then Exit Sub
        Catch ex As Exception
            Exit Sub
        End Try

        ' A second call after the same data load returns here because the column-name signature
        ' has not changed; pass lForce to re-apply, for example after the settings were saved.
        If Not lForce AndAlso cElozoOszlopok = OszlopokNevei() Then Exit Sub
        cElozoOszlopok = OszlopokNevei()
        nElsőLáthatóOszlop = -1

        For a = 0 To DataGridView1.ColumnCount - 1
            ' Columns headed exactly "id" or ending in "_id" are always hidden and never read from
            ' settings. The key then has the form "FormName:ControlName:Header".
            If DataGridView1.Columns(a).HeaderText <> "id" And pt.SRight(DataGridView1.Columns(a).HeaderText, 3) <> "_id" Then
                DataGridView1.Columns(a).Visible = pt.BVal(pt.RegRead_AB(FindFormName() & ":" & Me.Name & ":" & DataGridView1.Columns(a).HeaderText, 1, False, 0))
                If DataGridView1.Columns(a).Visible Then
                    ' The width is stored under the same key with "_width" appended. A value of
                    ' zero or less, including the -1 used when nothing is read, leaves the current
                    ' width unchanged.
                    Dim nWidth As Integer = pt.RegRead(FindFormName() & ":" & Me.Name & ":" & DataGridView1.Columns(a).HeaderText & "_width", -1)
                    If nWidth > 0 Then DataGridView1.Columns(a).Width = nWidth

                End If
            Else
                DataGridView1.Columns(a).Visible = False
            End If

            Dim lBal As Boolean = False
            ' Remembers the first visible column so the current cell can be placed on a visible
            ' cell after the loop.
            If nElsőLáthatóOszlop = -1 And DataGridView1.Columns(a).Visible Then
                nElsőLáthatóOszlop = a
            End If
            ' The type is taken from table.Columns(a) by the grid's index, so the grid's columns
            ' must be in the same order as the table's.
            Select Case table.Columns(a).DataType.Name
                ' Integer columns are right-aligned and grouped in threes with spaces, so 1234567
                ' shows as "1 234 567".
                Case "UInt64", "Int32", "Int64"
                    SetDefaultCellStyleAlignment(DataGridView1.Columns(a), DataGridViewContentAlignment.MiddleRight)
                    SetDefaultCellStyleFormat(DataGridView1.Columns(a), "# ### ### ##0")

                Case "Decimal"
                    ' Decimals default to two places; the checks below can replace this, and a
                    ' later matching check wins over an earlier one.
                    Dim cSDataGridViewFormat As String = "# ### ### ##0.00"

                    ' Unit-price headers must match the quoted list exactly; the quotes stop a
                    ' header that is only part of a listed name from matching.
                    If pt.nEgységárTizedesekSzáma <> 2 Then
                        Dim v As String = "'Tétel nettó egységár','Tétel bruttó egységár','Beszerzési nettó egységár','Beszerzési bruttó egységár','Eladási nettó egységár'"
                        If InStr(v, "'" & DataGridView1.Columns(a).HeaderText & "'") > 0 Then
                            cSDataGridViewFormat = "# ### ### ##0." & pt.Repeat("0", pt.nEgységárTizedesekSzáma)
                        End If
                    End If

                    If pt.nMennyisegTizedeseinekSzáma <> 2 Then
                        Dim v As String = "'Mennyiség','Korrekciós mennyiség','Lejárati dátum Mennyiség','Csomagolási egység mennyiség'"
                        ' Unlike the price list, both the list and the header go through pt.UA
                        ' before comparing, so this match follows that transform.
                        If InStr(pt.UA(v, -1), "'" & pt.UA(DataGridView1.Columns(a).HeaderText, -1) & "'") > 0 Then
                            cSDataGridViewFormat = "# ### ### ##0." & pt.Repeat("0", pt.nMennyisegTizedeseinekSzáma)
                        End If
                    End If

                    Dim cHeader As String = pt.UA(DataGridView1.Columns(a).HeaderText, -1)
                    ' Any header that contains either spelling of the exchange-rate word gets six
                    ' decimals, overriding the price and quantity choices above.
                    If InStr(cHeader, "ÁRFOLYAM") > 0 OrElse InStr(cHeader, "ARFOLYAM") > 0 Then
                        cSDataGridViewFormat = "# ### ### ##0." & pt.Repeat("0", 6)
                    End If

                    ' Checked last, so this header always gets four decimals whatever the earlier
                    ' checks chose.
                    If pt.UA(DataGridView1.Columns(a).HeaderText, -1) = "BEÉPÜLŐ MENNYISÉG" Then
                        cSDataGridViewFormat = "# ### ### ##0." & pt.Repeat("0", 4)
                    End If

                    SetDefaultCellStyleAlignment(DataGridView1.Columns(a), DataGridViewContentAlignment.MiddleRight)
                    SetDefaultCellStyleFormat(DataGridView1.Columns(a), cSDataGridViewFormat)

                ' The format for the whole column is decided from the first row only: a value at
                ' exactly 00:00:00 gives "yyyy.MM.dd" even if later rows carry times. With an
                ' empty table no format is set and only the alignment applies.
                Case "DateTime"
                    'dátum és idő estén
                    If table.Rows.Count > 0 Then
                        ' A blank first-row value gets the full date-and-time format.
                        If pt.Strim(table.Rows(0)(a), "", False) <> "" Then
                            Dim dr As DateTime = table.Rows(0)(a)
                            If dr.Hour = 0 And dr.Minute = 0 And dr.Second = 0 Then
                                SetDefaultCellStyleFormat(DataGridView1.Columns(a), "yyyy.MM.dd")
                            Else
                                SetDefaultCellStyleFormat(DataGridView1.Columns(a), "yyyy.MM.dd HH:mm")
                            End If
                        Else
                            SetDefaultCellStyleFormat(DataGridView1.Columns(a), "yyyy.MM.dd HH:mm")
                        End If
                    End If
                    SetDefaultCellStyleAlignment(DataGridView1.Columns(a), DataGridViewContentAlignment.MiddleLeft)
            End Select
        Next a

        ' Setting CurrentCell to a hidden cell raises an exception in DataGridView, which is why
        ' the first visible column is used instead of column 0.
        If Not nElsőLáthatóOszlop = -1 And DataGridView1.Rows.Count > 0 Then
            If DataGridView1.Rows(0).Cells.Count > nElsőLáthatóOszlop Then
                DataGridView1.CurrentCell = DataGridView1.Rows(0).Cells(nElsőLáthatóOszlop)
            End If
        End If

        ' Column order and the per-column custom formatting run only after visibility and the
        ' default formats have been set.
        OszlopSorendBeallitasa()
        OszlopFormazasaEgyedi("", "")
    End Sub

    Private Sub DataGridView1_CurrentCellChanged(sender As Object, e As EventArgs)
        On Error GoTo hiba

hiba:
        Exit Sub
    End Sub

    ''' <summary>
    ''' For frm_t_Torzskarbantarto the window caption is appended, as "Name:Text", so instances of
    ''' that form with different captions keep separate settings. It assumes FindForm is not
    ''' Nothing.
    ''' </summary>
    Private Function FindFormName() As String
        If Me.FindForm().GetType().Name.ToString() = "frm_t_Torzskarbantarto" Then
            Return Me.FindForm().Name & ":" & Me.FindForm().Text
        End If
        Return Me.FindForm().Name
    End Function

    ''' <summary>
    ''' Toggles the column-settings panel. When opening, it lists the non-id columns in DisplayIndex
    ''' order: for each display position i it finds the column whose DisplayIndex equals i.
    ''' </summary>
    Private Sub cmd_MezokKivalasztasa_Click(sender As Object, e As EventArgs) Handles cmd_MezokKivalasztasa.Click
        Dim a, i As Integer
        Dim lValue As Boolean

        If pnl_OszlopBeallitasok.Visible Then
            pnl_OszlopBeallitasok.Visible = False
            Exit Sub
        End If

        pnl_OszlopBeallitasok.Visible = True
        pnl_OszlopBeallitasok.BringToFront()
        ToolTip1.ShowAlways = True
        ToolTip1.Active = False
        ToolTip1.Active = True
        CheckedListBox1.Items.Clear()
        For i = 0 To DataGridView1.ColumnCount - 1
            If DataGridView1.Columns(i).HeaderText <> "id" And pt.SRight(DataGridView1.Columns(i).HeaderText, 3) <> "_id" Then
                For a = 0 To DataGridView1.ColumnCount - 1
                    If i = DataGridView1.Columns(a).DisplayIndex Then
                        If pt.SRight(DataGridView1.Columns(a).HeaderText, 3) <> "_id" And pt.Strim(DataGridView1.Columns(a).HeaderText, "", False) <> "id" Then
                            ' An item is checked only when the stored value equals 1.
                            lValue = IIf(pt.RegRead_AB(FindFormName() & ":" & Me.Name & ":" & DataGridView1.Columns(a).HeaderText, 1, False, 0) = 1, True, False)
                            CheckedListBox1.Items.Add(DataGridView1.Columns(a).HeaderText, lValue)
                            Exit For
                        End If
                    End If
                Next
            End If
        Next i
        ' If no stored value was 1, every item is checked so the chooser never opens with all
        ' columns unticked.
        If CheckedListBox1.CheckedItems.Count = 0 Then
            For a = 0 To CheckedListBox1.Items.Count - 1
                CheckedListBox1.SetItemCheckState(a, CheckState.Checked)
            Next
        End If
    End Sub

    Private Sub txt_Kereses_TextChanged(sender As Object, e As EventArgs)
        tmr_Szures.Enabled = False
        tmr_Szures.Enabled = True
    End Sub

    Private Sub nud_Limit_ValueChanged(sender As Object, e As EventArgs)
        tmr_Szures.Enabled = False
        tmr_Szures.Enabled = True
    End Sub

    ''' <summary>
    ''' The timer is one-shot: each text or limit change restarts it, so the filter runs only after
    ''' input pauses. When the "FILTER chk_SzuresGepelesKozbenNeKeressen" setting is 1, the pause
    ''' does nothing and filtering waits for Enter.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles tmr_Szures.Tick
        tmr_Szures.Enabled = False
        If pt.RegRead_AB("FILTER chk_SzuresGepelesKozbenNeKeressen", 0, False, 0) = 1 Then Exit Sub
        Static cElozo As String = ""
        ' The Static value persists between ticks, so a pause with unchanged text does not repeat
        ' the same filter; pressing Enter bypasses this check.
        If cElozo = txt_Szures.Text Then Exit Sub
        cElozo = txt_Szures.Text
        Szures(txt_Szures.Text)
    End Sub

    Private Sub ToolStripDropDownButton1_Click(sender As Object, e As EventArgs)
        CheckedListBox1.Visible = Not CheckedListBox1.Visible
    End Sub

    Private Sub txt_Szures_GotFocus(sender As Object, e As EventArgs) Handles txt_Szures.GotFocus
        pt.Dolgozom(ParentForm, False)
        ' cSzuresText works as placeholder text: it is cleared on focus and put back on Leave when
        ' the box is empty.
        If txt_Szures.Text = cSzuresText Then
            txt_Szures.Text = ""
            txt_Szures.ForeColor = ForeColor
        End If
        RaiseEvent GotFocusSzures()
        RaiseEvent GotFocusGrid()
    End Sub

    Private Sub txt_Szures_KeyUp(sender As Object, e As KeyEventArgs) Handles txt_Szures.KeyUp
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Enter
                ' Stops any pending debounced run so the filter is not applied twice.
                tmr_Szures.Enabled = False
                Szures(txt_Szures.Text)
            Case System.Windows.Forms.Keys.Tab
                DataGridView1.Focus()
        End Select
    End Sub


    Private Sub txt_Szures_Leave(sender As Object, e As EventArgs) Handles txt_Szures.Leave
        If txt_Szures.Text = "" Then
            txt_Szures.Text = cSzuresText
            txt_Szures.ForeColor = cForecolor
        End If
    End Sub

    '------------------------------------------------------------ Keresés ------------------------------------------------------------
    Private Sub txt_Kereses_Click(sender As Object, e As EventArgs) Handles txt_Kereses.Click
    End Sub

    Private Sub txt_Kereses_GotFocus(sender As Object, e As EventArgs) Handles txt_Kereses.GotFocus
        If txt_Kereses.Text = cKeresesText Then
            txt_Kereses.Text = ""
            txt_Kereses.ForeColor = ForeColor
        End If
    End Sub

    ''' <summary>
    ''' Keys other than Enter start tmr_Szures, whose Tick filters with txt_Szures's text, not with
    ''' the search text.
    ''' </summary>
    Private Sub txt_Kereses_KeyUp(sender As Object, e As KeyEventArgs) Handles txt_Kereses.KeyUp
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            Keresestablazatban(1)
        Else
            tmr_Szures.Enabled = True
        End If
    End Sub


    Private Sub txt_Kereses_Leave(sender As Object, e As EventArgs) Handles txt_Kereses.Leave
        If txt_Kereses.Text = "" Then
            txt_Kereses.Text = cKeresesText
            txt_Kereses.ForeColor = cForecolor
            ' Also restores the normal background after a green or pink search result.
            txt_Kereses.BackColor = txt_Szinminta.BackColor
        End If
    End Sub

    Private Sub txt_Szures_TextChanged(sender As Object, e As EventArgs) Handles txt_Szures.TextChanged
        Dim lJó As Boolean = True
    End Sub

    Private Sub txt_Szures_Click(sender As Object, e As EventArgs) Handles txt_Szures.Click
    End Sub



    Private Sub cmd_KeresesLe_Click(sender As Object, e As EventArgs) Handles cmd_KeresesLe.Click
        Keresestablazatban(1)
    End Sub

    ''' <summary>
    ''' Searches from the row after the current one (nStep 1) to the last row, or from the row
    ''' before it (nStep -1) down to row 0, without wrapping. For example, with current row 5 and
    ''' nStep -1 it checks rows 4 to 0. The first cell whose text contains the search text, ignoring
    ''' case, becomes current and the box turns green; no match turns it pink. Any error, such as
    ''' having no current row, is cleared silently.
    ''' </summary>
    Public Sub Keresestablazatban(nStep As Integer)
        Dim i, j As Integer

        On Error GoTo hiba_

        ' A navigator position of 0 means there is no current record to start from.
        If Val(BindingNavigatorPositionItem.Text) = 0 Then
            txt_Kereses.BackColor = Color.LightPink
            Exit Sub
        End If

        For i = DataGridView1.CurrentRow.Index + nStep To IIf(nStep = 1, DataGridView1.RowCount - 1, 0) Step nStep
            For j = 0 To DataGridView1.ColumnCount - 1
                ' DBNull cells are skipped; other values are compared after UCase on both sides.
                If DataGridView1(j, i).Value IsNot DBNull.Value Then
                    If InStr(UCase(DataGridView1(j, i).Value), UCase(txt_Kereses.Text)) > 0 Then
                        DataGridView1.FirstDisplayedScrollingRowIndex = i
                        DataGridView1.FirstDisplayedScrollingRowIndex = DataGridView1.Rows(i).Index
                        DataGridView1.CurrentCell = DataGridView1.Rows(i).Cells(j)
                        DataGridView1.Refresh()
                        txt_Kereses.BackColor = Color.LightGreen
                        Exit Sub
                    End If
                End If
            Next j
        Next i
        txt_Kereses.BackColor = Color.LightPink
        Exit Sub


hiba_:   Err.Clear()
    End Sub

    Private Sub cmd_KeresesFel_Click(sender As Object, e As EventArgs) Handles cmd_KeresesFel.Click
        Keresestablazatban(-1)
    End Sub

    Private Sub txt_Kereses_TextChanged1(sender As Object, e As EventArgs) Handles txt_Kereses.TextChanged
        ' Any edit clears the previous found or not-found colour by copying the colour of
        ' txt_Szinminta.
        txt_Kereses.BackColor = txt_Szinminta.BackColor
    End Sub


    ' ----------------------------------------------------------------------------- SÁV NYOMÓGOMBOK -----------------------------------------------------------------------------

    Private Sub cmd_Save_Click(sender As Object, e As EventArgs) Handles cmd_Save.Click
        Dim f As New SaveFileDialog
        f.Filter = "Tabulátorral tagolt szöveges (*.csv)|*.csv|Excel fájl (*.xlsx)|*.xlsx|XML fájl (*.xml)|*.xml"
        ' Index 2 preselects the Excel entry. The chosen FilterIndex (1 csv, 2 xlsx, 3 xml) is
        ' passed on, so the exporter picks the format by index rather than by file extension.
        f.FilterIndex = 2
        If f.ShowDialog = DialogResult.OK Then
            pt.Dolgozom(ParentForm, True)
            pt_gridview2file.Export(DataGridView1, f.FileName, f.FilterIndex, prg_Export, cSQL_GRIDBEN, Me)

            pt.Dolgozom(ParentForm, False)
        End If
    End Sub

    ''' <summary>
    ''' Calls HaNincsKijelolveSorDeVanEgySoraAkkorJeloljeKiAzAktualist before reading SelectedRows.
    ''' The cell is looked up by column name, not header text, and DataGridViewCellCollection throws
    ''' ArgumentException for an unknown name, which is not caught here. Values that do not parse as
    ''' Integer are skipped, and the HashSet drops duplicates.
    ''' </summary>
    Public Function GetOsszesKijeloltID(Optional cIdFieldName As String = "id") As Integer()
        Dim hashSet As New HashSet(Of Integer)()
        HaNincsKijelolveSorDeVanEgySoraAkkorJeloljeKiAzAktualist()

        For Each row As DataGridViewRow In DataGridView1.SelectedRows
            If Not row.IsNewRow AndAlso row.Cells(cIdFieldName).Value IsNot Nothing Then
                Dim id As Integer
                If Integer.TryParse(row.Cells(cIdFieldName).Value.ToString(), id) Then
                    hashSet.Add(id)
                End If
            End If
        Next

        Return hashSet.ToArray()
    End Function

    ''' <summary>
    ''' Returns the id from the current cell's row. Headers are searched from last to first, so with
    ''' duplicate headers the rightmost one wins. A missing column, no current cell or a failed
    ''' conversion all return 0 without a message.
    ''' </summary>
    Public Function GetID(Optional cIdFieldName As String = "id") As Integer
        Dim nId As Integer = 0
        Dim lVanIlyenOszlop As Boolean = False

        Try
            If DataGridView1.RowCount > 0 Then
                For nIndex As Integer = DataGridView1.ColumnCount - 1 To 0 Step -1
                    If DataGridView1.Columns(nIndex).HeaderText = cIdFieldName Then
                        nId = DataGridView1(nIndex, DataGridView1.CurrentCell.RowIndex).Value
                        lVanIlyenOszlop = True

                        Exit For
                    End If
                Next nIndex

                If Not lVanIlyenOszlop Then
                End If
            End If
        Catch ex As Exception

        End Try

        Return nId
    End Function

    ''' <summary>
    ''' Searches headers left to first match, so the leftmost duplicate wins, and shows a message
    ''' for a missing column unless lSilent is set. A DBNull value cannot be assigned to String, so
    ''' the catch returns "" in that case.
    ''' </summary>
    Public Function GetCellaSzoveg(cIdFieldName As String, Optional lSilent As Boolean = False) As String
        Dim cCella As String = ""
        Dim lVanIlyenOszlop As Boolean = False

        Try
            If DataGridView1.RowCount > 0 Then
                For nIndex As Integer = 0 To DataGridView1.ColumnCount - 1
                    If DataGridView1.Columns(nIndex).HeaderText = cIdFieldName Then
                        cCella = DataGridView1(nIndex, DataGridView1.CurrentCell.RowIndex).Value
                        lVanIlyenOszlop = True

                        Exit For
                    End If
                Next nIndex

                If Not lVanIlyenOszlop AndAlso Not lSilent Then
                    pt_MsgBox.MsgBox("Az usr_datagridview.getID függvény nem találta meg a(z) " & cIdFieldName & " oszlopot a(z) " & Me.Name & " táblázatban.", MsgBoxStyle.OkOnly, Nothing)
                End If
            End If
        Catch ex As Exception

        End Try

        Return cCella
    End Function

    ''' <summary>
    ''' Unlike GetOsszesKijeloltID, this does not call the selection helper first and accepts any
    ''' value IsNumeric allows before Convert.ToInt32. It has no exception handling, so an unknown
    ''' column name propagates to the caller.
    ''' </summary>
    Public Function GetIDFromAllSelectedRows(Optional cIdFieldName As String = "id") As Integer()
        Dim hashSet As New HashSet(Of Integer)()

        For Each row As DataGridViewRow In DataGridView1.SelectedRows
            If row.Cells(cIdFieldName).Value IsNot Nothing AndAlso IsNumeric(row.Cells(cIdFieldName).Value) Then
                hashSet.Add(Convert.ToInt32(row.Cells(cIdFieldName).Value))
            End If
        Next

        Return hashSet.ToArray()
    End Function

    ''' <summary>
    ''' nIndex is a position in the SelectedRows collection. When fewer than nIndex+1 rows are
    ''' selected, it returns Nothing without a message.
    ''' </summary>
    Public Function GetValueFromSelectedRows(nIndex As Integer, cFieldName As String) As Object
        Dim value As Object = Nothing

        Try
            If DataGridView1.RowCount > 0 AndAlso DataGridView1.SelectedRows.Count > nIndex Then
                Dim column = DataGridView1.Columns.Cast(Of DataGridViewColumn)().FirstOrDefault(Function(c) c.HeaderText = cFieldName)

                If column IsNot Nothing Then
                    value = DataGridView1.SelectedRows(nIndex).Cells(column.Index).Value
                Else
                    pt_MsgBox.MsgBox("Az usr_datagridview.GetValueFromSelectedRows függvény nem találta meg a(z) " & cFieldName & " oszlopot a(z) " & Me.Name & " táblázatban.", MsgBoxStyle.OkOnly, Nothing)
                End If
            End If
        Catch ex As Exception
            ' Hibakezelés
        End Try

        Return value
    End Function

    ''' <summary>
    ''' Like GetID it takes the rightmost matching header, but it reads from SelectedRows(nIndex);
    ''' an out-of-range index is caught and returns 0.
    ''' </summary>
    Public Function GetIDFromSelectedRows(nIndex As Integer, Optional cIdFieldName As String = "id") As Integer
        Dim nId As Integer = 0

        Try
            If DataGridView1.RowCount > 0 Then
                Dim lVanIlyenOszlop As Boolean = False

                For i As Integer = DataGridView1.ColumnCount - 1 To 0 Step -1
                    If DataGridView1.Columns(i).HeaderText = cIdFieldName Then
                        nId = DataGridView1.SelectedRows(nIndex).Cells(i).Value
                        lVanIlyenOszlop = True

                        Exit For
                    End If
                Next i

                If Not lVanIlyenOszlop Then
                    pt_MsgBox.MsgBox("Az usr_datagridview.getID függvény nem találta meg a(z) " & cIdFieldName & " oszlopot a(z) " & Me.Name & " táblázatban.", MsgBoxStyle.OkOnly, Nothing)
                End If
            End If
        Catch ex As Exception
            ' Hibakezelés
        End Try

        Return nId
    End Function

    '--------------------------------------------------------------------------------------------------------------
    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs)
        pnl_OszlopBeallitasok.Visible = False
    End Sub

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs)
        OszlopbeallitasokMentese()
    End Sub

    Private Sub cmd_EgyelFel_Click(sender As Object, e As EventArgs) Handles cmd_EgyelFel.Click
        If CheckedListBox1.SelectedIndex > 0 Then
            Dim nPos As Integer = CheckedListBox1.SelectedIndex
            ' CheckedListBox1.Text is the selected item's text. The item is moved by removing and
            ' reinserting it, so its check state must be saved first and set again afterwards.
            Dim cText As String = CheckedListBox1.Text
            Dim state As CheckState = CheckedListBox1.GetItemCheckState(CheckedListBox1.SelectedIndex)


            CheckedListBox1.Items.RemoveAt(CheckedListBox1.SelectedIndex)
            CheckedListBox1.Items.Insert(nPos - 1, cText)
            CheckedListBox1.SetItemCheckState(nPos - 1, state)

            CheckedListBox1.SelectedIndex = nPos - 1
            CheckedListBox1.Focus()
        End If
    End Sub

    Private Sub cmd_EgyelLe_Click(sender As Object, e As EventArgs) Handles cmd_EgyelLe.Click
        ' The last item cannot move down, and -1 (nothing selected) is excluded.
        If CheckedListBox1.SelectedIndex < CheckedListBox1.Items.Count - 1 And CheckedListBox1.SelectedIndex >= 0 Then
            Dim nPos As Integer = CheckedListBox1.SelectedIndex
            Dim cText As String = CheckedListBox1.Text
            Dim state As CheckState = CheckedListBox1.GetItemCheckState(CheckedListBox1.SelectedIndex)

            CheckedListBox1.Items.RemoveAt(CheckedListBox1.SelectedIndex)
            CheckedListBox1.Items.Insert(nPos + 1, cText)
            CheckedListBox1.SetItemCheckState(nPos + 1, state)

            CheckedListBox1.SelectedIndex = nPos + 1
            CheckedListBox1.Focus()
        End If
    End Sub

    Private Sub cmd_Frissit_Click(sender As Object, e As EventArgs) Handles cmd_Frissit.Click
        ' Clears cESQL before AdatFrissites(False). The wait cursor and DoEvents are repeated so
        ' the cursor is painted before the refresh blocks the UI.
        cESQL = ""
        Me.UseWaitCursor = True
        Refresh()
        Application.DoEvents()

        Me.UseWaitCursor = True
        Refresh()
        Application.DoEvents()

        AdatFrissites(False)
        Me.UseWaitCursor = False
    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        If e.RowIndex < 0 Then Exit Sub
        On Error GoTo hiba
        Exit Sub
hiba:
        pt.HibaUz("Művelet nem sikerült.", Err.GetException, False, False, False, "")
        Exit Sub
    End Sub

    Private Sub DataGridView1_CellContentDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentDoubleClick

        If e.RowIndex < 0 Then Exit Sub

        ' For the "Címke PDF" column, the stored bytes are written to "cimke_<id>.pdf" in the temp
        ' folder, using GetID for the current row, and opened with the shell. A DBNull value exits
        ' the whole handler, so TablazatonDuplaKlikk is not raised for it.
        Select Case DataGridView1.Columns(e.ColumnIndex).DataPropertyName
            Case "Címke PDF"
                Dim row As DataRowView = DirectCast(DataGridView1.Rows(e.RowIndex).DataBoundItem, DataRowView)
                If IsDBNull(row("Címke PDF")) Then Exit Sub
                Dim fileContent As Byte() = DirectCast(row("Címke PDF"), Byte())
                Dim tempPath As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "cimke_" & GetID("id") & ".pdf")
                System.IO.File.WriteAllBytes(tempPath, fileContent)
                Process.Start(New ProcessStartInfo(tempPath) With {.UseShellExecute = True})
        End Select

        ' The double-click event is raised only when the grid has rows.
        If DataGridView1.Rows.Count > 0 Then
            RaiseEvent TablazatonDuplaKlikk()
        End If

        If pt.Fejlesztes() Then
        End If

        ' Column 0 is skipped. Text of 100 or more characters, or text containing CRLF, opens in a
        ' viewer titled with the column header, since the cell cannot show it in full.
        If e.ColumnIndex > 0 Then
            Dim cAzonosito As String = Convert.ToString(DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value)
            If cAzonosito.Length >= 100 Or InStr(cAzonosito, ChrW(13) & ChrW(10)) > 0 Then
                pt.SzovegMutat(DataGridView1.Columns(e.ColumnIndex).HeaderText & " mező tartalma", cAzonosito, Me.ParentForm, "txt")
            End If

        End If

    End Sub

End Class
