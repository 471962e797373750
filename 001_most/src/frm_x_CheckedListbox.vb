''' <summary>
''' Shows rows from a SQL query or a supplied DataTable in a checked list, lets the user filter and
''' tick them, and keeps the ticked rows' values in aBejeloltSorokId for the caller to read after
''' OK. When the form becomes visible it binds a DataView, displaying the first column and using the
''' second as the value, then re-ticks rows already in the array. Every tick change goes through the
''' ItemCheck handler, which updates the array and refreshes the count label; when lKotelezo is set,
''' that count also decides whether OK is enabled. Filtering replaces the view's RowFilter and
''' re-applies ticks from the array to the rows still listed. The public fields must be set before
''' the form is shown.
''' </summary>
Public Class frm_x_CheckedListbox
    ''' <summary>
    ''' Holds the values of ticked rows; when the last one is unticked this form sets it to Nothing
    ''' rather than leaving an empty array.
    ''' </summary>
    Public aBejeloltSorokId()  As Int32   = Nothing
    ''' <summary>
    ''' When True, OK is enabled only while at least one row is ticked; when False,
    ''' KijelotStatuszKiir leaves OK as it is.
    ''' </summary>
    Public lKotelezo As Boolean = True
    ''' <summary>
    ''' A non-empty query takes precedence over dt when the form becomes visible.
    ''' </summary>
    Public cSql As String = ""
    Public dt As DataTable = Nothing
    Dim dv As DataView

    Private Sub lnk_Forditva_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnk_Forditva.LinkClicked
        ' Each SetItemChecked raises ItemCheck, so the array follows every inverted row.
        For i = 0 To CheckedListBox1.Items.Count - 1
            CheckedListBox1.SetItemChecked(i, Not CheckedListBox1.GetItemChecked(i))
        Next
    End Sub

    Private sub KijelotStatuszKiir
        Dim nBejeloltek as Int32 = 0
        ' The count is UBound plus one, e.g. an array of three values has UBound 2, giving 3.
        If Not IsNothing(aBejeloltSorokId) Then nBejeloltek = UBound(aBejeloltSorokId) + 1
        ' The pattern groups digits with spaces, e.g. 1234 shows as 1 234, and Trim drops blanks
        ' left before short numbers.
        lbl_MindosszesenBejelolve.Text = pt_dic.x("Mindösszesen bejelölve") & ": " & Trim(Format(nBejeloltek, "### ### ### ##0"))
        If lKotelezo Then
            If Not nBejeloltek = 0 Then
                cmd_Rendben.Enabled = True
            Else
                cmd_Rendben.Enabled = False
            End If
        End If
    End sub

    ''' <summary>
    ''' Only ticks rows and never unticks them; ticking raises ItemCheck, which finds the value
    ''' already in the array and does not add it again.
    ''' </summary>
    Public Sub BejeloltSorokId_visszatoltese()
        If Not IsNothing(aBejeloltSorokId) Then
            For n = 0 To CheckedListBox1.Items.Count - 1
                Dim lvitem As DataRowView = CheckedListBox1.Items(n)
                For i = 0 To UBound(aBejeloltSorokId)
                    If aBejeloltSorokId(i) = pt.Sval(lvitem(CheckedListBox1.ValueMember).ToString()) Then
                        CheckedListBox1.SetItemCheckState(n, CheckState.Checked)
                        Exit For
                    End If
                Next
            Next
        End If
    End Sub

    Public Sub Osszes_Checked()
        For n = 0 To CheckedListBox1.Items.Count - 1
            CheckedListBox1.SetItemCheckState(n, CheckState.Checked)
        Next
    End Sub
    Public Sub Osszes_Unchecked()
        For n = 0 To CheckedListBox1.Items.Count - 1
            CheckedListBox1.SetItemCheckState(n, CheckState.Unchecked)
        Next
    End Sub

    Private Sub cmd_Megsem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Megsem.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cmd_Rendben_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Rendben.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub txt_Kereses_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_Kereses.TextChanged

        On Error GoTo L0
        ' Matches the typed text anywhere in the displayed column; if the assignment raises an
        ' error, control jumps to L0, which shows the message and skips the re-ticking.
        dv.RowFilter = "[" & CheckedListBox1.DisplayMember & "] LIKE '%" & txt_Kereses.Text & "%' "
        BejeloltSorokId_visszatoltese()
        Exit Sub
L0:
        Call pt_MsgBox.MsgBox("A szűrés érvénytelen karaktert tartalmaz." & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, Me.Text)
    End Sub

    Private Sub frm_x_CheckedListbox_VisibleChanged(sender  As Object, e As EventArgs) Handles Me.VisibleChanged
        If Not Me.Visible Then Exit Sub
        ' The source must have at least two columns: column 0 is shown and column 1 is the value.
        If cSql <> "" Then
            dv = New Data.DataView(pt.SQL.Sql2DataTable(cSql, False, Nothing))
        Else
            dv = New Data.DataView(dt)
        End If

        CheckedListBox1.DataSource = dv
        CheckedListBox1.DisplayMember = dv.Table.Columns(0).ColumnName
        CheckedListBox1.ValueMember = dv.Table.Columns(1).ColumnName
        lbl_OsszesSor.Text = "#" & dv.Table.Rows.Count
        BejeloltSorokId_visszatoltese()
        'Ha csak egy sor van, azt bejelöljük
        If CheckedListBox1.Items.Count = 1 Then CheckedListBox1.SetItemCheckState(0, CheckState.Checked)
        Call KijelotStatuszKiir()
        pt.Dolgozom(pt.frm_Main_ref, False)

    End Sub

    Private Sub CheckedListBox1_ItemCheck(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles CheckedListBox1.ItemCheck
        Dim lvitem As DataRowView = CheckedListBox1.Items(e.Index)
        ' Unticking builds an array one shorter without the row's value, e.g. {4,7,9} with 7
        ' unticked becomes {4,9}.
        If e.NewValue = CheckState.Unchecked Then
            If IsNothing(aBejeloltSorokId) Then Exit Sub
            ' With a single value left, the array becomes Nothing, so the count shows 0.
            If UBound(aBejeloltSorokId) = 0 Then
                aBejeloltSorokId = Nothing
                Call KijelotStatuszKiir()
                Exit Sub
            End If
            Dim aSorok(UBound(aBejeloltSorokId) - 1) As Int32
            Dim k As Int32 = 0
            For i = 0 To UBound(aBejeloltSorokId)
                If aBejeloltSorokId(i) <> lvitem(CheckedListBox1.ValueMember) Then
                    aSorok(k) = aBejeloltSorokId(i)
                    k = k + 1
                End If
            Next
            aBejeloltSorokId = aSorok
        Else
            If IsNothing(aBejeloltSorokId) Then
                ReDim aBejeloltSorokId(0)
                aBejeloltSorokId(0) = lvitem(CheckedListBox1.ValueMember)
            Else
                ' Ticking adds the value only if it is absent, so ticks re-applied after filtering
                ' do not create duplicates.
                Dim bHozzaad As Boolean = True
                For i = 0 To UBound(aBejeloltSorokId)
                    If aBejeloltSorokId(i) = pt.Sval(lvitem(CheckedListBox1.ValueMember).ToString()) Then
                        bHozzaad = False
                        Exit For
                    End If
                Next
                If bHozzaad Then
                    ReDim Preserve aBejeloltSorokId(UBound(aBejeloltSorokId) + 1)
                    aBejeloltSorokId(UBound(aBejeloltSorokId)) = pt.Sval(lvitem(CheckedListBox1.ValueMember).ToString())
                End If
            End If
        End If
        Call KijelotStatuszKiir()
    End Sub

    Private Sub frm_x_CheckedListbox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    Private Sub cmd_Rendben_EnabledChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Rendben.EnabledChanged
        ' The Enter hint label follows the OK button's enabled state.
        lbl_Enter.Enabled = cmd_Rendben.Enabled
    End Sub
End Class
