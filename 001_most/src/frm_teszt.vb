''' <summary>
''' Shows a filtered query in the grid on load. The button rebuilds a SELECT from the grid's visible
''' columns, table name and WHERE fragments, exports the result to Excel and opens the file.
''' </summary>
Public Class frm_teszt
    Private Sub frm_teszt_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Usr_datagridview1.Adatfeltoltes("SELECT * FROM pt_v_m_bizonylat_tetel WHERE [Tétel megnevezés] ILIKE '%e%'", Nothing, "", Nothing, Nothing, "", "", "", "", False)
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim xlsx_k As New cls_xlsx
        Dim sSQL As String = ""
        Dim cWHERE As String


        sSQL += "SELECT "



        'SELECT 
        Dim Oszlopok() As String = CType(Usr_datagridview1.DataGridView1.Columns.Cast(Of DataGridViewColumn)().OrderBy(Function(column) column.DisplayIndex).Select(Function(column) column.Name).ToArray(), String())
        ' Oszlopok is ordered by DisplayIndex, so the export follows the on-screen column order;
        ' hidden columns are skipped.
        For i = 0 To UBound(Oszlopok)
            If Usr_datagridview1.DataGridView1.Columns(Oszlopok(i)).Visible Then
                sSQL += "[" + Oszlopok(i) + "],"
            End If
        Next

        ' Drops the trailing comma, e.g. "SELECT [A],[B]," becomes "SELECT [A],[B]".
        sSQL = Mid(sSQL, 1, sSQL.Length - 1)

        sSQL += " "

        'FROM

        sSQL += "FROM " + Usr_datagridview1.cTablaNeve + " "


        'WHERE

        cWHERE = "WHERE 1=1 "
        ' The "1=1" base lets each non-empty fragment be appended with AND, whether or not another
        ' came first.
        If Usr_datagridview1.cWHERE_BELSO <> "" Then cWHERE += "AND " + Usr_datagridview1.cWHERE_BELSO
        If Usr_datagridview1.cWHERE_KULSO <> "" Then cWHERE += "AND " + Usr_datagridview1.cWHERE_KULSO
        sSQL += cWHERE

        ' Writes the query result to the fixed path before opening it.
        xlsx_k.ExportDataTable2Excel(pt.SQL.Sql2DataTable(sSQL, False, Nothing), "P:\TMP\teszt.xlsx")
        Process.Start("P:\TMP\teszt.xlsx")

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs)

        pt_MsgBox.MsgBox("kész2", MsgBoxStyle.OkOnly, Nothing)
    End Sub
End Class
