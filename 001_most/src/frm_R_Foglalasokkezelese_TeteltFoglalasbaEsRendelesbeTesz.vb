''' <summary>
''' Tétel foglalása ügyfélnek (és járműnek) a kiválasztott készlet sor raktárából, és/vagy
''' rendelésre feladása beszállítótól (pt_r_rendelesre_feladott_tetelek). Készlet sor nélkül
''' (nPt_raktar_keszlet_id = 0) csak rendelésre feladás lehetséges.
''' </summary>
Public Class frm_R_Foglalasokkezelese_TeteltFoglalasbaEsRendelesbeTesz

    ''' <summary>
    ''' Set by the caller before showing the form. The _ini values preselect a customer and vehicle,
    ''' and the names serve as fallback text.
    ''' </summary>
    Public nPt_t_tetel_id As Integer = 0
    Public nPt_raktar_keszlet_id As Integer = 0
    Public nPt_t_ugyfel_id_ini As Integer = 0
    Public cPt_t_ugyfel_nev_ini As String = ""
    Public nPt_t_jarmu_id_ini As Integer = 0
    Public cPt_t_jarmu_nev_ini As String = ""

    ''' <summary>
    ''' Filled only from the stock row. It stays 0 when there is none, which disables the
    ''' reservation group.
    ''' </summary>
    Private nPt_t_raktarak_id As Integer = 0

    Private Sub frm_R_Foglalasokkezelese_TeteltFoglalasbaEsRendelesbeTesz_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        nud_FoglalasraMennyiseg.DecimalPlaces = pt.nMennyisegTizedeseinekSzáma
        nud_RendelesreMennyiseg.DecimalPlaces = pt.nMennyisegTizedeseinekSzáma
        nud_KiajanlottAr.DecimalPlaces = pt.nEgységárTizedesekSzáma
        dtp_LefoglalvaEddig.Value = frm_R_Foglalasokkezelese.AlapertelmezettFoglalasVege()

        Dim dt As DataTable = pt.SQL.Sql2DataTableP("SELECT [Megnevezés],[Cikkszám],[Mértékegység],[Eladási nettó egységár],[Pénznem] FROM pt_v_t_tetel WHERE [id]=? LIMIT 1", {nPt_t_tetel_id}, False)
        ' If the item is not found, the labels keep their designer text and the price keeps its
        ' initial value.
        If dt.Rows.Count = 1 Then
            lbl_Tetel.Text = pt.Strim(dt.Rows(0)("Megnevezés")) & IIf(pt.Strim(dt.Rows(0)("Cikkszám")) = "", "", " (" & pt.Strim(dt.Rows(0)("Cikkszám")) & ")") & " - " & pt.Strim(dt.Rows(0)("Mértékegység"))
            ' A negative selling price is shown as 0.
            nud_KiajanlottAr.Value = Math.Max(0, pt.Sval(dt.Rows(0)("Eladási nettó egységár")))
            txt_Penznem.Text = pt.Strim(dt.Rows(0)("Pénznem"))
        End If

        If nPt_raktar_keszlet_id > 0 Then
            dt = pt.SQL.Sql2DataTableP("SELECT [Raktár elnevezése],[Mennyiség],[Szabad mennyiség],[pt_t_raktarak_id] FROM pt_v_raktar_keszlet WHERE [id]=? LIMIT 1", {nPt_raktar_keszlet_id}, False)
            If dt.Rows.Count = 1 Then
                nPt_t_raktarak_id = CInt(pt.Sval(dt.Rows(0)("pt_t_raktarak_id")))
                lbl_Keszlet.Text = pt_dic.x("Raktár") & ": " & pt.Strim(dt.Rows(0)("Raktár elnevezése")) & "   " & pt_dic.x("Készlet") & ": " & pt.SqlSzam(dt.Rows(0)("Mennyiség")) & "   " & pt_dic.x("Szabad") & ": " & pt.SqlSzam(dt.Rows(0)("Szabad mennyiség"))
            End If
        End If
        ' This also catches a stock row id that returned no row or carried warehouse id 0, not
        ' just a missing id.
        If nPt_t_raktarak_id <= 0 Then
            grp_Foglalas.Enabled = False
            lbl_Keszlet.Text = pt_dic.x("A tételnek nincs készlet sora, csak rendelésre feladás lehetséges.")
            ' The order quantity defaults to 1, so the form can be saved with only a customer
            ' chosen.
            pt.NudSetValue(nud_RendelesreMennyiseg, 1)
        Else
            ' Keeps the default within the control's upper bound. For example, with Maximum 0.5
            ' the default becomes 0.5 instead of 1.
            pt.NudSetValue(nud_FoglalasraMennyiseg, Math.Min(1, nud_FoglalasraMennyiseg.Maximum))
        End If

        pt.FillUgyfelCombo(UsrCmb_Ugyfel, False, "", pt_dic.x("Ügyfél") & ":")
        ' Ha az átadott ügyfél / jármű nincs a listában, a neve keresőszövegként marad a választóban.
        If nPt_t_ugyfel_id_ini > 0 Then UsrCmb_Ugyfel.SelectedValue = nPt_t_ugyfel_id_ini
        If nPt_t_ugyfel_id_ini > 0 And UsrCmb_Ugyfel.SelectedValue <> nPt_t_ugyfel_id_ini Then UsrCmb_Ugyfel.Text = cPt_t_ugyfel_nev_ini
        ' The vehicle list is built after the customer is preset, so it is already filtered to
        ' that customer. The change handler does nothing during Load because the form is not yet
        ' visible.
        JarmuListaFeltoltese()
        If nPt_t_jarmu_id_ini > 0 Then UsrCmb_Jarmu.SelectedValue = nPt_t_jarmu_id_ini
        If nPt_t_jarmu_id_ini > 0 And UsrCmb_Jarmu.SelectedValue <> nPt_t_jarmu_id_ini Then UsrCmb_Jarmu.Text = cPt_t_jarmu_nev_ini
    End Sub

    ''' <summary>Ügyfél kiválasztásakor csak az általa üzemeltetett járművek választhatók.</summary>
    Private Sub JarmuListaFeltoltese()
        ' With no customer chosen (SelectedValue 0), the filter is empty and every vehicle is
        ' listed.
        UsrCmb_Jarmu.Ini({"Rendszám", "id"}, "pt_t_jarmu", IIf(UsrCmb_Ugyfel.SelectedValue > 0, "[Üzembentartó pt_t_ugyfel_id]=" & UsrCmb_Ugyfel.SelectedValue, ""), "Rendszám", False, False, True)
        UsrCmb_Jarmu.lbl_Kivalaszt.Text = pt_dic.x("Jármű (rendszám)") & ":"
    End Sub

    Private Sub UsrCmb_Ugyfel_SelectedValueChanged(sender As Object, e As EventArgs) Handles UsrCmb_Ugyfel.SelectedValueChanged
        If Not Me.Visible Then Exit Sub
        JarmuListaFeltoltese()
    End Sub

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        ErrorProvider1.Clear()
        ' When the reservation group is disabled, any value left in its quantity box is ignored
        ' and counts as 0.
        Dim nFoglal As Decimal = IIf(grp_Foglalas.Enabled, nud_FoglalasraMennyiseg.Value, 0)
        ' At least one quantity must be positive. For example, reserve 0 and order 2 passes, and
        ' only the order row is written.
        If nFoglal = 0 And nud_RendelesreMennyiseg.Value = 0 Then
            pt.SetError(nud_FoglalasraMennyiseg, ErrorProvider1, pt_dic.x("Foglalandó vagy rendelendő mennyiség megadása szükséges."))
            Exit Sub
        End If
        ' Foglalás csak ügyfélnek szólhat.
        If nFoglal > 0 AndAlso UsrCmb_Ugyfel.NincsKivalasztva Then Exit Sub

        pt.Dolgozom(Me, True)
        ' Both inserts share one transaction, so either both rows are written or neither is.
        pt.SQL.BeginTransaction(Me.Text, IsolationLevel.ReadCommitted, Nothing)
        Dim lOk As Boolean = True
        If nFoglal > 0 Then
            Dim aFoglalas As New List(Of Object)
            ' Arguments are evaluated left to right, so FoglalasSql fills aFoglalas before
            ' aFoglalas.ToArray is taken. The vehicle is passed as the vehicle id and the document
            ' line id as 0.
            lOk = pt.SQL.Add2TransactionP(frm_R_Foglalasokkezelese.FoglalasSql(aFoglalas, nPt_t_tetel_id, nPt_t_raktarak_id, nFoglal, UsrCmb_Ugyfel.SelectedValue, dtp_LefoglalvaEddig.Value, nud_KiajanlottAr.Value, txt_Penznem.Text,
                                                                              txt_Megjegyzes.Text, 0, UsrCmb_Jarmu.SelectedValue), aFoglalas.ToArray, -1, -1, True, "id")
        End If
        ' The order insert runs only if the reservation step succeeded or was skipped.
        If lOk And nud_RendelesreMennyiseg.Value > 0 Then
            lOk = pt.SQL.Add2TransactionP("INSERT INTO pt_r_rendelesre_feladott_tetelek SET [Kelt]=NOW(),[pt_t_felhasznalo_id]=?,[pt_t_tetel_id]=?,[pt_t_ugyfel_id]=?,[pt_t_jarmu_id]=?," &
                                         "[Mennyiség]=?,[Kiajánlott nettó ár]=?,[Kiajánlott nettó ár pénznem]=?,[Megjegyzés]=?",
                                         {pt.dtPt_v_t_felhasznalo.Rows(0)("id"), nPt_t_tetel_id, UsrCmb_Ugyfel.SelectedValue, UsrCmb_Jarmu.SelectedValue,
                                          nud_RendelesreMennyiseg.Value, nud_KiajanlottAr.Value, pt.Strim(txt_Penznem.Text), pt.Strim(txt_Megjegyzes.Text)}, -1, -1, True, "id")
        End If
        ' EndTransaction is reached only when every added statement succeeded.
        If lOk AndAlso pt.SQL.EndTransaction() Then
            ' Only a reservation changes the free stock, so an order alone does not update the web
            ' shop.
            If nFoglal > 0 Then pt_webaruhaz_illesztes.TetelMennyisegBeallitasWeben({nPt_t_tetel_id}, False)
            pt.Dolgozom(Me, False)
            Me.DialogResult = DialogResult.OK
            Me.Close()
        Else
            ' On failure, an open transaction is rolled back. The form stays open so the input can
            ' be corrected.
            If pt.SQL.lTransactionActive Then pt.SQL.CancelTransaction()
            pt.Dolgozom(Me, False)
        End If
    End Sub

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

End Class
