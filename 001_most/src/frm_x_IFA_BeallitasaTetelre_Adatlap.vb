''' <summary>
''' Lets the user set the IFA values for one pt_t_tetel row, whose id the caller puts in
''' nPt_t_tetel_id before showing the form. Once the form becomes visible, a timer tick loads the
''' item's name and any existing pt_t_tetel_ifa row into the controls. Rendben validates the inputs,
''' then inserts or updates that row and closes with OK; Megsem closes with Cancel. The loaded
''' dtPt_t_tetel_ifa table is shared between loading and saving: its row count picks INSERT or
''' UPDATE, and its row supplies the id for the WHERE clause.
''' </summary>
Public Class frm_x_IFA_BeallitasaTetelre_Adatlap
    ''' <summary>
    ''' Must be set before the form is shown, because both loading and saving build their SQL from
    ''' it.
    ''' </summary>
    Public nPt_t_tetel_id As Integer
    Private dtPt_t_tetel As DataTable
    Private dtPt_t_tetel_ifa As DataTable

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        ErrorProvider1.Clear()

        ' Exactly one of the amount and the percentage must be nonzero. For example, 500 and 0
        ' passes, 500 and 27 stops here, and 0 and 0 stops at the next check.
        If nud_IFA_erteke.Value > 0 And nud_IFA_szazaleka.Value > 0 Then
            pt.SetError(nud_IFA_erteke, ErrorProvider1, "Csak az egyik érték adható meg!")
            pt.SetError(nud_IFA_szazaleka, ErrorProvider1, "Csak az egyik érték adható meg!")

            Exit Sub
        End If

        If nud_IFA_erteke.Value = 0 And nud_IFA_szazaleka.Value = 0 Then
            pt.SetError(nud_IFA_erteke, ErrorProvider1, "Valamelyik értéket be kell állítani!")
            pt.SetError(nud_IFA_szazaleka, ErrorProvider1, "Valamelyik értéket be kell állítani!")

            Exit Sub
        End If

        ' Equal minimum and maximum values are accepted.
        If nud_IFA_minimum.Value > nud_IFA_maximum.Value Then
            pt.SetError(nud_IFA_maximum, ErrorProvider1, "A minimum és maximum értékek hibásak.")

            Exit Sub
        End If

        If pt.TextBoxUres(txt_IFA_megnevezése, ErrorProvider1, Nothing) Then Exit Sub

        Dim S As String = ""

        ' Both statements share the same SET column list. Only the keyword and the WHERE clause
        ' differ.
        If dtPt_t_tetel_ifa.Rows.Count = 0 Then
            S += "INSERT INTO pt_t_tetel_ifa SET "
        Else
            S += "UPDATE pt_t_tetel_ifa SET "
        End If
        S += "[pt_t_tetel_id]=" & nPt_t_tetel_id & ","
        S += "[IFA mértéke]=" & pt.SqlSzam(nud_IFA_szazaleka.Value, False) & ","
        S += "[IFA minimális értéke]=" & pt.SqlSzam(nud_IFA_minimum.Value, False) & ","
        S += "[IFA maximális értéke]=" & pt.SqlSzam(nud_IFA_maximum.Value, False) & ","
        S += "[IFA megnevezése bizonylaton]='" & pt.SqlT(txt_IFA_megnevezése.Text, -1, -1) & "',"
        S += "[IFA értéke]=" & pt.SqlSzam(nud_IFA_erteke.Value, False) & " "
        ' The load query uses LIMIT 1, so the count is 0 or 1. The WHERE clause is appended only
        ' for UPDATE.
        If dtPt_t_tetel_ifa.Rows.Count = 1 Then S += "WHERE [id]=" & dtPt_t_tetel_ifa.Rows(0).Item("id")

        pt.SQL.Sql2Execute(S, False, -1, True, 60, -1, "", "id")

        DialogResult = Windows.Forms.DialogResult.OK
        Close()
    End Sub

    Private Sub frm_x_IFA_BeallitasaTetelre_Adatlap_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub

    Private Sub frm_x_IFA_BeallitasaTetelre_Adatlap_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' Loading runs on the timer's next tick rather than in this handler. It repeats each time
        ' the form becomes visible again.
        If Visible Then tmr_Load.Enabled = True
    End Sub

    Private Sub tmr_Load_Tick(sender As Object, e As EventArgs) Handles tmr_Load.Tick
        tmr_Load.Enabled = False

        dtPt_t_tetel = pt.SQL.Sql2DataTable("SELECT * FROM pt_t_tetel WHERE [id]=" & nPt_t_tetel_id & " LIMIT 1", False, Nothing)

        ' Reads the first row directly, so the item row must exist.
        txt_tetelMegnevezese.Text = dtPt_t_tetel.Rows(0).Item("Megnevezés")

        dtPt_t_tetel_ifa = pt.SQL.Sql2DataTable("SELECT * FROM pt_t_tetel_ifa WHERE [pt_t_tetel_id]=" & nPt_t_tetel_id & " LIMIT 1", False, Nothing)

        ' With no IFA row, the controls keep their current values, and saving will INSERT.
        If dtPt_t_tetel_ifa.Rows.Count = 1 Then
            nud_IFA_szazaleka.Value = dtPt_t_tetel_ifa.Rows(0).Item("IFA mértéke")
            nud_IFA_minimum.Value = dtPt_t_tetel_ifa.Rows(0).Item("IFA minimális értéke")
            nud_IFA_maximum.Value = dtPt_t_tetel_ifa.Rows(0).Item("IFA maximális értéke")

            nud_IFA_erteke.Value = dtPt_t_tetel_ifa.Rows(0).Item("IFA értéke")

            txt_IFA_megnevezése.Text = pt.Strim(dtPt_t_tetel_ifa.Rows(0).Item("IFA megnevezése bizonylaton"), "", False)
        End If
    End Sub

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Close()
    End Sub

    Private Sub lnk_EdiKodMiEz_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_IfaMiEz.LinkClicked
        pt.Dolgozom(Me, True)

        System.Diagnostics.Process.Start("http://most.vendor.example/node/484")

        pt.Dolgozom(Me, False)
    End Sub
End Class
