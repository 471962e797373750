''' <summary>
''' Lists the rows of pt_t_termekdijtetelek in a grid, seeds that table when it is empty, and
''' reloads the grid after a new entry is saved through the entry form.
''' </summary>
Public Class frm_t_termekdij_tetel
    Private Sub cmd_Felvitel_Click(sender As Object, e As EventArgs) Handles cmd_Felvitel.Click
        Dim ujreku = New frm_t_termekdij_tetel_adatlap
        ' The grid reloads only when the entry form closes with OK.
        If pt.ShowForm(ujreku, ToolTip1, Me, sender, True, True) = System.Windows.Forms.DialogResult.OK Then
            Usr_datagridview1.AdatFrissites(False)
        End If

    End Sub

    ''' <summary>
    ''' A díjtételek listája; az üres díjtétel törzset előbb a beépített díjtétel-listával tölti fel.
    ''' </summary>
    Private Sub frm_t_termekdij_tetel_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Fetching at most one id is enough to tell whether the table has any rows.
        If pt.SQL.Sql2DataTable("SELECT [id] FROM pt_t_termekdijtetelek LIMIT 1", False, Nothing).Rows.Count = 0 Then termekdij.DijtetelTorzsFeltoltese()
        ' Sorting by LENGTH before Pozíció keeps digit-only positions in numeric order, so 9 comes
        ' before 10 rather than after 1.
        Usr_datagridview1.Adatfeltoltes("SELECT [Kódcsoport],[Pozíció],[Kód],[Kategória],[Megnevezés],[id] FROM pt_t_termekdijtetelek ORDER BY [Kódcsoport],LENGTH([Pozíció]),[Pozíció],[Kód]")
    End Sub

End Class
