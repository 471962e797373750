''' <summary>
''' Builds one outgoing e-mail in the constructor and sends it later with Kuldes, so the two must be
''' called in that order on the same instance. The constructor checks the recipients, fills in
''' missing server, sender and reply-to values from stored settings, assembles the MailMessage and
''' writes a start row into pt_email_kuldes_naplo. The row's id is kept in nNaploId. Kuldes sends
''' through the shared SmtpClient and then updates that same row with the outcome. When the "e-mail
''' disabled" setting is on, the constructor does nothing and Kuldes reports success without
''' sending.
''' </summary>
Public Class cls_Mailer

    Private oSmtpNetMail As System.Net.Mail.SmtpClient
    Private nTimeOut As Int32 = 0
    Private SmtpServer As New System.Net.Mail.SmtpClient()
    Private mail As New System.Net.Mail.MailMessage()
    Public lIsBodyHtml As Boolean
    ''' <summary>pt_email_kuldes_naplo tabla id-je</summary>
    Private nNaploId As Integer = -1

    Private oMessage As System.Net.Mail.MailMessage

    Public Sub New(aCimzettEmail() As String, ByVal cTargy As String, ByVal cUzenet As String,
            Optional cSmtpSzerver As String = "",
            Optional ByVal cFeladoEmail As String = "", Optional ByVal cFelhasznalo As String = "", Optional cJelszo As String = "", Optional nSmtpPort As Integer = 0, Optional lSSL As Boolean = False,
            Optional aCsatoltFileneve() As String = Nothing, Optional ByVal aEmailCc() As String = Nothing, Optional ByVal cKuldoOlvashatoNeve As String = "", Optional ByVal cBcc As String = "",
            Optional cReplyTo As String = "", Optional ByVal nTimeOutP As Int32 = 30000, Optional ByVal lIsBodyHtmlP As Boolean = False)

        If pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_EmailKikapcsolva", "") Then Exit Sub
        'Ha nincs megadva címzett akkor kilép

        For i As Int32 = 0 To UBound(aCimzettEmail)
            If pt.Strim(aCimzettEmail(i), "", False) = "" Then
                Err.Raise(1, , "Email küldése nem lehetséges mert nincs megadva címzett.")
                Exit Sub
            End If
        Next i

        nTimeOut = nTimeOutP
        Me.lIsBodyHtml = lIsBodyHtmlP

        ' Only an empty server argument triggers this block, and it then overrides the caller's
        ' user, password, port, SSL, reply-to, display name and BCC with the stored settings. For
        ' example, a caller passing only cFelhasznalo="a" still gets the stored user.
        If cSmtpSzerver = "" Then
            cSmtpSzerver = pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_txt_EmailSmtpSzerver", "")
            cFelhasznalo = pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_txt_EmailSmtpFelhasznalo", "")
            cJelszo = pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_txt_EmailSmtpJelszo", "")
            nSmtpPort = pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_nud_EmailSmtpPort", "")
            ' A stored value of 0 turns SSL off; any other value turns it on.
            lSSL = IIf(pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_EmailSmtpSSLTLS", "") = 0, False, True)

            cReplyTo = pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_txt_EmailReplyEmail", "")
            cKuldoOlvashatoNeve = pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_txt_EmailSmtpOlvashatoNev", "")
            cBcc = pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_txt_EmailSmtpEmailBCC", "")
        End If

        ' One fixed host name is replaced by smtp.gmail.com when it matches cSmtpSzerver after
        ' both have passed through pt.UA.
        If pt.UA(cSmtpSzerver, -1) = pt.UA("smtp.zaldavik.example", -1) Then cSmtpSzerver = "smtp.gmail.com"

        ' The server can still be empty here if neither the argument nor the setting supplied one.
        If cSmtpSzerver = "" Then
            Err.Raise(1, , "E-mail küldés nem lehetséges mert a Fájl / Beállítások / Email fülön nincs beállítva email küldő szerver.")

        Else

            If cFeladoEmail = "" Then cFeladoEmail = pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_txt_EmailSmtpEmail", "")
            If cKuldoOlvashatoNeve = "" Then cKuldoOlvashatoNeve = pt.drPt_t_cegadatok("Név")
            ' The reply-to address falls back first to the stored setting, then to the sender
            ' address.
            If cReplyTo = "" Then
                cReplyTo = pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_txt_EmailReplyEmail", "")
                If cReplyTo = "" Then cReplyTo = cFeladoEmail
            End If

            SmtpServer.Credentials = New System.Net.NetworkCredential(cFelhasznalo, cJelszo)
            SmtpServer.Port = nSmtpPort
            SmtpServer.Host = cSmtpSzerver
            SmtpServer.DeliveryMethod = Net.Mail.SmtpDeliveryMethod.Network

            SmtpServer.EnableSsl = lSSL

            ' Replaces the MailMessage created by the field initializer, so any early exit above
            ' leaves that empty message in place.
            mail = New System.Net.Mail.MailMessage()
            mail.From = New System.Net.Mail.MailAddress(cFeladoEmail, cKuldoOlvashatoNeve)

            ' pt.SUBound is used for both To and CC, while CC may be Nothing, as the log line
            ' below also allows.
            For iH As Int32 = 0 To pt.SUBound(aCimzettEmail)
                mail.To.Add(aCimzettEmail(iH))
            Next

            For iH As Int32 = 0 To pt.SUBound(aEmailCc)
                mail.CC.Add(aEmailCc(iH))
            Next

            mail.IsBodyHtml = lIsBodyHtml
            mail.Subject = cTargy
            mail.Body = cUzenet

            If Not IsNothing(aCsatoltFileneve) Then
                Dim cItt As System.Net.Mail.Attachment
                For i As Int32 = 0 To aCsatoltFileneve.Count - 1
                    ' Blank attachment names are skipped, but a non-blank path that does not exist
                    ' raises an error.
                    If aCsatoltFileneve(i) <> "" Then
                        If IO.File.Exists(aCsatoltFileneve(i)) Then
                            cItt = New System.Net.Mail.Attachment(aCsatoltFileneve(i))
                            mail.Attachments.Add(cItt)
                        Else
                            Err.Raise(1, , "Az email üzenethez csatolni szánt fájl nem elérhető: " & aCsatoltFileneve(i))
                        End If
                    End If
                Next
            End If

            mail.ReplyToList.Add((New System.Net.Mail.MailAddress(cReplyTo, cKuldoOlvashatoNeve)))
            If cBcc <> "" Then mail.Bcc.Add(cBcc)

            Dim cItem As System.Net.Mail.Attachment
            Dim cSql As String
            Dim nMellekletAthosszaSum As Long = 0

            ' Totals the attachment sizes in bytes; for example, files of 1000 and 2500 bytes give
            ' 3500.
            For Each cItem In mail.Attachments
                nMellekletAthosszaSum += cItem.ContentStream.Length
            Next

            ' The log row is written before sending, with the start time, and the address lists
            ' are joined with semicolons.
            cSql = "INSERT INTO pt_email_kuldes_naplo SET " &
                "[pt_t_felhasznalo_id]=" & pt.drPt_v_t_felhasznalo_akt("id") & "," &
                "[SMTP szerver neve]='" & pt.SqlT(SmtpServer.Host, -1, -1) & "'," &
                "[Feladó email cím]='" & pt.SqlT(mail.From.Address, -1, -1) & "'," &
                "[Címzett email címek]='" & pt.SqlT(String.Join(";", aCimzettEmail), -1, -1) & "'," &
                "[Másolatot kap email címek]='" & pt.SqlT(If(aEmailCc Is Nothing, "", String.Join(";", aEmailCc)), -1, -1) & "'," &
                "[Titkos másolat email címek]='" & pt.SqlT(cBcc, -1, -1) & "'," &
                "[Tárgy]='" & pt.SqlT(cTargy, -1, -1) & "'," &
                "[Csatolt fájlok száma]=" & pt.SqlSzam(mail.Attachments.Count, False) & "," &
                "[Csatolt fájlok összmérete]=" & pt.SqlSzam(nMellekletAthosszaSum, False) & "," &
                "[Küldés kezdete]=NOW()"

            ' nNaploId is passed here, and it is the value Kuldes later uses in its WHERE clauses.
            pt.SQL.Sql2Execute(cSql, False, nNaploId, True, 60, -1, "", "id")
        End If

    End Sub

    Public Function Kuldes() As Boolean
        ' Returns True when sending is disabled, so callers cannot tell a skipped send from a real
        ' one.
        If pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_EmailKikapcsolva", "") Then Return True

        Try
            ' The timeout is applied only when positive. It stays 0 if the constructor exited
            ' early, and then the client's own default applies.
            If nTimeOut > 0 Then SmtpServer.Timeout = nTimeOut
            ' Send is synchronous, so the log update below runs only after the server accepts the
            ' message.
            SmtpServer.Send(mail) ' this is where the mail will be sent

            pt.SQL.Sql2Execute("UPDATE pt_email_kuldes_naplo SET [Küldés vége]=NOW(),[Sikeres]=TRUE WHERE [id]=" & nNaploId, False, -1, True, 60, -1, "", "id")

            ' Attachments are disposed after the send, whether it succeeds or fails, which releases their files.
            For Each att As Net.Mail.Attachment In mail.Attachments
                att.Dispose()
            Next att

            Kuldes = True

            'Email küldés sikeres volt
        Catch ex As Exception
            Dim cHibaUzenet As String
            If IsNothing(ex.InnerException) Then
                ' In Visual Basic a Catch block also fills the Err object, so this is the
                ' exception's own message when there is no inner exception.
                cHibaUzenet = Err.Description
            Else
                cHibaUzenet = ex.InnerException.Message
            End If
            pt.SQL.Sql2Execute("UPDATE pt_email_kuldes_naplo SET [Küldés vége]=NOW(),[Sikeres]=FALSE,[Hibaüzenet]='" & pt.SqlT(cHibaUzenet, -1, -1) & "' WHERE [id]=" & nNaploId, False, -1, True, 60, -1, "", "id")

            For Each att As Net.Mail.Attachment In mail.Attachments
                att.Dispose()
            Next att

            ' The failure is shown to the user through pt.HibaUz, after it has been logged, and
            ' the function returns False.
            pt.HibaUz("Email küldése NEM sikerült!", ex, False, False, False, "")
            Return False
        End Try

    End Function

End Class
