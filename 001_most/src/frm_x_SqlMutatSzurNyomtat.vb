''' <summary>
''' Egy lekérdezés eredményének megjelenítése a táblázat saját szűrőjével, és nyomtatása a
''' beállított szűréssel együtt.
''' </summary>
Public Class frm_x_SqlMutatSzurNyomtat
    ''' <summary>
    ''' A megjelenítendő lekérdezés; a megjelenítés előtt kell megadni.
    ''' </summary>
    Public cSQL As String = ""

    Private Sub frm_x_SqlMutatSzurNyomtat_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If cSQL = "" Then Exit Sub
        pt.Dolgozom(Me, True)
        Usr_datagridview1.Adatfeltoltes(cSQL, Nothing, "", Nothing, Nothing, "", "", "", "", True)
        pt.Dolgozom(Me, False)
    End Sub

    Private Sub cmd_Nyomtat_Click(sender As Object, e As EventArgs) Handles cmd_Nyomtat.Click
        If cSQL = "" Then Exit Sub
        ' A táblázatban beállított szűrés a nyomtatásra is érvényes.
        pt_print.Sql2Print(cSQL, pt.R(Me.Text), Nothing, "", Nothing, False, Nothing, Nothing, False, Nothing, 0, False, Nothing, pt.Strim(Usr_datagridview1.BindingSource1.Filter))
    End Sub

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.Close()
    End Sub
End Class
