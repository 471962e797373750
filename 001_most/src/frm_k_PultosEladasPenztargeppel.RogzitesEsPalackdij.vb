' Manages the pending receipt of a point-of-sale counter screen. Pending lines live in
' pt_pzt_nyugta with [tmp]=TRUE and an empty receipt number. The form keeps deposit-return (DRS)
' fee lines in step with the products, deletes or reprices single lines, and shows blocking error
' messages. Closing a sale goes cmd_PosRogzit_Click → RogzitEsNyomtat: stock is checked and a
' payment mode is chosen. One locked transaction then stamps the pending lines with a
' timestamp-based number, closes the linked source documents and drops stock reservations;
' printing and web status updates follow the commit.
Imports Devart.Data.PostgreSql
Imports System.Data.SqlClient
Imports System.Math

Partial Public Class frm_k_PultosEladasPenztargeppel
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds one fee line per DRS bottle type from the current user's pending product lines. It
    ''' inserts or updates that fee line, then deletes fee lines for types that no longer occur.
    ''' dtDRS starts as the set of all fee type names, and each processed group removes its own
    ''' name, so whatever is left at the end has no matching product.
    ''' </summary>
    Private Sub DRS_ViszzavalthatoPalackokDijainakAktualizalasa()
        ' With the DRS setting off, no fee line is created, changed or removed.
        If Not BVal(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_DRS_bekapcsolva", "")) Then Exit Sub

        Dim dtDRS As DataTable = SQL.Sql2DataTable("SELECT [DRS díjtétel megnevezése] FROM pt_x_drs_palacktipus")

        ' Only lines with a nonzero fee and positive quantity are summed, so negative-quantity
        ' lines add no fee. Example: two pending lines of the same bottle type with quantities 3
        ' and 2 give one group with SUM:Mennyiség 5.
        Dim dtPalackdijCsoportok As DataTable = SQL.Sql2DataTable("SELECT SUM([DRS italcsomagolás visszaváltási nettó díj érték])" _
            & " AS [SUM:DRS italcsomagolás visszaváltási nettó díj érték],SUM([Mennyiség]) AS [SUM:Mennyiség],[DRS díjtétel megnevezése]" _
            & ",[DRS italcsomagolás visszaváltási nettó díj],[Mértékegység],[DRS NAV ÁFA kód],[ÁFA kulcs],[pt_t_afakulcs_id],[pt_x_drs_palacktipus_id]" _
            & " FROM pt_v_pzt_nyugta WHERE [Nyugta sorszám]='' AND [pt_t_felhasznalo_id]=" & dtPt_v_t_felhasznalo.Rows(0)("id") & " " _
            & "AND [tmp]=TRUE " _
            & "AND [DRS italcsomagolás visszaváltási nettó díj]<>0 " _
            & "AND [Mennyiség] > 0 " _
            & "GROUP BY [DRS díjtétel megnevezése],[DRS italcsomagolás visszaváltási nettó díj]" _
            & ",[Mértékegység],[DRS NAV ÁFA kód],[ÁFA kulcs],[pt_t_afakulcs_id]" _
            & ",[pt_x_drs_palacktipus_id] " _
            )

        For I = 0 To dtPalackdijCsoportok.Rows.Count - 1
            ' Rows(0) is read without a count check, so each bottle type needs a matching item row
            ' here, and likewise a VAT row below.
            Dim dtTetel As DataTable = DrsPalacktipus2DtPt_t_tetel(dtPalackdijCsoportok.Rows(I)("pt_x_drs_palacktipus_id"))

            Dim dtAfa As DataTable = PalackAfakulcsaDt(dtPalackdijCsoportok.Rows(I)("DRS NAV ÁFA kód"), dtPalackdijCsoportok.Rows(I)("pt_t_afakulcs_id"))

            ' The existing pending fee line is found through the item linked to the bottle type;
            ' LIMIT 1 makes the count 0 or 1, which picks insert or update.
            Dim dtTetel_pt_pzt_nyugta_tabla As DataTable = SQL.Sql2DataTable("SELECT [id] FROM pt_pzt_nyugta" _
                    & " WHERE [Nyugta sorszám]='' " _
                    & "AND [pt_t_felhasznalo_id]=" & dtPt_v_t_felhasznalo.Rows(0)("id") & " " _
                    & "AND [tmp]=TRUE " _
                    & "AND [Mennyiség] > 0 " _
                    & "AND [pt_t_tetel_id]=" & dtTetel.Rows(0)("id") & " " _
                    & "LIMIT 1" _
                    )
            Dim cSql As String = ""
            If dtTetel_pt_pzt_nyugta_tabla.Rows.Count = 0 Then
                cSql &= "INSERT INTO pt_pzt_nyugta SET "
            Else
                cSql &= "UPDATE pt_pzt_nyugta SET "
            End If
            ' The same SET list serves both statements, so an updated line is fully overwritten
            ' with fresh totals and the current time. Net value is unit fee times summed quantity,
            ' e.g. 50 × 5 = 250; gross values come from those nets through Brutto with the VAT
            ' key.
            cSql &= "[tmp]=TRUE," _
                & "[Nyugta sorszám]=''," _
                & "[Vonalkód]=''," _
                & "[Nyugta kelt]='" & SQL.SqlDatum(Snow()) & "'," _
                & "[Sorrend]=" & 1000 & "," _
                & "[pt_t_penztargep_id]=" & nPt_t_penztargep_id & "," _
                & "[pt_t_raktarak_id]=" & 0 & "," _
                & "[pt_t_felhasznalo_id]=" & dtPt_v_t_felhasznalo.Rows(0)("id") & "," _
                & "[pt_t_tetel_id]=" & dtTetel.Rows(0)("id") & "," _
                & "[Mennyiség]=" & SqlSzam(dtPalackdijCsoportok.Rows(I)("SUM:Mennyiség")) & "," _
                & "[Tétel megnevezés]='" & SqlT(dtPalackdijCsoportok.Rows(I)("DRS díjtétel megnevezése")) & "'," _
                & "[Nettó egységár]=" & SqlSzam(dtPalackdijCsoportok.Rows(I)("DRS italcsomagolás visszaváltási nettó díj")) & "," _
                & "[Nettó érték]=" & SqlSzam(dtPalackdijCsoportok.Rows(I)("DRS italcsomagolás visszaváltási nettó díj") * dtPalackdijCsoportok.Rows(I)("SUM:Mennyiség")) & "," _
                & "[Bruttó egységár]=" & SqlSzam(Brutto(dtPalackdijCsoportok.Rows(I)("DRS italcsomagolás visszaváltási nettó díj"), dtAfa.Rows(0)("ÁFA kulcs"))) & "," _
                & "[Bruttó érték]=" & SqlSzam(Brutto(dtPalackdijCsoportok.Rows(I)("DRS italcsomagolás visszaváltási nettó díj") * dtPalackdijCsoportok.Rows(I)("SUM:Mennyiség"), dtAfa.Rows(0)("ÁFA kulcs"))) & "," _
                & "[Mértékegység]='" & SqlT(dtPalackdijCsoportok.Rows(I)("Mértékegység")) & "'," _
                & "[ÁFA kulcs]=" & SqlSzam(dtAfa.Rows(0)("ÁFA kulcs")) & "," _
                & "[ÁFA neve]='" & SqlT(dtAfa.Rows(0)("ÁFA neve")) & "'," _
                & "[pt_t_afakulcs_id]=" & dtAfa.Rows(0)("id") & " " _
                & ""
            ' Only the update needs a WHERE; the insert text ends after the SET list.
            If dtTetel_pt_pzt_nyugta_tabla.Rows.Count = 1 Then
                cSql &= "WHERE [id]=" & dtTetel_pt_pzt_nyugta_tabla.Rows(0)("id")
            End If
            SQL.Sql2Execute(cSql)
            ' The matching name is removed from the leftover set. AcceptChanges drops the row at
            ' once, and Exit For stops enumerating the collection right after it changes.
            For Each row As DataRow In dtDRS.Rows
                If row("DRS díjtétel megnevezése").ToString() = dtPalackdijCsoportok.Rows(I)("DRS díjtétel megnevezése") Then
                    row.Delete()
                    dtDRS.AcceptChanges()
                    Exit For
                End If
            Next
        Next
        ' Leftover types are deleted by item name, register and user; [Mennyiség]>=0 leaves
        ' negative-quantity lines alone.
        For I = 0 To dtDRS.Rows.Count - 1
            SQL.Sql2Execute("DELETE FROM pt_pzt_nyugta WHERE [tmp]=TRUE AND [Mennyiség]>=0 AND [Nyugta sorszám]='' AND [pt_t_penztargep_id]=" & nPt_t_penztargep_id & " " _
                    & "AND [pt_t_felhasznalo_id]=" & dtPt_v_t_felhasznalo.Rows(0)("id") & " " _
                    & "AND [Tétel megnevezés]='" & SqlT(dtDRS.Rows(I)("DRS díjtétel megnevezése")) & "'" _
                    )
        Next
    End Sub
    ''' <summary>
    ''' An empty text hides the error panel and restores the label colours. Any other text shows it,
    ''' beeps, and blocks until Esc, then clears the busy state. Focus always returns to the barcode
    ''' box, and any exception from that is ignored.
    ''' </summary>
    Public Sub HibaBox(cSzoveg As String)
        If cSzoveg = "" Then
            pnl_Hiba.Visible = False
            lbl_Fizetendo.BackColor = grp_Tetelek.BackColor
            lbl_Penznem.BackColor = grp_Tetelek.BackColor
        Else
            lbl_Hiba.Text = cSzoveg
            lbl_Hiba.Visible = True
            pnl_Hiba.Visible = True
            lbl_Fizetendo.BackColor = pnl_Hiba.BackColor
            lbl_Penznem.BackColor = pnl_Hiba.BackColor

            ' Repainting before the blocking wait makes the message visible while input is frozen.
            Me.Refresh()
            Application.DoEvents()

            BeepError()
            VarakozasEscre()
            Dolgozom(Me, False)
        End If

        Try
            txt_PosVonalkod.Focus()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Message-pumping wait that checks the flag every 20 ms. The flag is reset first so an earlier
    ''' Esc cannot end the wait at once, and the workspace is disabled meanwhile.
    ''' </summary>
    Private Sub VarakozasEscre()
        lbl_FolytatasEscvel.Visible = True
        pnl_Munkaterulet.Enabled = False
        lEscLenyomva = False
        While Not lEscLenyomva
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        pnl_Munkaterulet.Enabled = True
        lbl_FolytatasEscvel.Visible = False
    End Sub
    ''' <summary>
    ''' Enter with non-blank text processes the barcode; the box is yellow while working and green
    ''' afterwards.
    ''' </summary>
    Private Sub txt_PosVonalkod_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt_PosVonalkod.KeyUp
        If e.KeyCode = Keys.Return And Trim(txt_PosVonalkod.Text) <> "" Then
            Dolgozom(Me, True)
            txt_PosVonalkod.BackColor = Color.LightYellow
            VonalkodBegepelve()
            txt_PosVonalkod.Focus()
            txt_PosVonalkod.BackColor = Color.LightGreen
            Dolgozom(Me, False)
        End If
    End Sub

    ''' <summary>
    ''' Without a selected row id above zero nothing is deleted. The [tmp]=TRUE condition keeps
    ''' stamped receipt lines out of reach.
    ''' </summary>
    Private Sub cmd_EgyTetelTorlese_Click(sender As Object, e As EventArgs) Handles cmd_EgyTetelTorlese.Click
        If Usr_datagridview1.GetID("id") <= 0 Then
            txt_PosVonalkod.Focus()
            Exit Sub
        End If
        SQL.Sql2Execute("DELETE FROM pt_pzt_nyugta WHERE [id]=" & Usr_datagridview1.GetID("id") & " AND [tmp]=TRUE LIMIT 1")

        FillGrid()
        txt_PosVonalkod.Focus()
    End Sub

    ''' <summary>
    ''' lNeNyomtasson suppresses the receipt printout; the caller passes True when an invoice was
    ''' chosen.
    ''' </summary>
    Private Sub RogzitEsNyomtat(ByVal lNeNyomtasson As Boolean, ByVal nFizetésiMód_id As Integer)

        Dolgozom(Me, True)

        HibaBox("")

        ' Read before the transaction because the filter needs [tmp]=TRUE, which the stamping
        ' update below clears. These are the pending lines that came from source document items.
        Dim dtPt_pzt_nyugta_Webes_azonosito As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_pzt_nyugta" _
                & " WHERE [pt_t_penztargep_id]=" & Me.nPt_t_penztargep_id & " AND [Forrás pt_m_bizonylat_tetel_id]>0 AND [tmp]=TRUE")

        ' The 10-second lock timeout bounds the wait for the exclusive lock, so two finalizations
        ' never run at once.
        SQL.BeginTransaction(Me.ToolTip1.GetToolTip(Me.cmd_PosRogzit))
        SQL.Add2Transaction("SET LOCAL lock_timeout = '10s'")
        SQL.Add2Transaction("LOCK TABLE pt_pzt_nyugta IN EXCLUSIVE MODE")

        Dim dtFakulcs As DataTable
        ' The receipt number is the database clock formatted to whole seconds as a 14-digit
        ' string.
        dtFakulcs = SQL.Sql2DataTableTranzakcioban("SELECT TO_CHAR(clock_timestamp(), 'YYYYMMDDHH24MISS')")

        cNyugtaSorszama = dtFakulcs.Rows(0)(0)

        ' Every pending line of this register gets the number, payment mode and time, and leaves
        ' the pending state.
        SQL.Add2Transaction("UPDATE pt_pzt_nyugta SET [pt_t_fizetesimod_id]=" & nFizetésiMód_id & "," _
                            & "[Nyugta sorszám]='" & cNyugtaSorszama & "'," _
                            & "[Nyugta kelt]='" & SQL.SqlDatum(Snow(), False, True) & "',[tmp]=FALSE WHERE [pt_t_penztargep_id]=" & nPt_t_penztargep_id & " AND [tmp]=TRUE ")

        Dim cMegvasarlottTetelekListja As String = ""
        ' Marks each source item as settled and collects the ids as a comma list, e.g. 12 and 15
        ' give "12,15".
        For I = 0 To dtPt_pzt_nyugta_Webes_azonosito.Rows.Count - 1
            SQL.Add2Transaction("UPDATE pt_m_bizonylat_tetel SET [Következő bizonylatra nem kell átadni]=TRUE WHERE [id]=" & dtPt_pzt_nyugta_Webes_azonosito.Rows(I)("Forrás pt_m_bizonylat_tetel_id"))
            cMegvasarlottTetelekListja &= dtPt_pzt_nyugta_Webes_azonosito.Rows(I)("Forrás pt_m_bizonylat_tetel_id")
            If I <> dtPt_pzt_nyugta_Webes_azonosito.Rows.Count - 1 Then cMegvasarlottTetelekListja &= ","

        Next
        Dim dt As DataTable = Nothing
        ' Skipped when there are no source items, so no empty IN () list is sent.
        If cMegvasarlottTetelekListja <> "" Then
            ' The headers of the settled items receive the receipt number and a closing note and
            ' date. Their web ids are kept for after the commit.
            dt = SQL.Sql2DataTableTranzakcioban("SELECT DISTINCT [pt_m_bizonylat_fej_id],[Webes azonosító]" _
                & " FROM pt_v_m_bizonylat_tetel WHERE [id] IN (" & cMegvasarlottTetelekListja & ")")
            For I = 0 To dt.Rows.Count - 1
                SQL.Add2Transaction("UPDATE pt_m_bizonylat_fej SET" _
                    & " [Nyugta sorszám]='" & cNyugtaSorszama & "'," _
                    & "[Bizonylat lezárva megjegyzés]='Pénztárgépes teljesítés: " & cNyugtaSorszama & "'," _
                    & "[Bizonylat lezárva dátum]=NOW()" _
                    & " WHERE [id]=" & dt.Rows(I)("pt_m_bizonylat_fej_id") & " " _
                    & "")
            Next
        End If


        ' Runs before the commit, using the number just assigned.
        RaktarBizonylatNyugtaAlapjan(cNyugtaSorszama)

        ' Re-reads the now-numbered lines to remove stock reservations per item and customer.
        Dim dtNyugtaTetelekForras_pt_m_bizonylat_tetel_idjeAlapjan As DataTable = SQL.Sql2DataTableTranzakcioban("SELECT * FROM pt_pzt_nyugta" _
            & " WHERE [pt_t_penztargep_id]=" & Me.nPt_t_penztargep_id & " AND [Nyugta sorszám]='" & cNyugtaSorszama & "' ")
        For I = 0 To dtNyugtaTetelekForras_pt_m_bizonylat_tetel_idjeAlapjan.Rows.Count - 1
            SQL.Add2Transaction("DELETE FROM pt_gy_keszlet_foglalas WHERE [pt_t_tetel_id]=" & dtNyugtaTetelekForras_pt_m_bizonylat_tetel_idjeAlapjan.Rows(I)("pt_t_tetel_id") _
            & " AND [pt_t_ugyfel_id]=" & dtNyugtaTetelekForras_pt_m_bizonylat_tetel_idjeAlapjan.Rows(I)("pt_t_ugyfel_id") & "" _
        )
        Next

        ' The lock is held for more than a second before commit, so the next finalization's clock
        ' reading, and therefore its number, differs.
        SQL.Add2Transaction("SELECT pg_sleep(1.1)")

        SQL.EndTransaction()

        ' Web order statuses are written only after the commit and only for non-blank web ids.
        If Not IsNothing(dt) Then
            For I = 0 To dt.Rows.Count - 1
                If Strim(dt.Rows(I)("Webes azonosító")) <> "" Then pt_webaruhaz_illesztes.WebesRendelesStatuszanakBeirasa(dt.Rows(I)("Webes azonosító"), True)
            Next
        End If

        ' Prints unless suppressed by the caller or unless the register is set to print only on
        ' request.
        If lNeNyomtasson Or dtPt_t_penztargep.Rows(0)("Csak igény esetén nyomtasson") Then
        Else
            PosNyugtaNyomtat(cNyugtaSorszama)
        End If


        FillGrid()

        If lDemo Then
            DemoTulsSoktetelEsetenlepjenKi()
            MsgBox("A szoftver BEMUTATÓ ÜZEMMÓDBAN működik! Erről minden nyugta rögzítése után is figyelmeztetést küld.", MsgBoxStyle.Exclamation, "BEMUTATÓ ÜZEMMÓD")
        End If

        Dolgozom(Me, False)

        txt_PosVonalkod.Focus()
        If Not IsNothing(frmD) Then frmD.Close()
    End Sub


    ''' <summary>
    ''' When negative stock is not allowed, pending quantities are summed per item and compared with
    ''' free stock. For example, 3 pending against 2 available aborts the sale with that item's
    ''' name.
    ''' </summary>
    Private Sub cmd_PosRogzit_Click(sender As Object, e As EventArgs) Handles cmd_PosRogzit.Click
        If Not dtPt_t_raktarak.Rows(0)("Negatív készlet megengedett") Then
            Dim dt As DataTable = SQL.Sql2DataTable("SELECT SUM([Mennyiség]) AS [Mennyiség],[Tétel megnevezés],[pt_t_tetel_id] FROM pt_pzt_nyugta " _
                     & "WHERE [Nyugta sorszám]='' AND [pt_t_penztargep_id]=" & nPt_t_penztargep_id & " AND [tmp]=TRUE " _
                     & "GROUP BY [Tétel megnevezés],[pt_t_tetel_id]")
            For I = 0 To dt.Rows.Count - 1
                Dim lNincs As Double = KeszletenMennyiVanBelole(nPt_t_raktarak_id, dt.Rows(I)("pt_t_tetel_id"), True, Sval(tssl_UgyfelNeve.Tag))
                If dt.Rows(I)("Mennyiség") > lNincs Then
                    MsgBox("Nincs minden tételből elegendő szabad mennyiség a készleten." & vbNewLine _
                           & "Tétel megnevezése: " & dt.Rows(I)("Tétel megnevezés") & ".", vbExclamation, Text)
                    Exit Sub
                End If
            Next
        End If

        'Törlöm a vevőt
        ErrorProvider1.Clear()
        ' The customer and discount are reset before the empty-grid check and before the dialog,
        ' so they are cleared even when the dialog is cancelled.
        Me.tssl_UgyfelNeve.Font = New Drawing.Font(tssl_UgyfelNeve.Font.Name, tssl_UgyfelNeve.Font.Size, Drawing.FontStyle.Regular)
        Me.tssl_UgyfelNeve.Text = "Ismeretlen vevő"
        Me.tssl_UgyfelNeve.Tag = 0
        Me.nud_KedvezmenySzazalek.Value = 0

        If Usr_datagridview1.DataGridView1.Rows.Count = 0 Then Exit Sub
        Dim frmP As New frm_k_PultosEladasPenztargeppel_SzamlaVagyBlokk_Adatlap
        frmP.lbl_Fizetendo.Text = lbl_Fizetendo.Text & " " & lbl_Penznem.Text
        If ShowForm(frmP, Me.ToolTip1, Me, sender, True, False) = Windows.Forms.DialogResult.OK Then
            Dolgozom(Me, True)

            ' The payment mode id comes from the Tag of the checked radio button and stays 0 if
            ' neither is checked.
            Dim nFizetésiMód_id As Integer = 0
            If frmP.rdo_Bankkartya.Checked Then nFizetésiMód_id = CInt(frmP.rdo_Bankkartya.Tag)
            If frmP.rdo_Keszpenz.Checked Then nFizetésiMód_id = CInt(frmP.rdo_Keszpenz.Tag)

            ' Choosing an invoice suppresses the receipt printout; the invoice is then printed
            ' with the payment mode name.
            RogzitEsNyomtat(frmP.rdo_AdougyiSzamla.Checked, nFizetésiMód_id)

            If frmP.rdo_AdougyiSzamla.Checked Then
                Dim cFizetésiMod As String = ""
                If frmP.rdo_Keszpenz.Checked Then cFizetésiMod = "Készpénz"
                If frmP.rdo_Bankkartya.Checked Then cFizetésiMod = "Bankkártya"
                SzámlaNyomtatás(cFizetésiMod)
            End If
            Dolgozom(Me, False)

            txt_PosVonalkod.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Asks for a new gross unit price, offering the current one. A blank answer or one longer than
    ''' 7 characters does nothing. The net price comes from Netto with the stored VAT key, and the
    ''' totals are multiplied by the stored quantity in SQL, e.g. 1270 × 2 gives a gross value of
    ''' 2540.
    ''' </summary>
    Private Sub cmd_ArModositas_Click(sender As Object, e As EventArgs) Handles cmd_ArModositas.Click
        If Usr_datagridview1.GetID("id") <= 0 Then
            txt_PosVonalkod.Focus()
            Exit Sub
        End If
        Dim dt As DataTable = SQL.Sql2DataTable("SELECT [Bruttó egységár],[ÁFA kulcs] FROM pt_v_pzt_nyugta WHERE [id]=" & Usr_datagridview1.GetID("id") & " LIMIT 1")
        If dt.Rows.Count <> 1 Then Exit Sub
        Dim cUj As String = Strim(InputBox(ToolTip1.GetToolTip(sender), R(cmd_ArModositas.Text), dt.Rows(0)("Bruttó egységár")))
        If Strim(cUj) = "" Then Exit Sub
        If cUj.Length > 7 Then Exit Sub
        Dim dUj As Double = Sval(cUj)
        SQL.Sql2Execute("UPDATE pt_pzt_nyugta SET " _
                        & "[Bruttó egységár]=" & SqlSzam(dUj) & "," _
                        & "[Bruttó érték]=" & SqlSzam(dUj) & "*[Mennyiség]," _
                        & "[Nettó egységár]=" & SqlSzam(Netto(dUj, dt.Rows(0)("ÁFA kulcs"))) & "," _
                        & "[Nettó érték]=" & SqlSzam(Netto(dUj, dt.Rows(0)("ÁFA kulcs"))) & "*[Mennyiség] " _
                        & "WHERE [id]=" & Usr_datagridview1.GetID("id") & " LIMIT 1")
        FillGrid()
    End Sub

    Private Sub nud_KedvezmenySzazalek_ValueChanged(sender As Object, e As EventArgs) Handles nud_KedvezmenySzazalek.ValueChanged

    End Sub
End Class
