''' <summary>
''' Shows rows of the pt_v_i_foglalas view in a grid, limited to the date range chosen in
''' Usr_DatumTolIg1 and sorted by date. The grid reloads whenever that range changes, and once after
''' the form becomes visible, through a one-shot timer.
''' </summary>
Public Class frm_i_Idopontfoglalas_NaploMegtekintes

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.Close()
    End Sub


    Private Sub Usr_DatumTolIg1_Load(sender As Object, e As EventArgs) Handles Usr_DatumTolIg1.Load

    End Sub

    Private Sub Usr_DatumTolIg1_Valtoztatva() Handles Usr_DatumTolIg1.Valtoztatva
        Call Fillgrid()
    End Sub

    Sub Fillgrid()
        Dim ssql As String
        ssql = ""

        ssql = ssql & "SELECT * "
        ssql = ssql & "FROM pt_v_i_foglalas "
        ' The range control builds the condition on the [Dátum] column, so the query always
        ' follows its current range.
        SSql = SSql & "WHERE " & Usr_DatumTolIg1.SqlBetween("Dátum", "") & " "
        ssql = ssql & "ORDER BY [Dátum]"

        Usr_datagridview1.Adatfeltoltes(SSql, Nothing, "", Nothing, Nothing, "", "", "", "", False)

    End Sub

    Private Sub frm_i_Idopontfoglalas_NaploMegtekintes_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub frm_i_Idopontfoglalas_NaploMegtekintes_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            ' Loading waits for the timer tick instead of running here.
            tmr_Load.Enabled = True
        End If
    End Sub

    Private Sub tmr_Load_Tick(sender As Object, e As EventArgs) Handles tmr_Load.Tick
        ' Turning the timer off first makes it fire only once each time the form is shown.
        tmr_Load.Enabled = False
        Call Fillgrid()

    End Sub
End Class
