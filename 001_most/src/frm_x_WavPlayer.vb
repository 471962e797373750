''' <summary>
''' Plays the WAV file whose path is held in cWavFajlneve, which must be set before the form is
''' shown. Each time the form becomes visible, it enables tmr_Load, and that timer's tick clicks
''' cmd_Play, so playback starts by itself. cmd_Stop and closing the form halt the sound, and
''' cmd_SaveAs copies the file to a path the user picks.
''' </summary>
Public Class frm_x_WavPlayer
    Public cWavFajlneve As String

    Private Sub frm_x_WavPlayer_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        My.Computer.Audio.Stop()
    End Sub

    Private Sub frm_x_WavPlayer_Load(sender As Object, e As EventArgs) Handles Me.Load
    End Sub

    Private Sub frm_x_WavPlayer_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Not Me.Visible Then
            Return
        End If
        tmr_Load.Enabled = True
    End Sub

    Private Sub tmr_Load_Tick(sender As Object, e As EventArgs) Handles tmr_Load.Tick
        ' Disabling the timer first makes it fire only once per showing.
        tmr_Load.Enabled = False
        cmd_Play.PerformClick()

    End Sub

    Private Sub cmd_Play_Click(sender As Object, e As EventArgs) Handles cmd_Play.Click
        My.Computer.Audio.Play(cWavFajlneve, AudioPlayMode.Background)
    End Sub

    Private Sub cmd_Stop_Click(sender As Object, e As EventArgs) Handles cmd_Stop.Click
        My.Computer.Audio.Stop()
    End Sub

    Private Sub cmd_SaveAs_Click(sender As Object, e As EventArgs) Handles cmd_SaveAs.Click

        On Error GoTo hiba

        Dim SaveFileDialog1 As New SaveFileDialog
        SaveFileDialog1.DefaultExt = "wav"
        SaveFileDialog1.Filter = "Hangok (*.wav))|*.wav"

        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Passing True overwrites any existing file at the chosen path.
            System.IO.File.Copy(Me.cWavFajlneve, SaveFileDialog1.FileName, True)


        End If
        Exit Sub
hiba:
        ' Any error from the dialog or the copy is shown, then cleared.
        pt_MsgBox.MsgBox(Err.Description, MsgBoxStyle.Exclamation, Nothing)
        Err.Clear()


    End Sub
End Class
