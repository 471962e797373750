''' <summary>
''' Egy szülő tétel összekapcsolási listája (darabjegyzéke) fában: a beépülő tételek és azok
''' beépülő tételei, a beépülő mennyiséggel. Az összekapcsolások a frm_t_Darabjegyzekek_Adatlap-pal
''' vehetők fel és módosíthatók (pt_t_tetel_darabjegyzek).
''' </summary>
Public Class frm_t_Darabjegyzekek_Fa

    ''' <summary>
    ''' The caller must set this before Load, because the tree is built from it.
    ''' </summary>
    Public nSzulo_tetel_ID As Integer = 0

    Private Sub frm_t_Darabjegyzekek_Fa_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.CancelButton = cmd_Bezaras
        FaFeltoltese()
    End Sub

    Private Function TetelSzovege(nPt_t_tetel_id As Integer) As String
        ' A parameterised lookup of one item. An unknown id yields an empty string.
        Dim dt As DataTable = pt.SQL.Sql2DataTableP("SELECT [Megnevezés],[Cikkszám] FROM pt_t_tetel WHERE [id]=? LIMIT 1", {nPt_t_tetel_id}, False)
        If dt.Rows.Count = 0 Then Return ""
        ' Adds the item number in parentheses when there is one, so a name "Bolt" with number
        ' "B-12" shows as "Bolt (B-12)", and just "Bolt" when the number is empty.
        Return pt.Strim(dt.Rows(0)("Megnevezés")) & IIf(pt.Strim(dt.Rows(0)("Cikkszám")) = "", "", " (" & pt.Strim(dt.Rows(0)("Cikkszám")) & ")")
    End Function

    Private Sub FaFeltoltese()
        TreeView1.BeginUpdate()
        ' The whole tree is rebuilt on opening and after every change, so the selection returns to
        ' the root.
        TreeView1.Nodes.Clear()
        lbl_Szulo.Text = TetelSzovege(nSzulo_tetel_ID)
        Dim gyoker As TreeNode = TreeView1.Nodes.Add(CStr(nSzulo_tetel_ID), lbl_Szulo.Text)
        ' A Tag of 0 marks the root as having no bill-of-materials row. Modify, delete and
        ' double-click all reject a Tag of 0 or less.
        gyoker.Tag = 0
        ' The path starts with the root id, so a child that points back to the root is caught at
        ' once.
        GyermekekFelvetele(gyoker, nSzulo_tetel_ID, New List(Of Integer) From {nSzulo_tetel_ID})
        TreeView1.ExpandAll()
        TreeView1.EndUpdate()
        TreeView1.SelectedNode = gyoker
    End Sub

    ''' <summary>A node Name-je a tétel id-je, Tag-je az összekapcsolás (darabjegyzék sor) id-je.</summary>
    Private Sub GyermekekFelvetele(node As TreeNode, nSzulo As Integer, lUt As List(Of Integer))
        ' Reads the direct children of one parent, sorted by name and then item number. The
        ' recursion runs one query per expanded node.
        Dim dt As DataTable = pt.SQL.Sql2DataTableP("SELECT [id],[Gyermek pt_t_tetel_id],[Gyermek megnevezés],[Gyermek cikkszám],[Gyermek mértékegység],[Beépülő mennyiség] FROM pt_v_t_tetel_darabjegyzek WHERE [Szülő pt_t_tetel_id]=? ORDER BY [Gyermek megnevezés],[Gyermek cikkszám]", {nSzulo}, False)
        For Each r As DataRow In dt.Rows
            Dim nGyermek As Integer = CInt(pt.Sval(r("Gyermek pt_t_tetel_id")))
            Dim cSzoveg As String = pt.Strim(r("Gyermek megnevezés")) & IIf(pt.Strim(r("Gyermek cikkszám")) = "", "", " (" & pt.Strim(r("Gyermek cikkszám")) & ")") &
                                    " - " & pt.SqlSzam(r("Beépülő mennyiség")) & " " & pt.Strim(r("Gyermek mértékegység"))
            ' The node Name holds the child item's id, so adding on this node creates a row under
            ' that item.
            Dim gy As TreeNode = node.Nodes.Add(CStr(nGyermek), cSzoveg)
            gy.Tag = CInt(r("id"))
            ' Körkörös összekapcsolásnál a tétel nem bomlik tovább.
            If lUt.Contains(nGyermek) Then
                gy.ForeColor = Color.Red
            Else
                ' Each child gets its own copy of the path plus itself. An item used in two
                ' separate branches is expanded in both. Only a return to an ancestor, such as
                ' A→B→A, stops the descent.
                GyermekekFelvetele(gy, nGyermek, New List(Of Integer)(lUt) From {nGyermek})
            End If
        Next
    End Sub

    ''' <summary>
    ''' The update and the insert share the same SET list. The values follow the placeholders in
    ''' order: parent, child, quantity, and then the row id for an update.
    ''' </summary>
    Private Function AdatlapMentese(f As frm_t_Darabjegyzekek_Adatlap) As Boolean
        Dim cSet As String = "[Szülő pt_t_tetel_id]=?,[Gyermek pt_t_tetel_id]=?,[Beépülő mennyiség]=?"
        Dim aErtekek As New List(Of Object) From {f.cmb_Szulo.SelectedValue, f.cmb_Gyermek.SelectedValue, f.nud_Mennyiseg.Value}
        ' A positive row id on the data sheet means an existing row is being edited.
        If f.nPt_t_tetel_darabjegyzek_id > 0 Then
            aErtekek.Add(f.nPt_t_tetel_darabjegyzek_id)
            ' Success means at least one row was affected. Only then does the caller rebuild the
            ' tree.
            Return pt.SQL.Sql2ExecuteP("UPDATE pt_t_tetel_darabjegyzek SET " & cSet & " WHERE [id]=?", aErtekek.ToArray, True, -1, True, 60, -1, "", "id") > 0
        End If
        Return pt.SQL.Sql2ExecuteP("INSERT INTO pt_t_tetel_darabjegyzek SET " & cSet, aErtekek.ToArray, True, -1, True, 60, -1, "", "id") > 0
    End Function

    Private Sub cmd_Felvitel_Click(sender As Object, e As EventArgs) Handles cmd_Felvitel.Click
        If IsNothing(TreeView1.SelectedNode) Then Exit Sub
        Dim f As New frm_t_Darabjegyzekek_Adatlap
        ' The selected node's item becomes the parent of the new row, and either the root or any
        ' child may be selected.
        f.nPt_t_tetel_szulo_id = CInt(TreeView1.SelectedNode.Name)
        If pt.ShowForm(f, ToolTip1, Me, sender, True, True) = DialogResult.OK AndAlso AdatlapMentese(f) Then FaFeltoltese()
    End Sub

    Private Sub cmd_Modositas_Click(sender As Object, e As EventArgs) Handles cmd_Modositas.Click
        ErrorProvider1.Clear()
        ' No selection, or the root (Tag 0), is refused with an error marker on the tree.
        If IsNothing(TreeView1.SelectedNode) OrElse CInt(TreeView1.SelectedNode.Tag) <= 0 Then
            pt.SetError(TreeView1, ErrorProvider1, pt_dic.x("Nincs kijelölve beépülő tétel."))
            Exit Sub
        End If
        Dim f As New frm_t_Darabjegyzekek_Adatlap
        f.nPt_t_tetel_darabjegyzek_id = CInt(TreeView1.SelectedNode.Tag)
        If pt.ShowForm(f, ToolTip1, Me, sender, True, True) = DialogResult.OK AndAlso AdatlapMentese(f) Then FaFeltoltese()
    End Sub

    Private Sub cmd_Torles_Click(sender As Object, e As EventArgs) Handles cmd_Torles.Click
        ErrorProvider1.Clear()
        If IsNothing(TreeView1.SelectedNode) OrElse CInt(TreeView1.SelectedNode.Tag) <= 0 Then
            pt.SetError(TreeView1, ErrorProvider1, pt_dic.x("Nincs kijelölve beépülő tétel."))
            Exit Sub
        End If
        If pt_MsgBox.MsgBox(pt.K(ToolTip1.GetToolTip(cmd_Torles)) & vbCrLf & TreeView1.SelectedNode.Text, MsgBoxStyle.Question + MsgBoxStyle.YesNo, Me.Text) <> MsgBoxResult.Yes Then Exit Sub
        ' Deletes only the link row stored in Tag, not the items themselves. The tree is rebuilt
        ' afterwards whatever the outcome.
        pt.SQL.Sql2ExecuteP("DELETE FROM pt_t_tetel_darabjegyzek WHERE [id]=?", {CInt(TreeView1.SelectedNode.Tag)}, False, -1, True, 60, -1, "", "id")
        FaFeltoltese()
    End Sub

    Private Sub TreeView1_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView1.NodeMouseDoubleClick
        ' Double-clicking the root does nothing, because its Tag is 0.
        If CInt(e.Node.Tag) > 0 Then cmd_Modositas.PerformClick()
    End Sub

    Private Sub cmd_Bezaras_Click(sender As Object, e As EventArgs) Handles cmd_Bezaras.Click
        Me.Close()
    End Sub

End Class
