''' <summary>
''' Dialog for editing one courier service's login settings, which are stored separately for each
''' service key through pt.RegWrite_AB and pt.RegRead_AB. Load fills the fields from the stored
''' values, decrypting the password. OK validates the fields, writes them back with the password
''' encrypted and closes with DialogResult.OK, while Cancel closes without saving. The caller must
''' set sFutarSzolgalatAdatok before showing the form, because Load and the handlers read its nKey
''' and cNev.
''' </summary>
Public Class frm_futar_csomag_adatlap_beallitas

    ''' <summary>
    ''' nKey selects which service's stored values are read and written, and which branch runs in
    ''' each Select Case.
    ''' </summary>
    Public sFutarSzolgalatAdatok As pt_futar.sFutarSzolgalat

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Function BeallitasOk()

        ' Each check returns False at the first box pt.TextBoxUres reports, so later boxes are not
        ' checked.
        ErrorProvider1.Clear()

        If pt.TextBoxUres(txt_KliensAzonosito, ErrorProvider1, Nothing) Then Return False
        If pt.TextBoxUres(txt_Felhasznalonev, ErrorProvider1, Nothing) Then Return False
        If pt.TextBoxUres(txt_Jelszo, ErrorProvider1, Nothing) Then Return False

        Return True

    End Function

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click

        If Not BeallitasOk() Then Return

        pt.RegWrite_AB("FUTAR_kliensazonosito", txt_KliensAzonosito.Text, True, sFutarSzolgalatAdatok.nKey)
        pt.RegWrite_AB("FUTAR_felhasznalonev", txt_Felhasznalonev.Text, True, sFutarSzolgalatAdatok.nKey)
        ' Stored through pt.EncryptData and read back through pt.DecryptData on Load, so the two
        ' must stay paired.
        pt.RegWrite_AB("FUTAR_jelszo", pt.EncryptData(txt_Jelszo.Text), True, sFutarSzolgalatAdatok.nKey)
        pt.RegWrite_AB("FUTAR_tesztuzemmod", chk_TesztUzemmod.CheckState, True, sFutarSzolgalatAdatok.nKey)
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub lnk_Kapcsolattesztelese_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_Kapcsolattesztelese.LinkClicked

        If Not BeallitasOk() Then Return

        pt.Dolgozom(Me, True)

        Select Case sFutarSzolgalatAdatok.nKey

            Case 1

                ' Built from the current, unsaved field values with the plain password, so
                ' settings can be tested before OK.
                Dim glsAPI As New cls_futar_gls(txt_Felhasznalonev.Text, txt_Jelszo.Text, txt_KliensAzonosito.Text, pt.CheckState2Bool(chk_TesztUzemmod.CheckState))

                glsAPI.KapcsolodasTeszt(False)

        End Select

        pt.Dolgozom(Me, False)

    End Sub

    Private Sub frm_futar_csomag_adatlap_beallitas_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        lbl_FutarSzolgaltatoNeve.Text = sFutarSzolgalatAdatok.cNev

        txt_KliensAzonosito.Text = pt.RegRead_AB("FUTAR_kliensazonosito", "", True, sFutarSzolgalatAdatok.nKey)
        txt_Felhasznalonev.Text = pt.RegRead_AB("FUTAR_felhasznalonev", "", True, sFutarSzolgalatAdatok.nKey)
        txt_Jelszo.Text = pt.DecryptData(pt.RegRead_AB("FUTAR_jelszo", "", True, sFutarSzolgalatAdatok.nKey))
        ' Stored as the CheckState's numeric value; a default of 0 leaves the box unchecked.
        chk_TesztUzemmod.CheckState = pt.RegRead_AB("FUTAR_tesztuzemmod", 0, True, sFutarSzolgalatAdatok.nKey)

        Select Case sFutarSzolgalatAdatok.nKey

            Case 1

        End Select

    End Sub

    Private Sub lnk_TesztBelepesiAdatokFejlesztesben_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_TesztBelepesiAdatokFejlesztesben.LinkClicked

        Select Case sFutarSzolgalatAdatok.nKey

            Case 1

                ' Only key 1 fills fixed values and turns on test mode; nothing is stored until
                ' OK.
                txt_KliensAzonosito.Text = "<TESZT_KLIENS_AZONOSITO>"
                txt_Felhasznalonev.Text = "teszt.felhasznalo@futarteszt.example"
                txt_Jelszo.Text = Replace(Replace("<TESZTJELSZO>", "_", ""), "#", "")
                chk_TesztUzemmod.CheckState = CheckState.Checked

        End Select


    End Sub

End Class
