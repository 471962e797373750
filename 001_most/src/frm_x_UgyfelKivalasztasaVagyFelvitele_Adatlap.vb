''' <summary>
''' A dialog that fills Usr_ComboKeresovel1 through FillUgyfelCombo shortly after each time it
''' becomes visible, using the one-shot tmr_Load tick, then closes with OK only when the combo
''' reports a selection, or with Cancel.
''' </summary>
Public Class frm_x_UgyfelKivalasztasaVagyFelvitele_Adatlap
    Private lLoaded As Boolean = False

    Private Sub frm_x_UgyfelKivalasztasaVagyFelvitele_Adatlap_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TabPage1.Text = Me.Text
    End Sub
    Private Sub cmd_Megsem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmd_Megsem.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cmd_Rendben_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmd_Rendben.Click
        If (Usr_ComboKeresovel1.NincsKivalasztva()) Then Exit Sub
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub tmr_Load_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmr_Load.Tick
        ' Disabling the timer first makes the fill run once per showing.
        tmr_Load.Enabled = False
        Call FillUgyfelCombo(Usr_ComboKeresovel1, False, "", "")
        lLoaded = True
    End Sub

    Private Sub frm_x_UgyfelKivalasztasaVagyFelvitele_Adatlap_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' Deferring the fill to the timer lets the form paint before the combo is populated.
        If Visible Then tmr_Load.Enabled = True
    End Sub

End Class
