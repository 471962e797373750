' Handlers for one part of a settings form cover mail and SMS test sending, electronic invoice
' server access, EDI provider selection and folders, webshop accounts, desktop appearance and item
' or cash register options. Most handlers either enable dependent controls from a checkbox or
' radio button, or run a test against the values currently typed in the fields, which need not
' have been saved yet. Long tests wrap their work in pt.Dolgozom(Me, True/False) and report
' failure through ErrorProvider1 on the clicked link. Two shared helpers toggle password
' visibility and browse for folders, and WebaruhazMentese is the single write path for the webshop
' table, used by both the add and edit links.
Imports System.IO

Partial Public Class frm_F_Beallitasok
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A jelszó mezőt csillagozott és olvasható állapot között váltja.
    ''' </summary>
    Private Sub JelszoMutatVagyElrejt(txt As TextBox)
        ' Any state other than '*', including a visible field, switches back to masked, so
        ' repeated clicks alternate between hidden and readable.
        If txt.PasswordChar = "*"c Then
            ' The null character turns masking off, so the stored text is shown as typed.
            txt.PasswordChar = ControlChars.NullChar
        Else
            txt.PasswordChar = "*"c
        End If
    End Sub

    ''' <summary>
    ''' Könyvtár tallózása a szövegmezőbe.
    ''' </summary>
    Private Sub KonyvtarValasztas(txt As TextBox, cLeiras As String)
        ' The dialog opens at the folder already in the text box; on cancel the text box keeps its
        ' old value.
        Dim dlg As New FolderBrowserDialog
        dlg.SelectedPath = txt.Text
        dlg.Description = cLeiras
        If dlg.ShowDialog = DialogResult.OK Then txt.Text = dlg.SelectedPath
    End Sub

