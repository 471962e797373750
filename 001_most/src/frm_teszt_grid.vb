''' <summary>
''' On a Button1 click, passes a query selecting every pt_t_ugyfel row to
''' Usr_datagridview1.Adatfeltoltes.
''' </summary>
Public Class frm_teszt_grid
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Usr_datagridview1.Adatfeltoltes("SELECT * FROM pt_t_ugyfel", Nothing, "", Nothing, Nothing, "", "", "", "", False)
    End Sub
End Class
