''' <summary>
''' Applies one percentage change to the sale price of every row selected in the owner form's grid,
''' rounding each result to the chosen step. For each selected id it reads the net price and VAT
''' rate, scales the net price, and rounds either the net or the gross price. It then derives the
''' other price and queues an UPDATE plus a price-history refresh in one transaction. fOwner must be
''' set before the dialog is shown, because the grid, selection and caption all come from it.
''' </summary>
Public Class frm_t_Torzskarbantarto_EladasiArszorzo_Adatlap
    Public fOwner As frm_t_Torzskarbantarto

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        Dim kerekites As Double = CDbl(cmb_KerekitesiLepcso.SelectedItem) 'egész érték
        Dim dt_tetelek As DataTable
        Dim EladasiNettoEgysegar, EladasiBruttoEgysegar As Double

        ErrorProvider1.Clear()
        ' Inputs stay locked for the whole loop, so the step, percentage and rounding mode cannot
        ' change between items.
        Dolgozom(Me, True)
        cmd_Rendben.Enabled = False
        cmd_Megsem.Enabled = False
        GroupBox1.Enabled = False

        ' Every price UPDATE in the loop joins this one transaction, ended by EndTransaction after
        ' the last item, or cancelled when an item fails.
        SQL.BeginTransaction(fOwner.EgységesÁrváltoztatásToolStripMenuItem.Text, IsolationLevel.ReadCommitted, Nothing)
        ' The bar is sized to the selected-row count and advanced once per item.
        frm_Main_ref.ProgressBarStart(fOwner.Usr_datagridview1.DataGridView1.SelectedRows.Count, "", False)

        Try
            For i As Integer = 0 To fOwner.Usr_datagridview1.DataGridView1.SelectedRows.Count - 1
                frm_Main_ref.ProgressBarLepj()

                dt_tetelek = SQL.Sql2DataTableTranzakcioban("SELECT [Eladási nettó egységár],[ÁFA kulcs] FROM pt_v_t_tetel WHERE [id]=" & CStr(fOwner.Usr_datagridview1.GetIDFromSelectedRows(i, "id")) & " LIMIT 1")

                'Eladási nettó egységár számítása.
                EladasiNettoEgysegar = CDbl(dt_tetelek.Rows(0)("Eladási nettó egységár"))
                ' Example: 1000 with a value of 10 becomes 1100; with -5 it becomes 950.
                EladasiNettoEgysegar *= (1 + nud_ArvaltozasSz.Value / 100)

                If rdo_KerekNetto.Checked Then
                    ' Rounds net to the nearest multiple of the step. With step 10, 1234 gives
                    ' 123.4, rounded to 123, so 1230; 1235 gives 124, so 1240. Gross then follows
                    ' from the rounded net, so gross need not be a multiple.
                    EladasiNettoEgysegar = Math.Round(EladasiNettoEgysegar / kerekites, 0, MidpointRounding.AwayFromZero) * kerekites
                    EladasiBruttoEgysegar = Brutto(EladasiNettoEgysegar, CDbl(dt_tetelek.Rows(0)("ÁFA kulcs")))
                Else
                    'Eladási bruttó árak számítása.
                    EladasiBruttoEgysegar = Brutto(EladasiNettoEgysegar, CDbl(dt_tetelek.Rows(0)("ÁFA kulcs")))
                    ' Here gross is rounded to the step and net is recomputed from it, so net may
                    ' carry fractions.
                    EladasiBruttoEgysegar = Math.Round(EladasiBruttoEgysegar / kerekites, 0, MidpointRounding.AwayFromZero) * kerekites
                    EladasiNettoEgysegar = Netto(EladasiBruttoEgysegar, CDbl(dt_tetelek.Rows(0)("ÁFA kulcs")))
                End If

                SQL.Add2Transaction("UPDATE pt_t_tetel SET [Eladási nettó egységár]=" & SqlSzam(EladasiNettoEgysegar, False) & ",[Eladási bruttó egységár]=" & SqlSzam(EladasiBruttoEgysegar, False) & " WHERE [id]=" & CStr(fOwner.Usr_datagridview1.GetIDFromSelectedRows(i, "id")), -1, -1, False, "id")
                ArtortenetRekordokAktualizalasa({fOwner.Usr_datagridview1.GetIDFromSelectedRows(i, "id")})
            Next
        Catch ex As Exception
            ' Discards every UPDATE already queued, so no item keeps a partial change.
            SQL.CancelTransaction()
            frm_Main_ref.ProgressBarStop("", False)
            Dolgozom(Me, False)
            cmd_Rendben.Enabled = True
            cmd_Megsem.Enabled = True
            GroupBox1.Enabled = True
            HibaUz("Sikertelen: " & fOwner.EgységesÁrváltoztatásToolStripMenuItem.Text, ex, False, True, False, "")
            Exit Sub
        End Try
        ' Commits only after every selected item has succeeded.
        SQL.EndTransaction()

        frm_Main_ref.ProgressBarStop("", False)
        Dolgozom(Me, False)
        MsgBox("Kész: " & fOwner.EgységesÁrváltoztatásToolStripMenuItem.Text, MsgBoxStyle.Information, Me.Text)

        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub frm_t_Torzskarbantarto_EladasiArszorzo_Adatlap_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub frm_t_Torzskarbantarto_EladasiArszorzo_Adatlap_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Preselects the first step so the click handler always finds a SelectedItem to convert.
        cmb_KerekitesiLepcso.SelectedIndex = 0
    End Sub
End Class
