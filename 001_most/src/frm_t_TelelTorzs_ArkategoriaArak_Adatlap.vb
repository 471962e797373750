''' <summary>
''' Egy tétel árkategória árai: minden aktív árkategóriához (pt_t_arkategoria_csoport) a tétel nettó
''' eladási ára (pt_t_tetel_arkategoria_csoport). Csak a megváltozott árak íródnak, a tulajdonos
''' frm_t_TelelTorzs_ArkategoriaArak.ArkategoriaRogzitese-vel; a 0 ár törli a kategória árát.
''' </summary>
Public Class frm_t_TelelTorzs_ArkategoriaArak_Adatlap

    ''' <summary>
    ''' The caller must set this before Load. If no item has this id, Load stops after the first
    ''' query and creates no price boxes.
    ''' </summary>
    Public nPt_t_tetel_id As Integer = 0

    ' A betöltéskori árak, hogy csak a módosítottak kerüljenek rögzítésre.
    Private ReadOnly dEredeti As New Dictionary(Of NumericUpDown, Decimal)

    Private Sub frm_t_TelelTorzs_ArkategoriaArak_Adatlap_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TabPage1.Text = Me.Text
        Dim dtTetel As DataTable = pt.SQL.Sql2DataTableP("SELECT [Megnevezés],[Cikkszám],[Eladási nettó egységár],[Pénznem] FROM pt_t_tetel WHERE [id]=? LIMIT 1", {nPt_t_tetel_id}, False)
        If dtTetel.Rows.Count = 0 Then Exit Sub
        lbl_Tetel.Text = pt.Strim(dtTetel.Rows(0)("Megnevezés")) & IIf(pt.Strim(dtTetel.Rows(0)("Cikkszám")) = "", "", " (" & pt.Strim(dtTetel.Rows(0)("Cikkszám")) & ")")
        ' The format groups digits by spaces and uses exactly nEgységárTizedesekSzáma decimals.
        ' With 2 decimals, 1234.5 shows as "1 234.50".
        lbl_Alapar.Text = pt_dic.x("Alap eladási nettó egységár:") & " " & Format(pt.Sval(dtTetel.Rows(0)("Eladási nettó egységár")), "### ### ### ##0." & pt.Repeat("0", pt.nEgységárTizedesekSzáma)) & " " & pt.Strim(dtTetel.Rows(0)("Pénznem"))

        ' The LEFT JOIN keeps every active category, even one with no stored price for this item,
        ' ordered by its display weight.
        Dim dt As DataTable = pt.SQL.Sql2DataTableP("SELECT k.[id],k.[Árkategória],k.[Pénznem],a.[Eladási nettó egységár] FROM pt_t_arkategoria_csoport k " &
                                                   "LEFT JOIN pt_t_tetel_arkategoria_csoport a ON a.[pt_t_arkategoria_csoport_id]=k.[id] AND a.[pt_t_tetel_id]=? " &
                                                   "WHERE k.[Aktív]=TRUE ORDER BY k.[Súly a megjelenítéshez]", {nPt_t_tetel_id}, False)
        ' Rows are placed 28 pixels apart starting at 8. Each label sits 3 pixels lower so it
        ' lines up with its box.
        Dim nY As Integer = 8
        For Each r As DataRow In dt.Rows
            Dim lbl As New Label
            lbl.AutoSize = False
            lbl.SetBounds(8, nY + 3, 300, 16)
            lbl.Text = pt.Strim(r("Árkategória")) & " (" & pt.Strim(r("Pénznem")) & "):"
            Dim nud As New NumericUpDown
            nud.Name = "nud_Arkategoria_" & CStr(r("id"))
            ' Tag carries the category id that ArkategoriaRogzitese receives when saving.
            nud.Tag = CInt(r("id"))
            nud.SetBounds(316, nY, 160, 20)
            nud.DecimalPlaces = pt.nEgységárTizedesekSzáma
            nud.Maximum = 9999999999D
            nud.ThousandsSeparator = True
            nud.TextAlign = HorizontalAlignment.Right
            pt.NudSetValue(nud, CDbl(pt.Sval(r("Eladási nettó egységár"))))
            ' The baseline is read back from the box after NudSetValue, so the comparison on save
            ' uses the value the box actually shows.
            dEredeti(nud) = nud.Value
            ToolTip1.SetToolTip(nud, pt_dic.x("Nettó eladási egységár ebben az árkategóriában. 0 esetén a tételnek nincs külön ára a kategóriában."))
            pnl_Arak.Controls.Add(lbl)
            pnl_Arak.Controls.Add(nud)
            nY += 28
        Next
    End Sub

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        ' Saving goes through the owner's ArkategoriaRogzitese. Without that owner nothing is
        ' saved and the form stays open.
        Dim fo As frm_t_TelelTorzs_ArkategoriaArak = TryCast(Me.Owner, frm_t_TelelTorzs_ArkategoriaArak)
        If IsNothing(fo) Then Exit Sub
        pt.Dolgozom(Me, True)
        ' All changed prices are written in one transaction, so a failure leaves none of them
        ' saved.
        pt.SQL.BeginTransaction("Árak rögzítése", IsolationLevel.ReadCommitted, Nothing)
        For Each nud As NumericUpDown In dEredeti.Keys
            ' Boxes whose value equals the loaded value are skipped, so an unchanged form writes
            ' nothing.
            If nud.Value <> dEredeti(nud) Then fo.ArkategoriaRogzitese(nPt_t_tetel_id, CInt(nud.Tag), CDbl(nud.Value))
            ' Sikertelen utasítás után a tranzakció már vissza van görgetve.
            If Not pt.SQL.lTransactionActive Then Exit For
        Next
        ' The form closes with OK only when EndTransaction succeeds. Otherwise it stays open with
        ' the edited values.
        Dim lOk As Boolean = pt.SQL.EndTransaction()
        pt.Dolgozom(Me, False)
        If lOk Then
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

End Class
