Public Class frm_x_NavOnlineSzamlaStatuszAttekinto
    ''' <summary>
    ''' Id of the pt_m_bizonylat_fej row to show. It must be set before the form becomes visible,
    ''' because the timer tick concatenates it straight into the SQL text.
    ''' </summary>
    Public nPt_m_bizonylat_fej_id As Integer
    ''' <summary>
    ''' Holds the header row loaded on each tick; only row 0 is ever read.
    ''' </summary>
    Dim dtFej As DataTable

    Private Sub cmd_Bezar_Click(sender As Object, e As EventArgs) Handles cmd_Bezar.Click
        Me.Close()
    End Sub

    Private Sub frm_x_NavOnlineSzamlaStatuszAttekinto_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    End Sub

    Private Sub frm_x_NavOnlineSzamlaStatuszAttekinto_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' The loading is deferred to the timer so the form can paint first, and it runs again
        ' every time the form becomes visible.
        If Me.Visible Then tmr_Load.Enabled = True
    End Sub

    Private Sub tmr_Load_Tick(sender As Object, e As EventArgs) Handles tmr_Load.Tick
        ' The timer is switched off first so that each showing of the form triggers exactly one
        ' load.
        tmr_Load.Enabled = False
        pt.Dolgozom(Me, True)
        Me.UseWaitCursor = True
        Me.Refresh()
        Application.DoEvents()

        ' Filtering on id with LIMIT 1 gives at most one row. An empty result makes the Rows(0)
        ' reads below throw.
        dtFej = pt.SQL.Sql2DataTable("SELECT * FROM pt_m_bizonylat_fej WHERE [id]=" & nPt_m_bizonylat_fej_id & " LIMIT 1", False, Nothing)
        txt_SzamlaSorszama.Text = dtFej.Rows(0)("Bizonylat sorszám")
        txt_TransactionID.Text = dtFej.Rows(0)("NAV Online Számla TransactionID")
        txt_InvoiceStatus.Text = dtFej.Rows(0)("NAV Online Számla invoiceStatus")
        ' A NULL timestamp shows the localized "Soha" text instead of a date.
        If IsDBNull(dtFej.Rows(0)("NAV Online Számla invoiceStatus utoljára frissítve")) Then
            txt_UtoljaraFrissitve.Text = pt_dic.x("Soha")
        Else
            txt_UtoljaraFrissitve.Text = dtFej.Rows(0)("NAV Online Számla invoiceStatus utoljára frissítve")
        End If

        ' The stored XML columns hold the UTF-8 bytes as Base64 text. Base642Txt reports malformed
        ' input.
        Dim sTmpValasz = pt.Base642Txt(dtFej.Rows(0)("NAV Online Számla XML válasz beküldésre"), True)
        ' The second argument is built as "nav_valasz_" plus the invoice number, while the
        ' submitted XML below passes the bare invoice number.
        usr_BekuldeskorKapottValasz.Ini(sTmpValasz, "nav_valasz_" & txt_SzamlaSorszama.Text, "xml")
        ' The label stays visible while the blocking server query runs. The Refresh and DoEvents
        ' calls below make it appear before that call starts.
        lbl_AdatokLekereseNavSzerverrol.Visible = True
        usr_BekuldottSzamlaAdat.Ini(pt.Base642Txt(dtFej.Rows(0)("NAV Online Számla beküldött XML"), True), txt_SzamlaSorszama.Text, "xml")

        Me.Refresh()
        Application.DoEvents()

        Dim objNAV As New cls_NAV_2018_onlineszamla("", "", "", "", False, "Nincs", "", "", "", False, "")
        ' Without a NAV connection (no token, e.g. in demo mode) the query gives False: the grid stays empty.
        DataGridView1.DataSource = TryCast(objNAV.queryInvoiceStatus2Object(dtFej.Rows(0)("NAV Online Számla TransactionID")), Array)
        ' Sizing runs on whatever columns the grid has after binding.
        AutoMeretez(DataGridView1)

        lbl_AdatokLekereseNavSzerverrol.Visible = False

        Me.UseWaitCursor = False
        pt.Dolgozom(Me, False)
    End Sub

    Sub AutoMeretez(grd As DataGridView)
        ' The wrap mode is set on the whole grid on every pass, and only the auto-size mode
        ' differs per column. With zero columns the loop body never runs, so wrapping is not set.
        For n = 0 To grd.Columns.Count - 1
            grd.DefaultCellStyle.WrapMode = DataGridViewTriState.True
            grd.Columns(n).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        Next
        ' This line always targets DataGridView1, whatever grid is passed in.
        DataGridView1.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells
    End Sub

    Private Sub lnk_SzamlaANNUL_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)

    End Sub

    Private Sub lnk_TechnikaiErvenytelenites_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_TechnikaiErvenytelenites.LinkClicked
        Dim objNAV As New cls_NAV_2018_onlineszamla("", "", "", "", False, "Nincs", "", "", "", False, "")
        ' The call receives an array holding only this header id. On True the form closes with
        ' DialogResult.OK, and on False it stays open.
        If objNAV.SzamlaTechnikaiErvenytelenites(New Integer() {nPt_m_bizonylat_fej_id}) Then
            DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub lnk_XmlViewer_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)

    End Sub

    Private Sub Label5_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Builds the help text with one CRLF-terminated line per invoiceStatus value, then shows
        ' it as an information box.
        Dim sTmp As String = ""
        sTmp &= "Az invoiceStatus jelzi egy egyes számlákra vonatkozó adatszolgáltatások feldolgozási állapotát:" & vbCrLf
        sTmp &= "RECEIVED = az adott indexen lévő számlaadat-szolgáltatás befogadásra került." & vbCrLf
        sTmp &= "PROCESSING = az adott indexen lévő számlaadat-szolgáltatás feldolgozása megkezdődött." & vbCrLf
        sTmp &= "SAVED = az adott indexen lévő számlaadat-szolgáltatás feldolgozása során blokkoló hiba nem lépett fel, a számla mentésre került, de a feldolgozás még nem fejeződött be." & vbCrLf
        sTmp &= "DONE = az adott indexen lévő számlaadat-szolgáltatás feldolgozása sikeresen befejeződött." & vbCrLf
        sTmp &= "ABORTED = az adott indexen lévő számlaadat-szolgáltatás feldolgozása sikertelen volt." & vbCrLf
        pt_MsgBox.MsgBox(sTmp, vbInformation, Nothing)
    End Sub
End Class