#Region "E-mail, SMS"

    ''' <summary>
    ''' A ZaldaVik szerver adatai kerülnek az SMTP mezőkbe; ilyenkor a válasz e-mail cím kötelező
    ''' (félkövér felirat, KotelezokMegadva), mert a feladó nem a cég címe.
    ''' </summary>
    Private Sub LinkLabel10_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel10.LinkClicked
        ' The confirmation text is the link's own tooltip passed through pt.K; anything other than
        ' Yes leaves the fields untouched.
        If pt_MsgBox.MsgBox(pt.K(ToolTip1.GetToolTip(LinkLabel10)), MsgBoxStyle.YesNo + MsgBoxStyle.Question, Me.Text) <> MsgBoxResult.Yes Then Exit Sub
        ' Reuses the other link's handler to fill the SMTP fields, then marks the reply address
        ' label bold to show it is now required.
        lnk_SmtpAdatokZaldavik_LinkClicked(sender, e)
        lbl_ValaszEmailCim.Font = New Font(lbl_ValaszEmailCim.Font, FontStyle.Bold)
    End Sub

    Private Sub set_sql_txt_EmailSmtpEmail_TextChanged(sender As Object, e As EventArgs) Handles set_sql_txt_EmailSmtpEmail.TextChanged
        ' Saját feladó cím begépelésekor a válasz cím már nem kötelező.
        If set_sql_txt_EmailSmtpEmail.Focused Then lbl_ValaszEmailCim.Font = New Font(lbl_ValaszEmailCim.Font, FontStyle.Regular)
    End Sub

    Private Sub set_sql_txt_EmailSmtpJelszo_TextChanged(sender As Object, e As EventArgs) Handles set_sql_txt_EmailSmtpJelszo.TextChanged
        ' Csak az itt begépelt (nem a tárolt) jelszó tehető láthatóvá.
        If set_sql_txt_EmailSmtpJelszo.Focused Then
            lnk_EmailJelszoLatható.Visible = True
            lnk_EmailJelszoLatható.Enabled = True
        End If
    End Sub

    Private Sub lnk_EmailJelszoLatható_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_EmailJelszoLatható.LinkClicked
        JelszoMutatVagyElrejt(set_sql_txt_EmailSmtpJelszo)
    End Sub

    Private Sub lnk_EmailNaploMegtekintese_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_EmailNaploMegtekintese.LinkClicked
        ' The LEFT JOIN keeps log rows whose user id has no matching user, and the newest sends
        ' come first; the last two arguments pass the table name and the sort column.
        pt.SqlMutat("SELECT pt_email_kuldes_naplo.[Küldés kezdete],pt_email_kuldes_naplo.[Küldés vége],pt_email_kuldes_naplo.[Sikeres],pt_email_kuldes_naplo.[Feladó email cím]," &
                    "pt_email_kuldes_naplo.[Címzett email címek],pt_email_kuldes_naplo.[Tárgy],pt_email_kuldes_naplo.[Csatolt fájlok száma],pt_email_kuldes_naplo.[Hibaüzenet]," &
                    "pt_email_kuldes_naplo.[SMTP szerver neve],pt_t_felhasznalo.[Név],pt_email_kuldes_naplo.[id] FROM pt_email_kuldes_naplo " &
                    "LEFT JOIN pt_t_felhasznalo ON pt_t_felhasznalo.[id]=pt_email_kuldes_naplo.[pt_t_felhasznalo_id] ORDER BY pt_email_kuldes_naplo.[Küldés kezdete] DESC",
                    lnk_EmailNaploMegtekintese.Text, False, True, "pt_email_kuldes_naplo", "Küldés kezdete")
    End Sub

    ''' <summary>
    ''' Teszt SMS a mezőkben megadott (még nem mentett) szolgáltatói adatokkal; a telefonszámot megjegyzi.
    ''' </summary>
    Private Sub lnk_SmsTeszt_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_SmsTeszt.LinkClicked
        ErrorProvider1.Clear()
        ' Both the user name and password must be filled; pt.TextBoxUres flags the empty box and
        ' stops the test.
        If pt.TextBoxUres(set_sql_txt_SmsEmailFelhasznalonev, ErrorProvider1, Nothing) Then Exit Sub
        If pt.TextBoxUres(set_sql_txt_SmsJelszo, ErrorProvider1, Nothing) Then Exit Sub
        ' The last tested number is kept under a key made from the form name and the link name, so
        ' it is offered as the default next time.
        Dim cTel As String = InputBox(ToolTip1.GetToolTip(lnk_SmsTeszt), lnk_SmsTeszt.Text, pt.RegRead(Me.Name & "_" & lnk_SmsTeszt.Name, ""))
        ' A cancelled or blank input ends the test without storing anything.
        If Trim(cTel) = "" Then Exit Sub
        ' The number is stored as typed, before normalisation, so the user sees their own format
        ' again.
        pt.RegWrite(Me.Name & "_" & lnk_SmsTeszt.Name, cTel)
        ' Numbers already starting with '+' are taken as international and sent unchanged; all
        ' others go through pt.String2TelszamString first.
        If pt.SLeft(Trim(cTel), 1) <> "+" Then cTel = pt.String2TelszamString(cTel)
        pt.Dolgozom(Me, True)
        Dim oBip As New cls_bipkampany
        ' The typed credentials are used directly, so a test can succeed before the settings are
        ' saved.
        Dim lOk As Boolean = oBip.SmsKuldes(set_sql_txt_SmsEmailFelhasznalonev.Text, set_sql_txt_SmsJelszo.Text, cTel, "Teszt SMS a(z) " & Application.ProductName & " programból.")
        pt.Dolgozom(Me, False)
        ' Success only means no error was reported while sending; the number that was actually
        ' used is appended to the message.
        If lOk Then
            pt_MsgBox.MsgBox(pt_dic.x("A teszt SMS küldése közben nem történt hiba.") & " " & cTel, MsgBoxStyle.Information, Me.Text)
        Else
            pt.SetError(sender, ErrorProvider1, pt_dic.x("A teszt SMS küldése nem sikerült."))
        End If
    End Sub

#End Region

#Region "Elektronikus számla"

    Private Sub lnk_EszamlaEgyenleg_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_EszamlaEgyenleg.LinkClicked
        pt.WebesRendelesInditasa()
    End Sub

    ''' <summary>
    ''' Az e-számla webes felületének belépési jelszava: a kiszolgáló a jelszó MD5 lenyomatát tárolja
    ''' a cég adószámához; visszaolvasva jelzi, hogy beállt.
    ''' </summary>
    Private Sub lnk_EszamlaWebesJelszoBeallitasa_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_EszamlaWebesJelszoBeallitasa.LinkClicked
        Dim cJelszo As String = ""
        ' Nothing is sent unless the input dialog returns OK; the new password is read from
        ' cJelszo afterwards.
        If pt.SzovegBeker(cJelszo, lnk_EszamlaWebesJelszoBeallitasa.Text, pt_dic.x("Az e-számlák webes felületére való belépés új jelszava."), True) <> DialogResult.OK Then Exit Sub
        pt.Dolgozom(Me, True)
        Dim oEszamla As New cls_ZaldaVikEszamla
        ' The password is trimmed and hashed before use, so surrounding spaces never count and
        ' only the MD5 digest leaves this method.
        Dim cMd5 As String = pt.Str2MD5(Trim(cJelszo))
        ' The property is written only when the object's lNewOk flag is true after construction.
        If oEszamla.lNewOk Then oEszamla.WebesFeluletBelepesiJelszavaMd5 = cMd5
        pt.Dolgozom(Me, False)
        ' The property is read back and compared with the sent hash; the success message appears
        ' only if they match, otherwise the user gets no message.
        If oEszamla.lNewOk AndAlso oEszamla.WebesFeluletBelepesiJelszavaMd5 = cMd5 Then pt_MsgBox.MsgBox(pt_dic.x("A webes felület jelszava beállítva."), MsgBoxStyle.Information, lnk_EszamlaWebesJelszoBeallitasa.Text)
    End Sub

    Private Sub lnk_Eszamla_KiszolgaloJelszo_lathato_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_Eszamla_KiszolgaloJelszo_lathato.LinkClicked
        JelszoMutatVagyElrejt(set_sql_txt_Eszamla_KiszolgaloJelszo)
    End Sub

    ''' <summary>
    ''' A hitelesítő kiszolgáló elérése a megadott címmel, felhasználóval és jelszóval (szolgáltatás leírás lekérése).
    ''' </summary>
    Private Sub lnk_Eszamla_KiszolgaloTeszt_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_Eszamla_KiszolgaloTeszt.LinkClicked
        ErrorProvider1.Clear()
        ' Only the address is mandatory; an empty user name or password is still sent as
        ' credentials.
        If pt.TextBoxUres(set_sql_txt_Eszamla_KiszolgaloCime, ErrorProvider1, Nothing) Then Exit Sub
        pt.Dolgozom(Me, True)
        Try
            Using wc As New System.Net.WebClient
                wc.Credentials = New System.Net.NetworkCredential(set_sql_txt_Eszamla_KiszolgaloFelhasznalo.Text, set_sql_txt_Eszamla_KiszolgaloJelszo.Text)
                ' The ?WSDL suffix requests the service description; its content is discarded,
                ' because a completed download is the proof of access.
                wc.DownloadString(set_sql_txt_Eszamla_KiszolgaloCime.Text & "?WSDL")
            End Using
            ' The busy state is switched off on both the success and the failure path before any
            ' message box appears.
            pt.Dolgozom(Me, False)
            pt_MsgBox.MsgBox(pt_dic.x("A kiszolgáló elérhető."), MsgBoxStyle.Information, lnk_Eszamla_KiszolgaloTeszt.Text)
        Catch ex As Exception
            pt.Dolgozom(Me, False)
            ' Any exception, such as a bad address, a refused login or a timeout, is shown next to
            ' the link together with its own message.
            pt.SetError(sender, ErrorProvider1, pt_dic.x("A kiszolgáló nem érhető el.") & " " & ex.Message)
        End Try
    End Sub

    Private Sub lnk_LegyenMindenkiEszamlas_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_LegyenMindenkiEszamlas.LinkClicked
        If pt_MsgBox.MsgBox(pt.K(ToolTip1.GetToolTip(lnk_LegyenMindenkiEszamlas)), MsgBoxStyle.YesNo + MsgBoxStyle.Question, Me.Text) <> MsgBoxResult.Yes Then Exit Sub
        Dim nDb As Integer = 0
        ' Only customers whose flag is still FALSE are updated, and the number of changed rows
        ' comes back in nDb.
        pt.SQL.Sql2Execute("UPDATE pt_t_ugyfel SET [Elektronikus számla kiállítása]=TRUE WHERE [Elektronikus számla kiállítása]=FALSE", False, -1, True, 60, nDb, "", "id")
        ' The count is clamped at zero, so a negative value returned in nDb is never displayed.
        pt_MsgBox.MsgBox(pt_dic.x("Módosított ügyfelek száma") & ": " & Math.Max(nDb, 0), MsgBoxStyle.Information, lnk_LegyenMindenkiEszamlas.Text)
    End Sub

