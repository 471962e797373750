' Runs the payment, date, language, closing and NAV-clause controls of the document entry form.
' Picking a payment method loads its row into dtPt_t_fizetesimod, sets the day count and
' recomputes the due date through FizetesiHataridoSzamol. Setting that date fires
' dtp_FizetesiHatarido_ValueChanged, which turns the date back into a day count, so the date and
' the day count keep each other in step. Most handlers do nothing until lLoaded is set, and
' changes end in FejlecLetrehozasaVagyModositasa. Closing an unsaved tmp document either deletes
' it in one transaction, keeps it or cancels the close.
Partial Public Class frm_M_UjBizonylatRogzitese
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A választott fizetési mód törzsadatai (a fejléc mentése ezt olvassa). Betöltés után a határidő
    ''' napjai: pénztári befizetésnél (kp számla) 0, egyébként az ügyfél, ennek híján a fizetési mód
    ''' alapértelmezett napjai.
    ''' </summary>
    Private Sub cmb_FizetesiMod_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_FizetesiMod.SelectedIndexChanged
        ' A negative index means the combo has no selection, for example while its list is being
        ' rebound.
        If cmb_FizetesiMod.SelectedIndex < 0 Then Exit Sub
        Dim dt As DataTable = SQL.Sql2DataTableP("SELECT * FROM pt_t_fizetesimod WHERE id=? LIMIT 1", {CInt(Sval(cmb_FizetesiMod.SelectedValue))}, False)
        ' When the id has no row, dtPt_t_fizetesimod keeps the previous method's data, which the
        ' header save reads for the print mode column.
        If dt.Rows.Count <> 1 Then Exit Sub
        dtPt_t_fizetesimod = dt
        lKpSzamla = BVal(dt.Rows(0)("Befizetés pénztárba"))
        ' The method row and cash flag are stored before this check, so a save during loading
        ' still finds them, but the loaded day count is not overwritten.
        If Not lLoaded Then Exit Sub
        If lKpSzamla Then
            ' Day count order: a cash-desk method gives 0. Otherwise a customer default of 30
            ' gives 30. A customer default of 0 or less falls back to the method's own default.
            nud_FizetesiHatarido.Value = 0
        ElseIf Not IsNothing(dtPt_t_ugyfel) AndAlso dtPt_t_ugyfel.Rows.Count = 1 AndAlso Sval(dtPt_t_ugyfel.Rows(0)("Alapértelmezett fizetési határidő napokban")) > 0 Then
            nud_FizetesiHatarido.Value = Sval(dtPt_t_ugyfel.Rows(0)("Alapértelmezett fizetési határidő napokban"))
        Else
            nud_FizetesiHatarido.Value = Sval(dt.Rows(0)("Alapértelmezett fizetési határidő napokban"))
        End If
        ' Assigning the same day count raises no ValueChanged, so the date is recomputed here
        ' explicitly.
        FizetesiHataridoSzamol()
        KpHataridoFigyelmeztetesHakell()
        FejlecLetrehozasaVagyModositasa()
    End Sub

    Private Sub chk_FizetesiHataridoTeljesitesDatumatol_CheckedChanged(sender As Object, e As EventArgs) Handles chk_FizetesiHataridoTeljesitesDatumatol.CheckedChanged
        If lLoaded Then FizetesiHataridoSzamol()
    End Sub

    ''' <summary>
    ''' Several events lead to the same recompute, and repeated calls with an unchanged count give
    ''' the same date.
    ''' </summary>
    Private Sub nud_FizetesiHatarido_Valtozott(sender As Object, e As EventArgs) Handles nud_FizetesiHatarido.Click, nud_FizetesiHatarido.KeyUp, nud_FizetesiHatarido.LostFocus, nud_FizetesiHatarido.ValueChanged
        If lLoaded Then FizetesiHataridoSzamol()
    End Sub

    ''' <summary>
    ''' A napok száma követi a dátumot (a kelttől, vagy bejelölve a teljesítéstől számolva), akkor
    ''' is, ha a dátumot a program adja (fájlból, visszatöltéskor); minden változás a fejlécbe kerül.
    ''' </summary>
    Private Sub dtp_FizetesiHatarido_ValueChanged(sender As Object, e As EventArgs) Handles dtp_FizetesiHatarido.ValueChanged
        Dim dAlap As Date = If(chk_FizetesiHataridoTeljesitesDatumatol.Checked, dtp_TeljesitesDatuma.Value, dtp_Kelt.Value)
        ' The count is whole days between date parts, for example a due date 10 days after the
        ' base gives 10, a date before it gives a negative number.
        Dim nNap As Decimal = (dtp_FizetesiHatarido.Value.Date - dAlap.Date).Days
        ' NumericUpDown throws when Value is set outside Minimum..Maximum, so the count is clamped
        ' first.
        nud_FizetesiHatarido.Value = Math.Min(Math.Max(nNap, nud_FizetesiHatarido.Minimum), nud_FizetesiHatarido.Maximum)
        ' Before loading the day count still follows the date, but nothing is saved.
        If Not lLoaded Then Exit Sub
        FejlecLetrehozasaVagyModositasa()
    End Sub

    ''' <summary>
    ''' A teljesítés napja a határidő alapja lehet, és az árfolyamok is erre a napra vonatkoznak.
    ''' </summary>
    Private Sub dtp_TeljesitesDatuma_ValueChanged(sender As Object, e As EventArgs) Handles dtp_TeljesitesDatuma.ValueChanged
        If Not lLoaded Then Exit Sub
        ' The HUF field is reset only while visible and the bookkeeping field only while enabled,
        ' each with the pad's currency and the new completion date.
        If Usr_ArfolyamBeviteliMezo_HUF.Visible Then Usr_ArfolyamBeviteliMezo_HUF.Ini(dtPt_t_bizonylat_tombok.Rows(0)("Pénznem"), dtp_TeljesitesDatuma.Value, "HUF")
        If Usr_ArfolyamBeviteliMezo_KV.Enabled Then Usr_ArfolyamBeviteliMezo_KV.Ini(dtPt_t_bizonylat_tombok.Rows(0)("Pénznem"), dtp_TeljesitesDatuma.Value, "")
        ' The due date is recomputed only when it counts from the completion date.
        If chk_FizetesiHataridoTeljesitesDatumatol.Checked Then FizetesiHataridoSzamol()
        FejlecLetrehozasaVagyModositasa()
    End Sub

    Private Sub txt_Ugyfel_DoubleClick(sender As Object, e As EventArgs) Handles txt_Ugyfel.DoubleClick
        ' Opens the customer modification handler directly, passing no event args.
        lnk_KivalasztottUgyfelModosit_LinkClicked(sender, Nothing)
    End Sub

    ''' <summary>
    ''' A két nyelv választása alapértelmezett lesz ennél a tömbnél (a betöltés innen olvassa vissza).
    ''' </summary>
    Private Sub lnk_AlapertelmezettNyelv_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_AlapertelmezettNyelv.LinkClicked
        ' The key joins the link name, 1 or 2 and the pad's eid, so each pad keeps its own pair.
        ' The stored value is the list index, so it depends on the combo's item order.
        RegWrite_AB(lnk_AlapertelmezettNyelv.Name & "_1_" & dtPt_t_bizonylat_tombok.Rows(0)("eid"), cmb_NyelvElsodleges.SelectedIndex, False, 0)
        RegWrite_AB(lnk_AlapertelmezettNyelv.Name & "_2_" & dtPt_t_bizonylat_tombok.Rows(0)("eid"), cmb_NyelvMasodlagos.SelectedIndex, False, 0)
        BuborekTipp(sender, x("Rögzítve!"), x("Infó"), ToolTipIcon.Info)
    End Sub

    ''' <summary>
    ''' Rögzítetlen (tmp) új bizonylat bezárásakor: tétel nélkül eldobja, tételekkel rákérdez, hogy
    ''' eldobja (Igen), megkezdett bizonylatként később folytatható legyen (Nem), vagy maradjon nyitva.
    ''' </summary>
    Private Sub frm_M_UjBizonylatRogzitese_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Only a new document with a saved header is handled, and only when the user closes the
        ' form.
        If lModositasMod Or nPt_m_bizonylat_fej_id <= 0 Or e.CloseReason <> CloseReason.UserClosing Then Exit Sub
        Dim dt As DataTable = SQL.Sql2DataTableP("SELECT [tmp],(SELECT COUNT(*) FROM pt_m_bizonylat_tetel WHERE [pt_m_bizonylat_fej_id]=?) AS [Tételek száma] FROM pt_m_bizonylat_fej WHERE [id]=? LIMIT 1", {nPt_m_bizonylat_fej_id, nPt_m_bizonylat_fej_id}, False)
        ' A missing row or one already cleared of the tmp flag closes without asking.
        If dt.Rows.Count = 0 OrElse Not BVal(dt.Rows(0)("tmp")) Then Exit Sub
        ' Defaults to Yes, so a header without items is discarded silently.
        Dim v As MsgBoxResult = MsgBoxResult.Yes
        If Sval(dt.Rows(0)("Tételek száma")) > 0 Then
            ' No falls through the Select unchanged, leaving the tmp row for later continuation.
            ' Cancel keeps the form open.
            v = pt_MsgBox.MsgBox(x("A bizonylat még nincs rögzítve.") & vbCrLf & x("Eldobja a megkezdett bizonylatot? (Nem: később folytatható.)"), MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question, Text)
        End If
        Select Case v
            Case MsgBoxResult.Cancel
                e.Cancel = True
            Case MsgBoxResult.Yes
                SQL.BeginTransaction(x("Megkezdett bizonylat törlése."))
                ' Items go first. The subquery limits deletion to a header still flagged tmp, so a
                ' finalized document's items are not touched.
                SQL.Add2TransactionP("DELETE FROM pt_m_bizonylat_tetel WHERE [pt_m_bizonylat_fej_id] IN (SELECT [id] FROM pt_m_bizonylat_fej WHERE [id]=? AND [tmp]=TRUE)", {nPt_m_bizonylat_fej_id})
                SQL.Add2TransactionP("DELETE FROM pt_m_bizonylat_fej WHERE [id]=? AND [tmp]=TRUE", {nPt_m_bizonylat_fej_id})
                SQL.EndTransaction()
        End Select
    End Sub

    ''' <summary>
    ''' INS: tétel felvitele; CTRL+F4: bezárás (külön ablakos módban is). ALT+M/R/E a gombok saját gyorsbillentyűi.
    ''' </summary>
    Private Sub frm_M_UjBizonylatRogzitese_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp
        ' Insert without Ctrl adds an item only while the add button is enabled.
        If e.KeyCode = Keys.Insert And Not e.Control And cmd_Felvitel.Enabled Then cmd_Felvitel.PerformClick()
        If e.KeyCode = Keys.F4 And e.Control Then cmd_Megsem.PerformClick()
    End Sub

