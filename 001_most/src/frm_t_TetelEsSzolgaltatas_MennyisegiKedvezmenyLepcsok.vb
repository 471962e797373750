' Edits the quantity discount tiers of one or more items whose ids the caller puts into
' aPt_t_tetel_id before the form is shown. On load it checks that the selected items share a
' single unit of measure. It then shows the item name, or the item count when several are
' selected, and loads the tiers of the first id into the grid. On OK, every grid row is checked on
' its own and each pair of rows is checked for overlapping ranges. In one transaction, the old
' tiers of all selected ids are then deleted and the grid rows are written again for each id.
Option Explicit On
Option Infer Off
Public Class frm_t_TetelEsSzolgaltatas_MennyisegiKedvezmenyLepcsok
    ''' <summary>
    ''' The caller must fill this before Load; both loading and saving index into it.
    ''' </summary>
    Public aPt_t_tetel_id() As Integer = Nothing

    Private Sub frm_t_TetelEsSzolgaltatas_MennyisegiKedvezmenyLepcsok_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim dt As DataTable
        Dim sSql As String = ""
        sSql &= "SELECT DISTINCT [Mértékegység] "
        sSql &= "FROM pt_v_t_tetel id "
        sSql &= "WHERE [id] IN " & SQL.Array2WhereInhez(aPt_t_tetel_id)
        dt = SQL.Sql2DataTable(sSql, False, Nothing)
        ' Exactly one distinct unit is accepted, so items with mixed units, or ids that match no
        ' row (zero rows), close the form.
        If dt.Rows.Count <> 1 Then
            cmd_Rendben.Enabled = False
            pt_MsgBox.MsgBox("A kijelölt tételeknek egyforma mennyiségi mértékegységgel kell rendelkezniük.", MsgBoxStyle.Exclamation, Nothing)
            Me.Close()
            Exit Sub
        Else
            txt_Mertekegyseg.Text = CStr(dt.Rows(0).Item("Mértékegység"))
        End If

        If IsNothing(aPt_t_tetel_id) Then
            cmd_Rendben.Enabled = False
            pt_MsgBox.MsgBox("Módosításhoz nincs feltöltve/kijelölve a tétellista.", MsgBoxStyle.Exclamation, Nothing)
            Me.Close()
        End If
        ' UBound of 0 means a single id, so its name is shown. For example, three ids give UBound
        ' 2, and the text shows a count of 3.
        If UBound(aPt_t_tetel_id) = 0 Then
            dt = SQL.Sql2DataTable("SELECT [Megnevezés] FROM pt_t_tetel WHERE [id]=" & aPt_t_tetel_id(0) & " LIMIT 1", False, Nothing)
            txt_TetelVagySzolgaltatas.Text = CStr(dt.Rows(0).Item("Megnevezés"))
        Else
            txt_TetelVagySzolgaltatas.Text = x("Kijelölt tételek száma") & ": " & UBound(aPt_t_tetel_id) + 1

        End If


        Dim MyDataTable As New DataTable
        ' Only the first id's tiers are loaded, ordered by Tól. On save, these rows are written to
        ' every selected id.
        MyDataTable = SQL.Sql2DataTable("SELECT [Tól],[Ig],[Kedvezmény százalék],[Mennyiségi nettó egységár] FROM pt_t_tetel_mennyisegi_kedvezmeny WHERE [pt_t_tetel_id]=" & aPt_t_tetel_id(0) & " ORDER BY [Tól]", False, Nothing)
        DataGridView1.DataSource = MyDataTable
        ' The first three columns follow the SELECT order: Tól, Ig and discount percent.
        DataGridView1.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView1.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView1.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
    End Sub

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        Dim n As Integer
        Dim i As Integer
        If DataGridView1.Rows.Count > 0 Then
            ' Rows.Count - 2 leaves out the last grid row, which is the empty row for new entries.
            For n = 0 To DataGridView1.Rows.Count - 2
                If Strim(DataGridView1.Rows(n).Cells("Tól").Value, "", False) = "" Or Strim(DataGridView1.Rows(n).Cells("Ig").Value, "", False) = "" Then
                    pt_MsgBox.MsgBox("A 'Tól' és az 'Ig' értékek megadása kötelező!", MsgBoxStyle.Exclamation, Text)
                    Exit Sub
                End If
                If Sval(DataGridView1.Rows(n).Cells("Tól").Value) > Sval(DataGridView1.Rows(n).Cells("Ig").Value) Then
                    pt_MsgBox.MsgBox("Az 'Ig' érték nem lehet kisebb min a 'Tól'!", MsgBoxStyle.Exclamation, Text)
                    Exit Sub
                End If
                ' At least one of discount percent or unit price must be filled in.
                If Strim(DataGridView1.Rows(n).Cells("Kedvezmény százalék").Value, "", False) = "" And Strim(DataGridView1.Rows(n).Cells("Mennyiségi nettó egységár").Value, "", False) = "" Then
                    pt_MsgBox.MsgBox("A 'Kedvezmény százalék' vagy 'Mennyiségi nettó egységár' értéke megadása kötelező!", MsgBoxStyle.Exclamation, Text)
                    Exit Sub
                End If
                ' Both values being nonzero is rejected. For example, 10 and 0 passes, but 10 and
                ' 500 fails.
                If Sval(DataGridView1.Rows(n).Cells("Kedvezmény százalék").Value) <> 0 And Sval(DataGridView1.Rows(n).Cells("Mennyiségi nettó egységár").Value) <> 0 Then
                    pt_MsgBox.MsgBox("A 'Kedvezmény százalék' vagy 'Mennyiségi nettó egységár' közül csak az egyik adható meg!", MsgBoxStyle.Exclamation, Text)
                    Exit Sub
                End If
            Next n
        End If

        'Tartomány átfedés ?
        For n = 0 To DataGridView1.Rows.Count - 2
            ' a többi sorok tartományához képest
            Dim kez1 As Decimal = Sval(DataGridView1.Rows(n).Cells("Tól").Value)
            Dim veg1 As Decimal = Sval(DataGridView1.Rows(n).Cells("Ig").Value)
            For i = n + 1 To DataGridView1.Rows.Count - 2
                Dim kez2 As Decimal = Sval(DataGridView1.Rows(i).Cells("Tól").Value)
                Dim veg2 As Decimal = Sval(DataGridView1.Rows(i).Cells("Ig").Value)
                ' Two ranges are apart only when one ends strictly before the other starts. So
                ' 1–10 and 10–20 overlap on the shared 10, while 1–9 and 10–20 pass. Row numbers
                ' in the message are 1-based.
                If Not (veg1 < kez2 Or veg2 < kez1) Then
                    pt_MsgBox.MsgBox("A(z) " & (n + 1) & ". és " & (i + 1) & ". sor 'Tól-Ig' értékei átfednek!", MsgBoxStyle.Exclamation, Text)
                    Exit Sub
                End If
            Next i
        Next n

        SQL.BeginTransaction("Adatbázis művelet", IsolationLevel.ReadCommitted, Nothing)
        ' All existing tiers of every selected id are removed, so the grid contents replace them
        ' rather than merge with them.
        SQL.Add2Transaction("DELETE FROM pt_t_tetel_mennyisegi_kedvezmeny WHERE [pt_t_tetel_id] IN " & SQL.Array2WhereInhez(aPt_t_tetel_id), -1, -1, False, "id")
        ' Each id gets its own copy of every grid row. For example, 3 ids and 4 tier rows give 12
        ' inserts.
        For i = 0 To UBound(aPt_t_tetel_id)
            For n = 0 To DataGridView1.Rows.Count - 2
                SQL.Sql2Execute("INSERT INTO pt_t_tetel_mennyisegi_kedvezmeny SET [pt_t_tetel_id]=" & aPt_t_tetel_id(i) _
                            & ",[Tól]=" & SqlSzam(DataGridView1.Rows(n).Cells("Tól").Value, False) _
                            & ",[Ig]=" & SqlSzam(DataGridView1.Rows(n).Cells("Ig").Value, False) _
                            & ",[Kedvezmény százalék]=" & SqlSzam(DataGridView1.Rows(n).Cells("Kedvezmény százalék").Value, True) _
                            & ",[Mennyiségi nettó egységár]=" & SqlSzam(DataGridView1.Rows(n).Cells("Mennyiségi nettó egységár").Value, True), False, -1, True, 60, -1, "", "id")
            Next n
        Next i
        ' The dialog returns OK and closes only when EndTransaction reports success; otherwise it
        ' stays open.
        If SQL.EndTransaction() Then
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
    End Sub
    Private Sub DataGridView1_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError
        ' Values the grid cannot store in the bound DataTable column are reported here instead of
        ' raising the grid's default error dialog.
        pt_MsgBox.MsgBox(e.Exception.Message, MsgBoxStyle.Exclamation, Text)
    End Sub
    Private Sub DataGridView1_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DataGridView1.CellValidating

        ' Column index 2 is the discount percent column.
        Select Case e.ColumnIndex
            Case 2
                Dim intErtek As Integer = Convert.ToInt32(Sval(e.FormattedValue))

                ' The value, read through Sval, must lie between 0 and 100 inclusive. Setting
                ' Cancel keeps the user in the cell until it is corrected.
                If intErtek < 0 Or intErtek > 100 Then
                    pt_MsgBox.MsgBox("Az értéknek 0 és 100 között kell lennie.", MsgBoxStyle.Exclamation, Me.Text)
                    e.Cancel = True
                End If

        End Select

    End Sub

    Private Sub frm_t_TetelEsSzolgaltatas_MennyisegiKedvezmenyLepcsok_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
        If Me.Visible Then
            ' Focus moves to the grid each time the form becomes visible, so typing can start at
            ' once.
            DataGridView1.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Returns the trimmed cell text, or "" when idx falls outside the array, so a short row yields
    ''' blanks instead of an exception.
    ''' </summary>
    Private Function GetCell(ByVal cells() As String, ByVal idx As Integer) As String
        If idx < 0 OrElse idx >= cells.Length Then
            Return ""
        Else
            Return Strim(cells(idx), "", False)
        End If
    End Function


    Private Sub cmd_Import_Click(sender As Object, e As EventArgs) Handles cmd_Import.Click
        ' The import is handed to MennyisegiKedvezmenyImportalasa, with the clicked button passed
        ' along as sender.
        MennyisegiKedvezmenyImportalasa(sender)
    End Sub



End Class