#End Region

#Region "EDI"

    Private Sub set_sql_chk_Edi_FunkciokBekapcsolasa_CheckedChanged(sender As Object, e As EventArgs) Handles set_sql_chk_Edi_FunkciokBekapcsolasa.CheckedChanged
        ' The provider tab is usable only while the EDI functions checkbox is ticked.
        tab_EdiSzolgaltato.Enabled = set_sql_chk_Edi_FunkciokBekapcsolasa.Checked
    End Sub

    ''' <summary>
    ''' A három szolgáltató választója külön fülön (panelen) van, ezért egymást kézzel kapcsolják ki.
    ''' </summary>
    Private Sub set_sql_rdo_Edi_EdiTel_valasztasa_CheckedChanged(sender As Object, e As EventArgs) Handles set_sql_rdo_Edi_EdiTel_valasztasa.CheckedChanged
        ' Clearing the other two buttons raises their handlers, but those exit at once because
        ' they are unchecked, so the calls do not bounce back and forth.
        If Not set_sql_rdo_Edi_EdiTel_valasztasa.Checked Then Exit Sub
        set_sql_rdo_Edi_Ediport_valasztasa.Checked = False
        set_sql_rdo_Edi_FACT_valasztasa.Checked = False
    End Sub

    Private Sub set_sql_rdo_Edi_Ediport_valasztasa_CheckedChanged(sender As Object, e As EventArgs) Handles set_sql_rdo_Edi_Ediport_valasztasa.CheckedChanged
        If Not set_sql_rdo_Edi_Ediport_valasztasa.Checked Then Exit Sub
        set_sql_rdo_Edi_EdiTel_valasztasa.Checked = False
        set_sql_rdo_Edi_FACT_valasztasa.Checked = False
    End Sub

    Private Sub set_sql_rdo_Edi_FACT_valasztasa_CheckedChanged(sender As Object, e As EventArgs) Handles set_sql_rdo_Edi_FACT_valasztasa.CheckedChanged
        If Not set_sql_rdo_Edi_FACT_valasztasa.Checked Then Exit Sub
        set_sql_rdo_Edi_EdiTel_valasztasa.Checked = False
        set_sql_rdo_Edi_Ediport_valasztasa.Checked = False
    End Sub

    Private Sub lnk_Edi_KimenoSzamlakEditel_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_Edi_KimenoSzamlakEditel.LinkClicked
        ' The dialog's description is taken from the link's tooltip.
        KonyvtarValasztas(set_sql_txt_Edi_KimenoSzamlakEditel, ToolTip1.GetToolTip(lnk_Edi_KimenoSzamlakEditel))
    End Sub

    Private Sub lnk_Editel_BeerkezoRendelesekMappa_Kivalaszt_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_Editel_BeerkezoRendelesekMappa_Kivalaszt.LinkClicked
        KonyvtarValasztas(set_sql_txt_EditelEditel_BeerkezoRendelesekMappa, pt_dic.x("Az EdiTel felől beérkező rendelések mappája."))
    End Sub

    Private Sub lnk_EdiportFtpJelszoMutat_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_EdiportFtpJelszoMutat.LinkClicked
        JelszoMutatVagyElrejt(set_sql_txt_EdiJelszo)
    End Sub

    Private Sub pct_Gs1_Click(sender As Object, e As EventArgs) Handles pct_Gs1.Click
        ' The tooltip text of the picture is passed to Process.Start as the target to open.
        Process.Start(ToolTip1.GetToolTip(pct_Gs1))
    End Sub

#End Region

#Region "Webáruház"

    ''' <summary>
    ''' UNAS webáruház belépési adatai (pt_t_webaruhaz); az alapértelmezett jelölés csak egy sorban marad.
    ''' </summary>
    Private Sub WebaruhazMentese(f As frm_F_Beallitasok_WebaruhazAdatlap, nID As Integer)
        ' With nID 0 this builds an INSERT with seven placeholders; with, for example, nID 12 it
        ' builds an UPDATE with the same seven plus a WHERE placeholder for the id.
        Dim c As String = IIf(nID > 0, "UPDATE pt_t_webaruhaz SET ", "INSERT INTO pt_t_webaruhaz SET ") &
                          "[Webáruház elnevezése]=?,[UNAS Username]=?,[UNAS PasswordCrypt]=?,[UNAS ShopId]=?,[UNAS AuthCode]=?,[Induló dátum]=?,[Alapértelmezett]=?" & IIf(nID > 0, " WHERE [id]=?", "")
        Dim aErtekek As New List(Of Object) From {pt.Strim(f.txt_WebaruhazElnevezese.Text), pt.Strim(f.txt_WebaruhazUnasUsername.Text), pt.Strim(f.txt_WebaruhazUnasPasswordCrypt.Text),
                          pt.Strim(f.txt_WebaruhazUnasShopId.Text), pt.Strim(f.txt_WebaruhazUnasAuthCode.Text), f.dtp_InduloDatum.Value.Date, f.chk_Alapertelmezett.CheckState = CheckState.Checked}
        ' The id is appended last so that it fills the WHERE placeholder in the UPDATE form.
        If nID > 0 Then aErtekek.Add(nID)
        pt.SQL.BeginTransaction(f.Text)
        ' When the saved row is marked default, every current default is cleared first in the same
        ' transaction, so after commit only the saved row keeps the flag.
        If f.chk_Alapertelmezett.Checked Then pt.SQL.Add2Transaction("UPDATE pt_t_webaruhaz SET [Alapértelmezett]=FALSE WHERE [Alapértelmezett]=TRUE")
        pt.SQL.Add2TransactionP(c, aErtekek.ToArray)
        ' The grid is refreshed only when the transaction commits.
        If pt.SQL.EndTransaction() Then WebaruhazakFeltoltese()
    End Sub

    Private Sub lnk_WebaruhazFelvitel_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_WebaruhazFelvitel.LinkClicked
        Dim f As New frm_F_Beallitasok_WebaruhazAdatlap
        f.Text = lnk_WebaruhazFelvitel.Text
        ' An id of 0 makes WebaruhazMentese insert a new row.
        If f.ShowDialog() = DialogResult.OK Then WebaruhazMentese(f, 0)
    End Sub

    Private Sub lnk_WebaruhazModositas_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_WebaruhazModositas.LinkClicked
        ' The selected grid row's id; 0 or less means there is no usable selection.
        Dim nID As Integer = pt.GridId(grd_Webaruhazak)
        If nID <= 0 Then Exit Sub
        Dim dt As DataTable = pt.SQL.Sql2DataTableP("SELECT * FROM pt_t_webaruhaz WHERE [id]=? LIMIT 1", {nID}, False)
        ' A row deleted in the meantime ends the edit silently.
        If dt.Rows.Count = 0 Then Exit Sub
        Dim f As New frm_F_Beallitasok_WebaruhazAdatlap
        f.Text = lnk_WebaruhazModositas.Text
        With dt.Rows(0)
            ' pt.Strim is given an empty default for each column, so the text boxes never receive
            ' a null.
            f.txt_WebaruhazElnevezese.Text = pt.Strim(.Item("Webáruház elnevezése"), "", False)
            f.txt_WebaruhazUnasUsername.Text = pt.Strim(.Item("UNAS Username"), "", False)
            f.txt_WebaruhazUnasPasswordCrypt.Text = pt.Strim(.Item("UNAS PasswordCrypt"), "", False)
            f.txt_WebaruhazUnasShopId.Text = pt.Strim(.Item("UNAS ShopId"), "", False)
            f.txt_WebaruhazUnasAuthCode.Text = pt.Strim(.Item("UNAS AuthCode"), "", False)
            f.chk_Alapertelmezett.Checked = pt.BVal(.Item("Alapértelmezett"))
        End With
        ' The same id is passed on, so saving updates this row instead of inserting one.
        If f.ShowDialog() = DialogResult.OK Then WebaruhazMentese(f, nID)
    End Sub

    Private Sub lnk_WebaruhazTorles_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_WebaruhazTorles.LinkClicked
        Dim nID As Integer = pt.GridId(grd_Webaruhazak)
        If nID <= 0 Then Exit Sub
        If pt_MsgBox.MsgBox(pt.K(ToolTip1.GetToolTip(lnk_WebaruhazTorles)), MsgBoxStyle.YesNo + MsgBoxStyle.Question, Me.Text) <> MsgBoxResult.Yes Then Exit Sub
        ' Deletion runs outside a transaction and does not move the default flag to another row.
        pt.SQL.Sql2ExecuteP("DELETE FROM pt_t_webaruhaz WHERE [id]=?", {nID})
        WebaruhazakFeltoltese()
    End Sub

    Private Sub lnk_ShopRenterTeszt_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_ShopRenterTeszt.LinkClicked
        ErrorProvider1.Clear()
        If pt.TextBoxUres(set_sql_txt_WebaruhazShopRenter_Felhasznalonev, ErrorProvider1, Nothing) Then Exit Sub
        If pt.TextBoxUres(set_sql_txt_WebaruhazShopRenter_Jelszo, ErrorProvider1, Nothing) Then Exit Sub
        ' All three fields are required before a connection is attempted.
        If pt.TextBoxUres(set_sql_txt_WebaruhazShopRenter_ApiUrl, ErrorProvider1, Nothing) Then Exit Sub
        pt.Dolgozom(Me, True)
        ' The checker is built from the unsaved field values, so the test reflects what is typed
        ' now.
        Dim sr As New cls_ShopRenter(set_sql_txt_WebaruhazShopRenter_Felhasznalonev.Text, set_sql_txt_WebaruhazShopRenter_Jelszo.Text, set_sql_txt_WebaruhazShopRenter_ApiUrl.Text)
        Dim lOk As Boolean = sr.FelhasznaloEsJelszoEllenorzes()
        pt.Dolgozom(Me, False)
        If lOk Then
            pt_MsgBox.MsgBox(pt_dic.x("A ShopRenter bejelentkezési adatok rendben vannak."), MsgBoxStyle.Information, lnk_ShopRenterTeszt.Text)
        Else
            pt.SetError(sender, ErrorProvider1, pt_dic.x("A ShopRenter bejelentkezés nem sikerült."))
        End If
    End Sub

    ''' <summary>
    ''' A beállított ShopRenter bolt admin felülete, ahol az API felhasználónév és jelszó beszerezhető. A bolt
    ''' neve az API URL első tagja (http://boltnev.api.myshoprenter.hu).
    ''' </summary>
    Private Sub LinkLabel11_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel11.LinkClicked
        ErrorProvider1.Clear()
        If pt.TextBoxUres(set_sql_txt_WebaruhazShopRenter_ApiUrl, ErrorProvider1, Nothing) Then Exit Sub
        Dim cLink As String = "https://" & Split(Split(Replace(Replace(pt.Strim(set_sql_txt_WebaruhazShopRenter_ApiUrl.Text), "https://", ""), "http://", ""), "/")(0), ".")(0) & ".myshoprenter.hu/admin/"
        pt.Dolgozom(Me, True)
        ' Monón (6.8) a Process.Start webcímmel akkor sem nyit böngészőt, ha van xdg-open: Linuxon az nyitja meg.
        If Environment.OSVersion.Platform = PlatformID.Unix Then Process.Start("xdg-open", """" & cLink & """") Else Process.Start(cLink)
        pt.Dolgozom(Me, False)
    End Sub

    Private Sub lnk_SrjelszoMutat_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_SrjelszoMutat.LinkClicked
        JelszoMutatVagyElrejt(set_sql_txt_WebaruhazShopRenter_Jelszo)
    End Sub

    Private Sub lnk_WebaruhazEgyebTeszt_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_WebaruhazEgyebTeszt.LinkClicked
        ErrorProvider1.Clear()
        If pt.TextBoxUres(set_sql_txt_WebaruhazEgyeb_URL, ErrorProvider1, Nothing) Then Exit Sub
        If pt.TextBoxUres(set_sql_txt_WebaruhazEgyeb_API, ErrorProvider1, Nothing) Then Exit Sub
        pt.Dolgozom(Me, True)
        Dim lOk As Boolean = pt_zennotor.UrlEsApiEllenorzese(set_sql_txt_WebaruhazEgyeb_URL.Text, set_sql_txt_WebaruhazEgyeb_API.Text)
        pt.Dolgozom(Me, False)
        If lOk Then
            pt_MsgBox.MsgBox(pt_dic.x("A kapcsolat működik."), MsgBoxStyle.Information, lnk_WebaruhazEgyebTeszt.Text)
        Else
            pt.SetError(sender, ErrorProvider1, pt_dic.x("A kapcsolat nem működik."))
        End If
    End Sub

    Private Sub set_sql_chk_WebaruhazEgyeb_CheckedChanged(sender As Object, e As EventArgs) Handles set_sql_chk_WebaruhazEgyeb.CheckedChanged
        ' One flag drives both fields, their labels and the test link together.
        Dim l As Boolean = set_sql_chk_WebaruhazEgyeb.Checked
        set_sql_txt_WebaruhazEgyeb_URL.Enabled = l
        set_sql_txt_WebaruhazEgyeb_API.Enabled = l
        lbl_WebaruhazEgyeb_URL.Enabled = l
        lbl_WebaruhazEgyeb_API.Enabled = l
        lnk_WebaruhazEgyebTeszt.Enabled = l
    End Sub

#End Region

#Region "Megjelenés"

    ''' <summary>
    ''' Egyszínű asztal háttér: a szín a MOST asztal által olvasott kulcsba kerül.
    ''' </summary>
    Private Sub LinkLabel7_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel7.LinkClicked
        Dim dlg As New ColorDialog
        ' The dialog starts from the stored integer colour, or from 0 when the key is missing.
        dlg.Color = pt.Integer2Color(pt.RegRead_AB("AsztalHatterénekSzíne", 0, True, 0))
        If dlg.ShowDialog() <> DialogResult.OK Then Exit Sub
        ' The colour is stored as an integer for the desktop to read.
        pt.RegWrite_AB("AsztalHatterénekSzíne", pt.Color2Integer(dlg.Color), True, 0)
        ' If the button was not yet checked, its handler runs here; the next two lines still apply
        ' the colour when it was already checked and no event fires.
        set_sql_rdo_HatterSzin.Checked = True
        pct_Hatterkep.Image = Nothing
        pct_Hatterkep.BackColor = dlg.Color
    End Sub

    Private Sub set_sql_rdo_HatterSzin_CheckedChanged(sender As Object, e As EventArgs) Handles set_sql_rdo_HatterSzin.CheckedChanged
        If Not set_sql_rdo_HatterSzin.Checked Then Exit Sub
        ' The old image is detached from the picture box before it is disposed, so the box never
        ' paints a disposed image.
        Dim oRegiKep As Image = pct_Hatterkep.Image
        pct_Hatterkep.Image = Nothing
        If oRegiKep IsNot Nothing Then oRegiKep.Dispose()
        ' The preview takes the colour stored in the registry, not a value held on the form.
        pct_Hatterkep.BackColor = pt.Integer2Color(pt.RegRead_AB("AsztalHatterénekSzíne", 0, True, 0))
    End Sub

    Private Sub pct_EszkozSavHattere_Click(sender As Object, e As EventArgs) Handles pct_EszkozSavHattere.Click
        ' The dialog opens at the current swatch colour, and the swatch changes only on OK.
        cEszközSávHatterénekSzíne.Color = pct_EszkozSavHattere.BackColor
        If cEszközSávHatterénekSzíne.ShowDialog() = DialogResult.OK Then pct_EszkozSavHattere.BackColor = cEszközSávHatterénekSzíne.Color
    End Sub

    Private Sub lnk_kepmentese_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_kepmentese.LinkClicked
        ' Without a background image there is nothing to export.
        If IsNothing(pct_Hatterkep.Image) Then Exit Sub
        Dim dlg As New SaveFileDialog
        dlg.Filter = "JPG|*.jpg"
        dlg.DefaultExt = "jpg"
        If dlg.ShowDialog() <> DialogResult.OK Then Exit Sub
        ' The image is always written as JPEG, whatever extension the user types.
        pct_Hatterkep.Image.Save(dlg.FileName, Drawing.Imaging.ImageFormat.Jpeg)
    End Sub

    Private Sub set_reg_chk_MdiParentOff_CheckedChanged(sender As Object, e As EventArgs) Handles set_reg_chk_MdiParentOff.CheckedChanged
        ' Az ablakállapot csak külön ablakos működésnél érvényes.
        set_reg_cmb_MdiParentWindowState.Enabled = set_reg_chk_MdiParentOff.Checked
        lbl_reg_cmb_MdiParentWindowState.Enabled = set_reg_chk_MdiParentOff.Checked
    End Sub

#End Region

#Region "Tételkezelés, pénztárgép, szerviz, telefon"

    Private Sub lnk_TelefonModulInditasaMost_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_TelefonModulInditasaMost.LinkClicked
        pt.TelefonInditasa(False)
    End Sub

    ''' <summary>
    ''' Üres cikkszámú tételek cikkszáma az azonosítójuk lesz (egyedi).
    ''' </summary>
    Private Sub lnk_CikkszamGeneralasOsszestetelhez_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_CikkszamGeneralasOsszestetelhez.LinkClicked
        If pt_MsgBox.MsgBox(pt.K(ToolTip1.GetToolTip(lnk_CikkszamGeneralasOsszestetelhez)), MsgBoxStyle.YesNo + MsgBoxStyle.Question, Me.Text) <> MsgBoxResult.Yes Then Exit Sub
        Dim nDb As Integer = 0
        ' COALESCE treats NULL and empty codes alike; an item with id 42 and no code gets the code
        ' 42, and its modification time is updated.
        pt.SQL.Sql2Execute("UPDATE pt_t_tetel SET [Cikkszám]=CAST([id] AS VARCHAR),[Utolsó módosítás időpontja]=NOW() WHERE COALESCE([Cikkszám],'')=''", False, -1, True, 60, nDb, "", "id")
        ' The affected row count is clamped at zero before it is shown.
        pt_MsgBox.MsgBox(pt_dic.x("Feltöltött cikkszámok száma") & ": " & Math.Max(nDb, 0), MsgBoxStyle.Information, lnk_CikkszamGeneralasOsszestetelhez.Text)
    End Sub

    Private Sub set_sql_chk_NETA_bekapcsolva_CheckedChanged(sender As Object, e As EventArgs) Handles set_sql_chk_NETA_bekapcsolva.CheckedChanged
        ' The discount option only applies while the NETA setting is switched on.
        set_sql_chk_NETA_kedvezmeny_netaval_csokkentett_egysegarra.Enabled = set_sql_chk_NETA_bekapcsolva.Checked
    End Sub

    Private Sub set_sql_rdo_KedvNyomtat_MegjegyzesbeFuzve_CheckedChanged(sender As Object, e As EventArgs) Handles set_sql_rdo_KedvNyomtat_MegjegyzesbeFuzve.CheckedChanged
        ' A listaár a megjegyzésbe fűzött kedvezmény mellé kérhető.
        set_sql_chk_KedvNyomtat_MegjegyzesbeFuzveListaArral.Enabled = set_sql_rdo_KedvNyomtat_MegjegyzesbeFuzve.Checked
    End Sub

    Private Sub set_sql_chk_AutomatikusPenztargepJelentes_Bekapcsolva_CheckedChanged(sender As Object, e As EventArgs) Handles set_sql_chk_AutomatikusPenztargepJelentes_Bekapcsolva.CheckedChanged
        Dim l As Boolean = set_sql_chk_AutomatikusPenztargepJelentes_Bekapcsolva.Checked
        ' The email address, its label and the transaction deletion setting depend on the same
        ' flag.
        set_sql_txt_AutomatikusPenztargepJelentes_EmailCime.Enabled = l
        lbl_AutomatikusPenztargepJelentes_EmailCim.Enabled = l
        set_sql_txt_AutomatikusPenztargepJelentes_TranzakciokTorlese.Enabled = l
    End Sub

    Private Sub lnk_SargaCsekkPozicionalasBeallitasa_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_SargaCsekkPozicionalasBeallitasa.LinkClicked
        Dim f As New frm_M_UjBizonylatRogzitese_RogzitEsNyomtat_SargaCsekkBeallitAdatlap
        f.Text = lnk_SargaCsekkPozicionalasBeallitasa.Text
        pt.ShowForm(f, ToolTip1, Me, sender, True, False)
    End Sub

    Private Sub set_sql_chk_SzervizNemVisszaAdottMunkalapokVisszavetele_CheckedChanged(sender As Object, e As EventArgs) Handles set_sql_chk_SzervizNemVisszaAdottMunkalapokVisszavetele.CheckedChanged
        ' Az automatikus kiadás a visszavétel nélkül nem értelmezhető.
        set_sql_chk_SzervizNemVisszaAdottDeVisszavettMunkalapokAutKiadasa.Enabled = set_sql_chk_SzervizNemVisszaAdottMunkalapokVisszavetele.Checked And set_sql_chk_SzervizNemVisszaAdottMunkalapokVisszavetele.Enabled
        ' A disabled dependent option is also unticked, so a hidden true value cannot remain in
        ' effect.
        If Not set_sql_chk_SzervizNemVisszaAdottDeVisszavettMunkalapokAutKiadasa.Enabled Then set_sql_chk_SzervizNemVisszaAdottDeVisszavettMunkalapokAutKiadasa.Checked = False
    End Sub

#End Region

End Class
