''' <summary>
''' A user control that shows a progress bar with start time, elapsed time, percentage, count,
''' remaining time and expected finish time. Start resets the bar and labels and stores how many
''' steps pass between label refreshes. Lepj then advances the bar, and on the chosen steps
''' IdokSzamolasa recomputes the timings and DoEvents lets the form repaint during a long loop.
''' Setting Style to Marquee hides all the time labels, and Start switches back to Continuous.
''' </summary>
Public Class usr_ProgressBar

    Private dStartTime As Date
    Private nFormFrissitesEnnyiRekordonkent As Integer = 1

    Public Sub Start(nMax As Double, Optional nFormFrissitesEnnyiRekordonkent_ As Integer = 1)
        ' az increment hatására mind lépnek...

        dStartTime = Now()
        lbl_KezdesIdopont.Text = Format(dStartTime, "HH:mm")
        nFormFrissitesEnnyiRekordonkent = nFormFrissitesEnnyiRekordonkent_

        Me.Style = ProgressBarStyle.Continuous
        ProgressBar1.Value = 0

        Try
            ' A value beyond the Int32 range makes CInt throw, so the catch caps the maximum
            ' instead.
            ProgressBar1.Maximum = CInt(nMax)
        Catch ex As Exception
            ' ha túl nagy lenne, akkor Int32.MaxValue lesz a max.
            ProgressBar1.Maximum = Int32.MaxValue
        End Try

        lbl_ElteltIdo.Text = "+00:00:00"
        lbl_HatraLevoIdo.Text = "-00:00:00"

        Me.Refresh()
        Application.DoEvents()

    End Sub


    Public Sub Lepj(Optional nValue As Double = 1)
        ' Lép 1-et ( vagy a paraméterben adottal)
        Try
            ' Increment runs before the refresh check, so the bar still advances even when the
            ' later Mod test throws and the catch swallows it.
            ProgressBar1.Increment(CInt(nValue))
            ' Refreshes when Value lands on a multiple of the step count or reaches the maximum.
            ' With 100, the labels update at 100, 200 and so on.
            If ProgressBar1.Value Mod nFormFrissitesEnnyiRekordonkent = 0 OrElse ProgressBar1.Value = ProgressBar1.Maximum Then
                IdokSzamolasa()
                Me.Refresh()
                Application.DoEvents()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub IdokSzamolasa()

        Try
            Dim tsElteltIdo As TimeSpan = Now.Subtract(dStartTime)
            ' Hours come from TotalHours rather than the format string, so long runs do not wrap
            ' at a day: 26h 5m 3s shows as "+26:05:03".
            lbl_ElteltIdo.Text = "+" & Math.Floor(tsElteltIdo.TotalHours).ToString("00") & tsElteltIdo.ToString("\:mm\:ss")
            Dim nSzazalekErtek As Single = CSng(ProgressBar1.Value / ProgressBar1.Maximum * 100)
            lbl_Szazalek.Text = Format(nSzazalekErtek, "#0.00") & "%"
            lbl_Db.Text = Trim(Format(ProgressBar1.Value, "### ### ### ##0")) & " / " & Trim(Format(ProgressBar1.Maximum, "### ### ### ##0"))

            ' The estimate assumes a constant time per percent. For example, 50 s elapsed at 25%
            ' gives 2 s per percent and 75 × 2 = 150 s, shown as "-00:02:30". At 0% the division
            ' overflows TimeSpan, and the catch leaves the labels unchanged.
            Dim nAtlagosSec As Single = CSng(tsElteltIdo.TotalSeconds / nSzazalekErtek)
            Dim tsMaradekIdo As TimeSpan = TimeSpan.FromSeconds((100 - nSzazalekErtek) * nAtlagosSec)
            lbl_HatraLevoIdo.Text = "-" & Math.Floor(tsMaradekIdo.TotalHours).ToString("00") & tsMaradekIdo.ToString("\:mm\:ss")
            lbl_VarhatoBefejezesIdopont.Text = Format(Now.AddSeconds(tsMaradekIdo.TotalSeconds), "HH:mm")
        Catch ex As Exception

        End Try

    End Sub

    Public Property Value() As Integer
        Get
            Return ProgressBar1.Value
        End Get

        Set(ByVal value As Integer)
            ' Values outside Minimum to Maximum are ignored rather than raising an exception from
            ' the ProgressBar.
            If value <= ProgressBar1.Maximum And value >= ProgressBar1.Minimum Then
                ProgressBar1.Value = value
            End If
        End Set
    End Property

    Public Property Style() As ProgressBarStyle

        Get
            Return ProgressBar1.Style
        End Get

        Set(ByVal value As ProgressBarStyle)
            ProgressBar1.Style = value
            Dim bIdoInfo As Boolean
            Select Case value
                Case ProgressBarStyle.Continuous, ProgressBarStyle.Blocks
                    bIdoInfo = True
                Case ProgressBarStyle.Marquee
                    bIdoInfo = False
            End Select
            lbl_ElteltIdo.Visible = bIdoInfo
            lbl_Db.Visible = bIdoInfo
            lbl_HatraLevoIdo.Visible = bIdoInfo
            lbl_KezdesIdopont.Visible = bIdoInfo
            lbl_Szazalek.Visible = bIdoInfo
            lbl_VarhatoBefejezesIdopont.Visible = bIdoInfo

            Me.Refresh()
            Application.DoEvents()
        End Set
    End Property

    Private Sub usr_ProgressBar_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        If Me.Height < 62 Then Me.Height = 62
        ProgressBar1.Left = 1
        ' This leaves a 1-pixel margin on each side and is repeated on Load so the first layout
        ' matches.
        ProgressBar1.Width = Me.Width - 2
    End Sub

    Private Sub lbl_Szazalek_Click(sender As Object, e As EventArgs) Handles lbl_Szazalek.Click

    End Sub

    Private Sub usr_ProgressBar_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ProgressBar1.Left = 1
        ProgressBar1.Width = Me.Width - 2
    End Sub
End Class
