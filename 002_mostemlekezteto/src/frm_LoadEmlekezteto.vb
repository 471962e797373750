''' <summary>
''' Runs as a hidden tray application that reminds the user of due reminders stored in one or more
''' databases. After the form first becomes visible, a one-shot load timer initialises it and hides
''' it. From then on a one-minute timer finds the earliest reminder addressed to the user across all
''' databases, caches it in shared fields of pt_emlekezteto, and sets the tray icon to the number of
''' overdue reminders. When the cached reminder is due, each tick shows a balloon or opens the task
''' form, depending on a registry setting. Editing, reviewing or unpausing clears the cached id, so
''' the next lookup queries the databases again.
''' </summary>
Public Class frm_LoadEmlekezteto
    ''' <summary>
    ''' Clicking the due-reminder balloon opens the same task form that the tick can open directly.
    ''' </summary>
    Private Sub NotifyIcon1_BalloonTipClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles NotifyIcon1.BalloonTipClicked
        FeladatSzerkeszteseUtemezesbol()
    End Sub
    Public Sub FeladatSzerkeszteseUtemezesbol()
        'Ha van következő feladat akkor azt mutatjuk meg
        If pt_emlekezteto.nKovetkezoFeladat_pt_emlekezteto_id > 0 Then
            ' The minute timer is stopped while the modal form is open, so a tick cannot reopen
            ' this method underneath it. Afterwards the cached id is cleared and the next reminder
            ' is looked up fresh before ticking resumes.
            Me.tmr_WaitPercenkent.Enabled = False
            Dim frm As New frm_EgyFeladatElintezese
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
            frm.Dispose()
            pt_emlekezteto.nKovetkezoFeladat_pt_emlekezteto_id = 0
            KovetkezoEmlekeztetoKikeresese()
            Me.tmr_WaitPercenkent.Enabled = True
        End If
    End Sub
    Private Sub NotifyIcon1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon1.MouseClick
        ' A right click shows the menu and then moves it so its bottom edge sits at the cursor.
        ' Any other button opens the new-reminder dialog.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Me.ContextMenuStrip1.Show()
            Me.ContextMenuStrip1.Left = Cursor.Position.X
            Me.ContextMenuStrip1.Top = Cursor.Position.Y - Me.ContextMenuStrip1.Height
        Else
            UjEmlekeztetoIrasa()
        End If
    End Sub
    Private Sub NotifyIcon1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon1.MouseDoubleClick
        UjEmlekeztetoIrasa()
    End Sub
    ''' <summary>
    ''' ShowDialog runs a nested message loop, so tray clicks and menu picks can still arrive while
    ''' the dialog is open. This flag makes those extra calls return at once instead of stacking
    ''' dialogs.
    ''' </summary>
    Private UjEmlekeztetoIrasaInProgressFlag As Boolean
    Public Sub UjEmlekeztetoIrasa()
        If UjEmlekeztetoIrasaInProgressFlag = False Then
            UjEmlekeztetoIrasaInProgressFlag = True
            Dim frm As New frm_UjEmlekezteto
            frm.TopMost = True
            ' The confirmation balloon appears only when the dialog closes with OK.
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                NotifyIcon1.ShowBalloonTip(500, Application.ProductName, "Új emlékeztető rögzítése megtörtént.", ToolTipIcon.Info)
            End If
            frm.Dispose()
            UjEmlekeztetoIrasaInProgressFlag = False
        End If
    End Sub
    Private Sub ÚjEmlékeztetőÍrásaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ÚjEmlékeztetőÍrásaToolStripMenuItem.Click
        UjEmlekeztetoIrasa()
    End Sub
    Private Sub KilépésToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KilépésToolStripMenuItem.Click
        ' The program exits only on Yes. No closes the box and leaves the program running.
        If MsgBox("Ha kilép a " & Application.ProductName & " programból, akkor nem kap figyelmeztetéseket az esetleges határidőkről, tennivalókról." & vbCrLf & vbCrLf & "Biztosan kilép?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, Application.ProductName) = vbYes Then
            ' Mono keeps the tray icon out of the form's components: left to its finalizer, it blocks the exit.
            NotifyIcon1.Dispose()
            Application.Exit()
        End If
    End Sub

    Private Sub Form1_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        If Visible = True Then
            ' Hide() in the load tick also raises VisibleChanged, but with Visible False, so the
            ' load timer is not started again.
            tmr_Load.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Queries each configured database for reminders addressed to that database's user id, sorted
    ''' by time, and keeps the earliest first row across all of them. For example, if database 0
    ''' gives id 7 at 10:00 and database 1 gives id 3 at 09:30, id 3 is kept with database 1's
    ''' company name. The ids are only unique within one company database, which is why the company
    ''' name is stored alongside the id. Results go into shared fields read by
    ''' FigyelmeztetoBallonHaKell.
    ''' </summary>
    Public Sub KovetkezoEmlekeztetoKikeresese()
        On Error GoTo HibaKezelo
        Dim i As Integer
        Dim dCimzetthezKozelebbiIdopont As DateTime = DateTime.MinValue
        Dim nCelcegKivalasztottKovetkezoFeladat_pt_emlekezteto_id As Integer = 0
        Dim cCelCegKivalasztottKovetkezoFeladat_CegNeve As String = ""

        ' With no databases loaded, the method returns without touching the icon or the cached
        ' reminder.
        If IsNothing(pt_emlekezteto.aAdatbazisok) Then Exit Sub

        Dim Cnt_ActiveEmlekezetok As Integer = 0
        For i = 0 To UBound(pt_emlekezteto.aAdatbazisok)
            Dim dt As DataTable = pt_emlekezteto.Sql2DataTable("SELECT * FROM pt_emlekezteto WHERE [Címzett pt_t_felhasznalo_id]=" & pt_emlekezteto.aAdatbazisok(i).nPt_t_felhasznalok_id & " " & _
                                                               "ORDER BY [Figyelmeztetés időpontja] " & _
                                                               "", pt_emlekezteto.aAdatbazisok(i).PGcon)
            If dt.Rows.Count > 0 Then
                'Ha a legelső dátum kisebb a mostani és az eddig ismert következőnél. Vagy
                If dt.Rows(0)("Figyelmeztetés időpontja") < dCimzetthezKozelebbiIdopont Or nCelcegKivalasztottKovetkezoFeladat_pt_emlekezteto_id = 0 Then
                    dCimzetthezKozelebbiIdopont = dt.Rows(0)("Figyelmeztetés időpontja")
                    nCelcegKivalasztottKovetkezoFeladat_pt_emlekezteto_id = dt.Rows(0)("id")
                    cCelCegKivalasztottKovetkezoFeladat_CegNeve = pt_emlekezteto.aAdatbazisok(i).cCeg
                End If
                'Kikeresem, hogy hány elmaradt figyelmeztetés van az összes adatbázisból sorban. Akkor kell növelni, amikor bele ütök egy le nem zárt eseménybe

                Dim j As Integer
                ' Rows are ascending by time, so counting stops at the first one not yet due. For
                ' example, at 10:15 the rows 09:00, 10:00 and 11:00 add 2 to the total.
                For j = 0 To dt.Rows.Count - 1
                    If dt.Rows(j)("Figyelmeztetés időpontja") < Now Then
                        Cnt_ActiveEmlekezetok = Cnt_ActiveEmlekezetok + 1
                    Else
                        Exit For 'kilépek, mert tudom, hogy a továbbiak nem lesznek elmaradottak, mert idejében vannak. Mivel sorbarendeztem növekvőbe.
                    End If
                Next
            End If
        Next
        ' Ten or more overdue reminders still show the 9 icon.
        Select Case Cnt_ActiveEmlekezetok
            Case 0 : NotifyIcon1.Icon = My.Resources.most_emlekezteto_16x16_0
            Case 1 : NotifyIcon1.Icon = My.Resources.most_emlekezteto_16x16_1
            Case 2 : NotifyIcon1.Icon = My.Resources.most_emlekezteto_16x16_2
            Case 3 : NotifyIcon1.Icon = My.Resources.most_emlekezteto_16x16_3
            Case 4 : NotifyIcon1.Icon = My.Resources.most_emlekezteto_16x16_4
            Case 5 : NotifyIcon1.Icon = My.Resources.most_emlekezteto_16x16_5
            Case 6 : NotifyIcon1.Icon = My.Resources.most_emlekezteto_16x16_6
            Case 7 : NotifyIcon1.Icon = My.Resources.most_emlekezteto_16x16_7
            Case 8 : NotifyIcon1.Icon = My.Resources.most_emlekezteto_16x16_8
            Case 9 : NotifyIcon1.Icon = My.Resources.most_emlekezteto_16x16_9
            Case Else : NotifyIcon1.Icon = My.Resources.most_emlekezteto_16x16_9
        End Select

        ' With no rows in any database, the cached reminder is reset to id 0, an empty company
        ' name and MinValue.
        If nCelcegKivalasztottKovetkezoFeladat_pt_emlekezteto_id <> 0 Then
            pt_emlekezteto.nKovetkezoFeladat_pt_emlekezteto_id = nCelcegKivalasztottKovetkezoFeladat_pt_emlekezteto_id
            pt_emlekezteto.cKovetkezoFeladat_CegNeve = cCelCegKivalasztottKovetkezoFeladat_CegNeve
            pt_emlekezteto.dKovetkezofeladat_Idopont = dCimzetthezKozelebbiIdopont
        Else
            pt_emlekezteto.nKovetkezoFeladat_pt_emlekezteto_id = 0
            pt_emlekezteto.cKovetkezoFeladat_CegNeve = ""
            pt_emlekezteto.dKovetkezofeladat_Idopont = DateTime.MinValue
        End If
        Exit Sub
' The cached fields are written only after the loop, so an error leaves the previous reminder in
' place. The error is reported only when Fejlesztes is set; otherwise it is silently cleared.
HibaKezelo:
        If pt_emlekezteto.Fejlesztes Then Call pt_emlekezteto.HibaUz("FEJLESZTÉS Következő emlékeztető kikeresése: ", Err.GetException)
        Err.Clear()
    End Sub

    Private frmEmlekeztetokAttekinteseInProgress As Boolean

    Private Sub ÖsszesMegtekintéseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ÖsszesMegtekintéseToolStripMenuItem.Click
        ' The flag serves the same re-entry guard as UjEmlekeztetoIrasaInProgressFlag. The Try
        ' swallows any exception so that the flag is always reset.
        If Not frmEmlekeztetokAttekinteseInProgress Then
            frmEmlekeztetokAttekinteseInProgress = True
            Try
                Dim frm As New frm_EmlekeztetokAttekintese
                frm.ShowDialog()
                frm.Dispose()
                pt_emlekezteto.nKovetkezoFeladat_pt_emlekezteto_id = 0
                KovetkezoEmlekeztetoKikeresese()
            Catch ex As Exception
            End Try
            frmEmlekeztetokAttekinteseInProgress = False
        End If
    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub tmr_Load_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmr_Load.Tick
        ' The load timer runs once. It stops itself, calls JelszavakIni, and then runs the first
        ' minute tick straight away instead of waiting 60000 ms. Only after that is the form
        ' hidden, leaving just the tray icon.
        tmr_Load.Enabled = False
        pt_emlekezteto.JelszavakIni()

        tmr_WaitPercenkent.Interval = 60000
        tmr_WaitPercenkent_Tick(Me, System.EventArgs.Empty)


        Me.Hide()
    End Sub
    Private Sub FigyelmeztetoBallonHaKell()

        ' While paused, the pause icon is shown and nothing is looked up or displayed.
        If SzünetToolStripMenuItem.CheckState = CheckState.Checked Then
            NotifyIcon1.Icon = My.Resources.most_emlekezteto_szunet_16x16
            tmr_WaitPercenkent.Enabled = False
            Exit Sub
        End If

        ' These statics keep the last shown reminder between ticks. Its text is read again only
        ' when the next id or its company changes (ids are per company database). Until then the
        ' same balloon repeats every minute while it is due.
        Static LastEventShowedInTooltip As Integer = 0
        Static LastEventCegNeve As String = ""
        Static EventTextShowed As String = ""
        Static EventTitleShowed As String = ""
        Static EventEventTime As DateTime = DateTime.MinValue

        If pt_emlekezteto.nKovetkezoFeladat_pt_emlekezteto_id <> 0 Then
            If pt_emlekezteto.dKovetkezofeladat_Idopont <= Now Then
                ' The reminder's text is read from the database only when the cached id or company
                ' differs from the last one shown.
                If LastEventShowedInTooltip <> pt_emlekezteto.nKovetkezoFeladat_pt_emlekezteto_id Or LastEventCegNeve <> pt_emlekezteto.cKovetkezoFeladat_CegNeve Or pt_emlekezteto.nKovetkezoFeladat_pt_emlekezteto_id = 0 Then
                    'Új esemény beállítása a soron következő kiírásra
                    LastEventShowedInTooltip = pt_emlekezteto.nKovetkezoFeladat_pt_emlekezteto_id
                    LastEventCegNeve = pt_emlekezteto.cKovetkezoFeladat_CegNeve
                    ' The row is read through the connection of the database entry that Ceg2Index
                    ' returns for the cached company name.
                    Dim dt As DataTable = pt_emlekezteto.Sql2DataTable("SELECT * FROM pt_emlekezteto WHERE id=" & pt_emlekezteto.nKovetkezoFeladat_pt_emlekezteto_id, pt_emlekezteto.aAdatbazisok(pt_emlekezteto.Ceg2Index(pt_emlekezteto.cKovetkezoFeladat_CegNeve)).PGcon)
                    ' Title, text and time are replaced only when exactly one row matches the id.
                    If dt.Rows.Count = 1 Then
                        LastEventShowedInTooltip = pt_emlekezteto.nKovetkezoFeladat_pt_emlekezteto_id
                        EventTitleShowed = "MOST Emlékeztető - " & pt_emlekezteto.cKovetkezoFeladat_CegNeve
                        EventTextShowed = dt.Rows(0)("Figyelmeztetés szövege").ToString
                        EventEventTime = dt.Rows(0)("Figyelmeztetés időpontja")
                    End If
                End If
                If LastEventShowedInTooltip <> 0 Then
                    'A közelgő esemény 5p-nél kisebbre van-e? Ha igen, akkor figyelmeztetni kell
                    Dim DateNowPlus5Min As DateTime = DateAdd(DateInterval.Minute, -5, Now)
                    Dim BalloonSystemIcon As ToolTipIcon = ToolTipIcon.Info
                    If EventEventTime <= DateNowPlus5Min Then
                        BalloonSystemIcon = ToolTipIcon.Warning
                    Else
                        System.Media.SystemSounds.Asterisk.Play()
                    End If
                    ' The registry value defaults to 0, which means show the balloon. Any other
                    ' value opens the task form instead.
                    Dim chk_EmlekeztetoBuborekHelyettAzonnalForm As Double = pt_emlekezteto.RegRead("chk_EmlekeztetoBuborekHelyettAzonnalForm", 0)
                    If chk_EmlekeztetoBuborekHelyettAzonnalForm = 0 Then

                        NotifyIcon1.ShowBalloonTip(1000, EventTitleShowed, EventTextShowed & "", BalloonSystemIcon)
                    Else
                        ' The form opens directly only while this window is hidden, its normal
                        ' state after loading.
                        If Not Me.Visible Then
                            FeladatSzerkeszteseUtemezesbol()
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub tmr_WaitPercenkent_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmr_WaitPercenkent.Tick
        ' The timer and the menu are both off during the tick, so a menu action cannot run
        ' alongside the lookup. Both the normal path and any error fall through to Hiba, which
        ' turns them back on.
        tmr_WaitPercenkent.Enabled = False
        Me.ContextMenuStrip1.Enabled = False
        On Error GoTo Hiba
        ' The lookup runs only when KapcsolodasokFeltoltese returns True, and only if no reminder
        ' is already cached. Clearing the id elsewhere forces a new query here.
        If pt_emlekezteto.KapcsolodasokFeltoltese Then
            If pt_emlekezteto.nKovetkezoFeladat_pt_emlekezteto_id = 0 Then
                KovetkezoEmlekeztetoKikeresese()
            End If
        End If

        'figyelmeztető buboréknak megfelelő esemény bekövetkezett? Ha igen, akkor mutassuk meg
        FigyelmeztetoBallonHaKell()

Hiba:
        Me.ContextMenuStrip1.Enabled = True
        tmr_WaitPercenkent.Enabled = True
    End Sub


    Private Sub frm_LoadEmlekezteto_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The same title is used for the form and for the tray icon's hover text.
        Me.Text = pt_emlekezteto.ProductTitle
        NotifyIcon1.Text = Me.Text
    End Sub

    Private Sub SúgóToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SúgóToolStripMenuItem.Click
        Process.Start("http://most.zaldavik.example/most_emlekezteto")
    End Sub

    Private Sub SzünetToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SzünetToolStripMenuItem.Click
        ' The item's CheckState is read as it stands when Click runs. Unpausing clears the cached
        ' reminder and runs a tick at once, which queries again and restarts the timer.
        If SzünetToolStripMenuItem.CheckState = CheckState.Checked Then
            tmr_WaitPercenkent.Enabled = False
            NotifyIcon1.Icon = My.Resources.most_emlekezteto_szunet_16x16
        Else
            pt_emlekezteto.nKovetkezoFeladat_pt_emlekezteto_id = 0
            tmr_WaitPercenkent_Tick(Me, System.EventArgs.Empty)
        End If
    End Sub

    Private Sub tmr_CloseMenu_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.ContextMenuStrip1.Close()
    End Sub
End Class
