''' <summary>
''' Dialog for picking one grid row by a configurable ID column. A timer tick loads the grid and
''' moves focus to its filter box. OK closes with an OK result only when the ID is positive and a
''' row is selected.
''' </summary>
Public Class frm_x_GriddelValaszt
    ''' <summary>
    ''' Public so a caller can name a different key column before showing the dialog.
    ''' </summary>
    Public cIdMezoNeve As String = "id"
    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        ErrorProvider1.Clear()

        Usr_datagridview1.HaNincsKijelolveSorDeVanEgySoraAkkorJeloljeKiAzAktualist()
        ' A positive ID alone does not prove a row is selected, so both checks must pass.
        If Usr_datagridview1.GetID(cIdMezoNeve) > 0 And Usr_datagridview1.DataGridView1.SelectedRows.Count > 0 Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        Else
            SetError(Me.Usr_datagridview1, ErrorProvider1, "Nincs kiválasztva egy sor!")

        End If

    End Sub

    Private Sub tmr_Load_Tick(sender As Object, e As EventArgs) Handles tmr_Load.Tick
        ' Turned off first so the load runs once per timer start.
        tmr_Load.Enabled = False
        Usr_datagridview1.AdatFrissites(False)
        Usr_datagridview1.Focus()
        Usr_datagridview1.txt_Szures.Focus()

    End Sub
End Class
