''' <summary>
''' A dialog in which the user ticks which fields to print, picks a value in cmb_Sorrend and picks
''' portrait or landscape. Named presets of these choices are stored in
''' pt_x_usrgrd_tablazat_nyomtatasa, scoped by usrgrd.cTablaNeve, so usrgrd must be set before the
''' form is shown. Showing the form fills the preset list. Choosing a preset ticks its fields and
''' restores its order and orientation. Saving rewrites the chosen preset in one transaction. The
''' Rendben button closes with OK only when KotelezokRendben passes.
''' </summary>
Public Class frm_x_TablazatNyomtatasa_Adatlap
    ''' <summary>
    ''' False while the preset combo is being refilled, so SelectedIndexChanged events raised by the
    ''' refill do not query the database or overwrite the ticks.
    ''' </summary>
    Private lLoaded As Boolean = False
    Public usrgrd As usr_datagridview = Nothing

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        ' A failed check leaves the dialog open and DialogResult unset.
        If Not KotelezokRendben() Then Exit Sub

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub lnk_OsszesBejelol_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_OsszesBejelol.LinkClicked
        For i As Integer = 0 To CheckedListBox1.Items.Count - 1
            Me.CheckedListBox1.SetItemCheckState(i, CheckState.Checked)
        Next
    End Sub

    Private Sub lnk_KijelolesForditasa_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_KijelolesForditasa.LinkClicked
        ' Inverts each item, so checked items become unchecked and the rest become checked.
        For i As Integer = 0 To CheckedListBox1.Items.Count - 1
            If Me.CheckedListBox1.GetItemCheckState(i) = CheckState.Checked Then
                Me.CheckedListBox1.SetItemCheckState(i, CheckState.Unchecked)
            Else
                Me.CheckedListBox1.SetItemCheckState(i, CheckState.Checked)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Stops at the first failing rule: the field list is checked before cmb_Sorrend.
    ''' </summary>
    Private Function KotelezokRendben() As Boolean
        KotelezokRendben = False

        If CheckedListBox1.CheckedItems.Count = 0 Then
            pt.SetError(CheckedListBox1, ErrorProvider1, "Legalább egy oszlopot ki kell jelölni.") : Exit Function
        ElseIf pt.ComboBoxUres(cmb_Sorrend, ErrorProvider1, False, Nothing) Then
            Exit Function
        End If

        KotelezokRendben = True
    End Function

    Private Sub cmd_BeallitasMentese_Click(sender As Object, e As EventArgs) Handles cmd_BeallitasMentese.Click
        If Not KotelezokRendben() Then Exit Sub

        Dim cBeallitasNeve As String = ""
        cBeallitasNeve = InputBox(Me.ToolTip1.GetToolTip(Me.cmd_BeallitasMentese), Me.cmd_BeallitasMentese.Text, pt.Strim(cmb_MentettBeallitasok.Text, "", False))
        cBeallitasNeve = pt.Strim(pt.SLeft(cBeallitasNeve, 100), "", False)
        ' A cancelled InputBox also yields an empty name here, so nothing is written.
        If cBeallitasNeve = "" Then Exit Sub

        pt.SQL.BeginTransaction("Adatbázis művelet", IsolationLevel.ReadCommitted, Nothing)
        ' Deleting first inside the same transaction makes saving under an existing name replace
        ' that preset rather than add to it.
        pt.SQL.Add2Transaction("DELETE FROM pt_x_usrgrd_tablazat_nyomtatasa WHERE [Tábla neve]='" & pt.SqlT(usrgrd.cTablaNeve, -1, -1) & "' AND [Lista elnevezése]='" & pt.SqlT(cBeallitasNeve, -1, -1) & "'", -1, -1, False, "id")

        ' Each ticked field gets one row whose Sorrend is its 1-based position among the checked
        ' items, for example the third ticked item gets 3. Every row repeats the order text and
        ' orientation.
        For i As Integer = 0 To CheckedListBox1.CheckedItems.Count - 1
            pt.SQL.Add2Transaction("INSERT INTO pt_x_usrgrd_tablazat_nyomtatasa SET" &
                           " [Tábla neve]='" & pt.SqlT(usrgrd.cTablaNeve, -1, -1) & "'" &
                           ",[Lista elnevezése]='" & pt.SqlT(cBeallitasNeve, -1, -1) & "'" &
                           ",[Mező neve]='" & pt.SqlT(CheckedListBox1.CheckedItems.Item(i), -1, -1) & "'" &
                           ",[Sorrend]=" & (i + 1) & "" &
                           ",[Nyomtatás sorrend]='" & pt.SqlT(cmb_Sorrend.Text, -1, -1) & "'" &
                           ",[Fekvő]=" & IIf(rdo_Fekvo.Checked, "TRUE", "FALSE"), -1, -1, False, "id")
        Next
        ' The list is refreshed only after a successful commit. Selecting the new name afterwards
        ' re-applies the saved preset through SelectedIndexChanged.
        If pt.SQL.EndTransaction Then
            MentettBeallitasokBetoltese()

            pt.CmbSelect(cmb_MentettBeallitasok, cBeallitasNeve, False, False)

            pt_MsgBox.MsgBox("Kész: " & cmd_BeallitasMentese.Text, MsgBoxStyle.Information, cmd_BeallitasMentese.Text)
        End If
    End Sub

    Private Sub frm_x_TablazatNyomtatasa_Adatlap_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
    Private Sub MentettBeallitasokBetoltese()
        lLoaded = False

        ' DISTINCT is needed because a preset is stored as one row per field.
        pt.SQL.Sql2ComboBox("SELECT DISTINCT [Lista elnevezése],1 FROM pt_x_usrgrd_tablazat_nyomtatasa WHERE [Tábla neve]='" & pt.SqlT(usrgrd.cTablaNeve, -1, -1) & "' ORDER BY [Lista elnevezése]", cmb_MentettBeallitasok, Nothing, False, "", "Összes")
        ' Starts with no preset selected, so opening the form applies none.
        cmb_MentettBeallitasok.SelectedIndex = -1

        lLoaded = True
    End Sub

    Private Sub frm_x_TablazatNyomtatasa_Adatlap_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
        If Me.Visible Then
            MentettBeallitasokBetoltese()
            lLoaded = True
        End If
    End Sub

    Private Sub cmb_MentettBeallitasok_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_MentettBeallitasok.SelectedIndexChanged
        If Not lLoaded Then Exit Sub

        Dim dt As DataTable = pt.SQL.Sql2DataTable("SELECT * FROM pt_x_usrgrd_tablazat_nyomtatasa WHERE [Tábla neve]='" & pt.SqlT(usrgrd.cTablaNeve, -1, -1) & "' AND [Lista elnevezése]='" & pt.SqlT(cmb_MentettBeallitasok.Text, -1, -1) & "'", False, Nothing)

        ' Clears every tick first, so fields absent from the preset end up unchecked.
        For i As Integer = 0 To CheckedListBox1.Items.Count - 1
            Me.CheckedListBox1.SetItemCheckState(i, CheckState.Unchecked)
        Next

        For i As Integer = 0 To dt.Rows.Count - 1
            For j As Integer = 0 To CheckedListBox1.Items.Count - 1
                ' Saved names not found in the list are skipped. Exit For stops at the first
                ' matching item.
                If CheckedListBox1.Items.Item(j) = dt.Rows(i).Item("Mező neve") Then
                    CheckedListBox1.SetItemCheckState(j, CheckState.Checked)
                    Exit For
                End If
            Next
        Next

        ' An unknown or empty preset leaves everything unticked and keeps the current order and
        ' orientation.
        If dt.Rows.Count = 0 Then Exit Sub

        If pt.Strim(dt.Rows.Item(0)("Nyomtatás sorrend"), "", False) <> "" Then pt.CmbSelect(cmb_Sorrend, pt.Strim(dt.Rows.Item(0)("Nyomtatás sorrend"), "", False), True, False)

        ' Orientation and order are read from the first row only, since saving writes the same
        ' values on every row.
        If dt.Rows.Item(0)("Fekvő") Then
            rdo_Fekvo.Checked = True
        Else
            rdo_Allo.Checked = True
        End If
    End Sub
End Class
