''' <summary>
''' Lists the raw-material (child item) needs of production items from the view
''' pt_v_gy_gyartas_igeny_szukseges_alapanyag. The list is filtered by a date range on a chosen date
''' column, by customer and by free stock, and the user can order or reserve the missing quantities.
''' Fillgrid builds the query and reloads the grid only when the query text changes. It does nothing
''' until VisibleChanged has set up the filters and set lLoaded. Orders are written to
''' pt_r_rendelesre_feladott_tetelek, one row through a dialog or several rows in one transaction,
''' and the grid is refreshed after each write.
''' </summary>
Public Class frm_Gy_AlapanyagIgenyGyartasiTetelenkent
    ''' <summary>
    ''' Text of the last query loaded into the grid, so Fillgrid can skip reloading when the filters
    ''' produce the same query.
    ''' </summary>
    Private cESQL As String = ""
    ''' <summary>
    ''' Stays False until VisibleChanged has filled the combos, so filter events raised during setup
    ''' do not run a query with incomplete filters.
    ''' </summary>
    Private lLoaded As Boolean = False

    Private Sub cmd_CsatoltFileok_Click(sender As Object, e As EventArgs) Handles cmd_CsatoltFileok.Click
        ' Shows the attached-files context menu for this button.
        pt.GombhozTartozoMenuMegjelenitese(sender, cmnu_CsatoltFileok, True)
    End Sub
    Private Sub SzülőTételDokumentumaiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SzülőTételDokumentumaiToolStripMenuItem.Click
        ' Documents open only for an ID above zero; the same check is made for the child item
        ' below.
        If Usr_datagridview1.GetID("Szülő tétel ID") > 0 Then
            pt.CsatoltFileok(SzülőTételDokumentumaiToolStripMenuItem.Text, "TETEL_CSATOLT_FILE", 0, Usr_datagridview1.GetID("Szülő tétel ID"))
        End If
    End Sub

    Private Sub GyermekTételDukomentumokToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GyermekTételDukomentumokToolStripMenuItem.Click
        If Usr_datagridview1.GetID("Gyermek tétel ID") > 0 Then

            pt.CsatoltFileok(GyermekTételDukomentumokToolStripMenuItem.Text, "TETEL_CSATOLT_FILE", 0, Usr_datagridview1.GetID("Gyermek tétel ID"))
        End If
    End Sub

    Private Sub Fillgrid()

        ' Setting SelectedIndex and filling the customer combo raise change events before setup
        ' ends; this exit ignores them.
        If lLoaded = False Then Exit Sub
        ' Paired with the Dolgozom(Me, False) call at the end, which runs whether or not the grid
        ' was reloaded.
        pt.Dolgozom(Me, True)

        Dim cSql As String = ""

        cSql += "SELECT [Kelt],[Ügyfél neve],[Ügyfél ID],[Tétel megnevezés],[Gyermek megnevezés],[Gyermek tétel ID],[Gyermek mértékegység],[Gyermek beszerzési nettó egységár],[Gyártásra mennyiség],[Rendelésre feladott beépülő mennyiség],[Készlet lefoglalt mennyiség],[Készlet szabad mennyiség],[Szükséges beépülő mennyiség],[Hiányzó mennyiség],[Mértékegység],[Határidő],[Tétel ID],[Szülő tétel ID],[pt_m_bizonylat_tetel_id] "
        cSql += "FROM pt_v_gy_gyartas_igeny_szukseges_alapanyag "
        ' The date condition always opens the WHERE clause, so every later filter can start with
        ' AND.
        cSql += "WHERE " + Usr_DatumTolIg1.SqlBetween(cmb_DatumMezoSzureshez.Text, "") + " "
        ' A customer value of zero or less adds no condition, so rows of all customers are listed.
        If UsrCmb_Ugyfel.SelectedValue > 0 Then
            cSql += "AND [pt_t_ugyfel_id]=" & UsrCmb_Ugyfel.SelectedValue & " "

        End If

        ' Rows with zero or negative required quantity are never listed.
        cSql += "AND [Szükséges beépülő mennyiség]>0 "

        ' Free 10 against required 8 is kept here; free 5 against required 8 is kept only by the
        ' other option. The third option adds no condition.
        If rdo_AlapanyagStatusz_Elerheto.Checked Then
            cSql += "AND [Készlet szabad mennyiség] >= [Szükséges beépülő mennyiség] "
        End If

        If rdo_AlapanyagStatusz_NemElerheto.Checked Then
            cSql += "AND [Készlet szabad mennyiség] < [Szükséges beépülő mennyiség] "
        End If

        ' The date column chosen in the combo is also the first sort key.
        cSql += "ORDER BY [" & cmb_DatumMezoSzureshez.Text & "],[Ügyfél neve],[Bizonylat sorszám],[Tétel megnevezés]"


        ' An unchanged query leaves the grid as it is, so repeated events cost no database round
        ' trip.
        If cESQL <> cSql Then
            cESQL = cSql
            Usr_datagridview1.Adatfeltoltes(cSql, Nothing, "", Nothing, Nothing, "", "", "", "", False)
        End If
        pt.Dolgozom(Me, False)

    End Sub

    Private Sub frm_Gy_AlapanyagIgenyGyartasiTetelenkent_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible = False Then Exit Sub
        ' The attached-files button is enabled from pt.VanIlyenModul's result for module 50.
        cmd_CsatoltFileok.Enabled = pt.VanIlyenModul(50, False)
        cmb_DatumMezoSzureshez.Items.Add("Kelt")
        cmb_DatumMezoSzureshez.Items.Add("Határidő")
        ' This raises SelectedIndexChanged, but Fillgrid still returns early because lLoaded is
        ' False.
        cmb_DatumMezoSzureshez.SelectedIndex = 0

        pt.FillUgyfelCombo(UsrCmb_Ugyfel, True, "", "")


        ' Set only after the combos are filled; the following Fillgrid call is the first real
        ' load.
        lLoaded = True

        Fillgrid()

    End Sub

    Private Sub Usr_DatumTolIg1_Valtoztatva() Handles Usr_DatumTolIg1.Valtoztatva
        ' Each filter change reruns Fillgrid; the cESQL comparison decides whether the grid
        ' reloads.
        Fillgrid()
    End Sub

    Private Sub cmb_DatumMezoSzureshez_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_DatumMezoSzureshez.SelectedIndexChanged
        Fillgrid()
    End Sub


    Private Sub UsrCmb_Ugyfel_SelectedValueChanged(sender As Object, e As EventArgs) Handles UsrCmb_Ugyfel.SelectedValueChanged
        Fillgrid()
    End Sub

    Private Sub cmd_Rendelesbe_Click(sender As Object, e As EventArgs) Handles cmd_Rendelesbe.Click

        Usr_datagridview1.HaNincsKijelolveSorDeVanEgySoraAkkorJeloljeKiAzAktualist()
        ' An empty selection after the call ends the handler.
        If Usr_datagridview1.DataGridView1.SelectedRows.Count = 0 Then Exit Sub

        If Usr_datagridview1.DataGridView1.SelectedRows.Count = 1 Then
            Dim frm_Gy_AlapanyagIgenyGyartasiTetelenkent_Rendelesbe_Adatlap As New frm_Gy_AlapanyagIgenyGyartasiTetelenkent_Rendelesbe_Adatlap
            ' Quantity still to order is missing minus already ordered; for example, missing 12
            ' and ordered 5 gives 7. Zero or less means the item is fully ordered.
            Dim nRendelesbeVeendoMennnyiseg As Double = pt.Sval(Usr_datagridview1.DataGridView1.SelectedRows(0).Cells("Hiányzó mennyiség").Value) - pt.Sval(Usr_datagridview1.DataGridView1.SelectedRows(0).Cells("Rendelésre feladott beépülő mennyiség").Value)

            If nRendelesbeVeendoMennnyiseg <= 0 Then
                MsgBox("Ez a tétel már ki van rendelve!", vbExclamation, Me.Text)
                Exit Sub
            End If


            ' The dialog is prefilled, but the insert uses the quantity and date the user leaves
            ' in it.
            frm_Gy_AlapanyagIgenyGyartasiTetelenkent_Rendelesbe_Adatlap.nud_Mennyiseg.Value = nRendelesbeVeendoMennnyiseg
            frm_Gy_AlapanyagIgenyGyartasiTetelenkent_Rendelesbe_Adatlap.txt_Mertekegyseg.Text = Usr_datagridview1.DataGridView1.SelectedRows(0).Cells("Gyermek mértékegység").Value

            Dim nDialogResult As DialogResult = pt.ShowForm(frm_Gy_AlapanyagIgenyGyartasiTetelenkent_Rendelesbe_Adatlap, ToolTip1, Me, sender, True, True)

            If nDialogResult = Windows.Forms.DialogResult.OK Then
                ' Writes one order row with the current user, the child item, the customer, the
                ' dialog quantity, the customer order item ID and the planned use date.
                pt.SQL.Sql2Execute("INSERT INTO pt_r_rendelesre_feladott_tetelek SET [Kelt]=NOW()," &
                                   "[pt_t_felhasznalo_id]=" & pt.drPt_v_t_felhasznalo_akt("id") & "," &
                                   "[pt_t_tetel_id]=" & pt.SqlSzam(Usr_datagridview1.DataGridView1.SelectedRows(0).Cells("Gyermek tétel ID").Value, False) & "," &
                                   "[pt_t_ugyfel_id]=" & pt.SqlSzam(Usr_datagridview1.DataGridView1.SelectedRows(0).Cells("Ügyfél ID").Value, False) & "," &
                                   "[Mennyiség]=" & pt.SqlSzam(frm_Gy_AlapanyagIgenyGyartasiTetelenkent_Rendelesbe_Adatlap.nud_Mennyiseg.Value, False) & "," &
                                   "[Megjegyzés]='Rendelés gyártás modulból.'," &
                                   "[Vevői rendelés pt_m_bizonylat_tetel_id]=" & pt.SqlSzam(Usr_datagridview1.DataGridView1.SelectedRows(0).Cells("pt_m_bizonylat_tetel_id").Value, False) & "," &
                                   "[Tervezett felhasználás dátuma]='" & pt.SQL.SqlDatum(frm_Gy_AlapanyagIgenyGyartasiTetelenkent_Rendelesbe_Adatlap.DateTimePicker1.Value, True, False) & "'",
                                   False, -1, True, 60, -1, "", "id")

                Usr_datagridview1.AdatFrissites(False)

            End If
        Else

            ' megnézzük, hogy van-e bármelyik kijelölt sor, amit ne lehet kiijelölni.
            For nSorindex As Integer = 0 To Usr_datagridview1.DataGridView1.SelectedRows.Count - 1
                ' Every selected row is checked before anything is written, so one fully ordered
                ' row cancels the whole batch.
                Dim nRendelesbeVeendoMennnyiseg As Double = pt.Sval(Usr_datagridview1.DataGridView1.SelectedRows(nSorindex).Cells("Hiányzó mennyiség").Value) - pt.Sval(Usr_datagridview1.DataGridView1.SelectedRows(nSorindex).Cells("Rendelésre feladott beépülő mennyiség").Value)

                If nRendelesbeVeendoMennnyiseg <= 0 Then
                    MsgBox("A kijelölt sorok között szerepel már legalább egy kirendelt tétel.", vbExclamation, Me.Text)
                    Exit Sub
                End If

            Next

            ' All rows share one planned date, asked for between now and one year ahead;
            ' cancelling writes nothing.
            Dim dTervezettFelhasznalas As DateTime = Now

            If pt.DatumBekerese("Tervezett felhasználási dátum.", Now, Now.AddYears(1), dTervezettFelhasznalas) = False Then Exit Sub

            ' The confirmation text is the button's tooltip passed through pt.K, followed by the
            ' number of selected rows.
            Dim cKerdes As String = pt.K(ToolTip1.GetToolTip(sender)) & vbCrLf
            cKerdes += "Kijelölt sorok száma: " & Usr_datagridview1.DataGridView1.SelectedRows.Count

            If MsgBox(cKerdes, vbQuestion + vbYesNo, Me.Text) = vbYes Then
                pt.Dolgozom(Me, True)

                ' The inserts are queued in one transaction and finished by EndTransaction below.
                ' In this branch the quantity is not editable.
                pt.SQL.BeginTransaction("Adatbázis művelet", System.Data.IsolationLevel.ReadCommitted, Nothing)

                For nSorindex As Integer = 0 To Usr_datagridview1.DataGridView1.SelectedRows.Count - 1
                    ' Each row gets its own missing-minus-ordered quantity, computed the same way
                    ' as in the check loop.
                    Dim nRendelesbeVeendoMennnyiseg As Double = pt.Sval(Usr_datagridview1.DataGridView1.SelectedRows(nSorindex).Cells("Hiányzó mennyiség").Value) - pt.Sval(Usr_datagridview1.DataGridView1.SelectedRows(nSorindex).Cells("Rendelésre feladott beépülő mennyiség").Value)

                    pt.SQL.Add2Transaction("INSERT INTO pt_r_rendelesre_feladott_tetelek SET [Kelt]=NOW()," &
                               "[pt_t_felhasznalo_id]=" & pt.drPt_v_t_felhasznalo_akt("id") & "," &
                               "[pt_t_tetel_id]=" & pt.SqlSzam(Usr_datagridview1.DataGridView1.SelectedRows(nSorindex).Cells("Gyermek tétel ID").Value, False) & "," &
                               "[pt_t_ugyfel_id]=" & pt.SqlSzam(Usr_datagridview1.DataGridView1.SelectedRows(nSorindex).Cells("Ügyfél ID").Value, False) & "," &
                               "[Mennyiség]=" & pt.SqlSzam(nRendelesbeVeendoMennnyiseg, False) & "," &
                               "[Megjegyzés]='Rendelés gyártás modulból.'," &
                               "[Vevői rendelés pt_m_bizonylat_tetel_id]=" & pt.SqlSzam(Usr_datagridview1.DataGridView1.SelectedRows(nSorindex).Cells("pt_m_bizonylat_tetel_id").Value, False) & "," &
                               "[Tervezett felhasználás dátuma]='" & pt.SQL.SqlDatum(dTervezettFelhasznalas, True, False) & "'",
                               -1, -1, False, "id")

                Next

                pt.SQL.EndTransaction()
                ' Refreshed after the transaction so the ordered quantities show in the grid.
                Usr_datagridview1.AdatFrissites(False)
                pt.Dolgozom(Me, False)
            End If


        End If

    End Sub

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.Close()

    End Sub

    Private Sub Usr_datagridview1_Load(sender As Object, e As EventArgs) Handles Usr_datagridview1.Load

    End Sub

    Private Sub Usr_datagridview1_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles Usr_datagridview1.CellFormatting

        ' Any error here, such as a missing column, is cleared and the row keeps its current
        ' colour.
        On Error GoTo OnError

        Dim datagridview1 As DataGridView = sender
        Dim row As DataGridViewRow = datagridview1.Rows(e.RowIndex)

        ' Green when free stock covers the requirement and red when it does not, the same test the
        ' availability filters use.
        If pt.Sval(row.Cells("Készlet szabad mennyiség").Value) >= pt.Sval(row.Cells("Szükséges beépülő mennyiség").Value) Then
            row.DefaultCellStyle.ForeColor = Color.Green
        ElseIf pt.Sval(row.Cells("Készlet szabad mennyiség").Value) < pt.Sval(row.Cells("Szükséges beépülő mennyiség").Value) Then
            row.DefaultCellStyle.ForeColor = Color.Red
        End If
        Exit Sub
OnError:

        Err.Clear()

    End Sub

    Private Sub cmd_Foglalasba_Click(sender As Object, e As EventArgs) Handles cmd_Foglalasba.Click

        Usr_datagridview1.HaNincsKijelolveSorDeVanEgySoraAkkorJeloljeKiAzAktualist()
        If Usr_datagridview1.DataGridView1.SelectedRows.Count = 0 Then Exit Sub
        Dim frm_R_Foglalasokkezelese_TeteltFoglalasbaTesz As New frm_R_Foglalasokkezelese_TeteltFoglalasbaTesz

        ' The reservation dialog gets the customer, child item and missing quantity through GetID.
        frm_R_Foglalasokkezelese_TeteltFoglalasbaTesz.nPt_t_ugyfel_id = Usr_datagridview1.GetID("Ügyfél ID")
        frm_R_Foglalasokkezelese_TeteltFoglalasbaTesz.nPt_t_tetel_id = Usr_datagridview1.GetID("Gyermek tétel ID")
        ' The requested reservation is the full missing quantity, not reduced by the already
        ' ordered quantity as ordering is.
        frm_R_Foglalasokkezelese_TeteltFoglalasbaTesz.nSzuksegesFoglalasbaMennyiseg = Usr_datagridview1.GetID("Hiányzó mennyiség")
        ' The customer order item ID is read from the first selected row.
        frm_R_Foglalasokkezelese_TeteltFoglalasbaTesz.nVevoiRendeles_pt_m_bizonylat_tetel_id = CInt(pt.SqlSzam(Usr_datagridview1.DataGridView1.SelectedRows(0).Cells("pt_m_bizonylat_tetel_id").Value, False))

        Dim nDialogResult As DialogResult = pt.ShowForm(frm_R_Foglalasokkezelese_TeteltFoglalasbaTesz, ToolTip1, Me, sender, True, False)

        If nDialogResult = Windows.Forms.DialogResult.OK Then
            ' The grid is refreshed only when the dialog returns OK.
            Usr_datagridview1.AdatFrissites(False)
        End If

    End Sub

    Private Sub frm_Gy_AlapanyagIgenyGyartasiTetelenkent_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub

    Private Sub rdo_AlapanyagStatusz_Mindegy_CheckedChanged(sender As Object, e As EventArgs) Handles rdo_AlapanyagStatusz_Mindegy.CheckedChanged
        ' Switching radio buttons raises CheckedChanged on two buttons; Fillgrid's query
        ' comparison avoids reloading twice with the same query.
        Fillgrid()
    End Sub

    Private Sub rdo_AlapanyagStatusz_Elerheto_CheckedChanged(sender As Object, e As EventArgs) Handles rdo_AlapanyagStatusz_Elerheto.CheckedChanged
        Fillgrid()
    End Sub

    Private Sub rdo_AlapanyagStatusz_NemElerheto_CheckedChanged(sender As Object, e As EventArgs) Handles rdo_AlapanyagStatusz_NemElerheto.CheckedChanged
        Fillgrid()

    End Sub
End Class
