''' <summary>
''' Form that, each time it becomes visible, sets the start date to one month ago, fills the
''' supplier combo, marks itself loaded and then loads the stock-movement view into the grid.
''' </summary>
Public Class frm_R_KeszletforgalmiJelentes_TOROLHETO_20241209

    Private lLoaded As Boolean = False
    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.Close()
    End Sub

    Private Sub frm_R_KeszletforgalmiJelentes_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub frm_R_KeszletforgalmiJelentes_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
        If Me.Visible = True Then
            dtp_Tol.Value = Now.AddMonths(-1)
            FillUgyfelCombo(usrcmb_AlapertelmezettBeszallito, True, "", "")
            ' Must be set before Fillgrid, which exits at once while lLoaded is False.
            lLoaded = True
            Fillgrid()
        End If
    End Sub

    Private Sub Fillgrid()
        If lLoaded = False Then Exit Sub

        Dolgozom(Me, True)

        Dim SSQL As String
        SSQL = ""
        ' Reads every row and column of the view, with no WHERE clause.
        SSQL = SSQL & "SELECT "
        SSQL = SSQL & "* "
        SSQL = SSQL & "FROM pt_v_raktar_keszletforgalom "

        Usr_datagridview1.Adatfeltoltes(SSQL, Nothing, "", Nothing, Nothing, "", "", "", "", False)

        Dolgozom(Me, False)
    End Sub
End Class
