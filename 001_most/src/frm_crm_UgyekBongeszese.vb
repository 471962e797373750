''' <summary>
''' Lists every case row in the grid, reloading it each time the form becomes visible, so each
''' showing picks up current data; Load itself does nothing.
''' </summary>
Public Class frm_crm_UgyekBongeszese
    Private Sub frm_crm_UgyekBongeszese_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub Fillgrid()
        Dim strSQL As String = ""

        strSQL = "SELECT * FROM pt_v_crm_ugy"
        Usr_datagridview1.Adatfeltoltes(strSQL, Nothing, "", Nothing, Nothing, "", "", "", "", False)

    End Sub

    Private Sub frm_crm_UgyekBongeszese_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
        ' VisibleChanged also fires on hiding, and this check keeps the query from running then.
        If (Me.Visible = True) Then

            Fillgrid()
        End If
    End Sub
End Class
