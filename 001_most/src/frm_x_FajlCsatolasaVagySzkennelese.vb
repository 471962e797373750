''' <summary>
''' Lets the user choose a pt_t_doku_iktatokonyv entry and attach or scan files, closing with OK
''' only when both are present. Each time the form becomes visible, a timer tick loads the active
''' entries the current user may file into and preselects one. Callers set both public fields before
''' showing the form, since the tick reads them.
''' </summary>
Public Class frm_x_FajlCsatolasaVagySzkennelese
    ''' <summary>
    ''' Picks which [Szervizben használatos] value the entry list is filtered on.
    ''' </summary>
    Public lSzervizbenHasznalatos As Boolean = False
    ''' <summary>
    ''' A value above zero preselects this id and locks the combo, but only when more than one item
    ''' loads.
    ''' </summary>
    Public nPt_t_doku_iktatokonyv_id As Integer = 0
    Private Sub Usr_FileSzkennelVagyCsatol1_Load(sender As Object, e As EventArgs) Handles Usr_FileSzkennelVagyCsatol1.Load

    End Sub

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        ErrorProvider1.Clear()
        ' Both checks must pass in order: an entry chosen, then at least one file listed.
        If pt.ComboBoxUres(cmb_Iktatokonyv, ErrorProvider1, False, Nothing) Then Exit Sub

        If Usr_FileSzkennelVagyCsatol1.lst_Fileok.Items.Count = 0 Then
            pt.SetError(Usr_FileSzkennelVagyCsatol1.lst_Fileok, ErrorProvider1, "Nincs fájl csatoláshoz.")
            Exit Sub
        End If


        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub frm_x_FajlCsatolasaVagySzkennelese_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        GroupBox1.Text = Text
    End Sub

    Private Sub tmr_Load_Tick(sender As Object, e As EventArgs) Handles tmr_Load.Tick
        ' Switched off first so each showing loads the list only once; VisibleChanged turns it
        ' back on.
        tmr_Load.Enabled = False
        pt.SQL.Sql2ComboBox("SELECT [Iktatókönyv neve],pt_t_doku_iktatokonyv.id FROM " &
                " pt_t_doku_iktatokonyv_iktathatnak " &
                "LEFT JOIN pt_t_doku_iktatokonyv ON pt_t_doku_iktatokonyv.id=pt_t_doku_iktatokonyv_iktathatnak.pt_t_doku_iktatokonyv_id " &
                "WHERE pt_t_felhasznalo_id=" & pt.dtPt_v_t_felhasznalo.Rows(0)("id") & " " &
                "AND [Szervizben használatos]=" & IIf(lSzervizbenHasznalatos, "TRUE", "FALSE") & " " &
                "AND [Aktív]=TRUE", cmb_Iktatokonyv, Nothing, False, "", "Összes")

        ' Example: one item loads and it is selected but stays editable; three items with id 7
        ' select 7 and disable the combo.
        If cmb_Iktatokonyv.Items.Count = 1 Then
            cmb_Iktatokonyv.SelectedIndex = 0
        Else
            If nPt_t_doku_iktatokonyv_id > 0 Then
                pt.CmbSelectByValue(cmb_Iktatokonyv, nPt_t_doku_iktatokonyv_id)
                cmb_Iktatokonyv.Enabled = False
            End If
        End If

    End Sub

    Private Sub frm_x_FajlCsatolasaVagySzkennelese_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
        If Visible Then tmr_Load.Enabled = True
    End Sub

    Private Sub txt_SzovegesFeljegyzes_GotFocus(sender As Object, e As EventArgs) Handles txt_SzovegesFeljegyzes.GotFocus
        ' Without an AcceptButton, pressing Enter in the note box does not confirm the dialog;
        ' Leave restores it.
        AcceptButton = Nothing
    End Sub

    Private Sub txt_SzovegesFeljegyzes_Leave(sender As Object, e As EventArgs) Handles txt_SzovegesFeljegyzes.Leave
        AcceptButton = cmd_Rendben
    End Sub

    Private Sub txt_SzovegesFeljegyzes_TextChanged(sender As Object, e As EventArgs) Handles txt_SzovegesFeljegyzes.TextChanged

    End Sub
End Class
