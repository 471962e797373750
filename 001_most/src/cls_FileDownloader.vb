' Downloads the program installer in the background while a modal progress dialog is shown, then
' starts it silently and ends the running program. DownloadStart opens frm_X_Dolgozom, whose
' Dolgozz event starts the asynchronous download. The progress and completion handlers drive that
' dialog. The URL passed to the constructor only determines the returned file name.
Imports System.Net

Public Class cls_FileDownloader
    Private cURL As String 'WebClient  
    Private frmD As frm_X_Dolgozom
    Public lLetoltesKesz As Boolean = False 'WebClient  
    Private webClient As New WebClient 'WebClient  
    Private cDestinationPath As String = System.IO.Path.GetTempPath() & "\zaldavik_most_telepito.exe"


    Sub New(ByVal cURL_p As String)
        cURL = cURL_p
    End Sub

    Public Function DownloadStart() As String
        ' Program update letöltése
        Dim cFileNev As String = Mid(cURL, InStrRev(cURL, "/") + 1, 9999)

        frmD = New frm_X_Dolgozom()
        AddHandler frmD.Dolgozz, AddressOf Me.Dolgozz

        ' The returned name is the text after the last slash of the URL, e.g.
        ' ".../download/setup.exe" gives "setup.exe"; any other dialog result gives "".
        If frmD.ShowDialog() = DialogResult.OK Then
            Return cFileNev
        End If
        Return ""
    End Function

    Private Sub Dolgozz()
        frmD.Usr_ProgressBar1.Visible = True
        frmD.Label1.Text = "0 bájt letöltve..."

        AddHandler webClient.DownloadProgressChanged, AddressOf client_ProgressChanged
        AddHandler webClient.DownloadFileCompleted, AddressOf client_DownloadCompleted
        webClient.DownloadFileAsync(New Uri("https://most.zaldavik.hu/download/zaldavik_most_telepito.exe"), cDestinationPath)
    End Sub

    Public Sub client_ProgressChanged(sender As Object, e As DownloadProgressChangedEventArgs)
        Dim dBytesReceived = Double.Parse(e.BytesReceived.ToString())
        Dim dTotalBytesToReceive = Double.Parse(e.TotalBytesToReceive.ToString())
        Dim percentage = dBytesReceived / dTotalBytesToReceive * 100
        ' The total can be unknown, so the bar is set only for a positive total; e.g. 5 MB of 10
        ' MB gives 50.
        If dTotalBytesToReceive > 0 Then
            frmD.Usr_ProgressBar1.Value = Integer.Parse(Math.Truncate(percentage).ToString())
        End If
        ' Shown in megabytes with two decimals, e.g. 1572864 bytes gives "1.50".
        frmD.Label1.Text = Trim(Format(SRound(dBytesReceived / 1024 / 1024, 2), "### ###0.00")) & " Megabájt letöltve..."
    End Sub

    Private Sub client_DownloadCompleted(sender As Object, e As System.ComponentModel.AsyncCompletedEventArgs)
        If e.Error Is Nothing AndAlso Not e.Cancelled Then
            Dim cClArg As String
            cClArg = "/SILENT /CLOSEAPPLICATIONS /DIR='" & Application.StartupPath & "' /TYPE='kliens'"
            ' Single quotes become double quotes so that paths containing spaces reach the
            ' installer as one argument.
            cClArg = Replace(cClArg, "'", """")

            KillMostEmlekezteto()
            Process.Start(cDestinationPath, cClArg)
            End
        End If
    End Sub

End Class
