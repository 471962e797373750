' Runs a bank-card payment on a myPOS terminal over a serial port and reports the outcome as the
' dialog result. The constructor copies amount, currency and transaction id into text boxes. Once
' the form is visible, a one-shot timer searches the ports, sends the purchase and waits for
' terminal events. ProcessResult hands the outcome to Vege, which closes the form. The terminal
' object t and the flags lTerminalKesz and lMarVege are shared by these steps, and closing always
' aborts and disconnects the terminal.
Imports System.Threading

Public Class frm_x_fizetes_bankkartyaval
    Public Sub New(ByVal sFizetesiParameter As cls_x_fizetes_bankkartyaval.sFizetesiParameterek)

        ' This call is required by the designer.
        InitializeComponent()

        txt_Osszeg.Text = sFizetesiParameter.nOsszeg
        txt_Penznem.Text = sFizetesiParameter.cPenznem
        txt_TranzakcioAzonosito.Text = sFizetesiParameter.cTranzakcioAzonosito

        Select Case sFizetesiParameter.ePosTerminalTipus
            Case cls_x_fizetes_bankkartyaval.ePosTerminalTipusok.myPos

            Case cls_x_fizetes_bankkartyaval.ePosTerminalTipusok.OTP

        End Select

    End Sub

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        ' Cancel tells the caller the user gave up before any result arrived.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub


    Private Sub frm_x_fizetes_bankkartyaval_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    End Sub

    Private lTerminalKesz As Boolean = False

    Private Sub frm_x_fizetes_bankkartyaval_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
        ' Starting the timer here, not in Load, lets the dialog appear on screen before the long
        ' asynchronous port search begins.
        If Me.Visible Then   'Ha átjött
            tmr_Load.Enabled = True
        Else
        End If
    End Sub

    ''' <summary>
    ''' Appends a timestamped line to the log and, if asked, also shows the text in the status bar;
    ''' calls from other threads are marshalled to the UI thread, and any exception is swallowed.
    ''' </summary>
    Private Sub EsemenyKiir(cSzoveg As String, Optional lAlulraIsKiirni As Boolean = False)
        Try
            If txt_Log.InvokeRequired Then
                txt_Log.Invoke(New Action(Of String)(AddressOf EsemenyKiir), New Object() {cSzoveg})
            Else
                txt_Log.AppendText(Now & " - " & cSzoveg & vbCrLf)
            End If

            If lAlulraIsKiirni Then
                If tsl_Statusz.GetCurrentParent.InvokeRequired Then
                    tsl_Statusz.GetCurrentParent.Invoke(New Action(Of String)(AddressOf FrissitToolStripLabel), New Object() {cSzoveg})
                Else
                    FrissitToolStripLabel(cSzoveg)
                End If
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Refresh and DoEvents make the label repaint while the UI thread is busy.
    ''' </summary>
    Private Sub FrissitToolStripLabel(cSzoveg)
        tsl_Statusz.Text = cSzoveg
        Me.Refresh()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' One terminal instance is shared by the port search, the purchase, Vege and the Closing
    ''' handler.
    ''' </summary>
    Dim t As New myPOS.myPOSTerminal()

    Private Sub ProcessResult(ByVal r As myPOS.ProcessingResult)

        EsemenyKiir("ProcessResult: " & r.Method.ToString & ": " & r.Status.ToString)

        ' Only PURCHASE results end the dialog: status Success gives Vege(True), and any other
        ' status gives Vege(False).
        If (r.Method.ToString() = "PURCHASE") Then
            Select Case r.Status.ToString()
                Case "Success"
                    Vege(True)
                Case Else
                    Vege(False)
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Set by the first Vege call so that repeated finish events cannot close the form twice.
    ''' </summary>
    Private lMarVege As Boolean = False

    Private Sub Vege(lSikeres As Boolean)
        ' The finish event may arrive off the UI thread, so the call is re-posted to the form's
        ' thread before touching controls.
        If Me.InvokeRequired Then
            Me.Invoke(New Action(Of Boolean)(AddressOf Vege), New Object() {lSikeres})
        Else
            If lMarVege Then
                'Már itt jártunk
                Exit Sub
            Else
                lMarVege = True
            End If

            t.Disconnect()

            If lSikeres Then
                Me.BackColor = Color.Green
                pt_MsgBox.MsgBox("Vége: fizetés OK!", MsgBoxStyle.Information, Me.Text)
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Else
                Me.BackColor = Color.Red
                pt_MsgBox.MsgBox("Vége: fizetés sikertelen!", MsgBoxStyle.Exclamation, Me.Text)
                Me.DialogResult = System.Windows.Forms.DialogResult.Abort
            End If
            Me.Close()

        End If
    End Sub

    Private Sub frm_x_fizetes_bankkartyaval_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
            ' Aborts any pending operation before disconnecting, and errors are ignored so the
            ' form can still close.
            t.AbortOperation()
            t.Disconnect()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub t_onCardDetected()
        EsemenyKiir("Bankártya érzékelve, ellenőrzés...", True)
    End Sub

    Private Async Sub tmr_Load_Tick(sender As Object, e As EventArgs) Handles tmr_Load.Tick
        ' Disabled at once so the search runs only once per tick.
        tmr_Load.Enabled = False

        ErrorProvider1.Clear()

        ' A zero amount marks the box with an error and stops, leaving the form open with nothing
        ' sent.
        If pt.Sval(txt_Osszeg.Text) = 0 Then
            ErrorProvider1.SetError(txt_Osszeg, "Nem lehet nulla!")
            Exit Sub
        End If

        Me.UseWaitCursor = True

        txt_Log.Text = ""
        Me.Refresh()
        Application.DoEvents()

        EsemenyKiir("Eszköz inicializálása...", True)

        'Sorosportok gyűjtése.
        EsemenyKiir("Sorosportok gyűjtése.")

        Dim cPorts() As String = System.IO.Ports.SerialPort.GetPortNames()
        EsemenyKiir("Talált portok: " + String.Join(", ", cPorts))

        Dim cElerheto As String = ""

        ' Ports are tried from last to first; with COM1 and COM3 found, COM3 is tried first.
        For nI As Integer = UBound(cPorts) To 0 Step -1

            EsemenyKiir("Eszköz keresése: " & cPorts(nI))

            t.SetLanguage(myPOS.Language.HU)

            t.Initialize(cPorts(nI))

            ' Each port gets up to five polls 1.5 s apart, about 7.5 s; a status of Processing
            ' counts as ready.
            For nJ As Integer = 1 To 5
                EsemenyKiir("Várakozás terminálra... " & nJ & "/5")
                Await System.Threading.Tasks.Task.Delay(1500)
                Application.DoEvents()
                ' Checked after every await because the user may have closed the form meanwhile.
                If Me.IsDisposed OrElse Not Me.Visible Then
                    Exit Sub
                End If
                Dim result As myPOS.RequestResult = t.GetStatus()

                EsemenyKiir("Terminál állapota: " & result.ToString)
                If result.ToString() = "Processing" Then
                    EsemenyKiir("Terminál készen áll: " & cPorts(nI))
                    lTerminalKesz = True
                    Exit For
                End If
            Next

            If lTerminalKesz Then
                Exit For
            End If
        Next

        If lTerminalKesz Then
            ' Handlers are attached only after a terminal answers, so events come only from the
            ' chosen port.
            AddHandler t.ProcessingFinished, New myPOS.myPOSTerminal.ProcessingResultHandler(AddressOf ProcessResult)
            AddHandler t.onCardDetected, AddressOf t_onCardDetected

            Dim lKuldtunk As Boolean = False

            ' The currency text must be a member name of myPOS.Currencies; Enum.Parse throws on
            ' any other text.
            Dim nDeviza As Integer = CType([Enum].Parse(GetType(myPOS.Currencies), txt_Penznem.Text), Int32)

            ' 0 To 5 makes six attempts, logged as 0/5 through 5/5, with 1.5 s between failures.
            For nZ As Integer = 0 To 5
                Dim r As myPOS.RequestResult = t.Purchase(Convert.ToDouble(pt.Sval(txt_Osszeg.Text)), nDeviza, Replace(pt.Eke(txt_TranzakcioAzonosito.Text, True), " ", ""))

                EsemenyKiir("Fizetési kérelem küldése: " & r.ToString & " " & nZ & "/5")

                If (r.ToString() = "Processing") Then
                    lKuldtunk = True
                    EsemenyKiir("Várakozás a bankkártya érzékelésre...", True)
                    Exit For
                Else
                    Await System.Threading.Tasks.Task.Delay(1500)
                    Application.DoEvents()
                    If Me.IsDisposed OrElse Not Me.Visible Then
                        Exit Sub
                    End If
                End If
            Next

            ' The form stays open after this message so the user can cancel.
            If Not lKuldtunk Then
                pt_MsgBox.MsgBox("Nem sikerült a fizetési kérelem terminálra küldése.", MsgBoxStyle.OkOnly, Nothing)
            End If
        Else
            ' Closing without setting DialogResult returns Cancel to a modal caller.
            pt_MsgBox.MsgBox("Nem találta meg a terminált!", MsgBoxStyle.Exclamation, Nothing)
            Me.Close()
        End If
    End Sub


End Class
