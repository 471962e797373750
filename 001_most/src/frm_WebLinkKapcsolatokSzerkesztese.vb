''' <summary>
''' Lists the rows of pt_crm_weblinkkapcsolat in a grid and lets the user add, edit or delete them.
''' Add and edit both open the detail form and, on OK, pass it to Rogzit. Rogzit builds an INSERT
''' when nID is 0, or otherwise an UPDATE limited to that id, runs it and refreshes the grid. Delete
''' asks for confirmation first.
''' </summary>
Public Class frm_WebLinkKapcsolatokSzerkesztese
    Private Sub frm_WebLinkKapcsolatokSzerkesztesevb_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
    Private Sub frm_WebLinkKapcsolatokSzerkesztesevb_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
        If Me.Visible Then
            ' Runs each time the form becomes visible, not only once on Load, so a reshown form
            ' queries the table again.
            Me.Usr_datagridview1.Adatfeltoltes("SELECT * FROM pt_crm_weblinkkapcsolat", Nothing, "", Nothing, Nothing, "", "", "", "", False)
        End If
    End Sub
    Private Sub cmd_Felvitel_Click(sender As Object, e As EventArgs) Handles cmd_Felvitel.Click
        Dim f As New frm_WebLinkKapcsolatokSzerkesztese_adatlap()
        If pt.ShowForm(f, ToolTip1, Me, sender, True, False) = DialogResult.OK Then
            Rogzit(f)
        End If
    End Sub
    Private Sub Rogzit(ByRef f As frm_WebLinkKapcsolatokSzerkesztese_adatlap)
        Dim s As String = ""
        ' An nID of 0 marks a new record: the add button never sets it, while edit copies the
        ' selected row's id into it.
        If f.nID = 0 Then
            s &= "INSERT INTO pt_crm_weblinkkapcsolat SET "
        Else
            s &= "UPDATE pt_crm_weblinkkapcsolat SET "
        End If
        s &= "[Megnevezés]='" & pt.SqlT(f.txt_Megnevezes.Text, -1, -1) & "',"
        s &= "[Leírás]='" & pt.SqlT(f.txt_Leiras.Text, -1, -1) & "',"
        s &= "[Link]='" & pt.SqlT(f.txt_Weblink.Text, -1, -1) & "',"
        s &= "[Adat forrása]='" & pt.SqlT(pt.SLeft(f.cmb_AdatForras.Text, 1), -1, -1) & "' "

        ' Only updates get a WHERE; the trailing space after the last value keeps it apart from
        ' that value.
        If f.nID <> 0 Then
            s &= "WHERE [id]=" & f.nID
        End If
        pt.SQL.Sql2Execute(s, False, -1, True, 60, -1, "", "id")
        Usr_datagridview1.AdatFrissites(False)
    End Sub

    Private Sub cmd_Modositas_Click(sender As Object, e As EventArgs) Handles cmd_Modositas.Click
        ' An id of 0 or less means there is no usable selected row, so no form opens.
        If Me.Usr_datagridview1.GetID("id") <= 0 Then Exit Sub

        Dim f As New frm_WebLinkKapcsolatokSzerkesztese_adatlap()
        f.nID = Me.Usr_datagridview1.GetID("id")
        If pt.ShowForm(f, ToolTip1, Me, sender, True, False) = DialogResult.OK Then
            Rogzit(f)
        End If
    End Sub

    Private Sub cmd_Torles_Click(sender As Object, e As EventArgs) Handles cmd_Torles.Click

        If Me.Usr_datagridview1.GetID("id") <= 0 Then Exit Sub
        ' The question shown comes from the delete button's own tooltip, passed through pt.K.
        If MsgBox(pt.K(ToolTip1.GetToolTip(CType(sender, Control))), MsgBoxStyle.Question + vbYesNo, Me.Text) = MsgBoxResult.Yes Then
            pt.SQL.Sql2Execute("DELETE FROM pt_crm_weblinkkapcsolat WHERE [id]=" & Usr_datagridview1.GetID("id"), False, -1, True, 60, -1, "", "id")
            Usr_datagridview1.AdatFrissites(False)
        End If
    End Sub

End Class
