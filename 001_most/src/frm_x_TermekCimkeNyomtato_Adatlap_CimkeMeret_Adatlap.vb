' Edits one label-size record holding a name, a width and a height in millimetres. The caller sets
' the record id before showing the form: zero means a new record, and a positive id is loaded into
' the fields whenever the form becomes visible. OK saves the fields with an INSERT or UPDATE and
' closes with DialogResult OK only on a positive result.
Imports Devart.Data.PostgreSql

Public Class frm_x_TermekCimkeNyomtato_Adatlap_CimkeMeret_Adatlap
    Public nPt_t_vonalkodcimke_meret_id As Integer = 0
    Public nLastInsertedId As Integer = 0
    Private Sub frm_x_TermekCimkeNyomtato_Adatlap_CimkeMeret_Adatlap_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        GroupBox1.Text = Me.Text
    End Sub
    Private Sub frm_x_TermekCimkeNyomtato_Adatlap_CimkeMeret_Adatlap_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' This runs on every show, so reopening the same instance reloads the stored values;
        ' Rows(0) expects the id to match an existing row.
        If Me.Visible = True And nPt_t_vonalkodcimke_meret_id > 0 Then
            Dim dtAdat As DataTable
            dtAdat = pt.SQL.Sql2DataTable("SELECT * FROM pt_t_vonalkodcimke_meret WHERE [id]=" & nPt_t_vonalkodcimke_meret_id & " LIMIT 1", False, Nothing)
            txt_Megnevezes.Text = dtAdat.Rows(0)("Címkeméret elnevezése")
            nud_Szelesseg.Value = dtAdat.Rows(0)("Szélesség mm")
            nud_Magassag.Value = dtAdat.Rows(0)("Magasság mm")
        End If
    End Sub

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        Dim strSql As String = ""

        If nPt_t_vonalkodcimke_meret_id = 0 Then
            strSql &= "INSERT INTO pt_t_vonalkodcimke_meret SET "
        Else
            strSql &= "UPDATE pt_t_vonalkodcimke_meret SET "
        End If
        strSql &= "[Címkeméret elnevezése]='" & pt.SqlT(txt_Megnevezes.Text, -1, -1) & "',"
        strSql &= "[Szélesség mm]=" & pt.SqlSzam(nud_Szelesseg.Value, False) & ","
        strSql &= "[Magasság mm]=" & pt.SqlSzam(nud_Magassag.Value, False) & " "
        ' Only updates get a WHERE clause, so an insert with id 0 ends after the height value.
        If nPt_t_vonalkodcimke_meret_id > 0 Then strSql &= "WHERE [id]=" & nPt_t_vonalkodcimke_meret_id

        ' A zero or negative result leaves the form open with the entered values.
        If pt.SQL.Sql2Execute(strSql, True, nLastInsertedId, True, 60, -1, "", "id") > 0 Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

End Class
