''' <summary>
''' Lets the signed-in user change their own password, keyed by the id in row 0 of
''' dtPt_v_t_felhasznalo. Showing the form starts tmr_Load, whose first tick puts focus in the
''' current-password box and sets lLoaded. The OK handler checks the three boxes, compares the
''' encrypted current password with the stored one, then writes the encrypted new password. When
''' exactly one row changes, it closes with DialogResult.OK.
''' </summary>
Public Class frm_f_SajatJelszoMegvaltoztatasa
    ''' <summary>
    ''' Stays False until the first tick of tmr_Load.
    ''' </summary>
    Dim lLoaded As Boolean = False

    Private Sub frm_f_SajatJelszoMegvaltoztatasa_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TabPage1.Text = Me.Text
    End Sub

    Private Sub frm_f_SajatJelszoMegvaltoztatasa_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            ' Focus is set from the timer tick after the form has become visible, not here.
            tmr_Load.Enabled = True
        End If
    End Sub

    Private Sub tmr_Load_Tick(sender As Object, e As EventArgs) Handles tmr_Load.Tick
        tmr_Load.Enabled = False
        txt_JelenlegiJelszo.Focus()
        lLoaded = True
    End Sub

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        ErrorProvider1.Clear()
        ' Checking stops at the first box TextBoxUres reports as empty.
        If TextBoxUres(txt_JelenlegiJelszo, ErrorProvider1, Nothing) Then Exit Sub
        If TextBoxUres(txt_UjJelszo1, ErrorProvider1, Nothing) Then Exit Sub
        If TextBoxUres(txt_UjJelszo2, ErrorProvider1, Nothing) Then Exit Sub
        ' Jelszó-ismétlés (biztos, ami biztos...)
        If txt_UjJelszo1.Text <> txt_UjJelszo2.Text Then
            SetError(txt_UjJelszo1, ErrorProvider1, x("A jelszó megerősítése hibás."))
            Exit Sub
        End If
        ' Ellenőrizzük, hogy a jelenlegi (régi) jelszó helyes-e:
        Dim dt As DataTable = SQL.Sql2DataTable("SELECT [Jelszó] FROM pt_t_felhasznalo WHERE [id]=" & dtPt_v_t_felhasznalo.Rows(0).Item("id"), False, Nothing)
        ' When Fejlesztes() returns True, a wrong current password is accepted.
        If EncryptData(txt_JelenlegiJelszo.Text) <> dt.Rows(0).Item("Jelszó") And Not Fejlesztes() Then
            SetError(txt_JelenlegiJelszo, ErrorProvider1, "Hibás jelszó!")
            Exit Sub
        End If
        ' Az ellenőrzések kész.
        ' Módosítás:
        Dim ret As Integer = SQL.Sql2Execute("UPDATE pt_t_felhasznalo SET [Jelszó]='" & Replace(EncryptData(txt_UjJelszo1.Text), "'", "''") & "' WHERE [id]=" & dtPt_v_t_felhasznalo.Rows(0).Item("id") & " " & _
                                             "LIMIT 1", False, -1, True, 60, -1, "", "id")
        ' Any count other than 1 leaves the form open and shows no message.
        If ret = 1 Then
            Jelszavak2Md5()
            MsgBox(x("A jelszó megváltozott."), MsgBoxStyle.Information, Me.Text)
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub chk_jelszoMegjegyzeseEsBelepes_CheckedChanged(sender As Object, e As EventArgs)
        If lLoaded Then
        End If
    End Sub

    Private Sub lnk_BelépésiAdatokTorlese_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
    End Sub
End Class
