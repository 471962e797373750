' Shows a form that lists modules whose license expires between 30 days ago and 30 days from now,
' and the number of days left until the earliest expiry. Loading is deferred: when the form
' becomes visible it enables a timer, and the timer's tick runs the queries, binds the grid and
' computes the day count. The form closes itself if that earliest date has passed, or if the user
' silenced the notice for that exact date. The silenced date is kept in the registry.
Imports Devart.Data.PostgreSql

Public Class frm_x_LejartModulokErtesitoje
    Private cSqlLejaroModulok As String
    Public dtLejaroModulok As DataTable
    ''' <summary>
    ''' Holds one row with the earliest expiry in a window from 60 days back to 30 days ahead; it
    ''' drives both the countdown and the silenced date.
    ''' </summary>
    Private dtNap As DataTable
    Private Sub frm_x_LejartModulokErtesitoje_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' When pt.Fejlesztes returns true, the form is not forced above other windows.
        If pt.Fejlesztes() Then Me.TopMost = False
        TabPage1.Text = Me.Text
    End Sub

    Private Sub tmr_Load_Tick(sender As Object, e As EventArgs) Handles tmr_Load.Tick
        ' The timer is disabled first so the load runs once each time the form is shown.
        tmr_Load.Enabled = False
        ' Grouping by name and ID with MAX gives one row per module, carrying its latest expiry
        ' inside the window.
        cSqlLejaroModulok = "SELECT [Modul neve], MAX([Licensz lejár]) AS [Licensz lejár],[pt_most_modulok_ID] FROM pt_x_modulok " &
            "WHERE [Licensz lejár] >='" & pt.SQL.SqlDatum(DateAdd(DateInterval.Day, -30, Now), False, False) & "' AND [Licensz lejár] <= '" & pt.SQL.SqlDatum(DateAdd(DateInterval.Day, 30, Now), False, False) & "' " &
            "GROUP BY [Modul neve],[pt_most_modulok_ID] "

        dtLejaroModulok = pt.SQL.Sql2DataTable(cSqlLejaroModulok, False, Nothing)

        grd_Modulok.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill

        grd_Modulok.DataSource = dtLejaroModulok
        grd_Modulok.Columns("pt_most_modulok_id").Visible = False
        dtNap = pt.SQL.Sql2DataTable("SELECT MIN([Licensz lejár]) AS [Licensz lejár] FROM pt_x_modulok SET " &
                                          "WHERE [Licensz lejár] >='" & pt.SQL.SqlDatum(DateAdd(DateInterval.Day, -60, Now), False, False) & "' AND [Licensz lejár] <= '" & pt.SQL.SqlDatum(DateAdd(DateInterval.Day, 30, Now), False, False) & "' ", False, Nothing)
        Dim iHatraevoNapSzama As Integer
        ' DateDiff counts calendar-day boundaries, so an expiry two days ahead gives 2 and a past
        ' expiry gives a negative value.
        iHatraevoNapSzama = DateDiff(DateInterval.Day, Now(), dtNap.Rows(0).Item(0))

        If iHatraevoNapSzama <= 0 Then
            Me.Close()
        End If

        ' The comparison uses the same yyyy.MM.dd text written when silencing, so a new earliest
        ' date shows the notice again.
        If dtNap.Rows.Count > 0 AndAlso pt.RegRead(Me.Name & "_" & lnk_ErtesitesKikapcsolasa.Name, "") = Format(dtNap.Rows(0).Item(0), "yyyy.MM.dd") Then
            Me.Close()
        End If
        If iHatraevoNapSzama > 0 Then

            lbl_HatralevoNapokSzama.Text = iHatraevoNapSzama
        Else
            lbl_HatralevoNapokSzama.Text = 0
        End If

    End Sub

    Private Sub lnk_Tajekoztatas_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_Tajekoztatas.LinkClicked
        pt.Dolgozom(Me, True)
        Process.Start("https://vendor.example/aszf")
        pt.Dolgozom(Me, False)
    End Sub

    Private Sub frm_x_LejartModulokErtesitoje_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then tmr_Load.Enabled = True
    End Sub

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub lnk_ErtesitesKikapcsolasa_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_ErtesitesKikapcsolasa.LinkClicked
        If MsgBox("Lejárati dátum: " & Format(dtNap.Rows(0).Item(0), "yyyy.MM.dd") & vbCrLf & vbCrLf & pt.K(ToolTip1.GetToolTip(lnk_ErtesitesKikapcsolasa)), vbQuestion + vbYesNo, lnk_ErtesitesKikapcsolasa.Text) = vbYes Then
            ' The key combines the form and link names and is read back by the timer's load check.
            pt.RegWrite(Me.Name & "_" & lnk_ErtesitesKikapcsolasa.Name, Format(dtNap.Rows(0).Item(0), "yyyy.MM.dd"))
            MsgBox("A " & dtNap.Rows(0).Item(0) & " napon lejáró modulok értesítőjének kikapcsolása megtörtént. A Súgó / Névjegy menüben a modulok és azok lejárata bármikor megtekinthető.", vbInformation, lnk_ErtesitesKikapcsolasa.Text)
        End If
    End Sub

    Private Sub frm_x_LejartModulokErtesitoje_Closed(sender As Object, e As EventArgs) Handles Me.Closed

    End Sub

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub
End Class
