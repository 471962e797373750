''' <summary>
''' Loads every row of pt_v_sms_naplo, ordered by id, into the form's grid. Each time the form
''' becomes visible, the timer is started, and its tick runs Fillgrid once.
''' </summary>
Public Class frm_l_SmsNaplo
    Private Sub Label4_Click(sender As Object, e As EventArgs) Handles Label4.Click

    End Sub

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.Close()
    End Sub

    Private Sub frm_l_SmsNaplo_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub

    Private Sub frm_l_SmsNaplo_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            ' The reload runs on the timer's tick, not inside this event, and it repeats each time
            ' the form is shown again.
            Me.tmr_Load.Enabled = True
        End If

    End Sub

    Private Sub tmr_Load_Tick(sender As Object, e As EventArgs) Handles tmr_Load.Tick
        ' The timer is stopped first so that each enable gives only one reload.
        Me.tmr_Load.Enabled = False
        Fillgrid()
    End Sub

    Public Sub Fillgrid()
        Dim SQLkarakterlanc As String = ""

        'Feltöltöm az adatgrid-et
        SQLkarakterlanc += "SELECT * "
        SQLkarakterlanc += "FROM pt_v_sms_naplo "
        SQLkarakterlanc += "ORDER BY [id] "
        Usr_datagridview1.Adatfeltoltes(SQLkarakterlanc, Nothing, "", Nothing, Nothing, "", "", "", "", False)
    End Sub
End Class
