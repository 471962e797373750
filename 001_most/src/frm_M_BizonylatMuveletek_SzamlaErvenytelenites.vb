''' <summary>
''' Számla (vagy szállítólevél) érvénytelenítése: az eredetiről ellentétes előjelű, az eredetire
''' hivatkozó érvénytelenítő bizonylat készül ugyanabban a tömbben, az eredeti érvénytelen lesz.
''' Igény szerint mindkettő kifizetettre áll, készpénzes visszafizetés kerül a házipénztárba,
''' a készlet visszavételezésre kerül, számlánál a NAV Online Számla rendszerbe is beküldésre kerül.
''' </summary>
Public Class frm_M_BizonylatMuveletek_SzamlaErvenytelenites
    ''' <summary>
    ''' Set by the caller before the form is shown. It holds the id of the document being
    ''' invalidated. With the default 0, Load finds no row and leaves the labels and controls
    ''' unchanged.
    ''' </summary>
    Public nPt_m_bizonylat_fej_id As Integer = 0

    ''' <summary>
    ''' Filled in Load for the labels, then read again in cmd_Rendben_Click. The second read lets
    ''' the "already invalid" check and the copied values reflect the current database row.
    ''' </summary>
    Private dtFej As DataTable

    Private Sub frm_M_BizonylatMuveletek_SzamlaErvenytelenites_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        dtFej = pt.SQL.Sql2DataTableP("SELECT * FROM pt_m_bizonylat_fej WHERE [id]=? LIMIT 1", {nPt_m_bizonylat_fej_id})
        ' No matching row means nothing is shown and the cash-box settings are left as they are.
        If dtFej.Rows.Count = 0 Then Exit Sub
        With dtFej.Rows(0)
            lbl_Bizonylat.Text = pt_dic.x("Sorszám") & ": " & pt.Strim(.Item("Bizonylat sorszám")) & "   " & pt.Strim(.Item("Ügyfél neve"))
            lbl_Ertek.Text = pt_dic.x("Bruttó érték") & ": " & pt.PenzKiir(pt.Sval(.Item("Bizonylat bruttó érték")), True) & " " & pt.Strim(.Item("Pénznem"))
            ' Megadott dátum nélkül az érvénytelenítő bizonylat teljesítése az eredetiével azonos.
            If Not dtp_ErvSzamlaTeljDatuma.Checked And Not IsDBNull(.Item("Teljesítés dátuma")) Then dtp_ErvSzamlaTeljDatuma.Value = .Item("Teljesítés dátuma")
            ' A hívó szállítólevélnél előre letiltja a házipénztárat; ezt a betöltés nem írja felül.
            If grp_Hazipenztar.Enabled Then
                ' Without module 30, the cash-box group is disabled, so no cash refund can be
                ' requested.
                If pt.VanIlyenModul(30) Then
                    ' When no cash box can be offered for the document's currency (the call
                    ' returns 0), the group is disabled and lKpMozgas can never become True.
                    If pt.ValaszthatoPenztarak2Cmb(cmb_Hazipenztar, pt.Strim(.Item("Pénznem"))) = 0 Then grp_Hazipenztar.Enabled = False
                Else
                    grp_Hazipenztar.Enabled = False
                End If
            End If
        End With
    End Sub

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        On Error GoTo hiba
        ErrorProvider1.Clear()
        ' Read again so that a document invalidated by someone else after the form opened is
        ' caught by the check below.
        dtFej = pt.SQL.Sql2DataTableP("SELECT * FROM pt_m_bizonylat_fej WHERE [id]=? LIMIT 1", {nPt_m_bizonylat_fej_id})
        If dtFej.Rows.Count = 0 Then Exit Sub
        If pt.BVal(dtFej.Rows(0)("Érvénytelen")) Then
            pt_MsgBox.MsgBox(pt_dic.x("Az érvénytelenítésre kijelölt bizonylat már érvénytelenítve van!"), MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If
        ' A cash refund needs both an enabled group and a checked box. It is decided and validated
        ' before any database work, so the error exit leaves nothing changed.
        Dim lKpMozgas As Boolean = grp_Hazipenztar.Enabled And chk_KpMozgas.CheckState = CheckState.Checked
        If lKpMozgas And cmb_Hazipenztar.SelectedIndex < 0 Then
            pt.SetError(cmb_Hazipenztar, ErrorProvider1, pt_dic.x("Nincs kiválasztva."))
            Exit Sub
        End If
        ' Every later exit path (vege, hiba and the success path) calls pt.Dolgozom(Me) to turn
        ' this busy state off again.
        pt.Dolgozom(Me, True)
        Dim nTombId As Integer = dtFej.Rows(0)("pt_t_bizonylat_tombok_id")
        Dim nBrutto As Double = pt.Sval(dtFej.Rows(0)("Bizonylat bruttó érték"))
        ' Ellentétes előjelű tételek, az eredeti forrásraktárával.
        Dim nUj As Integer = pt.Bizonylatmasolasa(nPt_m_bizonylat_fej_id, nTombId, False, "", 0, -1)
        ' A failed copy (id 0 or less) skips everything else, so the original stays valid.
        If nUj <= 0 Then GoTo vege

        ' Everything from here to EndTransaction is committed together. This covers the new
        ' document's header, the original's invalid flag, the payments and the cash receipt.
        pt.SQL.BeginTransaction(pt.R(Me.Text))
        pt.BizonylatNettoAfaBruttoErteke(nUj, 0, 0, 0, True)
        ' Az eredeti árfolyamaival (a másolat a mai árfolyamot kapná): KV és HUF értékei (érték × árfolyam) az eredetiéit ellentételezik.
        pt.SQL.Add2TransactionP("UPDATE pt_m_bizonylat_fej SET [Érvénytelenített számla pt_m_bizonylat_fej_id]=?,[Árfolyam]=?,[Árfolyam HUF]=?," &
                               "[Teljesítés dátuma]=? WHERE [id]=?",
                               {nPt_m_bizonylat_fej_id, dtFej.Rows(0)("Árfolyam"), dtFej.Rows(0)("Árfolyam HUF"), CDate(IIf(dtp_ErvSzamlaTeljDatuma.Checked, dtp_ErvSzamlaTeljDatuma.Value, dtFej.Rows(0)("Teljesítés dátuma"))).Date, nUj})
        ' The sequence number is taken from the original's block for the new document. It is later
        ' used as the cash item's ledger number and in the final message.
        Dim cSorszam As String = pt.KovetkezoBizonylatSorszamKiirasa(nTombId, nUj, Now)
        ' The current user is read from the first row of pt.dtPt_v_t_felhasznalo.
        pt.SQL.Add2TransactionP("UPDATE pt_m_bizonylat_fej SET [Érvénytelen]=TRUE,[Érvénytelenítés dátuma]=NOW(),[Érvénytelenítette pt_t_felhasznalo_id]=? WHERE [id]=?", {pt.dtPt_v_t_felhasznalo.Rows(0)("id"), nPt_m_bizonylat_fej_id})
        If chk_LegyenKifizetettAllapotu.Enabled And chk_LegyenKifizetettAllapotu.CheckState = CheckState.Checked Then
            ' Az eredeti hátraléka és az érvénytelenítő teljes (negatív) értéke kifizetésként kerül be.
            Dim dtK As DataTable = pt.SQL.Sql2DataTableTranzakciobanP("SELECT SUM([Kifizetett összeg]) FROM pt_m_bizonylat_kifizetett_osszegek WHERE [pt_m_bizonylat_fej_id]=?", {nPt_m_bizonylat_fej_id})
            ' Example: gross 10000 with 4000 already paid gives a 6000 balance payment on the
            ' original, and the new document gets -10000. Rounding to 2 decimals keeps
            ' floating-point residue from counting as a balance.
            Dim nHatralek As Double = Math.Round(nBrutto - pt.Sval(dtK.Rows(0)(0)), 2)
            ' An original that is already fully paid gets no extra row.
            If nHatralek <> 0 Then pt.SQL.Add2TransactionP("INSERT INTO pt_m_bizonylat_kifizetett_osszegek SET [pt_m_bizonylat_fej_id]=?,[Kifizetett összeg]=?,[Kifizetetés dátuma]=?", {nPt_m_bizonylat_fej_id, nHatralek, Today})
            pt.SQL.Add2TransactionP("INSERT INTO pt_m_bizonylat_kifizetett_osszegek SET [pt_m_bizonylat_fej_id]=?,[Kifizetett összeg]=?,[Kifizetetés dátuma]=?", {nUj, -nBrutto, Today})
        End If
        ' Stays 0 unless a cash receipt is created, and the receipt is printed only when this is
        ' above 0.
        Dim nPenztarBizId As Integer = 0
        If lKpMozgas Then
            Dim sFej As New pt_PenztarbizonylatNyomtatasa.sUjPenztarBizFejlec
            Dim sTetelek(0) As pt_PenztarbizonylatNyomtatasa.sUjPenztarBizTetelek
            sFej.dKelt = Now
            sFej.nIrany = -1
            sFej.nPt_t_hazipenztar_alapadatok_id = cmb_Hazipenztar.SelectedValue
            sFej.cBeKiFizetoNeve = pt.Strim(dtFej.Rows(0)("Ügyfél neve"))
            sTetelek(0).cJogcim = pt.R(Me.Text)
            sTetelek(0).cKonyvelesiSzamlaszam = cSorszam
            sTetelek(0).cSzoveg = pt_dic.x("Érvénytelenített bizonylat") & ": " & pt.Strim(dtFej.Rows(0)("Bizonylat sorszám"))
            ' The amount is always positive. Example: a gross of -5000 gives 5000, and the
            ' direction -1 set above carries the sign.
            sTetelek(0).nErtek = Math.Abs(nBrutto)
            nPenztarBizId = pt_PenztarbizonylatNyomtatasa.Letrehoz(sFej, sTetelek)
        End If
        ' If the commit fails, the flow jumps to vege. Then no reminder is deleted, no stock, NAV
        ' or printing runs, and the dialog stays open.
        If Not pt.SQL.EndTransaction() Then GoTo vege

        ' Reminders are deleted only after a successful commit, and only when the paid option was
        ' applied.
        If chk_LegyenKifizetettAllapotu.Enabled And chk_LegyenKifizetettAllapotu.CheckState = CheckState.Checked Then pt.Bizonylathoz_EmlekeztetoTorlese(nPt_m_bizonylat_fej_id)
        ' A készlet az ellentétes előjelű tételekkel visszavételezésre kerül.
        If pt.VanIlyenModul(40) Then
            ' Stock changes only if at least one line of the new document has a source warehouse
            ' id above 0.
            If pt.SQL.Sql2DataTableP("SELECT [id] FROM pt_m_bizonylat_tetel WHERE [pt_m_bizonylat_fej_id]=? AND [Forrás pt_t_raktarak_id]>0 LIMIT 1", {nUj}).Rows.Count > 0 Then pt_raktar.BizonylatTeleteivelKeszletModoitasa(nUj)
        End If
        If nPenztarBizId > 0 Then pt_PenztarbizonylatNyomtatasa.PenztarbizonylatNyomtatasa(nPenztarBizId, False)
        ' Only invoices are sent to NAV, only when the issuer is subject to NAV Online Számla, and
        ' never in demo mode.
        If dtFej.Rows(0)("pt_x_bizonylattipus_id") = pt.Biztip.Szamla And pt.SzamlakibocstoNavOnlineSzamlaAlanya And Not pt.lDemo Then
            If pt_nav.NAV_OnlineSzamlaKuldendo(nUj, True) Then
                Dim NavOnlineSzamla As New cls_NAV_2018_onlineszamla
                NavOnlineSzamla.Kuldes(nUj)
            End If
        End If
        If chk_NeNyomtasson.CheckState <> CheckState.Checked Then bizonylat_nyomtatas.EgyBizonylatNyomtatasa(nUj)
        pt.Dolgozom(Me)
        pt_MsgBox.MsgBox(pt_dic.x("A bizonylat érvénytelenítése megtörtént!") & vbCrLf & pt_dic.x("Érvénytelenítő bizonylat sorszáma") & ": " & cSorszam, MsgBoxStyle.Information, Me.Text)
        ' OK tells the caller the invalidation happened.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
        Exit Sub
vege:
        pt.Dolgozom(Me)
        Exit Sub
hiba:
        ' An error inside the transaction rolls it back. Work already committed before the error
        ' is not undone.
        If pt.SQL.lTransactionActive Then pt.SQL.CancelTransaction()
        pt.Dolgozom(Me)
        pt.HibaUz(pt_dic.x("Az érvénytelenítés nem sikerült."), Err.GetException, False, True, False, "")
    End Sub
End Class
