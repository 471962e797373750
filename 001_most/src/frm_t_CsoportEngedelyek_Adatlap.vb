''' <summary>
''' A dialog that keeps four permission checkboxes consistent: a master box copies its state to all
''' four, and the view box is required by the other three. Unchecking view clears add, modify and
''' delete, while checking any of those turns view back on. The OK and Cancel buttons set
''' DialogResult before closing so the caller can read the outcome.
''' </summary>
Public Class frm_t_CsoportEngedelyek_Adatlap
    Private Sub frm_t_CsoportEngedelyek_Adatlap_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
    Private Sub frm_t_CsoportEngedelyek_Adatlap_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Visible Then
            ' Copies the form caption to the first tab whenever the form is shown, so a caption
            ' set after construction still appears.
            TabPage1.Text = Me.Text
        End If
    End Sub

    Private Sub chk_OsszesEgy_CheckedChanged(sender As Object, e As EventArgs) Handles chk_OsszesEgy.CheckedChanged
        ' Each assignment fires that box's own handler, so the view rule also runs during the
        ' copy.
        chk_Megtekintes.CheckState = chk_OsszesEgy.CheckState
        chk_Felvitel.CheckState = chk_OsszesEgy.CheckState
        chk_Modositas.CheckState = chk_OsszesEgy.CheckState
        chk_Torles.CheckState = chk_OsszesEgy.CheckState
    End Sub

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Close()
    End Sub

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        DialogResult = Windows.Forms.DialogResult.OK
        Close()
    End Sub

    Private Sub chk_Megtekintes_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Megtekintes.CheckedChanged
        ' Example: with view and delete checked, unchecking view clears delete as well.
        If chk_Megtekintes.CheckState = CheckState.Unchecked Then
            chk_Felvitel.CheckState = CheckState.Unchecked
            chk_Modositas.CheckState = CheckState.Unchecked
            chk_Torles.CheckState = CheckState.Unchecked
        End If
    End Sub

    Private Sub chk_Felvitel_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Felvitel.CheckedChanged
        ' Checking add forces view on, since add is not allowed without view.
        If chk_Felvitel.CheckState = CheckState.Checked Then
            chk_Megtekintes.CheckState = CheckState.Checked
        End If
    End Sub

    Private Sub chk_Modositas_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Modositas.CheckedChanged
        If chk_Modositas.CheckState = CheckState.Checked Then
            chk_Megtekintes.CheckState = CheckState.Checked
        End If
    End Sub

    Private Sub chk_Torles_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Torles.CheckedChanged
        If chk_Torles.CheckState = CheckState.Checked Then
            chk_Megtekintes.CheckState = CheckState.Checked
        End If

    End Sub

End Class
