' Shows a progress dialog that starts a caller's work once it becomes visible, either on the UI
' thread or through BackgroundWorker1, and displays status text and progress while that work runs.
' Constructing it registers the instance in pt.ref_frm_X_Dolgozom. The first time it becomes
' visible, it starts tmr_Load, and the timer tick raises Dolgozz. Handlers report through Kiir,
' EgyebInfo, ProgressBarIni and ProgressBarIncrement. On the worker path, completion sets
' DialogResult and closes the form, and FormClosing clears the wait cursors.
Imports System.ComponentModel
Public Class frm_X_Dolgozom
    ''' <summary>
    ''' When True, tmr_Load_Tick raises Dolgozz from BackgroundWorker1.DoWork on a worker thread
    ''' instead of the UI thread, so it must be set before the form first becomes visible.
    ''' </summary>
    Public lBackGroundWorkerUse As Boolean = False  'ilyenkor külön szálon kell futtatni az dolgozzévent-ben kapott kódot, new BackgroundWorker1.RunWorkerAsync();
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = pt.cAlternateColorForGrid
        pt.ref_frm_X_Dolgozom = Me
    End Sub

    Private Sub frm_X_Dolgozom_ContextMenuStripChanged(sender As Object, e As EventArgs) Handles Me.ContextMenuStripChanged

    End Sub

    ''' <summary>
    ''' Makes the label visible and pumps pending messages so the text paints while the caller is
    ''' still busy.
    ''' </summary>
    Public Sub EgyebInfo(ByVal cEgyebSzoveg As String)
        lbl_EgyebInfo.Visible = True
        lbl_EgyebInfo.Text = cEgyebSzoveg
        Refresh()
        Application.DoEvents()
    End Sub
    Private Sub frm_X_Dolgozom_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Application.UseWaitCursor = False
        'ha a mutató szemezése nincs teljesen visszvonva, akkor kézzel megtesszük:
        If Not IsNothing(Owner) Then Owner.UseWaitCursor = False
        If Not IsNothing(Parent) Then Owner.Parent.UseWaitCursor = False
    End Sub

    Private Sub frm_X_Dolgozom_Load(sender As Object, e As EventArgs) Handles Me.Load
    End Sub
    Public Event Dolgozz(ByRef f As frm_X_Dolgozom)
    ''' <summary>
    ''' Sets a determinate bar with nMax steps; with nMax = 5000, five thousand ProgressBarIncrement
    ''' calls fill it.
    ''' </summary>
    Public Sub ProgressBarIni(ByVal nMax As Integer)
        Usr_ProgressBar1.ProgressBar1.Style = ProgressBarStyle.Continuous
        Usr_ProgressBar1.ProgressBar1.Maximum = nMax
        Usr_ProgressBar1.Start(nMax, 1)
    End Sub

    Public Sub Kiir(ByVal cSzoveg As String)
        Label1.Text = cSzoveg
        Label1.Refresh()
        Application.DoEvents()
    End Sub

    Public Sub ProgressBarIncrement()
        Usr_ProgressBar1.Lepj(1)
        ' Repaints only on every 1000th step to limit the cost of DoEvents; values 1000 and 2000
        ' trigger a refresh, 999 does not.
        If Usr_ProgressBar1.Value Mod 1000 = 0 Then
            Refresh()
            Application.DoEvents()
        End If
    End Sub
    Private Sub frm_X_Dolgozom_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' The static flag makes the border sizing and timer start happen only on the first
        ' visibility change, so hiding and reshowing the form never restarts the work.
        Static VoltInit As Boolean = False
        If VoltInit Then Exit Sub
        VoltInit = True
        If Visible Then
            With RectangleShape1
                .Left = 0
                .Top = 0
                .Width = Width - 1
                .Height = Height - 1
            End With
            ' Starting the work from the timer lets the form finish showing and painting first.
            tmr_Load.Enabled = True
        End If
    End Sub

    Private Sub tmr_Load_Tick(sender As Object, e As EventArgs) Handles tmr_Load.Tick
        tmr_Load.Enabled = False
        Application.UseWaitCursor = True
        Me.UseWaitCursor = True
        Me.Cursor = Cursors.WaitCursor
        pt.Delay(10, Nothing)

        If lBackGroundWorkerUse Then
            Usr_ProgressBar1.Style = ProgressBarStyle.Marquee
            BackgroundWorker1.WorkerReportsProgress = True
            BackgroundWorker1.RunWorkerAsync()
        Else
            ' On this synchronous path nothing in this form sets DialogResult or closes it; only
            ' RunWorkerCompleted does.
            RaiseEvent Dolgozz(Me)
        End If
    End Sub

    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        RaiseEvent Dolgozz(Me)
    End Sub

    Private Sub BackgroundWorker1_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        ' An exception thrown by a Dolgozz handler on the worker path arrives here as e.Error and
        ' gives Abort.
        If e.Error IsNot Nothing Then
            DialogResult = System.Windows.Forms.DialogResult.Abort
        Else
            DialogResult = System.Windows.Forms.DialogResult.OK
        End If
        Close()
    End Sub

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        ' The question text is the button's tooltip passed through pt.K; answering Yes disables
        ' the button, and EnabledChanged then hides it.
        If pt_MsgBox.MsgBox(pt.K(ToolTip1.GetToolTip(sender)), MsgBoxStyle.Question + MsgBoxStyle.YesNo, Text) = MsgBoxResult.Yes Then
            cmd_Megsem.Enabled = False
            Visible = True
            Refresh()
            Application.DoEvents()
        End If
    End Sub
    Private Sub cmd_Megsem_EnabledChanged(sender As Object, e As EventArgs) Handles cmd_Megsem.EnabledChanged
        cmd_Megsem.Visible = cmd_Megsem.Enabled
    End Sub
    Private Sub lbl_EgyebInfo_Click(sender As Object, e As EventArgs) Handles lbl_EgyebInfo.Click

    End Sub

    Private Sub lbl_EgyebInfo_TextChanged(sender As Object, e As EventArgs) Handles lbl_EgyebInfo.TextChanged
        ' Keeps the label shown even when its text is assigned directly rather than through
        ' EgyebInfo.
        If lbl_EgyebInfo.Visible = False Then lbl_EgyebInfo.Visible = True
    End Sub
End Class
