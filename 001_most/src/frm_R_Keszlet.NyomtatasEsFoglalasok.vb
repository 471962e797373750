' Handles the stock form's printing, item history, reservation and grid display actions. Changing
' the warehouse, item group or grid filter reloads the grid through FillGrid. The print actions
' take their row set from the grid's current filter (cWHERE_FULL). Actions on the selected row
' read the stock record id from the grid and look up its item and warehouse. Row colours reuse the
' colours of the stock-status radio buttons and the expiry-date checkbox, so those controls double
' as a legend.
Partial Public Class frm_R_Keszlet
    Inherits System.Windows.Forms.Form

    Public nPt_t_tetel_id As Integer
    ' Túra üzemmódban a túra gépkocsi raktára (a megnyitó adja át); 0 = nincs raktárhoz kötve, teljes készletkezelés.
    Public nTura_pt_t_raktarak_id As Integer = 0

    Private Sub cmb_Raktar_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_Raktar.SelectedIndexChanged
        ' Index 0 means no single warehouse is chosen, which is the only case where rows can be
        ' merged per item. Otherwise the checkbox is disabled and also unchecked, so a hidden
        ' checked state cannot still change what FillGrid loads.
        If cmb_Raktar.SelectedIndex = 0 Then
            chk_TetelreOsszevon.Enabled = True
        Else
            chk_TetelreOsszevon.Enabled = False
            chk_TetelreOsszevon.CheckState = CheckState.Unchecked
        End If

        ' Reload runs after the checkbox is adjusted, so the query sees its final state.
        FillGrid()
    End Sub

    Private Sub cmd_AnyagKarton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_AnyagKarton.Click
        ErrorProvider1.Clear()
        ' An id of 0 or less means the row has no stock record, so there is no history to show.
        If Usr_datagridview1.GetID("id") <= 0 Then
            pt.SetError(sender, ErrorProvider1, pt_dic.x("Ez a tétel még soha nem szerepelt a raktárkészleten, ezért nincs története."))
            Exit Sub
        End If

        pt.Dolgozom(Me, True)

        ' The grid only holds the stock record id, so the item and warehouse ids needed for the
        ' history are read back from pt_raktar_keszlet.
        Dim cSQL As String = "SELECT pt_t_tetel_id,pt_t_raktarak_id FROM pt_raktar_keszlet WHERE [id]=" & Usr_datagridview1.GetID("id")

        Dim dt As DataTable = pt.SQL.Sql2DataTable(cSQL, False, Nothing)

        Dim nTetelID As Integer = dt.Rows(0)("pt_t_tetel_id")
        Dim nRaktarID As Integer = dt.Rows(0)("pt_t_raktarak_id")

        pt_raktar.Anyagkarton(nTetelID, nRaktarID)
        pt.Dolgozom(Me, False)
    End Sub

    Private Sub cmd_Megsem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Megsem.Click
        Me.Close()
    End Sub

    Private Sub cmd_Nyomtatása_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Nyomtatása.Click
        ' Opens the menu above the button with its right edge aligned to the button's right edge.
        ' For example, a menu 150 wide over a button 100 wide gives x = -50 and y = minus the menu
        ' height.
        ctm_Nyomtatas.Show(sender, New Drawing.Point(-1 * (ctm_Nyomtatas.Width - sender.Width), -1 * ctm_Nyomtatas.Height))
    End Sub

    Private Sub KészletListaNyomtatásaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KészletListaNyomtatásaToolStripMenuItem.Click
        pt.Dolgozom(Me, True)

        Dim st1 As New cls_printing.str_CimkeAdattal
        Dim st2 As New cls_printing.str_CimkeAdattal
        Dim st3 As New cls_printing.str_CimkeAdattal

        st1.cCimke = "Raktár neve:"
        st1.cErtek = cmb_Raktar.Text
        st2.cCimke = "Dátum:"
        st2.cErtek = Format(pt.Snow(False, False), "yyyy/MM/dd HH:mm")
        st3.cCimke = "Szűrés:"
        ' A blank filter box, or one still showing the grid's placeholder text cSzuresText, is
        ' printed as no filter.
        If Me.Usr_datagridview1.txt_Szures.Text = "" Or Me.Usr_datagridview1.txt_Szures.Text = Usr_datagridview1.cSzuresText Then
            st3.cErtek = "nincs"
        Else
            st3.cErtek = Me.Usr_datagridview1.txt_Szures.Text
        End If

        Dim cSQL As String = Me.cSQL
        cSQL = Replace(cSQL, "pt_v_raktar_keszlet.[Beszerzési nettó egységár],", " ")
        cSQL = Replace(cSQL, "pt_v_raktar_keszlet.[Besorolási szám],", " ")
        cSQL = Replace(cSQL, "pt_v_raktar_keszlet.[Beszerzési bruttó egységár],", " ")
        cSQL = Replace(cSQL, "pt_v_raktar_keszlet.[Eladási nettó egységár],", " ")
        cSQL = Replace(cSQL, "pt_v_raktar_keszlet.[Eladási bruttó egységár],", " ")
        cSQL = Replace(cSQL, "pt_v_raktar_keszlet.[Átlagos beszerzési bruttó ár HUF],", "")
        cSQL = Replace(cSQL, "pt_v_raktar_keszlet.[Keresztreferencia cikkszámok],", "")
        cSQL = Replace(cSQL, "coalesce(pt_v_raktar_keszlet.[Mennyiség],0) AS [Mennyiség],coalesce(0) AS [Lefoglalt mennyiség],", "")
        cSQL = Replace(cSQL, "pt_v_raktar_keszlet.[Készlet minimum],", "")
        cSQL = Replace(cSQL, "pt_v_raktar_keszlet.[Tétel ID],", "")
        cSQL = Replace(cSQL, "pt_v_raktar_keszlet.[Vonalkód],", "")
        cSQL = Replace(cSQL, "pt_v_raktar_keszlet.[Tétel megjegyzés],", "")


        ' The printed list has fixed columns: warehouse name ('N/A' when missing), group, name,
        ' the optional item fields, quantity (0 when null) and unit.
        Dim cSQL_keszlet_lista As String = "SELECT "
        cSQL_keszlet_lista &= "coalesce(pt_v_raktar_keszlet.[Raktár elnevezése],'N/A') AS [Raktár elnevezése],"
        cSQL_keszlet_lista &= "pt_v_raktar_keszlet.[Tétel csoport],"
        cSQL_keszlet_lista &= "pt_v_raktar_keszlet.[Megnevezés]," & pt.OpcionalisTetelMezok("", "", "", "", True)
        cSQL_keszlet_lista &= "coalesce(pt_v_raktar_keszlet.[Mennyiség],0) AS [Mennyiség],"
        cSQL_keszlet_lista &= "pt_v_raktar_keszlet.[Mértékegység] "
        ' Removes the cross-reference column if the optional field list produced it.
        cSQL_keszlet_lista = Replace(cSQL_keszlet_lista, "[Keresztreferencia cikkszámok],", "")

        ' Uses the grid's full current filter, so the printout covers the same rows the user sees.
        cSQL = cSQL_keszlet_lista & "FROM pt_v_raktar_keszlet WHERE " & Usr_datagridview1.cWHERE_FULL


        ' Sorted by group, then name, with warehouse, timestamp and filter as header labels.
        pt_print.Sql2Print(cSQL & " ORDER BY [Tétel csoport],[Megnevezés]", "Készlet lista", New cls_printing.str_CimkeAdattal() {st1, st2, st3}, "", Nothing, True, Nothing, Nothing, False, Nothing, 0, False, Nothing, "", Nothing, False, "")

        pt.Dolgozom(Me, False)
    End Sub

    Private Sub LeltárÍvNyomtatásaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LeltárÍvNyomtatásaToolStripMenuItem.Click
        'Leltárív nyomtatása

        ErrorProvider1.Clear()
        ' An inventory sheet is per warehouse, so index 0 (no single warehouse) is rejected.
        If cmb_Raktar.SelectedIndex = 0 Then
            pt.SetError(cmb_Raktar, ErrorProvider1, "Kérem válasszon ki egy raktárat!")
            Exit Sub
        End If

        ' The caption of the checked stock-status option is passed as the selection criterion.
        Dim rdo As RadioButton = Nothing
        If rdo_VanKeszleten.Checked Then rdo = rdo_VanKeszleten
        If rdo_NullaVagyNullaAlattiVoltKeszleten.Checked Then rdo = rdo_NullaVagyNullaAlattiVoltKeszleten
        If rdo_NullaVagyNullaAlattiNemVoltKeszleten.Checked Then rdo = rdo_NullaVagyNullaAlattiNemVoltKeszleten


        ' A date field is sent only when one is chosen (index above 0), otherwise an empty string,
        ' together with the from/to dates and cW.
        pt_raktar.LeltarivNyomtatasa(cmb_Raktar.SelectedValue, cmb_TetelCsoport.SelectedValue, IIf(cmb_DatumMezo.SelectedIndex > 0, cmb_DatumMezo.Text, ""), Usr_DatumTolIg1.dtp_UsrTol.Value, Usr_DatumTolIg1.dtp_UsrIg.Value, rdo.Text, cW)
    End Sub

    Private Sub ctm_Nyomtatas_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctm_Nyomtatas.Opening

    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        FillGrid()
    End Sub

    Private Sub cmd_Foglalasok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Foglalasok.Click
        ErrorProvider1.Clear()

        Dim cForm As New frm_R_Foglalasokkezelese_TeteltFoglalasbaEsRendelesbeTesz

        ' Customer and vehicle are prefilled only when the default price box is unchecked and a
        ' customer is chosen. The vehicle is prefilled only inside that case.
        If chk_AlapertelmezettAr.CheckState = CheckState.Unchecked And UsrCmb_Ugyfel.SelectedValue > 0 Then
            cForm.nPt_t_ugyfel_id_ini = UsrCmb_Ugyfel.SelectedValue
            cForm.cPt_t_ugyfel_nev_ini = UsrCmb_Ugyfel.cmb_Kivalaszt.Text
            If UsrCmb_Rendszam.SelectedValue > 0 Then
                cForm.nPt_t_jarmu_id_ini = UsrCmb_Rendszam.SelectedValue
                cForm.cPt_t_jarmu_nev_ini = pt.Strim(UsrCmb_Rendszam.cmb_Kivalaszt.Text, "", False)
            End If
        End If

        ' When the row has a stock record, its item and free quantity are read from the stock
        ' view.
        If Usr_datagridview1.GetID("id") > 0 Then
            Dim dt As DataTable = pt.SQL.Sql2DataTable("SELECT pt_t_tetel_id, pt_t_raktarak_id,[Szabad mennyiség] FROM pt_v_raktar_keszlet WHERE [id]=" & Usr_datagridview1.GetID("id") & " LIMIT 1", False, Nothing)
            cForm.nPt_raktar_keszlet_id = Usr_datagridview1.GetID("id")
            cForm.nPt_t_tetel_id = dt.Rows(0)("pt_t_tetel_id")

            ' Unless the setting allows reserving beyond stock, the reservable amount is capped at
            ' the free quantity, never below 0. For example, free 5 gives a maximum of 5, and free
            ' -3 gives a maximum of 0.
            If pt.BVal(pt.EgyBeallitasVisszaolvasasaVezerloAlapjan("set_sql_chk_RaktarFoglalasKeszletenFelul", 0)) = False Then
                cForm.nud_FoglalasraMennyiseg.Maximum = Math.Max(0, dt.Rows(0)("Szabad mennyiség"))
            End If
        Else
            ' Without a stock record, the item id comes straight from the grid row.
            cForm.nPt_raktar_keszlet_id = 0
            cForm.nPt_t_tetel_id = Usr_datagridview1.GetID("pt_t_tetel_id")
        End If
        ' With no item there is nothing to reserve, so the dialog is not opened.
        If cForm.nPt_t_tetel_id = 0 Then Exit Sub
        ' The grid is refreshed only when the dialog returns OK.
        If pt.ShowForm(cForm, ToolTip1, Me, sender, True, False) = Windows.Forms.DialogResult.OK Then
            Usr_datagridview1.AdatFrissites(False)
        End If
    End Sub

    Private Sub chk_CsakKeszletMinimumAlattiakat_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        FillGrid()

    End Sub

    Private Sub cmb_TetelCsoport_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_TetelCsoport.SelectedIndexChanged
        FillGrid()
    End Sub

    Private Sub Usr_datagridview1_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles Usr_datagridview1.CellFormatting
        ' Any error while styling a row, such as a missing column or a null value, is cleared and
        ' the row keeps its current style.
        On Error GoTo hiba

        Dim dgv As DataGridView = sender
        Dim r As DataGridViewRow = dgv.Rows(e.RowIndex)

        ' Inactive rows are left with their default style.
        If Usr_datagridview1.VanIlyenOszlop("Aktív") Then
            If pt.BVal(r.Cells("Aktív").Value) = False Then Exit Sub
        End If

        ' Positive quantities take the "in stock" radio colour, and zero or negative quantities
        ' take the "zero or below" colour.
        If pt.Sval(r.Cells("Mennyiség").Value) > 0 Then
            r.DefaultCellStyle.ForeColor = rdo_VanKeszleten.ForeColor
        Else
            r.DefaultCellStyle.ForeColor = rdo_NullaVagyNullaAlattiVoltKeszleten.ForeColor
        End If


        ' With expiry-date handling on, an expiry-tracked row whose quantity differs from its
        ' expiry-date quantity gets the background colour of the faulty-expiry checkbox.
        If lSet_sql_chk_lejaratiDatumKezelese Then
            If r.Cells("Mennyiség").Value <> r.Cells("Lejárati dátum Mennyiség").Value And r.Cells("Lejárati dátum kezelése").Value Then
                r.DefaultCellStyle.BackColor = chk_HIbasLejaratiDatumok.BackColor
            End If
        End If

        Exit Sub
hiba:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' A changed grid filter reloads the data.
    ''' </summary>
    Private Sub Usr_datagridview1_SzuresMegvaltozott() Handles Usr_datagridview1.SzuresMegvaltozott
        FillGrid()
    End Sub
End Class
