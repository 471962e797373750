' Starts the download only after the form is visible: showing the form arms tmr_Load, and its
' single tick checks cURL and calls Letoltes. Letoltes works out the target path, clears any old
' copy and starts an asynchronous WebClient download. Progress events update the bar and label,
' and the completion event sets lLetoltesKesz and DialogResult, then closes the form. After the
' dialog returns, the caller is left with cLetoltottFajlNeve and lLetoltesKesz.
Imports System.Net

''' <summary>
''' Downloads cURL into the temp folder as cLetoltottFajlNeve. lLetoltesKesz and DialogResult OK are
''' set when the download completes without error; a failed download is reported and closes with Cancel.
''' </summary>
Public Class frm_x_FajlLetoltesFolyamatJelzovel
  Public lLetoltesKesz As Boolean = False
  Public cURL As String = ""
  Private webClient As New WebClient
  Public cLetoltottFajlNeve As String
  Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
    Me.DialogResult = Windows.Forms.DialogResult.Cancel
    Me.Close()
  End Sub

  Private Sub frm_x_FajlLetoltesFolyamatJelzovel_Load(sender As Object, e As EventArgs) Handles MyBase.Load
  End Sub

  Private Sub Letoltes()
    lbl_Byte.Text = "0 bájt letöltve..."
    lbl_Byte.Visible = True

    ' Keeps the text after the last "/" in cURL, so a URL ending in ".../tools/setup.exe" gives
    ' "setup.exe" in the temp folder. With no slash, InStrRev returns 0 and the whole cURL is
    ' used.
    cLetoltottFajlNeve = System.IO.Path.GetTempPath & Mid(cURL, InStrRev(cURL, "/") + 1)

    ' An old file of the same name is removed first so the download writes a fresh copy. If it is
    ' locked, the form cancels before any transfer starts.
    If IO.File.Exists(cLetoltottFajlNeve) Then
      Try
        IO.File.Delete(cLetoltottFajlNeve)
      Catch ex As Exception
        HibaUz("A szükséges fájl letöltése nem sikerült mert már létezik és törlése nem lehetséges. Zárja le a futó programokat vagy indítsa újra a számítógépét és próbálja újra.", Nothing, False, True, False, "")
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
        Exit Sub
      End Try
    End If


    ' Handlers are attached here rather than at load, and Letoltes runs once per tick, so each
    ' event is wired once per download.
    AddHandler webClient.DownloadProgressChanged, AddressOf client_ProgressChanged
    AddHandler webClient.DownloadFileCompleted, AddressOf client_DownloadFileCompleted

    webClient.DownloadFileAsync(New Uri(cURL), cLetoltottFajlNeve)

  End Sub
  Public Sub client_DownloadFileCompleted(sender As Object, e As System.ComponentModel.AsyncCompletedEventArgs)
    ' A sikertelen letöltés (hiba, megszakítás) nem kész: a hívó nem indíthatja el a fájlt.
    If Not IsNothing(e.Error) Or e.Cancelled Then
      ' On cancellation e.Error can be Nothing, so only the URL identifies the failure.
      HibaUz("A szükséges fájl letöltése nem sikerült: " & cURL, e.Error, False, False, False, "")
      Me.DialogResult = Windows.Forms.DialogResult.Cancel
      Me.Close()
      Exit Sub
    End If
    lLetoltesKesz = True
    Me.DialogResult = Windows.Forms.DialogResult.OK
    Me.Close()
  End Sub
  Public Sub client_ProgressChanged(sender As Object, e As DownloadProgressChangedEventArgs)

    ' Both counts become Double, so the division below is floating-point rather than integer.
    Dim nTotalBytesReceived As Double = Double.Parse(e.BytesReceived.ToString())
    Dim nTotalBytesToReceive As Double = Double.Parse(e.TotalBytesToReceive.ToString())

    ' TotalBytesToReceive is -1 when the server sends no length. The result is then meaningless,
    ' which is why the bar is only set when the total is positive. Example: 512 of 2048 bytes
    ' gives 25.
    Dim nPercentage As Double = (nTotalBytesReceived / nTotalBytesToReceive) * 100

    If nTotalBytesToReceive > 0 Then
      ProgressBar1.Value = Integer.Parse(Math.Truncate(nPercentage).ToString())
    End If
    ' Bytes are shown as megabytes, so 1572864 bytes gives 1.5, shown as "1.50". Trim removes
    ' padding the spaced pattern can leave.
    lbl_Byte.Text = Trim(Format(SRound(nTotalBytesReceived / 1024 / 1024, 2), "### ###0.00")) & " Megabájt letöltve..."


  End Sub
  Private Sub frm_x_FajlLetoltesFolyamatJelzovel_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
    If Me.Visible Then
      tmr_Load.Enabled = True
    End If
  End Sub

  Private Sub tmr_Load_Tick(sender As Object, e As EventArgs) Handles tmr_Load.Tick
    ' Disabled first so the download starts once per showing and not on every tick.
    tmr_Load.Enabled = False
    If cURL = "" Then
      HibaUz("Paraméter hiányzik a " & Me.Name & " hívásakor. Paraméter neve: cURL.", Nothing, False, False, False, "")
      Me.DialogResult = Windows.Forms.DialogResult.Cancel
      Me.Close()
      Exit Sub
    End If
    Letoltes()
  End Sub

End Class
