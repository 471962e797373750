' Reads mail from a POP3 server through one shared OpenPop client, saves chosen messages as files,
' and extracts attachments from a saved message file. Kapcsolodas stores the settings and calls
' FetchAllMessages, which reconnects, records the server's message count, and loads messages
' newest first into aMessage. EmailekLetolteseFajlba must run after Kapcsolodas: it filters that
' list and, on request, deletes through the same still-open client. Errors go to On Error handlers
' that report via HibaUz unless silenced and return False, Nothing or -1.
Imports OpenPop.Mime
Imports OpenPop.Pop3

Public Class cls_pop3

    ''' <summary>
    ''' Newest first, so index i matches server message number nUzenetekSzama - i, which the delete
    ''' step relies on.
    ''' </summary>
    Private aMessage As List(Of OpenPop.Mime.Message)

    Private cPOP_szerver As String
    Private cPOP_felhasznalo As String
    Private cPOP_jelszo As String
    Private nPOP_port As Integer
    Private nUzenetekSzama As Integer
    ''' <summary>
    ''' Shared by every method; it stays connected after Kapcsolodas so later deletes reach the same
    ''' session.
    ''' </summary>
    Dim client As New Pop3Client()
    ''' <summary>
    ''' True only while Kapcsolodas runs FetchAllMessages, so that method's error message is
    ''' suppressed when the caller asked for silence.
    ''' </summary>
    Private lCsendes As Boolean

    Public Function Kapcsolodas(cSzerver As String, cFelhasznalo As String, cJelszo As String, nPort As Integer, Optional lSilent As Boolean = False, Optional nLetoltendoEmailDb As Integer = 999999, Optional ByRef nEmailekSzamaSzerveren As Integer = -1) As Boolean
        ' Starts at -1 so a failure leaves -1; on success it receives the number of messages
        ' loaded, which nLetoltendoEmailDb caps, not the server total.
        nEmailekSzamaSzerveren = -1

        On Error GoTo hiba

        cPOP_szerver = cSzerver
        cPOP_felhasznalo = cFelhasznalo
        cPOP_jelszo = cJelszo
        nPOP_port = nPort

        lCsendes = lSilent
        aMessage = FetchAllMessages(cPOP_szerver, nPOP_port, True, cPOP_felhasznalo, cPOP_jelszo, nLetoltendoEmailDb)
        lCsendes = False

        If Not IsNothing(aMessage) Then
            nEmailekSzamaSzerveren = aMessage.Count
            Return True
        Else
            Return False
        End If

hiba:

        If lSilent = False Then
            HibaUz(pt_dic.x("POP3 kapcsolódási hiba."), Err.GetException, False, False, False, "")
        End If

        Return False

    End Function

    Public Function EmailekLetolteseFajlba(lTorlesSzerverrol As Boolean, cUtvonal As String, Optional cCsakEzFeladoEmail As String = "", Optional cTargyKezdodik As String = "", Optional dDatumtol As Date = Nothing) As String()
        Dim cFile As String
        Dim aFiles() As String = Nothing

        On Error GoTo hiba

        ' An omitted date arrives as year 1 and becomes 1970-01-01, so effectively no messages are
        ' excluded by date.
        If IsNothing(dDatumtol) Or dDatumtol.Year = 1 Then
            dDatumtol = #1970-01-01#
        End If

        For i = 0 To aMessage.Count - 1

            Dim lLetoltes As Boolean = True

            If cCsakEzFeladoEmail <> "" Then
                ' When a sender filter is set, messages without a From header are skipped; both
                ' addresses pass through UA with -1 before comparing.
                If aMessage(i).Headers.From Is Nothing OrElse UA(aMessage(i).Headers.From.Address, -1) <> UA(cCsakEzFeladoEmail, -1) Then
                    lLetoltes = False
                End If
            End If

            If lLetoltes And cTargyKezdodik <> "" Then
                ' Prefix test: with cTargyKezdodik "ABC", a subject "ABCD" passes and "xABC" does
                ' not.
                If Mid(aMessage(i).Headers.Subject, 1, cTargyKezdodik.Length) <> cTargyKezdodik Then
                    lLetoltes = False
                End If
            End If

            ' Only the date part is compared, so a message sent on the cutoff day itself is kept.
            If lLetoltes And aMessage(i).Headers.DateSent.Date < dDatumtol Then
                lLetoltes = False
            End If

            If lLetoltes Then
                ' The path comes from the message id, so two messages with the same id write to
                ' one file.
                cFile = cUtvonal & "\" & System.IO.Path.GetFileName(aMessage(i).Headers.MessageId & ".message")

                If IsNothing(aFiles) Then
                    ReDim Preserve aFiles(0)
                Else
                    ReDim Preserve aFiles(UBound(aFiles) + 1)
                End If

                aFiles(UBound(aFiles)) = cFile

                Dim msg As MessagePart = aMessage(i).FindFirstPlainTextVersion()

                If Not IsNothing(msg) Then
                    System.IO.File.WriteAllText(aFiles(UBound(aFiles)), msg.GetBodyAsText(), System.Text.Encoding.UTF8)
                Else
                    'ha nem találja meg a kifejezetten txt body-t, akkor mindent letölt, HTML-t is.
                    aMessage(i).Save(New System.IO.FileInfo(cFile))
                End If

                If lTorlesSzerverrol Then
                    ' Server numbers are 1-based and the list is newest first: with 10 messages, i
                    ' = 0 deletes 10 and i = 3 deletes 7.
                    client.DeleteMessage(nUzenetekSzama - i)
                End If
            End If


        Next

        ' POP3 applies marked deletions only when the session ends, so the disconnect is needed
        ' for them to take effect.
        If lTorlesSzerverrol And client.Connected Then
            client.Disconnect()
        End If

        Return aFiles

