''' <summary>
''' Changes the VAT rate of the item rows picked in another grid and rewrites their selling unit
''' prices to match. Each time the form's visibility changes, the timer is switched on, and its tick
''' fills the rate combo with active rates. On OK, the chosen rate is read once, then each selected
''' row's prices are reloaded, recalculated according to the selected radio option and written back
''' with the new rate id, before the form closes with OK.
''' </summary>
Public Class frm_t_TelelTorzs_AfaModositas_Adatlap
    ''' <summary>
    ''' Must be set by the caller and hold at least one row, because the id column index is taken
    ''' from the first row's last cell.
    ''' </summary>
    Public oSelectedRows As DataGridViewSelectedRowCollection
    Private Sub frm_t_TelelTorzs_AfaModositas_Adatlap_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TabPage1.Text = Me.Text
    End Sub

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        ' An empty rate selection stops here before the form is disabled or anything is written.
        If pt.ComboBoxUres(cmb_AfaKulcs, ErrorProvider1, False, Nothing) Then Exit Sub
        pt.Dolgozom(Me, True)
        TabControl1.Enabled = False
        ToolStripProgressBar1.Maximum = oSelectedRows.Count
        Dim EredetiAfaNeveSzama As Double = 0
        Dim EredetiEladoiBrutto As Double = 0
        Dim EredetiEladoiNetto As Double = 0
        Dim dt As DataTable
        Dim dtAfa As DataTable
        ' The rate is a percentage, and Rows(0) expects the chosen id to exist in the table.
        dtAfa = pt.SQL.Sql2DataTable("SELECT [ÁFA kulcs] FROM pt_t_afakulcs WHERE [id]=" & CLng(cmb_AfaKulcs.SelectedValue), False, Nothing)
        EredetiAfaNeveSzama = dtAfa.Rows(0)(0)
        dtAfa.Dispose()

        Dim IdOszlop = oSelectedRows(0).Cells.Count - 1
        For i = 0 To oSelectedRows.Count - 1
            ToolStripProgressBar1.Increment(1)
            dt = pt.SQL.Sql2DataTable("SELECT [Eladási nettó egységár],[Eladási bruttó egységár] FROM pt_t_tetel WHERE [id]=" & CLng(oSelectedRows(i).Cells(IdOszlop).Value) & " ", False, Nothing)

            If dt.Rows.Count = 1 Then
                EredetiEladoiNetto = pt.Sval(dt.Rows(0)("Eladási nettó egységár"))
                EredetiEladoiBrutto = pt.Sval(dt.Rows(0)("Eladási bruttó egységár"))

                If rdo_NettoMarad.Checked = True Then
                    ' Keep net: a net of 1000 at 27 gives a gross of 1000 * 1.27 = 1270.
                    EredetiEladoiBrutto = EredetiEladoiNetto * (1 + EredetiAfaNeveSzama / 100)
                End If

                If rdo_BruttoMarad.Checked = True Then
                    ' Keep gross: a gross of 1270 at 27 gives a net of 1270 / 127 * 100 = 1000.
                    EredetiEladoiNetto = (EredetiEladoiBrutto / (100 + EredetiAfaNeveSzama)) * 100


                End If


            End If
            ' The rounding options run after the keep-net or keep-gross step, round the gross and
            ' derive the net again from it, e.g. 1270.4 becomes 1270 and then 1000.
            If rdo_BruttotEgeszrekerekit.Checked = True Then
                EredetiEladoiBrutto = pt.SRound(EredetiEladoiBrutto, 0)
                EredetiEladoiNetto = (EredetiEladoiBrutto / (100 + EredetiAfaNeveSzama)) * 100
            End If
            If rdo_OtForintrakerekit.Checked = True Then
                ' SRound turns the gross into a whole number first, rounding .5 away from zero,
                ' before five-forint rounding.
                EredetiEladoiBrutto = pt.OtForintosKerekites(pt.SRound(EredetiEladoiBrutto, 0))
                EredetiEladoiNetto = (EredetiEladoiBrutto / (100 + EredetiAfaNeveSzama)) * 100
            End If

            pt.SQL.Sql2Execute("UPDATE pt_t_tetel SET [Eladási nettó egységár]=" & pt.SqlSzam(EredetiEladoiNetto, False) & ",[Eladási bruttó egységár]=" & pt.SqlSzam(EredetiEladoiBrutto, False) & ",pt_t_afakulcs_id=" & CLng(cmb_AfaKulcs.SelectedValue) & " " & "WHERE [id]=" & CLng(oSelectedRows(i).Cells(IdOszlop).Value), False, -1, True, 60, -1, "", "id")

            ' Yielding every 100 rows, starting with the first, lets the progress bar repaint
            ' during long updates.
            If i Mod 100 = 0 Then
                Application.DoEvents()
            End If
        Next

        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub tmr_Load_Tick(sender As Object, e As EventArgs) Handles tmr_Load.Tick
        ' The timer turns itself off, so the combo loads once per visibility change.
        tmr_Load.Enabled = False

        pt.SQL.Sql2ComboBox("SELECT [ÁFA neve],[id] FROM pt_t_afakulcs WHERE [Aktív]=TRUE ORDER BY [ÁFA neve]", cmb_AfaKulcs, Nothing, False, "", "Összes")

    End Sub

    Private Sub frm_t_TelelTorzs_AfaModositas_Adatlap_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        tmr_Load.Enabled = True
    End Sub
End Class
