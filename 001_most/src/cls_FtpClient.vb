Imports System.IO
Imports System.Net
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography.X509Certificates
Imports System.Net.Security
Imports System.Web
Public Class cls_FtpClient
    ''' <summary>
    ''' When True, Upload, List and List_ujproba use TLS whatever their own arguments say;
    ''' List_ujproba and RenameFile use TLS even when it is False.
    ''' </summary>
    Public lEnableSsl As Boolean = False

    Public Function Upload(ByVal cLocalFilename As String, ByVal cServer As String, ByVal cDirectory As String, ByVal cUser As String, ByVal cPassword As String, ByVal lSslParam As Boolean, Optional ByVal lDeleteAfterUpload As Boolean = False, Optional lLehetRossz As Boolean = False) As Boolean
        ' Any runtime error jumps to hiba; the Return True just before the label keeps a
        ' successful run from falling into the error handling.
        On Error GoTo hiba

        Dim cTemp As String = "ftp://" + cServer + "/" + cDirectory + "/" + System.IO.Path.GetFileName(cLocalFilename)
        cTemp = "ftp://" + cServer + "/" + cDirectory + "/" + System.IO.Path.GetFileName(cLocalFilename)
        If Fejlesztes() Then
        End If
        Dim request As FtpWebRequest = WebRequest.Create(New Uri(cTemp))
        request.Method = WebRequestMethods.Ftp.UploadFile

        If lEnableSsl = True Or lSslParam = True Then
            request.EnableSsl = True
            ' The callback is shared by every request in the process and accepts a server
            ' certificate only when there are no policy errors.
            ServicePointManager.ServerCertificateValidationCallback =
    Function(sender, certificate, chain, sslPolicyErrors)
        Return sslPolicyErrors = System.Net.Security.SslPolicyErrors.None ' Csak érvényes tanúsítványt fogad el
    End Function
        Else
            request.EnableSsl = False
        End If
        request.Credentials = New NetworkCredential(cUser, cPassword)
        request.UseBinary = True
        ' The whole file is read into memory so ContentLength can be set to its exact size before
        ' the request stream is opened.
        Dim data() As Byte = System.IO.File.ReadAllBytes(cLocalFilename)
        request.ContentLength = data.Length
        Using stream As Stream = request.GetRequestStream()
            stream.Write(data, 0, data.Length)
        End Using

        ' GetResponse waits for the server's completion reply; only after it succeeds does the
        ' optional delete run.
        Using response As FtpWebResponse = request.GetResponse()
            Console.WriteLine(String.Format("Upload File Complete, status {0}", response.StatusDescription))
        End Using
        If (lDeleteAfterUpload) Then
            Dim reqFTP As FtpWebRequest
            ' The delete targets cTemp, the remote URL just uploaded to, so lDeleteAfterUpload
            ' removes the server copy and leaves cLocalFilename on disk.
            reqFTP = WebRequest.Create(New Uri(cTemp))
            reqFTP.Method = WebRequestMethods.Ftp.DeleteFile

            If lEnableSsl = True Or lSslParam = True Then
                reqFTP.EnableSsl = True
                ServicePointManager.ServerCertificateValidationCallback =
        Function(sender, certificate, chain, sslPolicyErrors)
            Return sslPolicyErrors = System.Net.Security.SslPolicyErrors.None ' Csak érvényes tanúsítványt fogad el
        End Function
            Else
                reqFTP.EnableSsl = False
            End If
            reqFTP.Credentials = New NetworkCredential(cUser, cPassword)
            Using response As FtpWebResponse = reqFTP.GetResponse()
                Console.WriteLine(String.Format("Delete File Complete, status {0}", response.StatusDescription))
            End Using
        End If

        Return True
