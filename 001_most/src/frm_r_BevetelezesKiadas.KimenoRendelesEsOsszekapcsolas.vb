' Fills the current stock-movement document with item lines in three ways: from an open outgoing
' order of the selected source partner, from a file passed to BeolvasasTxtbol_Do, or from a parent
' item and its bill-of-materials children. The order and bill-of-materials paths first call
' FejlecLetrehozasaVagyModositasa so that nPt_raktar_mozgas_fej_id holds the header the new lines
' are attached to. They then insert the lines inside one pt.SQL transaction and refresh the grid
' with FillGrid. pt.Dolgozom(Me, True/False) brackets the longer database work. Changing the issue
' date re-initialises the exchange-rate field.
Partial Public Class frm_r_BevetelezesKiadas
    Inherits System.Windows.Forms.Form

#Region "Public változók"
#End Region

    ''' <summary>
    ''' Offers the outgoing orders (document type 6) of the selected source partner that are at most
    ''' one year old and still have open quantity. It then copies the open part of the chosen
    ''' order's lines into the current movement. Nothing happens when no source is selected.
    ''' </summary>
    Private Sub Kimenorendeles_LinkClicked()
        If usrcmb_Forras.NincsKivalasztva() Then Exit Sub

        Dim Sql As String = ""
        Sql += "SELECT DISTINCT [Bizonylat sorszám],[pt_m_bizonylat_fej_id] "
        Sql += "FROM pt_v_m_bizonylat_tetel "
        Sql += "WHERE [Kelt]>='" & pt.SQL.SqlDatum(Now.AddYears(-1), False, True) & "' "
        Sql += "AND [pt_t_ugyfel_id]=" & pt.Sval(usrcmb_Forras.SelectedValue) & " "
        Sql += "AND [pt_x_bizonylattipus_id]=" & "6" & " " 'Kimenő rendelés
        ' Together with DISTINCT, an order is listed once if at least one of its lines is not yet
        ' fully received.
        Sql += "AND [Mennyiség] > [Összes bevételezett mennyiség] "
        Sql += "ORDER BY [pt_m_bizonylat_fej_id] "

        ' Stays -1 unless the selection dialog sets it. The chosen header id then drives the line
        ' query below.
        Dim nPt_m_bizonylat_fej_id As Integer = -1
        ' These counters feed only the closing message, which reports copied lines against lines
        ' skipped for LOT or expiry handling.
        Dim LotDatumTetelekSzama As Integer = 0
        Dim BeolvasottTetelekSzama As Integer = 0
        If pt.ComboFormalValaszt(Sql, "Kimenő rendelés sorszáma:", "A listában az egy évnél nem régebbi kimenő rendelések sorszámai láthatóak. Egyet lehet kiválasztani.", "", nPt_m_bizonylat_fej_id, False, "Összes", True, -1) Then
            pt.Dolgozom(Me, True)

            Dim dt_Mozgas As DataTable = pt.SQL.Sql2DataTable("SELECT * FROM pt_v_m_bizonylat_tetel WHERE [pt_m_bizonylat_fej_id]=" & nPt_m_bizonylat_fej_id & " ORDER BY [Sorrend]", False, Nothing)
            ' The movement's currency is set from the order before the header is created or
            ' updated, so the header is saved with that currency. Rows(0) requires the order to
            ' have at least one line.
            pt.CmbSelect(cmb_Penznem, CStr(dt_Mozgas.Rows(0)("Pénznem")), False, False)
            FejlecLetrehozasaVagyModositasa()

            ' Without a header id no line can be attached, so the busy state is cleared and
            ' nothing is inserted.
            If nPt_raktar_mozgas_fej_id <= 0 Then
                pt.Dolgozom(Me, False)
                Exit Sub
            End If

            ' All inserts share one transaction, and the grid is refreshed only when
            ' EndTransaction reports success.
            pt.SQL.BeginTransaction("Adatbázis művelet", IsolationLevel.ReadCommitted, Nothing)
            For i As Integer = 0 To dt_Mozgas.Rows.Count - 1
                ' Only the part not yet received is copied, and the line values in proportion to
                ' it. For example, 5 ordered with 3 received gives 2. A line with nothing left is
                ' skipped.
                Dim nHatralevo As Decimal = pt.Sval(dt_Mozgas.Rows(i)("Mennyiség")) - Math.Max(0, pt.Sval(dt_Mozgas.Rows(i)("Összes bevételezett mennyiség")))
                If nHatralevo <= 0 Then Continue For
                ' Safe from division by zero, because an open quantity above zero implies an
                ' ordered quantity above zero. Example: ordered 5, open 2 gives a ratio of 0.4, so
                ' a net value of 1000 becomes 400.
                Dim nArany As Decimal = nHatralevo / pt.Sval(dt_Mozgas.Rows(i)("Mennyiség"))
                ' Lines that need a LOT number or expiry date are only counted, not copied,
                ' because those values cannot be taken from the order and must be entered by hand.
                If pt.BVal(dt_Mozgas.Rows(i)("LOT kezelése")) Or pt.BVal(dt_Mozgas.Rows(i)("Lejárati dátum kezelése")) Then
                    LotDatumTetelekSzama += 1
                    Continue For
                End If
                BeolvasottTetelekSzama += 1

                Sql = ""
                Sql += "INSERT INTO pt_raktar_mozgas_tetel SET "
                ' Each new line keeps the id of its source order line. Unit prices are copied
                ' unchanged, while the net, VAT and gross values are scaled by nArany to match the
                ' open quantity.
                Sql += "[pt_raktar_mozgas_fej_id]=" & nPt_raktar_mozgas_fej_id & "," &
                   "[pt_m_bizonylat_tetel_id]=" & dt_Mozgas.Rows(i)("id") & "," &
                   "[Tétel megnevezés]='" & pt.SqlT(dt_Mozgas.Rows(i)("Tétel megnevezés"), -1, -1) & "'," &
                   "[pt_t_tetel_id]=" & dt_Mozgas.Rows(i)("pt_t_tetel_id") & "," &
                   "[Mértékegység]='" & pt.SqlT(dt_Mozgas.Rows(i)("Mértékegység"), -1, -1) & "'," &
                   "[Mennyiség]=" & pt.SqlSzam(nHatralevo, False) & "," &
                   "[Cikkszám]='" & pt.SqlT(dt_Mozgas.Rows(i)("Cikkszám"), -1, -1) & "'," &
                   "[Tétel nettó egységár]=" & pt.SqlSzam(dt_Mozgas.Rows(i)("Tétel nettó egységár"), False) & "," &
                   "[Tétel bruttó egységár]=" & pt.SqlSzam(dt_Mozgas.Rows(i)("Tétel bruttó egységár"), False) & "," &
                   "[Tétel nettó érték]=" & pt.SqlSzam(pt.Sval(dt_Mozgas.Rows(i)("Tétel nettó érték")) * nArany, False) & "," &
                   "[Tétel ÁFA érték]=" & pt.SqlSzam(pt.Sval(dt_Mozgas.Rows(i)("Tétel ÁFA érték")) * nArany, False) & "," &
                   "[Tétel bruttó érték]=" & pt.SqlSzam(pt.Sval(dt_Mozgas.Rows(i)("Tétel bruttó érték")) * nArany, False) & "," &
                   "[Tétel megjegyzés]='" & pt.SqlT(dt_Mozgas.Rows(i)("Megjegyzés"), -1, -1) & "'," &
                   "[ÁFA kulcs]=" & pt.SqlSzam(dt_Mozgas.Rows(i)("ÁFA kulcs"), False) & "," &
                   "[ÁFA neve]='" & pt.SqlT(dt_Mozgas.Rows(i)("ÁFA neve"), -1, -1) & "' "
                pt.SQL.Add2Transaction(Sql, -1, -1, False, "id")
            Next
            If pt.SQL.EndTransaction() = True Then
                FillGrid()
            End If
            pt.Dolgozom(Me, False)

            ' The user is told only when some lines were skipped. A fully copied order gives no
            ' message.
            If LotDatumTetelekSzama > 0 Then
                pt_MsgBox.MsgBox("A tételek beolvasása kimenő rendelésről megtörtént, összesen " & BeolvasottTetelekSzama & "tételsor. Ugyanakkor " & LotDatumTetelekSzama & " tétel LOT számot és/vagy lejárati dátuot kezel, ezen tételek beolvasása nem történt meg, ezeket kézzel kell felrögzíteni.", MsgBoxStyle.Information, Me.Text)
            End If

        End If
    End Sub

    Private Sub lnk_Kimenorendeles_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Kimenorendeles_LinkClicked()
    End Sub

    ''' <summary>
    ''' Passes the chosen CSV path straight to BeolvasasTxtbol_Do. This handler itself does no
    ''' header check and calls no FillGrid.
    ''' </summary>
    Private Sub HusqvarnaSzámlaCsvBetöltéseToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs)

        Dim fileDialogTet As New OpenFileDialog()
        fileDialogTet.Filter = "CSV fájlok (*.csv)|*.csv"
        fileDialogTet.Title = HusqvarnaSzámlaCsvBetöltéseToolStripMenuItem.Text

        If fileDialogTet.ShowDialog() = DialogResult.OK Then
            BeolvasasTxtbol_Do(fileDialogTet.FileName)
        End If


    End Sub

    Private Sub LordaZoFájlBeolvasásaToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs)
        ' The header must pass validation and be saved before reading, so the lines read from the
        ' file have a header to belong to.
        If Not FejlecOk(False) Then Exit Sub
        FejlecLetrehozasaVagyModositasa()
        Dim filePath As String = ""
        filePath = pt_lordazo.FajlBeolvasas()
        ' An empty or missing path from pt_lordazo.FajlBeolvasas ends the handler without reading
        ' anything.
        If System.IO.File.Exists(filePath) Then
            BeolvasasTxtbol_Do(filePath)
            FillGrid()
        End If
    End Sub

    ''' <summary>
    ''' Writes a parent item with negative quantity and each of its non-service components with
    ''' positive quantity into the current movement. For example, quantity 2 with a component built
    ''' in 3 times gives -2 for the parent and 6 for that component. This is allowed only for moves
    ''' between own warehouses.
    ''' </summary>
    Private Sub cmd_FelvitelOsszekapcsolasSzerint_Click(sender As System.Object, e As System.EventArgs)
        If Not FejlecOk(False) Then Exit Sub
        ErrorProvider1.Clear()
        If rdo_SajatRaktar.Checked = False Then
            ' The error is shown on the radio button and nothing is written.
            pt.SetError(rdo_SajatRaktar, ErrorProvider1, pt_dic.x("Ez a funkció csak saját raktárközi mozgatásnál használható."))
            Exit Sub
        End If


        Dim frm As New frm_R_BevetelezesKiadas_TetelFelvitelOsszekapcsolasSzerint_Adatlap
        If pt.ShowForm(frm, ToolTip1, Me, sender, True, False) = DialogResult.OK Then

            pt.Dolgozom(Me, True)

            FejlecLetrehozasaVagyModositasa()

            ' Components are read before the transaction starts. Service components are left out,
            ' and the rest are sorted by name so the inserted lines follow that order.
            Dim dtGyerm As DataTable = pt.SQL.Sql2DataTable("SELECT * FROM pt_v_t_tetel_darabjegyzek WHERE [Szülő pt_t_tetel_id]=" & frm.UsrCmb_Szulotetel.SelectedValue & " AND [Gyermek szolgáltatás]=FALSE ORDER BY [Gyermek megnevezés] ", False, Nothing)
            pt.SQL.BeginTransaction("Adatbázis művelet", IsolationLevel.ReadCommitted, Nothing)
            ' Rows(0) below assumes the selected parent item exists.
            Dim dt As DataTable = pt.SQL.Sql2DataTable("SELECT * FROM pt_v_t_tetel WHERE [id]=" & frm.UsrCmb_Szulotetel.SelectedValue & " LIMIT 1", False, Nothing)

            Dim sLOTSzam As String


            Dim Sql As String = ""
            Sql += "INSERT INTO pt_raktar_mozgas_tetel SET "
            ' Parent and component lines all use operation type 1 with zero prices and values.
            ' Only the quantities carry the movement: negative for the parent, positive for the
            ' components.
            Sql += "[pt_raktar_mozgas_fej_id]=" & nPt_raktar_mozgas_fej_id & "," &
                   "[pt_x_raktar_mozgas_muvelet_tipusa_id]=" & 1 & "," &
                   "[Tétel megnevezés]='" & pt.SqlT(dt.Rows(0)("Megnevezés"), -1, -1) & "'," &
                   "[pt_t_tetel_id]=" & frm.UsrCmb_Szulotetel.SelectedValue & "," &
                   "[Mértékegység]='" & pt.SqlT(dt.Rows(0)("Mértékegység"), -1, -1) & "'," &
                   "[Mennyiség]=" & pt.SqlSzam(frm.nud_Mennyiseg.Value * -1, False) & "," &
                   "[Cikkszám]='" & pt.SqlT(dt.Rows(0)("Cikkszám"), -1, -1) & "'," &
                   "[Tétel nettó egységár]=" & pt.SqlSzam(0, False) & "," &
                   "[Tétel bruttó egységár]=" & pt.SqlSzam(0, False) & "," &
                   "[Tétel nettó érték]=" & pt.SqlSzam(0, False) & "," &
                   "[Tétel ÁFA érték]=" & pt.SqlSzam(0, False) & "," &
                   "[Tétel bruttó érték]=" & pt.SqlSzam(pt.SqlSzam(0, False), False) & "," &
                   "[Tétel megjegyzés]='" & pt.SqlT("", -1, -1) & "'," &
                   "[ÁFA kulcs]=" & pt.SqlSzam(dt.Rows(0)("ÁFA kulcs"), False) & "," &
                   "[ÁFA neve]='" & pt.SqlT(dt.Rows(0)("ÁFA neve"), -1, -1) & "',"
            ' A LOT-managed parent takes the LOT number selected in the dialog's grid, trimmed.
            ' Otherwise no LOT column is set.
            If CBool(dt.Rows(0)("LOT kezelése")) Then
                sLOTSzam = pt.Strim(frm.UsrGrd_LejaratEsLotKivalasztasa.GetCellaSzoveg("LOT szám", False), "", False)
                Sql += "[LOT szám]='" & pt.SqlT(sLOTSzam, -1, -1) & "',"
            End If
            Sql += "[Nyomtatandó címkék száma]=0 "
            pt.SQL.Add2Transaction(Sql, -1, -1, False, "id")

            For i As Integer = 0 To dtGyerm.Rows.Count - 1
                Sql = ""
                Sql += "INSERT INTO pt_raktar_mozgas_tetel SET "
                Sql += "[pt_x_raktar_mozgas_muvelet_tipusa_id]=" & 1 & ","
                Sql += "[pt_raktar_mozgas_fej_id]=" & nPt_raktar_mozgas_fej_id & "," &
                      "[Tétel megnevezés]='" & pt.SqlT(dtGyerm.Rows(i)("Gyermek megnevezés"), -1, -1) & "'," &
                      "[pt_t_tetel_id]=" & dtGyerm.Rows(i)("Gyermek pt_t_tetel_id") & "," &
                      "[Mértékegység]='" & pt.SqlT(dtGyerm.Rows(i)("Gyermek mértékegység"), -1, -1) & "'," &
                      "[Mennyiség]=" & pt.SqlSzam(frm.nud_Mennyiseg.Value * dtGyerm.Rows(i)("Beépülő mennyiség"), False) & "," &
                      "[Cikkszám]='" & pt.SqlT(dtGyerm.Rows(i)("Gyermek cikkszám"), -1, -1) & "'," &
                      "[Tétel nettó egységár]=" & pt.SqlSzam(0, False) & "," &
                      "[Tétel bruttó egységár]=" & pt.SqlSzam(0, False) & "," &
                      "[Tétel nettó érték]=" & pt.SqlSzam(0, False) & "," &
                      "[Tétel ÁFA érték]=" & pt.SqlSzam(0, False) & "," &
                      "[Tétel bruttó érték]=" & pt.SqlSzam(pt.SqlSzam(0, False), False) & "," &
                      "[Tétel megjegyzés]='" & pt.SqlT("", -1, -1) & "'," &
                      "[ÁFA kulcs]=" & pt.SqlSzam(dtGyerm.Rows(i)("Gyermek ÁFA kulcs"), False) & "," &
                      "[ÁFA neve]='" & pt.SqlT(dtGyerm.Rows(i)("Gyermek ÁFA neve"), -1, -1) & "',"
                ' A component LOT is built as parent LOT, "/", "L" and the header id. Example:
                ' parent LOT A12 with header 57 gives A12/L57, and without a parent LOT it is just
                ' L57.
                If CBool(dtGyerm.Rows(i)("Gyermek LOT kezelése")) Then
                    sLOTSzam = ""
                    If CBool(dtGyerm.Rows(i)("Szülő LOT kezelése")) Then
                        sLOTSzam += pt.Strim(frm.UsrGrd_LejaratEsLotKivalasztasa.GetCellaSzoveg("LOT szám", False), "", False)
                    End If
                    If sLOTSzam <> "" Then sLOTSzam += "/"
                    sLOTSzam += "L" & nPt_raktar_mozgas_fej_id
                    Sql += "[LOT szám]='" & pt.SqlT(sLOTSzam, -1, -1) & "',"
                End If
                Sql += "[Nyomtatandó címkék száma]=0 "
                pt.SQL.Add2Transaction(Sql, -1, -1, False, "id")
            Next
            ' FillGrid below runs whatever EndTransaction returns.
            pt.SQL.EndTransaction()

            pt.Dolgozom(Me, False)
            FillGrid()
        End If

    End Sub

    Private Sub Usr_ArfolyamBeviteliMezo1_Load(sender As System.Object, e As System.EventArgs)


    End Sub

    Private Sub dtp_Kelt_ValueChanged(sender As System.Object, e As System.EventArgs) Handles dtp_Kelt.ValueChanged
        ' The exchange-rate field is re-initialised with the current currency text and the new
        ' date, so the rate follows the issue date.
        Usr_ArfolyamBeviteliMezo1.Ini(cmb_Penznem.Text, dtp_Kelt.Value, "")
    End Sub

End Class
