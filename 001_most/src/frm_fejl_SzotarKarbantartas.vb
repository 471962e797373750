''' <summary>
''' Edits a multilingual dictionary table in a grid. Each time the form becomes visible it reloads
''' every row, sorted by the Hungarian column. Each finished cell edit is written straight back to
''' its row by id, so there is no separate save step.
''' </summary>
Public Class frm_fejl_SzotarKarbantartas
    Private Sub frm_fejl_SzotarKarbantartas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.TabPage1.Text = Me.Text
        Me.Usr_datagridview1.DataGridView1.ReadOnly = False
    End Sub

    Public Sub Fillgrid()
        Dim CmdSzotars As String = "SELECT [HUN],[ENG],[GER],[ROM],[SLK],[ITA],[id] FROM pt_x_szotar ORDER BY [HUN]"
        Me.Usr_datagridview1.Adatfeltoltes(CmdSzotars, Nothing, "", Nothing, Nothing, "", "", "", "", False)
        ' Editing is switched on again after every reload, not only at load.
        Me.Usr_datagridview1.DataGridView1.ReadOnly = False
    End Sub

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.Close()
    End Sub

    Private Sub frm_fejl_SzotarKarbantartas_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
        ' Only becoming visible triggers a reload; hiding does nothing.
        If Me.Visible Then Call Fillgrid()
    End Sub

    Private Sub Usr_datagridview1_CellEndEdit(ByVal cUjErtek As String, ByVal cMezo As String, ByVal nID As Integer, ByVal cEredetiErtek As String) Handles Usr_datagridview1.CellEndEdit
        ' Brackets quote the column name, and any "]" in it is doubled, so a column named a]b
        ' becomes [a]]b]. The integer id is appended directly, and the original value goes unused.
        pt.SQL.Sql2Execute("UPDATE pt_x_szotar SET [" & Replace(cMezo, "]", "]]") & "]='" & pt.SqlT(cUjErtek, -1, -1) & "' WHERE [id]=" & nID, False, -1, True, 60, -1, "", "id")
    End Sub


    Private Sub Usr_datagridview1_Load(sender As Object, e As EventArgs) Handles Usr_datagridview1.Load
    End Sub

    Private Sub cmd_Modositas_Click(sender As System.Object, e As System.EventArgs)

    End Sub
End Class
