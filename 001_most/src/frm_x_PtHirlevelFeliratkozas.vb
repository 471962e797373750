''' <summary>
''' Feliratkozás a gyártó hírlevelére. A jelentkezés a HIRLEVEL_FELIRATKOZAS_URL beállításban
''' megadott webcímre megy (POST: email, név, cég, adószám); a "nem kérek" választás és a sikeres
''' feliratkozás a frm_x_PtHirlevelFeliratkozas_chk_Nem felhasználói beállításba kerül, így az
''' induláskori kérdés (frm_Main) többé nem jelenik meg.
''' </summary>
Public Class frm_x_PtHirlevelFeliratkozas

    Private Sub frm_x_PtHirlevelFeliratkozas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Bejelentkezés előtt (frm_Login) még nincs felhasználó.
        If Not IsNothing(drPt_v_t_felhasznalo_akt) Then
            txt_Nev.Text = Strim(drPt_v_t_felhasznalo_akt("Név"))
        End If
    End Sub

    Private Sub chk_Nem_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Nem.CheckedChanged
        ' Opting out disables name and email, because that path sends nothing.
        txt_Nev.Enabled = chk_Nem.CheckState = CheckState.Unchecked
        txt_Email.Enabled = txt_Nev.Enabled
    End Sub

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        ErrorProvider1.Clear()

        ' The opt-out counts only while the check box is visible. It stores 1 under the form name
        ' + "_" + check box name key, the same key written after a successful send.
        If chk_Nem.Visible And chk_Nem.CheckState = CheckState.Checked Then
            RegWrite_AB(Me.Name & "_" & chk_Nem.Name, 1, False, 0)
            Me.DialogResult = DialogResult.OK
            Me.Close()
            Exit Sub
        End If

        ' An empty email stops here; only a non-empty address goes on to the format check.
        If TextBoxUres(txt_Email, ErrorProvider1, Nothing) Then Exit Sub
        If Not EmailErvenyes(txt_Email.Text) Then
            SetError(txt_Email, ErrorProvider1, "Az email cím nem megfelelő.")
            Exit Sub
        End If

        Dolgozom(Me, True)
        Try
            ' Sent as form fields. Company name and tax number are added only when company data is
            ' loaded.
            Dim adatok As New System.Collections.Specialized.NameValueCollection
            adatok.Add("email", Strim(txt_Email.Text))
            adatok.Add("nev", Strim(txt_Nev.Text))
            If Not IsNothing(drPt_t_cegadatok) Then
                adatok.Add("ceg", Strim(drPt_t_cegadatok("Név")))
                adatok.Add("adoszam", Strim(drPt_t_cegadatok("Adószám")))
            End If
            Using wc As New System.Net.WebClient
                wc.Encoding = System.Text.Encoding.UTF8
                ' UploadValues waits for the response. Network failures and HTTP error statuses
                ' raise exceptions that land in the Catch.
                wc.UploadValues(RegRead("HIRLEVEL_FELIRATKOZAS_URL", "https://vendor.example/hirlevel-feliratkozas"), "POST", adatok)
            End Using
        Catch ex As Exception
            ' The busy state is reset before the message box, and the form stays open so the user
            ' can retry.
            Dolgozom(Me, False)
            HibaUz("A hírlevél feliratkozás elküldése nem sikerült.", ex, False, False, False, "")
            Exit Sub
        End Try
        Dolgozom(Me, False)

        ' Written only after the request succeeded, so a failed send still lets the startup prompt
        ' appear again.
        RegWrite_AB(Me.Name & "_" & chk_Nem.Name, 1, False, 0)
        pt_MsgBox.MsgBox("Köszönjük, feliratkozását rögzítettük.", MsgBoxStyle.Information, Me.Text)
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub
End Class
