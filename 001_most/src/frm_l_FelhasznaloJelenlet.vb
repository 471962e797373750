''' <summary>
''' Shows login-log rows in a grid, filtered by a date range, a user group and a user, newest login
''' first. Loading sets the range to the last month, fills the group list, then raises a flag and
''' builds the grid. After that, each filter change rebuilds the query and refills the grid, and a
''' group change also reloads the user list.
''' </summary>
Public Class frm_l_FelhasznaloJelenlet
    ''' <summary>
    ''' Keeps FillGrid from querying until Load has set the date range and filled the group list,
    ''' since those steps can raise change events first.
    ''' </summary>
    Private lLoaded As Boolean = False

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Close()
    End Sub

    Private Sub frm_l_FelhasznaloJelenlet_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Usr_DtpTolIg.UtóbbiEgyHónaposIdőszakToolStripMenuItem.PerformClick()
        pt.SQL.Sql2ComboBox("SELECT [Felhasználó csoport elnevezése],[id] FROM pt_t_felhasznalocsoportok WHERE [Aktív]=TRUE ORDER BY [Felhasználó csoport elnevezése]", cmb_Csoport, Nothing, True, "", "Összes")
        lLoaded = True
        Call FillGrid()
    End Sub

    Private Sub FillGrid()
        If Not lLoaded Then Exit Sub
        pt.Dolgozom(Me, True)
        Dim sql As String = ""
        sql &= "SELECT "
        sql &= "[Bejelentkezés időpontja],[Kijelentkezés időpontja],[COMPUTERNAME],[IP],[Név],[Verzió],[Kiadás],[id] "
        sql &= "FROM pt_v_x_login_naplo "
        sql &= "WHERE "
        sql &= Usr_DtpTolIg.SqlBetween("Bejelentkezés időpontja", "") & " "
        ' A group filter is added only for a positive selected id; any other value leaves groups
        ' unrestricted.
        If pt.Sval(cmb_Csoport.SelectedValue) > 0 Then sql &= "AND [pt_t_felhasznalocsoportok_id]=" & pt.Sval(cmb_Csoport.SelectedValue) & " "
        If pt.Sval(cmb_Felhasznalo.SelectedValue) > 0 Then sql &= "AND [pt_t_felhasznalo_id]=" & pt.Sval(cmb_Felhasznalo.SelectedValue) & " "
        sql &= "ORDER BY [Bejelentkezés időpontja] DESC"
        Usr_datagridview1.Adatfeltoltes(sql, Nothing, "", Nothing, Nothing, "", "", "", "", False)
        pt.Dolgozom(Me, False)
    End Sub

    Private Sub cmb_Csoport_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_Csoport.SelectedIndexChanged
        ' The user list is narrowed to the chosen group only when its id is positive; otherwise it
        ' lists all active users.
        pt.SQL.Sql2ComboBox("SELECT [Név],[id] FROM pt_t_felhasznalo WHERE [Aktív]=TRUE " & IIf(pt.Sval(cmb_Csoport.SelectedValue) > 0, "AND [pt_t_felhasznalocsoportok_id]=" & pt.Sval(cmb_Csoport.SelectedValue) & " ", "") & "ORDER BY [Név] ", cmb_Felhasznalo, Nothing, True, "", "Összes")
        Call FillGrid()
    End Sub

    Private Sub cmb_Felhasznalo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_Felhasznalo.SelectedIndexChanged
        Call FillGrid()
    End Sub

    Private Sub Usr_DtpTolIg_Load(sender As Object, e As EventArgs) Handles Usr_DtpTolIg.Load
    End Sub

    Private Sub Usr_DtpTolIg_Valtoztatva() Handles Usr_DtpTolIg.Valtoztatva
        FillGrid()
    End Sub
End Class
