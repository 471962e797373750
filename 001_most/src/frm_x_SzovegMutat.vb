''' <summary>
''' Each time the form becomes visible it starts a timer, whose first tick focuses the embedded text
''' control and puts the caret at the start; the cancel button closes the form.
''' </summary>
Public Class frm_x_SzovegMutat

    Private Sub frm_x_SzovegMutat_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub frm_x_SzovegMutat_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged

        If Me.Visible = True Then
            ' The caret reset is deferred to a later timer tick instead of being done inside this
            ' event.
            tmr_Load.Enabled = True
        End If

    End Sub

    Private Sub tmr_Load_Tick(sender As Object, e As EventArgs) Handles tmr_Load.Tick
        ' Disabling the timer first makes the tick run only once per showing.
        tmr_Load.Enabled = False
        Usr_TextMgjelenito1.Focus()
        ' Zero start and length leave no text selected.
        Usr_TextMgjelenito1.TextBox1.SelectionStart = 0
        Usr_TextMgjelenito1.TextBox1.SelectionLength = 0
    End Sub

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.Close()
    End Sub
End Class
