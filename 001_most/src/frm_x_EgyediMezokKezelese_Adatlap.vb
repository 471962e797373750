''' <summary>
''' Lets the user define or edit a row of the pt_x_egyedimezo table, and only validates input
''' without saving anything, leaving the caller to read the controls once DialogResult is OK. Each
''' time the form is shown, the type list is refilled from pt_crm.aEgyediMezoTipusok, and a positive
''' nID loads that row and locks the name and type fields. Choosing a type enables the list-values
''' box only for type id 50. The OK button checks the name against the owner form's base table
''' columns and existing rows, then requires a type and, when enabled, list values. For a new field,
''' Owner must be a frm_x_EgyediMezokKezelese.
''' </summary>
Public Class frm_x_EgyediMezokKezelese_Adatlap
    ''' <summary>
    ''' Set before showing: -1 (or any value up to 0) opens an empty form for a new field, while a
    ''' positive value must be the id of an existing row, because Rows(0) is read without a check.
    ''' </summary>
    Public nID As Integer = -1

    Private Sub frm_x_EgyediMezokKezelese_Adatlap_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Runs on every show, so the combo is cleared first to avoid duplicate items; item positions
    ''' match array indexes, which the type change handler relies on.
    ''' </summary>
    Private Sub frm_x_EgyediMezokKezelese_Adatlap_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
        If Me.Visible Then

            TabPage1.Text = Me.Text

            cmb_AdatTipus.Items.Clear()
            For i As Integer = 0 To UBound(pt_crm.aEgyediMezoTipusok)
                cmb_AdatTipus.Items.Add(pt_crm.aEgyediMezoTipusok(i).cMegnevezes)
            Next
            If (nID > 0) Then
                Dim rsMezo As DataTable = pt.SQL.Sql2DataTable("SELECT * FROM pt_x_egyedimezo WHERE [id]=" & nID & " LIMIT 1", False, Nothing)

                txt_Elnevezes.Text = rsMezo.Rows(0).Item("Mező neve")
                ' A disabled name box marks edit mode, and cmd_Rendben_Click skips the uniqueness
                ' checks when it sees it.
                txt_Elnevezes.Enabled = False
                txt_Megjegyzes.Text = rsMezo.Rows(0).Item("Mező megjegyzés")
                chk_Kotelezo.CheckState = IIf(rsMezo.Rows(0).Item("Kötelező"), CheckState.Checked, CheckState.Unchecked)
                chk_Egyedi.CheckState = IIf(rsMezo.Rows(0).Item("Egyedi"), CheckState.Checked, CheckState.Unchecked)
                txt_FelsorolasErtekei.Text = rsMezo.Rows(0).Item("Felsorolás értékei")

                ' The stored type id is turned into its display entry, and that entry is selected
                ' in the combo.
                pt.CmbSelect(cmb_AdatTipus, pt_crm.Id2EgyediMezoTipus(rsMezo.Rows(0).Item("Mező típusa id")), False, False)
                chk_BizonylatonKinyomtatni.CheckState = IIf(rsMezo.Rows(0).Item("Bizonylaton legyen kinyomtatva"), CheckState.Checked, CheckState.Unchecked)
                cmb_AdatTipus.Enabled = False

            End If
        End If
    End Sub

    Private Sub cmb_AdatTipus_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_AdatTipus.SelectedIndexChanged
        ' Disabled first, so no selection or any type other than 50 leaves the list-values box
        ' off; its EnabledChanged handler keeps the label in step.
        txt_FelsorolasErtekei.Enabled = False
        If (cmb_AdatTipus.SelectedIndex >= 0) Then
            ToolTip1.SetToolTip(sender, pt_crm.aEgyediMezoTipusok(cmb_AdatTipus.SelectedIndex).cMegjegyzes)
            If (pt_crm.aEgyediMezoTipusok(cmb_AdatTipus.SelectedIndex).nId = 50) Then ' Ha felsorlás
                txt_FelsorolasErtekei.Enabled = True
            End If
        End If
    End Sub

    Private Sub txt_FelsorolasErtekei_EnabledChanged(sender As Object, e As EventArgs) Handles txt_FelsorolasErtekei.EnabledChanged
        lbl_FelsorolasErtekei.Enabled = txt_FelsorolasErtekei.Enabled
    End Sub

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        ErrorProvider1.Clear()
        If (pt.TextBoxUres(txt_Elnevezes, ErrorProvider1, Nothing)) Then Exit Sub
        If (txt_Elnevezes.Enabled()) Then   ' Csak új bejegyzés esetén ellenőrizd, hogy ne legyen azonos nevű
            ' The cast fails at runtime if the form was shown with a different kind of owner.
            Dim frmSzulo As frm_x_EgyediMezokKezelese = Owner
            ' LIMIT 0 returns only the column schema, so each caption can be compared with the
            ' typed name after both pass through pt.UA.
            Dim rs As DataTable = pt.SQL.Sql2DataTable("SELECT * FROM " & frmSzulo.cAlapTablaNeve & " LIMIT 0", False, Nothing)
            For i As Integer = 0 To rs.Columns.Count - 1
                If (pt.UA(rs.Columns(i).Caption, -1) = pt.UA(txt_Elnevezes.Text, -1)) Then
                    pt.SetError(txt_Elnevezes, ErrorProvider1, "Már van ilyen elnevezésű mező az alap táblában.")
                    Exit Sub
                End If
            Next
            ' Both sides are lowered before comparing, so a name differing only in case counts as
            ' taken.
            rs = pt.SQL.Sql2DataTable("SELECT * FROM pt_x_egyedimezo WHERE LOWER([Mező neve]) = LOWER('" & pt.SqlT(txt_Elnevezes.Text, -1, -1) & "') AND [Tábla neve]='" & frmSzulo.cAlapTablaNeve & "' LIMIT 1", False, Nothing)
            If (rs.Rows.Count() <> 0) Then
                pt.SetError(txt_Elnevezes, ErrorProvider1, "Már van ilyen elnevezésű mező!")
                Exit Sub
            End If
        End If
        ' Checks run in order (name, type, list values), and the first failure exits, so the
        ' dialog stays open with that error shown.
        If (pt.ComboBoxUres(cmb_AdatTipus, ErrorProvider1, False, Nothing)) Then Exit Sub
        If (txt_FelsorolasErtekei.Enabled()) Then
            If (pt.TextBoxUres(txt_FelsorolasErtekei, ErrorProvider1, Nothing)) Then Exit Sub
        End If
        ' Only reached once every check passes.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub txt_FelsorolasErtekei_GotFocus(sender As Object, e As EventArgs) Handles txt_FelsorolasErtekei.GotFocus
        ' While this box has focus, Enter no longer clicks OK; LostFocus restores cmd_Rendben as
        ' the accept button.
        Me.AcceptButton = Nothing
    End Sub
    Private Sub txt_FelsorolasErtekei_LostFocus(sender As Object, e As EventArgs) Handles txt_FelsorolasErtekei.LostFocus
        Me.AcceptButton = cmd_Rendben
    End Sub
    Private Sub txt_FelsorolasErtekei_TextChanged(sender As Object, e As EventArgs) Handles txt_FelsorolasErtekei.TextChanged

    End Sub
    Private Sub txt_Megjegyzes_GotFocus(sender As Object, e As EventArgs) Handles txt_Megjegyzes.GotFocus
        ' Same AcceptButton switch as for the list-values box.
        Me.AcceptButton = Nothing
    End Sub
    Private Sub txt_Megjegyzes_LostFocus(sender As Object, e As EventArgs) Handles txt_Megjegyzes.LostFocus
        Me.AcceptButton = cmd_Rendben
    End Sub
    Private Sub txt_Megjegyzes_TextChanged(sender As Object, e As EventArgs) Handles txt_Megjegyzes.TextChanged

    End Sub

    Private Sub chk_BizonylatonKinyomtatni_CheckedChanged(sender As Object, e As EventArgs) Handles chk_BizonylatonKinyomtatni.CheckedChanged
    End Sub

    Private Sub chk_BizonylatonKinyomtatni_EnabledChanged(sender As Object, e As EventArgs) Handles chk_BizonylatonKinyomtatni.EnabledChanged

    End Sub

    Private Sub txt_Elnevezes_TextChanged(sender As Object, e As EventArgs) Handles txt_Elnevezes.TextChanged

    End Sub


    Private Sub txt_Elnevezes_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_Elnevezes.KeyPress
        If Char.IsControl(e.KeyChar) Then
            ' A vezérlő karakterek (pl. Backspace, Delete, stb.) elfogadása
            Return
        End If
        ' Only letters, digits, underscore and space can be typed, so "Ár 2" passes but "a-b"
        ' loses the dash; KeyPress does not filter pasted text.
        If Not Char.IsLetterOrDigit(e.KeyChar) AndAlso e.KeyChar <> "_"c AndAlso e.KeyChar <> " "c Then
            ' Ha nem betű vagy szám, akkor tiltjuk a bevitelt
            e.Handled = True
        End If
    End Sub
    Private Sub txt_Elnevezes_Validating(sender As Object, e As ComponentModel.CancelEventArgs) Handles txt_Elnevezes.Validating
        ' Levágjuk a szóközöket a szöveg elejéről és végéből
        txt_Elnevezes.Text = txt_Elnevezes.Text.Trim()
    End Sub
End Class
