' Dialog shown before a new document is created. The caller sets nPt_x_bizonylattipus_id, and the
' dialog lists the document blocks for that document type. For the selected block, a grid lists
' the temporary documents (tmp=TRUE) that were begun earlier. Loading runs in the timer tick,
' which is re-enabled each time the form's visibility changes. Changing the block or the checkbox
' refills the grid. The caller reads lUjSzamlaKezdese and nPt_t_bizonylat_tombok_id after the
' dialog closes with OK.
Option Compare Binary
Option Explicit On
Option Infer Off
Public Class frm_M_UjBizonylatElottiTombvalaszto

    ''' <summary>
    ''' Set by the caller before showing the form. It filters the block list and is part of the
    ''' registry key for the saved default block.
    ''' </summary>
    Public nPt_x_bizonylattipus_id As Int32
    ''' <summary>
    ''' Set only by the continue button, to the selected block's id.
    ''' </summary>
    Public nPt_t_bizonylat_tombok_id As Int32 = 0
    ''' <summary>
    ''' Set to True only by the new-document button. It stays False when the dialog closes through
    ''' continue or cancel.
    ''' </summary>
    Public lUjSzamlaKezdese As Boolean = False
    Private Sub cmd_Megsem_Click(sender As System.Object, e As System.EventArgs) Handles cmd_Megsem.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frm_M_UjBizonylatElottiTombvalaszto_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' Sizes the form to 80% of the working area and centres it. For example, a width of 1920
        ' gives Width 1536 and Left (1920-1536)/2 = 192.
        Me.Width = CInt(Screen.PrimaryScreen.WorkingArea.Width * 0.8)
        Me.Height = CInt(Screen.PrimaryScreen.WorkingArea.Height * 0.8)
        Me.Top = CInt((CDbl(Screen.PrimaryScreen.WorkingArea.Height) - Me.Height) / 2)
        Me.Left = CInt((CDbl(Screen.PrimaryScreen.WorkingArea.Width) - Me.Width) / 2)

    End Sub

    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles tmr_Load.Tick
        ' Disabled first so the load body runs once per enabling. VisibleChanged enables the timer
        ' again.
        tmr_Load.Enabled = False

        pt.Dolgozom(Me, True)

        ' Without module 20 the checkbox is disabled, but its saved state is still restored below.
        If pt.VanIlyenModul(20, False) = False Then
            chk_MasokAltalKezdettBizonylatokatIs.Enabled = False
        End If

        ' Restores the state that the continue button saved. The current state is the default,
        ' stored as an integer string and cast back to CheckState.
        chk_MasokAltalKezdettBizonylatokatIs.CheckState =
            CType(pt.RegRead_AB(Me.Name & "_" & chk_MasokAltalKezdettBizonylatokatIs.Name, CStr(CInt(chk_MasokAltalKezdettBizonylatokatIs.CheckState)), False, 0), CheckState)

        ' Offers only active, unmodified blocks of this document type whose tour warehouse id is 0
        ' and that pass the group permission condition.
        pt.SQL.Sql2ListBox("SELECT [Tömb elnevezése],ID FROM pt_t_bizonylat_tombok WHERE [Aktív]=TRUE AND [Módosítva]=FALSE " &
                           "AND [pt_x_bizonylattipus_id]=" & nPt_x_bizonylattipus_id & " AND [Túra pt_t_raktarak_id]=0 AND " & pt.CsoportEgedelyTombokre("id") & " ORDER BY [Tömb elnevezése]", lst_Tombok)

        ' Reads the default block saved per document type by lnk_EzLegyenAzAlapertelmezett. A
        ' stored value that is not positive leaves the list's own selection unchanged.
        Dim vissza As Integer = CInt(pt.Sval(pt.RegRead_AB(Me.Name & "_" & lnk_EzLegyenAzAlapertelmezett.Name & "_" &
                                                           nPt_x_bizonylattipus_id.ToString, "", False, 0)))
        If vissza > 0 Then
            lst_Tombok.SelectedValue = vissza
        End If


        ' Called explicitly because setting SelectedValue raises SelectedIndexChanged only when
        ' the index actually changes.
        FillMegkezdettek()

        lst_Tombok.Focus()

        pt.Dolgozom(Me, False)
    End Sub

    Private Sub lst_Tombok_DoubleClick(sender As Object, e As System.EventArgs) Handles lst_Tombok.DoubleClick
        cmd_UjBizonylat.PerformClick()
    End Sub
    Private Sub lst_Tombok_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles lst_Tombok.SelectedIndexChanged
        FillMegkezdettek()
    End Sub
    Sub FillMegkezdettek()
        ' Any error jumps to HIBA, which ends the busy state and reports the failure.
        On Error GoTo HIBA

        ' Exits before the busy state starts, so no matching Dolgozom(Me, False) call is needed.
        If pt.Sval(lst_Tombok.SelectedValue) <= 0 Then Exit Sub

        pt.Dolgozom(Me, True)

        Usr_datagridview1.lDatumotIdovelIrjaKi = True

        ' The block condition comes from ID2EID_WhereOr. When the checkbox is unchecked, only rows
        ' belonging to the user in the first row of dtPt_v_t_felhasznalo are listed. The id column
        ' is selected last, and lnk_Eldob relies on that position.
        Usr_datagridview1.Adatfeltoltes("SELECT pt_m_bizonylat_fej.[Kelt],pt_m_bizonylat_fej.[Ügyfél neve],pt_m_bizonylat_fej.[Ügyfél adószám]," &
                                        "pt_m_bizonylat_fej.[Bizonylat tárgya szöveg],pt_m_bizonylat_fej.[Kapcsolattartó neve]" &
                                        ",pt_m_bizonylat_fej.[Vevői rendelés sorszáma]" &
                                        ",pt_m_bizonylat_fej_szallitasicim.[Ország] AS [Szállítási ország]" &
                                        ",pt_m_bizonylat_fej_szallitasicim.[Helység] AS [Szállítási helység]" &
                                        ",pt_m_bizonylat_fej_szallitasicim.[Cím] AS [Szállítási Cím]" &
                                        ",pt_t_felhasznalo.[Név] AS [Felhasználó]" &
                                        ",pt_m_bizonylat_fej.[id] " &
                                        "FROM pt_m_bizonylat_fej " &
                                        "LEFT JOIN pt_m_bizonylat_fej_szallitasicim ON pt_m_bizonylat_fej_szallitasicim.pt_m_bizonylat_fej_id=pt_m_bizonylat_fej.id " &
                                        "LEFT JOIN pt_t_felhasznalo ON pt_t_felhasznalo.id=pt_t_felhasznalo_id " &
                                        "WHERE (" & pt.ID2EID_WhereOr(CInt(lst_Tombok.SelectedValue), "pt_t_bizonylat_tombok", "pt_t_bizonylat_tombok_id") & ") " &
                                        IIf(chk_MasokAltalKezdettBizonylatokatIs.CheckState = CheckState.Unchecked,
                                            "AND [pt_t_felhasznalo_id]=" & pt.dtPt_v_t_felhasznalo.Rows(0)("id") & " ",
                                           "") &
                                        "AND [tmp]=TRUE", Nothing, "", Nothing, Nothing, "", "", "", "", False)
        ' Continuing is possible only when at least one begun document is listed.
        If Usr_datagridview1.DataGridView1.Rows.Count > 0 Then
            cmd_Folytatas.Enabled = True
        Else
            cmd_Folytatas.Enabled = False
        End If

        ' The discard link follows the enabled state of the new-document button.
        lnk_Eldob.Enabled = cmd_UjBizonylat.Enabled

        pt.Dolgozom(Me, False)
        Exit Sub
HIBA:
        pt.Dolgozom(Me, False)
        pt.HibaUz("Megkezdett bizonylatok felolvasása nem sikerült.", Err.GetException(), False, True, False, "")
    End Sub

    Private Sub lnk_Eldob_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnk_Eldob.LinkClicked

        If Usr_datagridview1.DataGridView1.RowCount = 0 Then Exit Sub

        ' With no selection, the current row is selected so that the confirmation and the delete
        ' act on it.
        If Usr_datagridview1.DataGridView1.SelectedRows.Count = 0 Then
            Usr_datagridview1.DataGridView1.CurrentRow.Selected = True
        End If

        Dim nID As Integer
        Dim i As Integer
        Dim asd As MsgBoxResult = pt_MsgBox.MsgBox("Kijelölt sorok száma: " & Usr_datagridview1.DataGridView1.SelectedRows.Count &
                                                   ". " & pt.K(ToolTip1.GetToolTip(lnk_Eldob)), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, lnk_Eldob.Text)

        If asd = vbYes Then
            pt.SQL.BeginTransaction("Megkezdett bizonylat törlése.", IsolationLevel.ReadCommitted, Nothing)
            ' The id is the last cell, matching the query's final column. At this point i is still
            ' 0, so the first selected row supplies the cell count.
            Dim IDCella As Int32 = Usr_datagridview1.DataGridView1.SelectedRows(i).Cells.Count - 1
            For i = 0 To Usr_datagridview1.DataGridView1.SelectedRows.Count - 1
                nID = CInt(Usr_datagridview1.DataGridView1.SelectedRows(i).Cells(IDCella).Value)
                ' The tmp=TRUE condition restricts the delete to unfinished documents. All deletes
                ' share one transaction.
                pt.SQL.Add2Transaction("DELETE FROM pt_m_bizonylat_fej WHERE id=" & nID &
                                       " AND [tmp]=TRUE ", -1, -1, False, "id")
            Next
            pt.SQL.EndTransaction()
            ' Refreshes the grid so the deleted rows disappear and the continue button's state is
            ' recomputed.
            FillMegkezdettek()
        End If
    End Sub

    Private Sub grd_Megkezdettek_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs)
    End Sub

    Private Sub grd_Megkezdettek_DoubleClick(sender As Object, e As System.EventArgs)

        ' Continues the selected begun document, but only when the grid has rows.
        If Usr_datagridview1.DataGridView1.RowCount > 0 Then
            cmd_Folytatas.PerformClick()
        End If

    End Sub

    Private Sub chk_MasokAltalKezdettBizonylatokatIs_CheckedChanged(sender As Object, e As EventArgs) Handles chk_MasokAltalKezdettBizonylatokatIs.CheckedChanged
        FillMegkezdettek()
    End Sub

    Private Sub frm_M_UjBizonylatElottiTombvalaszto_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' Each show or hide re-enables the timer, so the full load reruns on its next tick.
        tmr_Load.Enabled = True
    End Sub

    Private Sub cmd_UjSzamlaKezdese_Click(sender As System.Object, e As System.EventArgs) Handles cmd_UjBizonylat.Click

        lUjSzamlaKezdese = True
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub lnk_EzLegyenAzAlapertelmezett_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnk_EzLegyenAzAlapertelmezett.LinkClicked
        If lst_Tombok.Items.Count = 0 Then Exit Sub
        ' Writes under the same key that the timer tick reads, so this block is preselected next
        ' time for this document type.
        pt.RegWrite_AB(Me.Name & "_" & lnk_EzLegyenAzAlapertelmezett.Name & "_" & nPt_x_bizonylattipus_id.ToString, CStr(lst_Tombok.SelectedValue), False, 0)
        pt.BuborekTipp(lnk_EzLegyenAzAlapertelmezett, pt_dic.x("Beállítás rögzítve."), "Súgó", ToolTipIcon.Info)
    End Sub

    Private Sub cmd_Folytatas_Click(sender As Object, e As EventArgs) Handles cmd_Folytatas.Click
        ' Clears earlier markers so that only the current validation error is shown.
        ErrorProvider1.Clear()

        If lst_Tombok.SelectedValue <= 0 Then
            ErrorProvider1.SetError(lbl_TombKivalasztasa, "Válasszon ki egy elemet!")
        Else
            ' GetID("id") reads the selected row's id column. A value that is not positive means
            ' no document is chosen.
            If Usr_datagridview1.GetID("id") <= 0 Then
                ErrorProvider1.SetError(lbl_FelbehagyottBizonylatok, "Válasszon ki egy bizonylatot!")
            Else
                nPt_t_bizonylat_tombok_id = CInt(lst_Tombok.SelectedValue)
                ' The checkbox state is saved only when continuing, not on cancel or on a new
                ' document.
                pt.RegWrite_AB(Name & "_" & chk_MasokAltalKezdettBizonylatokatIs.Name, CStr(CInt(chk_MasokAltalKezdettBizonylatokatIs.CheckState)), False, 0)
                DialogResult = DialogResult.OK
                Close()
            End If
        End If
    End Sub

End Class
