''' <summary>
''' Login dialog that checks the entered name and password against pt_v_t_felhasznalo and closes
''' with DialogResult OK on a match. On success it keeps the matching row and, depending on the
''' checkbox, saves or blanks the name and encrypted password in the registry. When the form becomes
''' visible, a one-shot timer reads them back and, if a name was saved, clicks OK automatically.
''' </summary>
Public Class frm_tura_login

    Private Sub cmd_Megsem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Megsem.Click
        Me.Enabled = False
        Environment.Exit(1)
        End
    End Sub

    Private Sub cmd_Rendben_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Rendben.Click
        ErrorProvider1.Clear()
        If pt.TextBoxUres(txt_Nev, ErrorProvider1, Nothing) Then Exit Sub
        If pt.TextBoxUres(txt_Jelszo, ErrorProvider1, Nothing) Then Exit Sub
        ' Runs before the query, because matching is on the stored MD5 column.
        frm_f_SajatJelszoMegvaltoztatasa.Jelszavak2Md5()
        pt.dtPt_v_t_felhasznalo = pt.SQL.Sql2DataTable("SELECT * FROM pt_v_t_felhasznalo WHERE [Bejelentkező név]='" & pt.SqlT(txt_Nev.Text, -1, -1) & "' AND [Jelszó MD5]='" & pt.Str2MD5(txt_Jelszo.Text) & "' " & _
                                                       "LIMIT 1", False, Nothing)
        ' Success needs exactly one row; an unmatched name or password returns none.
        If pt.dtPt_v_t_felhasznalo.Rows.Count = 1 Then
            pt.drPt_v_t_felhasznalo_akt = pt.dtPt_v_t_felhasznalo.Rows(0)
            If chk_MaradjonBejelentkezve.CheckState = CheckState.Checked Then
                ' Registry keys are the controls' names, so tmr_Load_Tick reads back the same
                ' keys.
                pt.RegWrite(txt_Jelszo.Name, pt.EncryptData(txt_Jelszo.Text))
                pt.RegWrite(txt_Nev.Name, txt_Nev.Text)
            Else
                pt.RegWrite(txt_Jelszo.Name, pt.EncryptData(""))
                ' An empty saved name stops the auto-login on the next start.
                pt.RegWrite(txt_Nev.Name, "")
            End If
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Else
            pt.SetError(Label1, ErrorProvider1, "A megadott név és/vagy jelszó nem megfelelő.")
        End If
    End Sub

    Private Sub frm_tura_login_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub frm_tura_login_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        If Visible Then
            ' Deferring to the timer lets the form show before the auto-login runs.
            tmr_Load.Enabled = True
        End If
    End Sub

    Private Sub tmr_Load_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmr_Load.Tick
        tmr_Load.Enabled = False
        txt_Nev.Text = pt.RegRead(txt_Nev.Name, "")
        If txt_Nev.Text <> "" Then
            txt_Jelszo.Text = pt.DecryptData(pt.RegRead(txt_Jelszo.Name, ""))
            chk_MaradjonBejelentkezve.CheckState = CheckState.Checked
            ' If the saved credentials no longer match, the error shows and the dialog stays open.
            cmd_Rendben.PerformClick()
        End If
    End Sub

End Class