hiba:

        HibaUz(pt_dic.x("Emailek letöltése közben hiba történt."), Err.GetException, False, False, False, "")

        Return Nothing

    End Function

    Function FetchAllMessages(ByVal hostname As String, ByVal port As Integer, ByVal useSsl As Boolean, ByVal username As String, ByVal password As String, nLetoltendoEmailDb As Integer) As List(Of Message)

        On Error GoTo hiba

        ' Disconnecting first lets repeated calls reconnect the shared client.
        If client.Connected Then
            client.Disconnect()
        End If

        client.Connect(hostname, port, useSsl)
        ' Authenticate ourself towards the server
        client.Authenticate(username, password)
        Dim messageCount As Integer = client.GetMessageCount()
        nUzenetekSzama = messageCount

        Dim allMessages As New List(Of Message)(messageCount)

        If messageCount = 0 Then
            Return allMessages
        End If

        Dim i As Integer = 0
        ' Messages are numberred in the interval: [1, messageCount]
        ' Ergo: message numbers are 1-based.
        ' Most servers give the latest message the highest number
        For nSorszam = messageCount To 1 Step -1
            allMessages.Add(client.GetMessage(nSorszam))
            i = i + 1
            ' Checked after adding, so the loop stops after nLetoltendoEmailDb messages; a limit
            ' of 3 with 10 messages fetches 10, 9, 8, and a limit of 0 still fetches one.
            If Not (i < nLetoltendoEmailDb) Then
                Exit For
            End If
        Next

        Return allMessages

hiba:

        If Not lCsendes Then
            HibaUz("Emailek letöltése közben hiba történt.", Err.GetException, False, True, True, "")
        End If

        Return Nothing

    End Function

    Function CountAllMessages(ByVal hostname As String, ByVal port As Integer, ByVal useSsl As Boolean, ByVal username As String, ByVal password As String) As Integer

        On Error GoTo hiba

        client.Connect(hostname, port, useSsl)
        ' Authenticate ourself towards the server
        client.Authenticate(username, password)
        ' Opens and closes its own session; any error yields -1 instead of a count.
        Dim messageCount As Integer = client.GetMessageCount()

        client.Disconnect()

        Return messageCount

hiba:

        Return -1

    End Function

    Private Function CsatoltFileneveKiszedeseSorbol(cSor As String) As String

        Return ""
    End Function

    Public Function CsatoltFileokKicsatolasa(cMessageFileName As String) As String()
        Dim cTemp As String = Environ("TEMP")
        Dim cFile As String

        Dim aFiles() As String = Nothing

        On Error GoTo hiba

        Dim Message As New OpenPop.Mime.Message(System.IO.File.ReadAllBytes(cMessageFileName))

        ' With no attachments this gives an empty array, so the loop is skipped and an empty list
        ' returns.
        ReDim aFiles(Message.FindAllAttachments.Count - 1)

        For i = 0 To Message.FindAllAttachments.Count - 1

            cFile = cTemp & "\" & System.IO.Path.GetFileName(Message.FindAllAttachments(i).FileName)

            ' A leftover file of the same name in TEMP is removed before Save writes the
            ' attachment.
            If System.IO.File.Exists(cFile) Then
                System.IO.File.Delete(cFile)
            End If

            aFiles(i) = cFile

            Message.FindAllAttachments(i).Save(New System.IO.FileInfo(cFile))
        Next


        Return aFiles

hiba:

        HibaUz("Email csatolmányok feldolgozása közben hiba történt.", Err.GetException, False, True, False, "")

        Return Nothing

    End Function

End Class
