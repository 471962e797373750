''' <summary>
''' A modal dialog that gathers webshop settings. Cancel closes it with DialogResult.Cancel. OK
''' closes it with DialogResult.OK only after five required text boxes pass a check in a fixed
''' order. On load, it sets a start date and decides whether a link that fills in sample data is
''' shown.
''' </summary>
Public Class frm_F_Beallitasok_WebaruhazAdatlap
    Private Sub cmd_Megsem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Megsem.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub set_sql_txt_WebaruhazUnasPasswordCrypt_TextChanged(sender As Object, e As EventArgs) Handles txt_WebaruhazUnasPasswordCrypt.TextChanged
    End Sub
    Private Sub cmd_Rendben_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Rendben.Click
        ' Adatok ellenorzese
        ErrorProvider1.Clear()

        ' Checking stops at the first call that returns True, so at most one field is flagged per
        ' click and the dialog stays open.
        If pt.TextBoxUres(Me.txt_WebaruhazElnevezese, ErrorProvider1, Me.txt_WebaruhazElnevezese) = True Then Exit Sub
        If pt.TextBoxUres(Me.txt_WebaruhazUnasUsername, ErrorProvider1, Me.txt_WebaruhazUnasUsername) = True Then Exit Sub
        If pt.TextBoxUres(Me.txt_WebaruhazUnasPasswordCrypt, ErrorProvider1, Me.txt_WebaruhazUnasPasswordCrypt) = True Then Exit Sub
        If pt.TextBoxUres(Me.txt_WebaruhazUnasShopId, ErrorProvider1, Me.txt_WebaruhazUnasShopId) = True Then Exit Sub
        If pt.TextBoxUres(Me.txt_WebaruhazUnasAuthCode, ErrorProvider1, Me.txt_WebaruhazUnasAuthCode) = True Then Exit Sub

        ' This is reached only when all five calls returned False.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub


    ''' <summary>
    ''' Fills every field that OK checks, so the checks can then pass.
    ''' </summary>
    Private Sub lnk_Tesztadatopk_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_Tesztadatopk.LinkClicked
        txt_WebaruhazElnevezese.Text = "tesztbolt.example"
        txt_WebaruhazUnasUsername.Text = "tesztfelhasznalo"
        txt_WebaruhazUnasPasswordCrypt.Text = "<PASSWORD_CRYPT>"
        txt_WebaruhazUnasAuthCode.Text = "<AUTH_CODE>"
        txt_WebaruhazUnasShopId.Text = "<SHOP_ID>"
    End Sub
    Private Sub frm_F_Beallitasok_WebaruhazAdatlap_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The link's visibility follows what pt.Fejlesztes returns each time the form loads.
        lnk_Tesztadatopk.Visible = pt.Fejlesztes()
        ' The start date is taken from pt.Snow, called with both flags False.
        dtp_InduloDatum.Value = pt.Snow(False, False)
    End Sub

End Class
