''' <summary>
''' Dialog whose OK button passes nId, which callers set before it is pressed, to
''' Usr_EgyediMezok1.KiirasAdatbazisba, but only when KotelezokRendben returns True, then closes
''' with DialogResult.OK; otherwise it stays open. Cancel closes with DialogResult.Cancel, and
''' loading copies the form title onto TabPage1.
''' </summary>
Public Class frm_x_EgyediMezok_ErtekekSzerkesztese_Adatlap

    Public nId As Integer = 0

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        If (Usr_EgyediMezok1.KotelezokRendben()) Then
            Usr_EgyediMezok1.KiirasAdatbazisba(nId)
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub frm_x_EgyediMezok_ErtekekSzerkesztese_Adatlap_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.TabPage1.Text = Me.Text
    End Sub

End Class
