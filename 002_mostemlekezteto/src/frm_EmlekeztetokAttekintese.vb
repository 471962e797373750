''' <summary>
''' Lists the reminders addressed to the chosen company's user in a grid, and lets the user search,
''' edit, delete or reopen them in another form. Each time the form becomes visible it moves to the
''' bottom-right corner of the primary screen, reloads the company list, restores the last chosen
''' company from a stored setting and calls FillGrid. Changing the company or the search text calls
''' FillGrid again, and FillGrid rebuilds every column and row from a fresh query. Edits and
''' deletions are written straight to the database, then the shared next-task variables are reset
''' and the grid is reloaded. Nested classes give the first column a DateTimePicker editor.
''' </summary>
Public Class frm_EmlekeztetokAttekintese

    Private Sub frm_EmlekeztetokAttekintese_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = Application.ProductName
    End Sub

    Private Sub frm_EmlekeztetokAttekintese_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            ' Keeps a 5-pixel margin from the working area edges, so with a 1040-pixel-high
            ' working area and a 300-pixel form, Top becomes 735.
            Me.Top = Screen.PrimaryScreen.WorkingArea.Height - Me.Height - 5
            Me.Left = Screen.PrimaryScreen.WorkingArea.Width - Me.Width - 5

            Adatbazisok2CmbCeg(cmb_Ceg)

            ' With no items SelectedIndex stays -1, so the FillGrid call below returns without
            ' touching the grid.
            If cmb_Ceg.Items.Count >= 1 Then
                ' The saved index is read first, because selecting index 0 writes over it. Index 0
                ' is set before the saved index is applied, so no saved index (-1) or a restore
                ' that throws still leaves the first company selected.
                Dim oMentett As Object = Nothing
                Try
                    oMentett = RegRead(Me.Name & "_" & cmb_Ceg.Name, -1)
                Catch ex As Exception
                End Try
                ' Setting SelectedIndex raises cmb_Ceg_SelectedIndexChanged, which stores the
                ' index and calls FillGrid, so the grid can be filled up to three times in one
                ' show.
                cmb_Ceg.SelectedIndex = 0
                Try
                    ' oMentett is an Object, so the comparison is late-bound; an index past the
                    ' last item throws here and is swallowed, leaving the first company selected.
                    If oMentett > -1 Then cmb_Ceg.SelectedIndex = oMentett
                Catch ex As Exception
                End Try
            End If

            FillGrid()
        End If
    End Sub

    Public Sub FillGrid()
        ' No selected company means no query, and the grid keeps whatever it showed before.
        If cmb_Ceg.SelectedIndex >= 0 Then
            ' Fill the Grid

            ' Ceg Index
            Dim nIndex As Integer = Ceg2Index(cmb_Ceg.Text)
            ' Keresés
            Dim cWhereSzoveg As String = ""
            If txt_Kereses.Text <> "" Then
                ' The search text goes through SqlT before it is embedded between the LIKE
                ' wildcards; an empty box adds no condition at all.
                cWhereSzoveg = "AND [Figyelmeztetés szövege] LIKE '%" & SqlT(txt_Kereses.Text) & "%' "
            End If
            ' Tábla frissítése. Ha nincs egyéb hivatkozási szám, akkor azonnali. Ha volt, akkkor csak az időpont után jelenik meg.
            Dim aTabla As DataTable = Sql2DataTable("SELECT [Figyelmeztetés időpontja],[Figyelmeztetés szövege],[id] FROM pt_emlekezteto WHERE [Címzett pt_t_felhasznalo_id]=" & aAdatbazisok(nIndex).nPt_t_felhasznalok_id & " AND ([Egyéb hivatkozási szám]='' OR [Figyelmeztetés időpontja]<='" & SqlDatum(Now) & "') " & cWhereSzoveg & " ORDER BY [Figyelmeztetés időpontja]", _
                                                    aAdatbazisok(nIndex).PGcon)

            ' Felépíti a GriDvIewt külösebben nem ellenőrzött módon
            Try
                ' If the columns cannot be cleared, the method leaves before any row is built, and
                ' the old contents stay.
                DataGridView1.Columns.Clear()
            Catch ex As Exception
                Exit Sub
            End Try

            ' Column order is fixed as date, text, id, because the loop below and the edit and
            ' delete handlers address cells by index 0, 1 and 2.
            Dim col As New CalendarColumn()
            col.DataPropertyName = "Mikor"
            col.HeaderText = "Mikor"
            col.Name = "Mikor"
            col.Width = 130
            col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft
            DataGridView1.Columns.Add(col)

            Dim cSzoveg As New DataGridViewTextBoxColumn()
            cSzoveg.DataPropertyName = "Szöveg"
            cSzoveg.HeaderText = "Szöveg"
            cSzoveg.Name = "Szöveg"
            cSzoveg.DefaultCellStyle.WrapMode = DataGridViewTriState.True
            DataGridView1.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells
            ' The text column takes the grid width minus the date column and 5 pixels, so a
            ' 600-pixel grid gives it 465.
            cSzoveg.Width = DataGridView1.Width - col.Width - 5
            DataGridView1.Columns.Add(cSzoveg)

            Dim cId As New DataGridViewTextBoxColumn()
            cId.DataPropertyName = "id"
            cId.HeaderText = "id"
            cId.Name = "id"
            ' The hidden id column carries the key that the UPDATE and DELETE statements use.
            cId.Visible = False
            DataGridView1.Columns.Add(cId)

            ' No data source is bound, so rows are created by setting RowCount and then filled
            ' cell by cell from the table.
            DataGridView1.RowCount = aTabla.Rows.Count
            Dim i As Integer
            For i = 0 To aTabla.Rows.Count - 1
                With aTabla.Rows(i)
                    DataGridView1.Rows(i).Cells(0).Value = .Item("Figyelmeztetés időpontja")
                    DataGridView1.Rows(i).Cells(1).Value = .Item("Figyelmeztetés szövege")
                    DataGridView1.Rows(i).Cells(2).Value = .Item("id")

                    ' Reminders whose time has already passed get a MistyRose background on the
                    ' date and text cells; the id cell is hidden anyway.
                    If .Item("Figyelmeztetés időpontja") < Now Then
                        DataGridView1.Rows(i).Cells(0).Style.BackColor = Color.MistyRose
                        DataGridView1.Rows(i).Cells(1).Style.BackColor = Color.MistyRose
                    End If
                End With
            Next

        End If
    End Sub

    Private Sub cmd_Rogzit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmd_Rogzit.Click
        ' Only closes the form; cell edits are already saved when each edit ends.
        Me.Close()
    End Sub

    Private Sub cmb_Ceg_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb_Ceg.SelectedIndexChanged
        ' The key is the form name plus the combo name, the same key the VisibleChanged handler
        ' reads back.
        RegWrite(Me.Name & "_" & cmb_Ceg.Name, cmb_Ceg.SelectedIndex)
        FillGrid()
    End Sub

    Private Sub txt_Kereses_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_Kereses.TextChanged
        ' Every keystroke runs a new query and rebuilds the grid.
        FillGrid()
    End Sub

    Private Sub lnk_Torol_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnk_Torol.LinkClicked
        If DataGridView1.RowCount <> 0 Then
            ' Without whole-row selection only the current row is deleted, and no confirmation is
            ' asked.
            If DataGridView1.SelectedRows.Count = 0 Then
                Dim nPt_emlekezteto_id As Integer
                nPt_emlekezteto_id = DataGridView1.CurrentRow.Cells(2).Value
                Sql2Execute("DELETE FROM pt_emlekezteto WHERE id=" & nPt_emlekezteto_id, aAdatbazisok(Ceg2Index(cmb_Ceg.Text)).PGcon, False, True)
            Else
                ' Any whole-row selection, even a single row, asks for confirmation first, and
                ' anything but Yes cancels the whole delete.
                If MsgBox("Össesen " & DataGridView1.SelectedRows.Count & " feladat lesz törölve. Biztosan?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, Me.Text) <> MsgBoxResult.Yes Then
                    Exit Sub
                End If

                Dim i As Integer
                ' The grid is not reloaded inside the loop, so SelectedRows keeps its indexes
                ' until every selected id has been deleted, one statement per row.
                For i = 0 To DataGridView1.SelectedRows.Count - 1
                    Dim nPt_emlekezteto_id As Integer
                    nPt_emlekezteto_id = DataGridView1.SelectedRows(i).Cells(2).Value
                    Sql2Execute("DELETE FROM pt_emlekezteto WHERE id=" & nPt_emlekezteto_id, aAdatbazisok(Ceg2Index(cmb_Ceg.Text)).PGcon, False, True)
                Next
            End If
            ' Zero and empty are the values this form uses for no pending task; lnk_Szerkeszt sets
            ' the same pair to a real id and company name.
            nKovetkezoFeladat_pt_emlekezteto_id = 0
            cKovetkezoFeladat_CegNeve = "" ' Ez azért kell, hogy frissüljön.
            FillGrid()
        End If
    End Sub

    Private Sub DataGridView1_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit
        If DataGridView1.RowCount <> 0 Then
            ' The row index is taken before FillGrid rebuilds the rows, because CurrentRow is
            ' replaced by the rebuild.
            Dim i As Integer = DataGridView1.CurrentRow.Index
            Dim nPt_emlekezteto_id As Integer
            nPt_emlekezteto_id = DataGridView1.CurrentRow.Cells(2).Value

            ' Both the time and the text of the current row are written back, whichever of the two
            ' cells was edited.
            Sql2Execute("UPDATE pt_emlekezteto SET [Figyelmeztetés időpontja]='" & SqlDatum(DataGridView1.CurrentRow.Cells(0).Value) & "'," & _
                        "[Figyelmeztetés szövege]='" & SqlT(DataGridView1.CurrentRow.Cells(1).Value) & "' " & _
                        "WHERE id=" & nPt_emlekezteto_id, aAdatbazisok(Ceg2Index(cmb_Ceg.Text)).PGcon, False, True)
            FillGrid()
            DataGridView1.Rows(i).Visible = True
            nKovetkezoFeladat_pt_emlekezteto_id = 0
            cKovetkezoFeladat_CegNeve = "" ' Ez azért kell, hogy frissüljön.
        End If
    End Sub

    Private Sub lnk_Szerkeszt_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnk_Szerkeszt.LinkClicked
        If DataGridView1.CurrentRow Is Nothing Then Exit Sub
        ' Sval turns the id cell into a number; an id that is not above zero skips the edit.
        Dim nPt_emlekezteto_id As Integer = Sval(DataGridView1.CurrentRow.Cells(2).Value)
        If nPt_emlekezteto_id > 0 Then
            nKovetkezoFeladat_pt_emlekezteto_id = nPt_emlekezteto_id
            cKovetkezoFeladat_CegNeve = cmb_Ceg.Text
            ' Pending window messages are processed before the other form is asked to open the
            ' task.
            Application.DoEvents()
            frm_LoadEmlekezteto.FeladatSzerkeszteseUtemezesbol() ' Ez ügyel arra, hogy ne szakítsuk meg egy másik frissítését
            ' The reminder may have changed in the other form, so the grid is queried again
            ' afterwards.
            FillGrid()
        End If
    End Sub

    Public Class CalendarColumn
        Inherits DataGridViewColumn
        Public Sub New()
            ' The CalendarCell passed to the base constructor becomes the column's template, from
            ' which the grid creates the cells of this column.
            MyBase.New(New CalendarCell())
        End Sub

        Public Overrides Property CellTemplate() As DataGridViewCell
            Get
                Return MyBase.CellTemplate
            End Get
            Set(ByVal value As DataGridViewCell)
                ' Ensure that the cell used for the template is a CalendarCell.
                If (value IsNot Nothing) AndAlso Not value.GetType().IsAssignableFrom(GetType(CalendarCell)) Then
                    Throw New InvalidCastException("Must be a CalendarCell")
                End If
                MyBase.CellTemplate = value
            End Set
        End Property
    End Class

    Public Class CalendarCell
        Inherits DataGridViewTextBoxCell

        Public Sub New()
            ' Uses the same pattern as CalendarEditingControl, so a value looks the same whether
            ' it is displayed or being edited.
            Style.Format = "yyyy.MM.dd HH:mm"
        End Sub

        Public Overrides Sub InitializeEditingControl(ByVal rowIndex As Integer, ByVal initialFormattedValue As _
        Object, ByVal dataGridViewCellStyle As DataGridViewCellStyle)
            ' Set the value of the editing control to the current cell value. The text box cell's own
            ' InitializeEditingControl is left out: under Mono it swaps in a TextBox for this control.
            ' EditType returns CalendarEditingControl, which is what makes this DirectCast hold.
            Dim ctl As CalendarEditingControl = DirectCast(DataGridView.EditingControl, CalendarEditingControl)
            ' Mono hands the grid to the control only after this call, and OnValueChanged needs it.
            ctl.EditingControlDataGridView = DataGridView

            ' An empty cell opens the editor at DefaultNewRowValue, which is the current time.
            If Me.Value Is Nothing Then
                ctl.Value = DefaultNewRowValue
            Else
                ctl.Value = Me.Value
            End If
        End Sub

        Public Overrides ReadOnly Property EditType() As Type
            Get
                ' Return the type of the editing contol that CalendarCell uses.
                Return GetType(CalendarEditingControl)
            End Get
        End Property

        ''' <summary>
        ''' Declaring DateTime lets the grid format and parse the cell as a date rather than as
        ''' text.
        ''' </summary>
        Public Overrides ReadOnly Property ValueType() As Type
            Get
                ' Return the type of the value that CalendarCell contains.
                Return GetType(DateTime)
            End Get
        End Property

        Public Overrides ReadOnly Property DefaultNewRowValue() As Object
            Get
                'Use the current date and time as the default value.
                Return DateTime.Now
            End Get
        End Property
    End Class

    Public Class CalendarEditingControl
        Inherits DateTimePicker
        Implements IDataGridViewEditingControl

        ''' <summary>
        ''' Set by InitializeEditingControl and read by OnValueChanged to mark the cell dirty.
        ''' </summary>
        Private dataGridViewControl As DataGridView
        ''' <summary>
        ''' Set to True in OnValueChanged; the grid reads it and resets it through
        ''' EditingControlValueChanged.
        ''' </summary>
        Private valueIsChanged As Boolean = False
        Private rowIndexNum As Integer

        Public Sub New()
            Format = DateTimePickerFormat.Custom
            CustomFormat = "yyyy.MM.dd HH:mm"
        End Sub

        Public Property EditingControlFormattedValue() As Object _
            Implements IDataGridViewEditingControl.EditingControlFormattedValue

            Get
                ' The getter gives the date part only, while GetEditingControlFormattedValue below
                ' returns the full date and time.
                Return Value.ToShortDateString()
            End Get
            Set(ByVal value As Object)
                Try
                    ' Text that does not parse as a date sets the picker to the current time
                    ' instead of throwing.
                    Me.Value = DateTime.Parse(CStr(value))
                Catch
                    Me.Value = DateTime.Now
                End Try
            End Set
        End Property

        Public Function GetEditingControlFormattedValue(ByVal context As DataGridViewDataErrorContexts) As Object _
            Implements IDataGridViewEditingControl.GetEditingControlFormattedValue

            Return Value.ToString()
        End Function

        Public Sub ApplyCellStyleToEditingControl(ByVal dataGridViewCellStyle As DataGridViewCellStyle) _
            Implements IDataGridViewEditingControl.ApplyCellStyleToEditingControl

            ' The picker takes its font and calendar colours from the cell style, so it matches
            ' the cell it covers.
            Font = dataGridViewCellStyle.Font
            CalendarForeColor = dataGridViewCellStyle.ForeColor
            CalendarMonthBackground = dataGridViewCellStyle.BackColor
        End Sub

        Public Property EditingControlRowIndex() As Integer _
            Implements IDataGridViewEditingControl.EditingControlRowIndex

            Get
                Return rowIndexNum
            End Get
            Set(ByVal value As Integer)
                rowIndexNum = value
            End Set
        End Property

        Public Function EditingControlWantsInputKey(ByVal key As Keys, _
            ByVal dataGridViewWantsInputKey As Boolean) As Boolean _
            Implements IDataGridViewEditingControl.EditingControlWantsInputKey

            ' Let the DateTimePicker handle keys that are relevant for editing.
            Select Case key And Keys.KeyCode
                ' Arrow, Home, End and Page keys always stay with the picker for moving between
                ' date parts; other keys go to the grid whenever the grid wants them.
                Case Keys.Left, Keys.Up, Keys.Down, Keys.Right, Keys.Home, Keys.End, Keys.PageDown, Keys.PageUp
                    Return True
                Case Else
                    Return Not dataGridViewWantsInputKey
            End Select
        End Function

        Public Sub PrepareEditingControlForEdit(ByVal selectAll As Boolean) _
            Implements IDataGridViewEditingControl.PrepareEditingControlForEdit

            ' No preparation needs to be done.
        End Sub

        Public ReadOnly Property RepositionEditingControlOnValueChange() As Boolean _
            Implements IDataGridViewEditingControl.RepositionEditingControlOnValueChange

            Get
                ' The picker's size does not depend on its value, so the grid need not move it
                ' after each change.
                Return False
            End Get
        End Property

        Public Property EditingControlDataGridView() As DataGridView _
            Implements IDataGridViewEditingControl.EditingControlDataGridView

            Get
                Return dataGridViewControl
            End Get
            Set(ByVal value As DataGridView)
                dataGridViewControl = value
            End Set
        End Property

        Public Property EditingControlValueChanged() As Boolean _
            Implements IDataGridViewEditingControl.EditingControlValueChanged

            Get
                Return valueIsChanged
            End Get
            Set(ByVal value As Boolean)
                valueIsChanged = value
            End Set
        End Property

        Public ReadOnly Property EditingPanelCursor() As Cursor _
            Implements IDataGridViewEditingControl.EditingPanelCursor

            Get
                Return MyBase.Cursor
            End Get
        End Property

        Protected Overrides Sub OnValueChanged(ByVal eventargs As EventArgs)
            ' Notify the DataGridView that the contents of the cell
            ' have changed.
            valueIsChanged = True
            ' Marking the current cell dirty tells the grid that it holds an uncommitted change,
            ' so the picker's value is pushed into the cell when editing ends.
            Me.EditingControlDataGridView.NotifyCurrentCellDirty(True)
            MyBase.OnValueChanged(eventargs)
        End Sub

    End Class

End Class