#Region "NAV záradék"

    Private Sub chk_NAV_TermekdijAtvallalas_CheckedChanged(sender As Object, e As EventArgs) Handles chk_NAV_TermekdijAtvallalas.CheckedChanged
        pnl_NAV_TermekdijAtvallalas.Enabled = chk_NAV_TermekdijAtvallalas.Checked
    End Sub

    Private Sub chk_NAV_beszallokartya_CheckedChanged(sender As Object, e As EventArgs) Handles chk_NAV_beszallokartya.CheckedChanged
        pnl_NAV_beszallokartya.Enabled = chk_NAV_beszallokartya.Checked
    End Sub

    Private Sub chk_NAV_csomszer_forg_hoz_CheckedChanged(sender As Object, e As EventArgs) Handles chk_NAV_csomszer_forg_hoz.CheckedChanged
        pnl_NAV_csomszer_forg_hoz.Enabled = chk_NAV_csomszer_forg_hoz.Checked
    End Sub

    Private Sub chk_NAV_gazolaj_beszerz_CheckedChanged(sender As Object, e As EventArgs) Handles chk_NAV_gazolaj_beszerz.CheckedChanged
        pnl_NAV_gazolaj_beszerz.Enabled = chk_NAV_gazolaj_beszerz.Checked
    End Sub

    Private Sub chk_NAV_jov_eng_ker_CheckedChanged(sender As Object, e As EventArgs) Handles chk_NAV_jov_eng_ker.CheckedChanged
        pnl_NAV_jov_eng_ker.Enabled = chk_NAV_jov_eng_ker.Checked
    End Sub

    Private Sub chk_NAV_ZaradekAtnezve_CheckedChanged(sender As Object, e As EventArgs) Handles chk_NAV_ZaradekAtnezve.CheckedChanged
        ' Only checking clears the error. Unchecking does not set it again here.
        If chk_NAV_ZaradekAtnezve.Checked Then ErrorProvider1.SetError(chk_NAV_ZaradekAtnezve, "")
    End Sub

    Private Sub lnk_NAV_ZaradekAtnezve_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_NAV_ZaradekAtnezve.LinkClicked
        ' The whole CheckState is stored as a number, so an indeterminate state is kept too.
        RegWrite_AB(chk_NAV_ZaradekAtnezve.Name, CInt(chk_NAV_ZaradekAtnezve.CheckState), False, 0)
        BuborekTipp(sender, x("Rögzítve!"), x("Infó"), ToolTipIcon.Info)
    End Sub

    Private Sub lnk_NAV_kulonb_szer_szab_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_NAV_kulonb_szer_szab.LinkClicked
        RegWrite_AB(cmb_NAV_kulonb_szer_szab.Name, cmb_NAV_kulonb_szer_szab.SelectedIndex, False, 0)
        BuborekTipp(sender, x("Rögzítve!"), x("Infó"), ToolTipIcon.Info)
    End Sub

#End Region

End Class
