''' <summary>
''' A tulajdonos rácsában (grd) kijelölt tételek árkategória árának képzése szorzással: a kiválasztott
''' árkategória ára = forrás ár × szorzó, ahol a forrás az alap eladási nettó egységár vagy egy másik
''' árkategória ára. Csak azonos pénznemű, nem nulla forrás ár szorozható; a többi tétel kimarad.
''' Rögzítés a frm_t_TelelTorzs_ArkategoriaArak.ArkategoriaRogzitese-vel, egy tranzakcióban.
''' </summary>
Public Class frm_t_TelelTorzs_ArkategoriaArak_SzorzasAdatlap

    ''' <summary>
    ''' The caller must set this before Load. Its selected rows supply the item ids, and its form
    ''' must be frm_t_TelelTorzs_ArkategoriaArak for saving to happen.
    ''' </summary>
    Public grd As usr_datagridview
    ' A megnyitáskor kijelölt tételek: a hívó nem modálisan nyit, és utána frissíti a rácsot, ami a kijelölést törli.
    Private aTetelIdk() As Integer = {}

    Private Sub frm_t_TelelTorzs_ArkategoriaArak_SzorzasAdatlap_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TabPage1.Text = Me.Text
        Dim cSql As String = "SELECT [Árkategória] || ' (' || [Pénznem] || ')',[id] FROM pt_t_arkategoria_csoport WHERE [Aktív]=TRUE ORDER BY [Súly a megjelenítéshez]"
        ' The target list has no extra entry. The source list adds the base-price choice, whose
        ' value is 0 and selects the item's own price below.
        pt.SQL.Sql2ComboBox(cSql, cmb_Arkategoria, "", False, "", "Összes")
        pt.SQL.Sql2ComboBox(cSql, cmb_Forras, Nothing, True, "", "Alap eladási nettó egységár")
        aTetelIdk = grd.GetIDFromAllSelectedRows("id")
        lbl_Kijelolve.Text = pt_dic.x("Kijelölt tételek száma:") & " " & aTetelIdk.Length
    End Sub

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        ErrorProvider1.Clear()
        If pt.ComboBoxUres(cmb_Arkategoria, ErrorProvider1, False, Nothing) Then Exit Sub
        ' A zero or negative multiplier is refused.
        If nud_Szorzo.Value <= 0 Then
            pt.SetError(nud_Szorzo, ErrorProvider1, pt_dic.x("A szorzó nem lehet nulla."))
            Exit Sub
        End If
        Dim fo As frm_t_TelelTorzs_ArkategoriaArak = TryCast(grd.FindForm(), frm_t_TelelTorzs_ArkategoriaArak)
        If IsNothing(fo) Then Exit Sub

        Dim nCel As Integer = CInt(pt.Sval(cmb_Arkategoria.SelectedValue))
        Dim nForras As Integer = CInt(pt.Sval(cmb_Forras.SelectedValue))
        ' The same category cannot be both source and target. The base price cannot collide,
        ' because the target is always a real category.
        If nCel = nForras Then
            pt.SetError(cmb_Forras, ErrorProvider1, pt_dic.x("A forrás és a cél árkategória nem lehet azonos."))
            Exit Sub
        End If
        ' The target's currency is read once and compared against every item's source currency.
        Dim cCelPenznem As String = pt.Strim(pt.SQL.Sql2DataTableP("SELECT [Pénznem] FROM pt_t_arkategoria_csoport WHERE [id]=? LIMIT 1", {nCel}, False).Rows(0)(0))
        Dim nDb As Integer = 0
        Dim nKihagyva As Integer = 0

        pt.Dolgozom(Me, True)
        pt.SQL.BeginTransaction(Me.Text, IsolationLevel.ReadCommitted, Nothing)
        For Each nTetel As Integer In aTetelIdk
            Dim dt As DataTable
            ' Source 0 reads the item's base price and currency. Any other source reads the item's
            ' price in that category, with the currency taken from the category.
            If nForras = 0 Then
                dt = pt.SQL.Sql2DataTableTranzakciobanP("SELECT [Eladási nettó egységár],[Pénznem] FROM pt_t_tetel WHERE [id]=? LIMIT 1", {nTetel})
            Else
                dt = pt.SQL.Sql2DataTableTranzakciobanP("SELECT a.[Eladási nettó egységár],k.[Pénznem] FROM pt_t_tetel_arkategoria_csoport a INNER JOIN pt_t_arkategoria_csoport k ON k.[id]=a.[pt_t_arkategoria_csoport_id] " &
                                                       "WHERE a.[pt_t_tetel_id]=? AND a.[pt_t_arkategoria_csoport_id]=? LIMIT 1", {nTetel, nForras})
            End If
            ' A missing source row or a zero price counts as skipped, so the target price is left
            ' alone.
            If dt.Rows.Count = 0 OrElse pt.Sval(dt.Rows(0)(0)) = 0 Then
                nKihagyva += 1
                Continue For
            End If
            Dim cPenznem As String = pt.Strim(dt.Rows(0)("Pénznem"))
            ' An empty currency falls back to the default currency before the comparison.
            If cPenznem = "" Then cPenznem = pt.AlapertelmezettPenznem()
            ' Both currencies go through UA, so they are compared in the same form.
            If pt.UA(cPenznem) <> pt.UA(cCelPenznem) Then
                nKihagyva += 1
                Continue For
            End If
            ' For example, 1234.5 × 1.1 gives 1357.95, rounded to nEgySégárTizedesekSzáma decimals
            ' before it is written.
            fo.ArkategoriaRogzitese(nTetel, nCel, pt.SRound(CDbl(pt.Sval(dt.Rows(0)(0))) * CDbl(nud_Szorzo.Value), pt.nEgységárTizedesekSzáma))
            ' Sikertelen utasítás után a tranzakció már vissza van görgetve.
            If Not pt.SQL.lTransactionActive Then Exit For
            ' Only prices actually passed on for writing are counted, and skipped items are
            ' counted separately.
            nDb += 1
        Next
        Dim lOk As Boolean = pt.SQL.EndTransaction()
        pt.Dolgozom(Me, False)
        ' On failure the form stays open, no message is shown and the grid is not refreshed.
        If Not lOk Then Exit Sub

        ' The grid is refreshed before the summary, showing both the written and the skipped
        ' counts.
        grd.AdatFrissites(False)
        pt_MsgBox.MsgBox(pt_dic.x("Kész.") & " " & pt_dic.x("Rögzített árak száma:") & " " & nDb &
                         IIf(nKihagyva > 0, vbCrLf & pt_dic.x("Kihagyott tételek (nincs forrás ár, vagy más a pénzneme):") & " " & nKihagyva, ""), MsgBoxStyle.Information, Me.Text)
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

End Class