hiba:
        ' With lLehetRossz set the failure is silent and the caller sees only the False result.
        If lLehetRossz = False Then
            HibaUz("FTP fájl feltöltés nem sikerült." + vbCrLf + "Forrás: " + cLocalFilename + vbCrLf + "Cél: " + cTemp, Err.GetException, False, False, False, "")
        End If
        Return False
    End Function
    Function List_ujproba(cServer As String, cDirectory As String, cUser As String, cPassword As String, Optional cFileMask As String = "") As String()
        On Error GoTo hiba
        Dim uri As String
        ' Server, directory and mask are joined with double slashes here, unlike the single
        ' slashes that List uses.
        uri = "ftp://" + cServer + "//" + cDirectory + "//" + cFileMask

        Dim t() As String = Nothing
        Dim temp As New ArrayList

        ' Use this to output individual file names.
        Dim ftpReq As FtpWebRequest = CType(WebRequest.Create(uri), FtpWebRequest)
        ftpReq.Method = WebRequestMethods.Ftp.ListDirectory
        ' TLS is switched on regardless of lEnableSsl, and the certificate callback below is
        ' installed either way.
        ftpReq.EnableSsl = True
        If lEnableSsl Then
            ftpReq.EnableSsl = True
            ServicePointManager.ServerCertificateValidationCallback =
    Function(sender, certificate, chain, sslPolicyErrors)
        Return sslPolicyErrors = System.Net.Security.SslPolicyErrors.None ' Csak érvényes tanúsítványt fogad el
    End Function
        End If
        ServicePointManager.ServerCertificateValidationCallback =
    Function(sender, certificate, chain, sslPolicyErrors)
        Return sslPolicyErrors = System.Net.Security.SslPolicyErrors.None ' Csak érvényes tanúsítványt fogad el
    End Function
        ftpReq.Credentials = New NetworkCredential(cUser, cPassword)

        Dim ftpResp As FtpWebResponse = CType(ftpReq.GetResponse(), FtpWebResponse)
        Dim respStr As Stream = ftpResp.GetResponseStream()

        Using sr As New IO.StreamReader(respStr)
            ' Each line of the listing is shown in its own modal message box; t is not filled, so
            ' the return value is Nothing whether or not the listing succeeds.
            While sr.Peek() <> -1

                MsgBox(sr.ReadLine, MsgBoxStyle.OkOnly, Nothing)
            End While
        End Using

        ' Close the response object.

        ftpResp.Close()

        Return t
hiba:
        HibaUz("FTP fájlok listázása nem sikerült.", Err.GetException, False, False, False, "")
        Return Nothing
    End Function

    Public Function List(cServer As String, cDirectory As String, cUser As String, cPassword As String, Optional cFileMask As String = "", Optional lSilent As Boolean = False) As String()
        On Error GoTo hiba

        Dim cUrl As String = "ftp://" + cServer + "/" + cDirectory
        ' An empty mask lists the directory itself; a mask such as *.txt is appended as the last
        ' path segment.
        If cFileMask <> "" Then
            cUrl = cUrl + "/" + cFileMask
        End If
        Dim t() As String = Nothing
        Dim temp As New ArrayList
        Dim reqFTP As FtpWebRequest = WebRequest.Create(cUrl), reader As IO.StreamReader


        reqFTP.Method = WebRequestMethods.Ftp.ListDirectory
        reqFTP.Credentials = New NetworkCredential(cUser, cPassword)
        If lEnableSsl Then
            reqFTP.EnableSsl = True
            ServicePointManager.ServerCertificateValidationCallback =
Function(sender, certificate, chain, sslPolicyErrors)
Return sslPolicyErrors = System.Net.Security.SslPolicyErrors.None ' Csak érvényes tanúsítványt fogad el
End Function
        End If
        Dim ftpResponse As FtpWebResponse = reqFTP.GetResponse()
        reader = New IO.StreamReader(ftpResponse.GetResponseStream)
        Dim line As String = reader.ReadLine()
        ' The array grows by one slot per line: for three names, t goes from Nothing to t(0), then
        ' t(0..1), then t(0..2). An empty listing leaves t as Nothing, which is also what the
        ' error path returns.
        While Not line Is Nothing
            If IsNothing(t) Then
                ReDim t(0)
            Else
                ReDim Preserve t(UBound(t) + 1)
            End If
            t(UBound(t)) = line
            line = reader.ReadLine()
        End While

        reader.Close()
        ftpResponse.Close()
        Return t
