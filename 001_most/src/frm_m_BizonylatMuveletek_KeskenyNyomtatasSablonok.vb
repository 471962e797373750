''' <summary>
''' Lists the narrow print templates stored in pt_m_bizonylat_keskenysablon, sorted by name, and
''' lets the user add, edit or delete them. FillGrid reloads the grid on load and after each change.
''' Add opens the detail form empty, and edit opens it with the selected row's id in nID. Both
''' reload the grid only when ShowForm returns something other than DialogResult.None.
''' </summary>
Public Class frm_m_BizonylatMuveletek_KeskenyNyomtatasSablonok


    Private Sub cmd_Felvitel_Click(sender As Object, e As EventArgs) Handles cmd_Felvitel.Click
        Dim f As New frm_m_BizonylatMuveletek_KeskenyNyomtatasSablonok_Adatlap
        If ShowForm(f, ToolTip1, Me, sender, True, True) <> Windows.Forms.DialogResult.None Then
            FillGrid()
        End If

    End Sub

    Private Sub FillGrid()
        Usr_datagridview1.Adatfeltoltes($"SELECT [Keskeny sablon megnevezés],[XML],[id] FROM pt_m_bizonylat_keskenysablon ORDER BY [Keskeny sablon megnevezés]", Nothing, "", Nothing, Nothing, "", "", "", "", False)
    End Sub

    Private Sub cmd_Modositas_Click(sender As Object, e As EventArgs) Handles cmd_Modositas.Click

        Usr_datagridview1.HaNincsKijelolveSorDeVanEgySoraAkkorJeloljeKiAzAktualist()

        ' An id of 0 or less counts as no row chosen, so the click then does nothing.
        If Usr_datagridview1.GetID("id") > 0 Then

            Dim f As New frm_m_BizonylatMuveletek_KeskenyNyomtatasSablonok_Adatlap
            f.nID = Usr_datagridview1.GetID("id")
            If ShowForm(f, ToolTip1, Me, sender, True, True) <> Windows.Forms.DialogResult.None Then
                FillGrid()
            End If

        End If

    End Sub

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.Close()
    End Sub

    Private Sub frm_m_BizonylatMuveletek_KeskenyNyomtatasSablonok_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        FillGrid()
        Button1.Visible = Fejlesztes()
    End Sub

    Private Sub cmd_Torles_Click(sender As Object, e As EventArgs) Handles cmd_Torles.Click
        Usr_datagridview1.HaNincsKijelolveSorDeVanEgySoraAkkorJeloljeKiAzAktualist()

        If Usr_datagridview1.GetID("id") > 0 Then
            ' The question text is the clicked button's tooltip passed through K; answering No
            ' leaves both the table and the grid unchanged.
            If MsgBox(K(ToolTip1.GetToolTip(sender)), MsgBoxStyle.Question + MsgBoxStyle.YesNo, Text) = MsgBoxResult.Yes Then
                ' The selected id is appended straight into the DELETE text, so only that row is
                ' removed before the grid reloads.
                SQL.Sql2Execute("DELETE FROM pt_m_bizonylat_keskenysablon WHERE [id]=" & Usr_datagridview1.GetID("id"), False, -1, True, 60, -1, "", "id")
                FillGrid()
            End If
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        bizonylat_nyomtatas_pos_esc_202407.BizonylatNyomtatasa(1, 1)
    End Sub
End Class
