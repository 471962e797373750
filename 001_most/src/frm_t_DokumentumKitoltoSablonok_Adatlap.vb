''' <summary>
''' Edits one document template row. When the form becomes visible, a timer tick does the following:
''' it loads the row named by nPt_t_dokumentum_sablon_id (if positive) into the name box, rich text
''' editor and active checkbox; it then fills the field combo with general fields, a "---" separator
''' and a list chosen by nBizonylatAlapja_ID. The insert button places the chosen field as
''' "&lt;name&gt;" at the caret. OK checks that the name is unique and the text is non-empty,
''' inserts or updates the row, and closes with DialogResult.OK. Callers must set both public fields
''' before showing the form.
''' </summary>
Public Class frm_t_DokumentumKitoltoSablonok_Adatlap
    ''' <summary>
    ''' Picks the extra field list shown in the combo: 1 to 4 each add one list, and any other value
    ''' adds only the general fields. A loaded row overwrites it, and it is saved back unchanged.
    ''' </summary>
    Public nBizonylatAlapja_ID As Integer = 0
    ''' <summary>
    ''' Zero means a new template, saved by INSERT. A positive value loads that row and saves by
    ''' UPDATE.
    ''' </summary>
    Public nPt_t_dokumentum_sablon_id As Integer = 0
    Private Sub frm_t_DokumentumKitoltoSablonok_Adatlap_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TabPage1.Text = Me.Text
    End Sub
    Private Sub cmd_Elonezet_Click(sender As System.Object, e As System.EventArgs)
        ' TextLength counts plain characters, so formatting without any text still counts as
        ' empty.
        If Usr_RichTextBox1.RichTextBox1.TextLength = 0 Then pt.SetError(Usr_RichTextBox1, ErrorProvider1, "Nincs szöveg.") : Exit Sub
    End Sub

    Private Sub frm_t_DokumentumKitoltoSablonok_Adatlap_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            ' The tick disables the timer first, so each showing triggers one load.
            tmr_Load.Enabled = True
        End If
    End Sub

    Private Sub tmr_Load_Tick(sender As Object, e As EventArgs) Handles tmr_Load.Tick
        tmr_Load.Enabled = False
        ' Rows(0) assumes the id exists; a missing row throws here.
        If (nPt_t_dokumentum_sablon_id > 0) Then
            Dim ssql As String = "SELECT * FROM pt_t_dokumentum_sablon WHERE [id]=" & nPt_t_dokumentum_sablon_id & " LIMIT 1"
            Dim dt As DataTable = SQL.Sql2DataTable(ssql, False, Nothing)
            nBizonylatAlapja_ID = CInt(dt.Rows(0).Item("BizonylatAlapja id"))
            txt_DokuSablonNeve.Text = CStr(dt.Rows(0).Item("Dokumentum sablon elnevezése"))
            ' Sql2Rtf reverses the Rtf2Sql conversion used when saving.
            Usr_RichTextBox1.RichTextBox1.Rtf = pt.Sql2Rtf(CStr(dt.Rows(0).Item("Formázott szöveg")))
            chk_Aktiv.CheckState = If(CBool(dt.Rows(0).Item("Aktív")), CheckState.Checked, CheckState.Unchecked)
            dt.Dispose()
        End If
        Dim i As Integer
        ' Clearing first keeps repeated showings from duplicating the items.
        cmb_Adatmezo.Items.Clear()
        For i = 0 To UBound(pt.aDokukitoltoMezok_altalanos)
            cmb_Adatmezo.Items.Add(pt.aDokukitoltoMezok_altalanos(i))
        Next
        cmb_Adatmezo.Items.Add("---")

        ' Example: with ID 2 the combo holds the general fields, then "---", then the pt_t_tetel
        ' fields.
        Select Case nBizonylatAlapja_ID
            Case 1
                For i = 0 To UBound(pt.aDokukitoltoMezok_pt_t_ugyfel)
                    cmb_Adatmezo.Items.Add(pt.aDokukitoltoMezok_pt_t_ugyfel(i))
                Next
            Case 2
                For i = 0 To UBound(pt.aDokukitoltoMezok_pt_t_tetel)
                    cmb_Adatmezo.Items.Add(pt.aDokukitoltoMezok_pt_t_tetel(i))
                Next
            Case 3
                For i = 0 To UBound(pt.aDokukitoltoMezok_pt_m_bizonylat_fej)
                    cmb_Adatmezo.Items.Add(pt.aDokukitoltoMezok_pt_m_bizonylat_fej(i))
                Next
            Case 4
                For i = 0 To UBound(pt.aDokukitoltoMezok_pt_v_sz_bejelentetthiba)
                    cmb_Adatmezo.Items.Add(pt.aDokukitoltoMezok_pt_v_sz_bejelentetthiba(i))
                Next
        End Select
    End Sub

    ''' <summary>
    ''' This handler has no Handles clause; Leave1 is the one wired to the event.
    ''' </summary>
    Private Sub Usr_RichTextBox1_Leave(sender As Object, e As EventArgs)
        Me.AcceptButton = cmd_Rendben
    End Sub

    Private Sub cmd_Rendben_Click(sender As System.Object, e As System.EventArgs) Handles cmd_Rendben.Click
        ErrorProvider1.Clear()
        If TextBoxUres(txt_DokuSablonNeve, ErrorProvider1, Nothing) Then
            Exit Sub
        End If
        ' Excluding the current id lets an edited template keep its own name without tripping the
        ' duplicate check.
        Dim dt As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_t_dokumentum_sablon WHERE [Dokumentum sablon elnevezése]='" & SqlT(txt_DokuSablonNeve.Text, -1, -1) & "' AND [id]<>" & nPt_t_dokumentum_sablon_id & " LIMIT 1", False, Nothing)
        If dt.Rows.Count <> 0 Then pt.SetError(txt_DokuSablonNeve, ErrorProvider1, "Van már ilyen elnevezésű sablon.") : Exit Sub
        If Usr_RichTextBox1.RichTextBox1.TextLength = 0 Then pt.SetError(Usr_RichTextBox1, ErrorProvider1, "Nincs szöveg.") : Exit Sub

        ' Both branches store the RTF and the plain text in separate columns, so the two always
        ' come from the same editor state.
        If nPt_t_dokumentum_sablon_id = 0 Then
            SQL.Sql2Execute("INSERT INTO pt_t_dokumentum_sablon SET " &
                               "[BizonylatAlapja id]=" & nBizonylatAlapja_ID & "," &
                               "[Dokumentum sablon elnevezése]='" & SqlT(txt_DokuSablonNeve.Text, -1, -1) & "'," &
                               "[Formázott szöveg]='" & Rtf2Sql(Usr_RichTextBox1.RichTextBox1.Rtf) & "'," &
                               "[Aktív]=" & IIf(chk_Aktiv.CheckState = CheckState.Checked, "TRUE", "FALSE") & "," &
                               "[Szöveg]='" & SqlT(Usr_RichTextBox1.RichTextBox1.Text, -1, -1) & "'" &
                               "", False, -1, True, 60, -1, "", "id")
        Else
            SQL.Sql2Execute("UPDATE pt_t_dokumentum_sablon SET " &
                               "[BizonylatAlapja id]=" & nBizonylatAlapja_ID & "," &
                               "[Dokumentum sablon elnevezése]='" & SqlT(txt_DokuSablonNeve.Text, -1, -1) & "'," &
                               "[Formázott szöveg]='" & Rtf2Sql(Usr_RichTextBox1.RichTextBox1.Rtf) & "'," &
                               "[Szöveg]='" & SqlT(Usr_RichTextBox1.RichTextBox1.Text, -1, -1) & "'," &
                               "[Aktív]=" & IIf(chk_Aktiv.CheckState = CheckState.Checked, "TRUE", "FALSE") & " " &
                               "WHERE [id]=" & nPt_t_dokumentum_sablon_id & " " &
                               "LIMIT 1",
                               False, -1, True, 60, -1, "", "id"
                           )
        End If
        ' Setting DialogResult before Close tells the caller the row was saved.
        Me.DialogResult = DialogResult.OK : Me.Close()
    End Sub

    Private Sub cmd_Megsem_Click(sender As System.Object, e As System.EventArgs) Handles cmd_Megsem.Click

        Me.DialogResult = DialogResult.Cancel : Me.Close()
    End Sub

    Private Sub cmd_Beszur_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmd_Beszur.Click
        ErrorProvider1.Clear()
        ' SelectedIndex is -1 when nothing is chosen. The "---" separator is selectable but is not
        ' a field, so it is rejected too.
        If cmb_Adatmezo.SelectedIndex < 0 Or cmb_Adatmezo.Text = "---" Then pt.SetError(cmb_Adatmezo, ErrorProvider1, "Nincs kiválasztva adatmező") : Exit Sub
        ' Assigning SelectedText replaces any highlighted text or inserts at the caret, e.g.
        ' "<field>".
        Usr_RichTextBox1.RichTextBox1.SelectedText = "<" & cmb_Adatmezo.Text & ">"
    End Sub

    Private Sub Usr_RichTextBox1_Enter(sender As Object, e As EventArgs) Handles Usr_RichTextBox1.Enter
        ' Without an AcceptButton, Enter inside the editor adds a line break instead of triggering
        ' OK; Leave1 restores it.
        Me.AcceptButton = Nothing
    End Sub

    Private Sub Usr_RichTextBox1_Leave1(sender As Object, e As EventArgs) Handles Usr_RichTextBox1.Leave
        Me.AcceptButton = cmd_Rendben
    End Sub
End Class
