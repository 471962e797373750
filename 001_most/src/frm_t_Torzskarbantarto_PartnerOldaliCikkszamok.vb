''' <summary>
''' Edits the partner-side article numbers of one item, whose id the opener must put into
''' nPt_t_tetel_id before the form loads, because Load, Fillgrid and both buttons filter by it. Load
''' shows the item's number and name, fills the partner combo and lists the item's rows in the grid.
''' Felvitel first refuses a number that the chosen partner already uses for a different item. It
''' then overwrites that partner's existing row for this item or inserts a new one, so each partner
''' keeps at most one row per item. Torles deletes the grid's current row after a confirmation, and
''' both actions reload the grid through Fillgrid.
''' </summary>
Public Class frm_t_Torzskarbantarto_PartnerOldaliCikkszamok
    ''' <summary>A szülő form tölti: a tétel, amelynek a partner oldali cikkszámai szerkeszthetők.</summary>
    Public nPt_t_tetel_id As Integer = 0

    Private Sub frm_t_Torzskarbantarto_PartnerOldaliCikkszamok_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' If the id matches no row, for example when it was left at 0, the header box stays empty.
        ' The combo and grid still load, and the grid then lists only rows stored with item id 0.
        Dim dt As DataTable = pt.SQL.Sql2DataTableP("SELECT [Megnevezés],[Cikkszám] FROM pt_t_tetel WHERE [id]=? LIMIT 1", {nPt_t_tetel_id}, False)
        If dt.Rows.Count = 1 Then
            txt_Tetel.Text = pt.Strim(dt.Rows(0)("Cikkszám")) & " " & pt.Strim(dt.Rows(0)("Megnevezés"))
        End If
        dt.Dispose()
        pt.FillUgyfelCombo(Usrcmb_Ugyfel, False, "", "Partner:")
        Fillgrid()
    End Sub

    Private Sub Fillgrid()
        ' The LEFT JOIN keeps rows whose partner row is missing; they show an empty name and sort
        ' by that null name. The trailing id column is what GetID("id") reads in cmd_Torles_Click.
        Usr_datagridview1.Adatfeltoltes("SELECT pt_t_ugyfel.[Számlázási név],pt_t_tetel_partner_cikkszam.[Partner oldali cikkszám],pt_t_tetel_partner_cikkszam.[id] FROM pt_t_tetel_partner_cikkszam LEFT JOIN pt_t_ugyfel ON pt_t_ugyfel.[id]=pt_t_tetel_partner_cikkszam.[pt_t_ugyfel_id] WHERE pt_t_tetel_partner_cikkszam.[pt_t_tetel_id]=" & nPt_t_tetel_id & " ORDER BY pt_t_ugyfel.[Számlázási név]", Nothing, "", Nothing, Nothing, "", "", "", "", False)
    End Sub

    Private Sub cmd_Felvitel_Click(sender As Object, e As EventArgs) Handles cmd_Felvitel.Click
        ErrorProvider1.Clear()
        ' With no partner chosen the click ends silently, without an error mark.
        If Usrcmb_Ugyfel.NincsKivalasztva Then Exit Sub
        If pt.TextBoxUres(txt_PartnerOldaliCikkszam, ErrorProvider1) Then Exit Sub

        Dim nUgyfel As Integer = Usrcmb_Ugyfel.SelectedValue
        Dim cCikkszam As String = pt.Strim(txt_PartnerOldaliCikkszam.Text)
        ' Egy partnernél egy cikkszám csak egy tételhez tartozhat.
        Dim dt As DataTable = pt.SQL.Sql2DataTableP("SELECT pt_t_tetel.[Megnevezés] FROM pt_t_tetel_partner_cikkszam LEFT JOIN pt_t_tetel ON pt_t_tetel.[id]=pt_t_tetel_partner_cikkszam.[pt_t_tetel_id] WHERE pt_t_tetel_partner_cikkszam.[pt_t_ugyfel_id]=? AND pt_t_tetel_partner_cikkszam.[Partner oldali cikkszám]=? AND pt_t_tetel_partner_cikkszam.[pt_t_tetel_id]<>? LIMIT 1", {nUgyfel, cCikkszam, nPt_t_tetel_id}, False)
        If dt.Rows.Count > 0 Then
            ' Column 0 is the other item's name. Because of the LEFT JOIN it can be null when that
            ' item row is missing.
            pt.SetError(txt_PartnerOldaliCikkszam, ErrorProvider1, pt_dic.x("Ennél a partnernél ez a cikkszám már másik tételhez tartozik:") & " " & pt.Strim(dt.Rows(0)(0)))
            dt.Dispose()
            Exit Sub
        End If
        dt.Dispose()

        ' Partnerenként egy cikkszám tartozik a tételhez: a meglévő módosul, különben új sor kerül be.
        dt = pt.SQL.Sql2DataTableP("SELECT [id] FROM pt_t_tetel_partner_cikkszam WHERE [pt_t_ugyfel_id]=? AND [pt_t_tetel_id]=? LIMIT 1", {nUgyfel, nPt_t_tetel_id}, False)
        If dt.Rows.Count = 1 Then
            pt.SQL.Sql2ExecuteP("UPDATE pt_t_tetel_partner_cikkszam SET [Partner oldali cikkszám]=? WHERE [id]=?", {cCikkszam, dt.Rows(0)("id")}, False, -1, True, 60, -1, "", "id")
        Else
            pt.SQL.Sql2ExecuteP("INSERT INTO pt_t_tetel_partner_cikkszam SET [pt_t_tetel_id]=?,[pt_t_ugyfel_id]=?,[Partner oldali cikkszám]=?", {nPt_t_tetel_id, nUgyfel, cCikkszam}, False, -1, True, 60, -1, "", "id")
        End If
        dt.Dispose()
        ' The input is cleared only after the write, and the partner selection stays as it was.
        txt_PartnerOldaliCikkszam.Text = ""
        Fillgrid()
    End Sub

    Private Sub cmd_Torles_Click(sender As Object, e As EventArgs) Handles cmd_Torles.Click
        ' An id of 0 or less means no current row, for example an empty grid.
        If Usr_datagridview1.GetID("id") <= 0 Then Exit Sub
        ' The question shown is the delete button's tooltip text, so editing that tooltip changes
        ' the confirmation.
        If pt_MsgBox.MsgBox(ToolTip1.GetToolTip(cmd_Torles), MsgBoxStyle.Question + MsgBoxStyle.YesNo, Me.Text) <> MsgBoxResult.Yes Then Exit Sub
        pt.SQL.Sql2ExecuteP("DELETE FROM pt_t_tetel_partner_cikkszam WHERE [id]=?", {Usr_datagridview1.GetID("id")}, False, -1, True, 60, -1, "", "id")
        Fillgrid()
    End Sub

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.Close()
    End Sub
End Class
