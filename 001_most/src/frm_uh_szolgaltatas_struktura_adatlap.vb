''' <summary>
''' A dialog that creates or edits one row of pt_uh_szolgaltatas_kategoria, where rows form a tree
''' through their parent id column. Callers set the public id fields before showing it: a zero
''' parent id forces the new row to be a root, and a positive row id switches to edit mode, so Load
''' fills the controls from that row. On OK the controls are built into one INSERT ... SET or UPDATE
''' ... SET statement, then the path column of every row is rebuilt from the roots down. The dialog
''' then closes with OK, while Cancel closes without writing anything.
''' </summary>
Public Class frm_uh_szolgaltatas_struktura_adatlap

    ''' <summary>
    ''' Parent row id for a new category; 0 means the new row sits at the top level.
    ''' </summary>
    Public nPt_uh_szolgaltatas_id_szulo As Integer = 0
    ''' <summary>
    ''' 0 means insert a new row; a positive value is the id of the row to load and update.
    ''' </summary>
    Public nPt_uh_szolgaltatas_id As Integer = 0
    ''' <summary>
    ''' Passed to Sql2Execute on save, together with the key column name "id".
    ''' </summary>
    Public nPt_uh_szolgaltatas_id_inserted As Integer = 0

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click

        ' Nothing is written when pt.TextBoxUres returns True for the name box.
        If pt.TextBoxUres(txt_SzolgaltatasKategoria, ErrorProvider1, lbl_SzolgaltatasKategoria) Then
            Exit Sub
        End If

        Dim sSql As String = ""

        If Me.nPt_uh_szolgaltatas_id = 0 Then
            sSql += "INSERT INTO pt_uh_szolgaltatas_kategoria SET "
        Else
            sSql += "UPDATE pt_uh_szolgaltatas_kategoria SET "
        End If

        ' A checked root box overrides any parent id given by the caller, so the row is saved with
        ' parent 0.
        If chk_UjGyokerElem.CheckState = CheckState.Checked Then
            nPt_uh_szolgaltatas_id_szulo = 0
        End If

        ' The parent column is only set on insert, so editing never moves a row to another branch.
        If Me.nPt_uh_szolgaltatas_id = 0 Then
            sSql += "[Szülő pt_uh_szolgaltatas_kategoria_id]=" & nPt_uh_szolgaltatas_id_szulo & ","
        End If
        sSql += "[Szolgáltatás kategória megnevezés]='" & pt.SqlT(txt_SzolgaltatasKategoria.Text, -1, -1) & "',"
        sSql += "[Szolgáltatás kategória leírás]='" & pt.SqlT(txt_SzolgaltatasLeiras.Text, -1, -1) & "',"
        sSql += "[Szolgáltatás kategória megjegyzés]='" & pt.SqlT(txt_SzolgaltatasMegjegyzes.Text, -1, -1) & "',"
        sSql += "[Súly]=" & pt.SqlSzam(nud_Suly.Value, False) & ","
        ' The last column ends with a space, not a comma, so the WHERE clause can follow directly.
        sSql += "[Aktív]=" & IIf(chk_Aktiv.CheckState = CheckState.Checked, "TRUE", "FALSE") & " "

        ' Only edit mode gets a WHERE clause, limiting the UPDATE to one id.
        If Me.nPt_uh_szolgaltatas_id > 0 Then
            sSql += "WHERE [id]=" & Me.nPt_uh_szolgaltatas_id
        End If

        ' The row is written before the path rebuild below, so the rebuild sees the new or changed
        ' name.
        pt.SQL.Sql2Execute(sSql, False, Me.nPt_uh_szolgaltatas_id_inserted, True, 60, -1, "", "id")
        ' Minden kategória útvonala a gyökértől, pl. "Ügyintézés / Lakossági" (a névváltozás az alkategóriákra is hat).
        pt.SQL.Sql2Execute("WITH RECURSIVE u AS (SELECT [id],CAST([Szolgáltatás kategória megnevezés] AS TEXT) AS [Útvonal] FROM pt_uh_szolgaltatas_kategoria WHERE [Szülő pt_uh_szolgaltatas_kategoria_id]=0 " &
                           "UNION ALL SELECT k.[id],u.[Útvonal] || ' / ' || k.[Szolgáltatás kategória megnevezés] FROM pt_uh_szolgaltatas_kategoria k JOIN u ON k.[Szülő pt_uh_szolgaltatas_kategoria_id]=u.[id]) " &
                           "UPDATE pt_uh_szolgaltatas_kategoria SET [Útvonal]=u.[Útvonal] FROM u WHERE pt_uh_szolgaltatas_kategoria.[id]=u.[id]", False, -1, True, 60, -1, "", "id")

        DialogResult = DialogResult.OK

        Close()
    End Sub

    Private Sub txt_SzolgaltatasLeiras_TextChanged(sender As Object, e As EventArgs) Handles txt_SzolgaltatasLeiras.TextChanged

    End Sub

    ''' <summary>
    ''' While the description box has focus, Enter does not press OK.
    ''' </summary>
    Private Sub txt_SzolgaltatasLeiras_GotFocus(sender As Object, e As EventArgs) Handles txt_SzolgaltatasLeiras.GotFocus
        Me.AcceptButton = Nothing
    End Sub

    ''' <summary>
    ''' Leaving the box makes OK the accept button again.
    ''' </summary>
    Private Sub txt_SzolgaltatasLeiras_LostFocus(sender As Object, e As EventArgs) Handles txt_SzolgaltatasLeiras.LostFocus
        Me.AcceptButton = cmd_Rendben
    End Sub

    Private Sub txt_SzolgaltatasMegjegyzes_TextChanged(sender As Object, e As EventArgs) Handles txt_SzolgaltatasMegjegyzes.TextChanged

    End Sub

    Private Sub txt_SzolgaltatasMegjegyzes_GotFocus(sender As Object, e As EventArgs) Handles txt_SzolgaltatasMegjegyzes.GotFocus
        Me.AcceptButton = Nothing
    End Sub

    Private Sub txt_SzolgaltatasMegjegyzes_LostFocus(sender As Object, e As EventArgs) Handles txt_SzolgaltatasMegjegyzes.LostFocus
        Me.AcceptButton = cmd_Rendben
    End Sub

    Private Sub frm_uh_szolgaltatas_struktura_adatlap_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' With no parent given, only a root can be created, so the box is checked and locked.
        If nPt_uh_szolgaltatas_id_szulo = 0 Then
            chk_UjGyokerElem.Enabled = False
            chk_UjGyokerElem.CheckState = CheckState.Checked
        End If

        If nPt_uh_szolgaltatas_id > 0 Then
            ' In edit mode the parent is never changed, so the root choice is hidden.
            chk_UjGyokerElem.Visible = False

            Dim dt As DataTable = pt.SQL.Sql2DataTable("SELECT * FROM  pt_uh_szolgaltatas_kategoria WHERE [id]=" & nPt_uh_szolgaltatas_id & " LIMIT 1", False, Nothing)
            With dt.Rows(0)
                txt_SzolgaltatasKategoria.Text = .Item("Szolgáltatás kategória megnevezés")
                txt_SzolgaltatasLeiras.Text = .Item("Szolgáltatás kategória leírás")
                txt_SzolgaltatasMegjegyzes.Text = .Item("Szolgáltatás kategória megjegyzés")
                nud_Suly.Value = .Item("Súly")

                ' The Boolean Aktív value picks Checked or Unchecked for the active box.
                chk_Aktiv.CheckState = CType(IIf(.Item("Aktív"), CheckState.Checked, CheckState.Unchecked), Integer)
            End With
            dt.Dispose()

        End If


    End Sub
End Class
