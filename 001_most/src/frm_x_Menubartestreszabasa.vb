''' <summary>
''' Lets the current user choose which main-window menu items appear on their personal toolbar. When
''' the form is shown, it builds a two-level tree from the main window's menu strip and checks the
''' items already saved for that user. OK replaces that user's saved rows inside one transaction.
''' The link instead deletes every saved row and restarts the program. Checking a top-level node
''' cascades to its children.
''' </summary>
Public Class frm_x_Menubartestreszabasa
    Private Sub frm_Menubartestreszabasa_Load(sender As Object, e As EventArgs) Handles Me.Load
        TabPage1.Text = Me.Text
    End Sub

    ''' <summary>
    ''' Appends Current and then its descendants, depth-first, to the caller's list. Any error
    ''' during the walk jumps to l0 and ends this call quietly.
    ''' </summary>
    Private Sub GetMenues(ByVal Current As ToolStripMenuItem, ByRef menues As List(Of ToolStripMenuItem))
        On Error GoTo l0
        menues.Add(Current)
        For Each item As ToolStripMenuItem In Current.DropDownItems
            GetMenues(item, menues)
        Next

l0:
        Err.Clear()
    End Sub

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        ' Only a checked second-level node counts, so a checked parent whose children are all
        ' unchecked is rejected.
        Dim jel As Boolean = False
        For Each node As TreeNode In Me.TreeView1.Nodes
            For Each subnode As TreeNode In node.Nodes
                If subnode.Checked Then
                    jel = True
                    Exit For
                End If
            Next
            If jel Then Exit For
        Next
        If Not jel Then
            SetError(Me.Label2, Me.ErrorProvider1, "Legalább egy elemet be kell jelölni!")
            Exit Sub
        End If
        ' Called with True before the save and with False after it, so the False call runs whether
        ' or not the transaction succeeds.
        Dolgozom(Me, True)
        SQL.BeginTransaction("Menübár beállítasainak rögzítése...", IsolationLevel.ReadCommitted, Nothing)
        '   törlés
        SQL.Add2Transaction("DELETE FROM pt_x_egyeditoolbar WHERE pt_t_felhasznalo_id=" & dtPt_v_t_felhasznalo.Rows(0)("id"), -1, -1, False, "id")
        For Each node As TreeNode In Me.TreeView1.Nodes
            For Each subnode As TreeNode In node.Nodes
                If subnode.Checked Then
                    ' One row per checked child, holding the parent and child captions that the
                    ' Shown handler matches when it restores the checks.
                    SQL.Add2Transaction("INSERT INTO pt_x_egyeditoolbar SET [Főmenü neve]='" & SqlT(R(node.Text), -1, -1) & "',[Menüpont neve]='" & SqlT(R(subnode.Text), -1, -1) & "',[pt_t_felhasznalo_id]=" & dtPt_v_t_felhasznalo.Rows(0)("id"), -1, -1, False, "id")
                End If
            Next
        Next
        ' If the transaction fails, the form stays open so the user can retry or cancel.
        If SQL.EndTransaction Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
        Dolgozom(Me, False)
    End Sub

    Private Sub lnk_EredetiAllapot_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_EredetiAllapot.LinkClicked
        ' The confirmation text is taken from the link's own tooltip.
        If MsgBox(K(ToolTip1.GetToolTip(sender)), MsgBoxStyle.Question + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
            ' Runs directly, outside any transaction; the restart that follows rebuilds the main
            ' window without the user's saved entries.
            SQL.Sql2Execute("DELETE FROM pt_x_egyeditoolbar WHERE [pt_t_felhasznalo_id]=" & dtPt_v_t_felhasznalo.Rows(0)("id"), False, -1, True, 60, -1, "", "id")
            MsgBox("Kész: " & ToolTip1.GetToolTip(sender) & vbCrLf & "A program most újraindul.", MsgBoxStyle.Information, Me.Text)
            ApplicationRestart()
        End If
    End Sub

    Private Sub TreeView1_AfterCheck(sender As Object, e As TreeViewEventArgs) Handles TreeView1.AfterCheck
        ' Only react when the check state was changed by the user.
        If e.Action <> TreeViewAction.Unknown Then
            If e.Node.Nodes.Count > 0 Then
                ' If the checked node has child nodes, then check/uncheck all child nodes of it.
                CheckAllChildNodes(e.Node, e.Node.Checked)
            End If
        End If
    End Sub

    Private Sub CheckAllChildNodes(ByVal treeNode As TreeNode, ByVal nodeChecked As Boolean)
        For Each node As TreeNode In treeNode.Nodes
            node.Checked = nodeChecked
            If node.Nodes.Count > 0 Then
                ' If the current node has child nodes, then call the CheckAllChildNodes method recursively.
                CheckAllChildNodes(node, nodeChecked)
            End If
        Next
    End Sub

    Private Sub frm_x_Menubartestreszabasa_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Usr_Info_label1.Visible = VanIlyenModul(20, False)
        ' Reads the saved rows for the user in row 0; if the query returns Nothing, the tree is
        ' left unbuilt.
        Using dt As DataTable = SQL.Sql2DataTable("SELECT [Főmenü neve], [Menüpont neve] FROM pt_x_egyeditoolbar WHERE [pt_t_felhasznalo_id]=" & pt.dtPt_v_t_felhasznalo.Rows(0)("id"), False, Nothing)
            If dt Is Nothing Then Exit Sub
            ' Keys are the parent and child captions joined by a tab, compared case-sensitively;
            ' for example, saved row ("A", "B") becomes "A<Tab>B".
            Dim egyedi As System.Collections.Generic.HashSet(Of String) = New System.Collections.Generic.HashSet(Of String)(StringComparer.Ordinal)
            For Each sor As DataRow In dt.Rows
                egyedi.Add(R(Convert.ToString(sor("Főmenü neve"))) & ControlChars.Tab & R(Convert.ToString(sor("Menüpont neve"))))
            Next
            ' Monón a modális ablak alatt a főablak, így minden menüpontja is tiltottnak látszik: a bejárás idejére engedélyezett.
            Dim lFoablakEngedelyezett As Boolean = frm_Main_ref.Enabled
            frm_Main_ref.Enabled = True
            Me.TreeView1.BeginUpdate()
            Try
                Me.TreeView1.Nodes.Clear()
                For Each Reg As ToolStripItem In frm_Main_ref.MenuStrip1.Items
                    Dim regMenu As ToolStripMenuItem = TryCast(Reg, ToolStripMenuItem)
                    If regMenu Is Nothing Then Continue For
                    ' Hidden or disabled menus and unnamed or captionless entries are skipped, and
                    ' non-menu items such as separators are dropped by the cast above.
                    If Not (regMenu.Available) OrElse Not regMenu.Enabled Then Continue For
                    If String.IsNullOrWhiteSpace(regMenu.Name) OrElse String.IsNullOrWhiteSpace(regMenu.Text) Then Continue For
                    If R(regMenu.Text) = "Súgó" OrElse R(regMenu.Text) = "Ablakok" Then Continue For
                    Dim regNode1 As New TreeNode(regMenu.Text)
                    For Each Men As ToolStripItem In regMenu.DropDownItems
                        Dim menuMenu As ToolStripMenuItem = TryCast(Men, ToolStripMenuItem)
                        If menuMenu Is Nothing Then Continue For
                        If Not (menuMenu.Available) OrElse Not menuMenu.Enabled Then Continue For
                        If String.IsNullOrWhiteSpace(menuMenu.Name) OrElse String.IsNullOrWhiteSpace(menuMenu.Text) Then Continue For
                        Dim menuNode1 As New TreeNode(menuMenu.Text)
                        ' The key is built the same way as in the saved set, so a child is checked
                        ' only when both captions match a stored row.
                        menuNode1.Checked = egyedi.Contains(R(regMenu.Text) & ControlChars.Tab & R(menuMenu.Text))
                        regNode1.Nodes.Add(menuNode1)
                    Next
                    ' A top-level menu with no eligible children gets no node.
                    If regNode1.Nodes.Count > 0 Then
                        Me.TreeView1.Nodes.Add(regNode1)
                    End If
                Next
            Finally
                Me.TreeView1.EndUpdate()
                ' Restored in Finally so the main window regains its earlier enabled state even if
                ' building the tree throws.
                frm_Main_ref.Enabled = lFoablakEngedelyezett
            End Try
        End Using
    End Sub

    Private Sub frm_x_Menubartestreszabasa_MouseUp(sender As Object, e As MouseEventArgs) Handles Me.MouseUp
    End Sub
End Class
