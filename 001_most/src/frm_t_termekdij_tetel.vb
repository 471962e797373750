Public Class frm_t_termekdij_tetel
    Private Sub cmd_Felvitel_Click(sender As Object, e As EventArgs) Handles cmd_Felvitel.Click
        Dim ujreku = New frm_t_termekdij_tetel_adatlap
        ' Only an OK result refreshes the grid, so cancelling leaves it unchanged.
        If pt.ShowForm(ujreku, ToolTip1, Me, sender, True, True) = System.Windows.Forms.DialogResult.OK Then
            Usr_datagridview1.AdatFrissites(False)
        End If

    End Sub

End Class