hiba:
        ' With lSilent set, a failure reaches the caller only as the Nothing result.
        If lSilent = False Then
            HibaUz("FTP lekérés közben nem várt hiba történt: " + cUrl, Err.GetException, False, True, False, "")
        End If
        Return Nothing
    End Function
    Public Function Download(ByVal cFileName As String, ByVal cServer As String, ByVal cDirectory As String, ByVal cUser As String, ByVal cPassword As String) As String
        On Error GoTo hiba
        ' DownloadFile without an overwrite argument fails when the target already exists, so an
        ' earlier copy in the TEMP folder is deleted first.
        If IO.File.Exists(Environ("TEMP") + "\" + cFileName) Then
            System.IO.File.Delete(Environ("TEMP") + "\" + cFileName)
        End If
        My.Computer.Network.DownloadFile("ftp://" + cServer + "/" + cDirectory + "/" + cFileName, Environ("TEMP") + "\" + cFileName, cUser, cPassword)
        ' The caller gets the full local path in TEMP, or an empty string after a failure.
        Return Environ("TEMP") + "\" + cFileName
hiba:
        HibaUz("FTP fájl letöltése nem sikerült.", Err.GetException, False, False, False, "")
        Return ""
    End Function
    ''' <summary>
    ''' Runs without TLS and without touching the certificate callback, whatever lEnableSsl holds.
    ''' </summary>
    Public Function DeleteFile(ByVal cFilename As String, ByVal cServer As String, ByVal cDirectory As String, ByVal cUser As String, ByVal cPassword As String) As Boolean
        On Error GoTo hiba
        Dim cTemp As String = "ftp://" + cServer + "/" + cDirectory + "/" + cFilename
        Dim reqFTP As FtpWebRequest
        reqFTP = WebRequest.Create(cTemp)
        reqFTP.Method = WebRequestMethods.Ftp.DeleteFile
        reqFTP.Credentials = New NetworkCredential(cUser, cPassword)
        Dim respFTP As FtpWebResponse
        respFTP = reqFTP.GetResponse
        respFTP.Close()
        Return True
hiba:
        HibaUz("FTP fájl törlése a szerveren nem sikerült!", Err.GetException, False, True, False, "")
        Return False
    End Function
    Public Function GetFileSize(cFilename As String, cServer As String, cDirectory As String, cUser As String, cPassword As String) As Long
        On Error GoTo hiba

        Dim cTemp As String = "ftp://" + cServer + "/" + cDirectory + "/" + cFilename
        Dim request As FtpWebRequest = WebRequest.Create(cTemp)
        ' Like DeleteFile, this request never enables TLS, regardless of lEnableSsl.
        request.Method = WebRequestMethods.Ftp.GetFileSize
        request.Credentials = New NetworkCredential(cUser, cPassword)
        request.UseBinary = True

        Dim response As FtpWebResponse = request.GetResponse()
        ' For a GetFileSize request the server's size reply is exposed as ContentLength; the error
        ' path returns 0, the same value an empty file gives.
        Dim nSize As Long = response.ContentLength
        response.Close()
        Return nSize
hiba:
        HibaUz("FTP fájl méretének lekérdezése a szerveren nem sikerült!", Err.GetException, False, True, False, "")
        Return 0
    End Function
    ''' <summary>
    ''' Unlike GetFileSize this has no error handler, so any failure reaches the caller as an
    ''' exception.
    ''' </summary>
    Private Function GetFileSizeOnFTP(ByVal servername As String, ByVal filePath As String) As Long
        Dim request As FtpWebRequest = DirectCast(WebRequest.Create(New Uri("ftp://" & servername & "/" & filePath)), FtpWebRequest)
        request.Credentials = New NetworkCredential("FTP_USER_PLACEHOLDER", "FTP_PASSWORD_PLACEHOLDER")
        request.Method = WebRequestMethods.Ftp.GetFileSize
        request.UseBinary = True
        Dim firstResponse As FtpWebResponse = DirectCast(request.GetResponse(), FtpWebResponse)
        Dim response As FtpWebResponse = DirectCast(request.GetResponse(), FtpWebResponse)

        response = DirectCast(request.GetResponse(), FtpWebResponse)
        Dim len As Long = response.ContentLength
        response.Close()
        Return len
    End Function
    Public Function RenameFile(cFileName As String, cServer As String, cDirectory As String, cUser As String, cPassword As String, cFileNameTo As String) As Boolean
        On Error GoTo hiba

        Dim cTemp As String = "ftp://" + cServer + "/" + cDirectory + "/" + cFileName
        Dim request As FtpWebRequest = WebRequest.Create(cTemp)
        request.Method = WebRequestMethods.Ftp.Rename
        ' RenameTo is rooted in the same directory, so the file is renamed in place: a.txt in
        ' directory in becomes /in/b.txt.
        request.RenameTo = "/" + cDirectory + "/" + cFileNameTo

        ' TLS is always on here, independent of lEnableSsl, and the shared certificate callback is
        ' replaced as in the other TLS paths.
        request.EnableSsl = True
        ServicePointManager.ServerCertificateValidationCallback =
    Function(sender, certificate, chain, sslPolicyErrors)
        Return sslPolicyErrors = System.Net.Security.SslPolicyErrors.None ' Csak érvényes tanúsítványt fogad el
    End Function
        request.Credentials = New NetworkCredential(cUser, cPassword)
        Dim response As FtpWebResponse = request.GetResponse()
        response.Close()
        Return True
hiba:
        HibaUz("FTP fájl átnevezése a szerveren nem sikerült!", Err.GetException, False, True, False, "")
        Return False
    End Function
End Class
