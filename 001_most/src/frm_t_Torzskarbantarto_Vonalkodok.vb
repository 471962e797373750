''' <summary>
''' Keeps the extra barcodes of one item, identified by nPt_t_tetel_id, which the opener must set
''' before Load. Load shows the item's number, name and main barcode and lists the extra barcodes
''' sorted by value. Felvitel refuses a barcode that is already an extra barcode of any item, the
''' main barcode of another item, or this item's own main barcode, and inserts it otherwise. Torles
''' deletes the current grid row after confirmation, and both actions reload the grid through
''' Fillgrid.
''' </summary>
Public Class frm_t_Torzskarbantarto_Vonalkodok
    ''' <summary>A szülő form tölti: a tétel, amelynek a további azonosító vonalkódjai szerkeszthetők.</summary>
    Public nPt_t_tetel_id As Integer = 0

    Private Sub frm_t_Torzskarbantarto_Vonalkodok_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim dt As DataTable = pt.SQL.Sql2DataTableP("SELECT [Megnevezés],[Cikkszám],[Vonalkód] FROM pt_t_tetel WHERE [id]=? LIMIT 1", {nPt_t_tetel_id}, False)
        If dt.Rows.Count = 1 Then
            txt_Tetel.Text = pt.Strim(dt.Rows(0)("Cikkszám")) & " " & pt.Strim(dt.Rows(0)("Megnevezés"))
            ' This stored main barcode is what Felvitel compares against, so it reflects the
            ' database at load time, not later edits.
            txt_FoVonalkod.Text = pt.Strim(dt.Rows(0)("Vonalkód"))
        End If
        dt.Dispose()
        Fillgrid()
    End Sub

    Private Sub Fillgrid()
        Usr_datagridview1.Adatfeltoltes("SELECT [Vonalkód],[id] FROM pt_t_tetel_vonalkodok WHERE [pt_t_tetel_id]=" & nPt_t_tetel_id & " ORDER BY [Vonalkód]", Nothing, "", Nothing, Nothing, "", "", "", "", False)
    End Sub

    Private Sub cmd_Felvitel_Click(sender As Object, e As EventArgs) Handles cmd_Felvitel.Click
        ErrorProvider1.Clear()
        If pt.TextBoxUres(txt_Vonalkod, ErrorProvider1) Then Exit Sub

        Dim cVonalkod As String = pt.Strim(txt_Vonalkod.Text)
        ' Egy vonalkód csak egy tételt azonosíthat: sem fő, sem további vonalkódként nem lehet másik tételé.
        Dim dt As DataTable = pt.SQL.Sql2DataTableP("SELECT [Megnevezés] FROM pt_t_tetel WHERE [id] IN (SELECT [pt_t_tetel_id] FROM pt_t_tetel_vonalkodok WHERE [Vonalkód]=?) OR ([Vonalkód]=? AND [id]<>?) LIMIT 1", {cVonalkod, cVonalkod, nPt_t_tetel_id}, False)
        If dt.Rows.Count > 0 Then
            ' Column 0 is the name of the first item found; with LIMIT 1 only one name is ever
            ' shown.
            pt.SetError(txt_Vonalkod, ErrorProvider1, pt_dic.x("Ez a vonalkód már egy tételhez tartozik:") & " " & pt.Strim(dt.Rows(0)(0)))
            dt.Dispose()
            Exit Sub
        End If
        dt.Dispose()
        ' Reached only when no database conflict was found. Example: with a main barcode of
        ' 5991234, entering 5991234 here passes the query, because the main-barcode branch
        ' excludes this item, and stops at this check.
        If pt.Strim(txt_Vonalkod.Text) = txt_FoVonalkod.Text Then
            pt.SetError(txt_Vonalkod, ErrorProvider1, pt_dic.x("Ez a tétel fő vonalkódja."))
            Exit Sub
        End If

        ' Only a result of exactly one affected row clears the input and reloads the grid; any
        ' other result keeps the typed barcode for another try.
        If pt.SQL.Sql2ExecuteP("INSERT INTO pt_t_tetel_vonalkodok SET [pt_t_tetel_id]=?,[Vonalkód]=?", {nPt_t_tetel_id, cVonalkod}, False, -1, True, 60, -1, "", "id") = 1 Then
            txt_Vonalkod.Text = ""
            Fillgrid()
        End If
        ' Validation failures exit earlier, so focus is returned here only after an insert
        ' attempt.
        txt_Vonalkod.Focus()
    End Sub

    Private Sub cmd_Torles_Click(sender As Object, e As EventArgs) Handles cmd_Torles.Click
        ' An id of 0 or less means there is no current row to delete.
        If Usr_datagridview1.GetID("id") <= 0 Then Exit Sub
        If pt_MsgBox.MsgBox(ToolTip1.GetToolTip(cmd_Torles), MsgBoxStyle.Question + MsgBoxStyle.YesNo, Me.Text) <> MsgBoxResult.Yes Then Exit Sub
        pt.SQL.Sql2ExecuteP("DELETE FROM pt_t_tetel_vonalkodok WHERE [id]=?", {Usr_datagridview1.GetID("id")}, False, -1, True, 60, -1, "", "id")
        Fillgrid()
    End Sub

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.Close()
    End Sub
End Class
