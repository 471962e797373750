''' <summary>
''' Mirrors a menu strip into a tree view, with one node per visible menu item and its submenus
''' nested below it. Each node keeps its menu item in Tag, and disabled items are drawn in grey.
''' </summary>
Module pt_menutree

  Public Sub MenuMasolasaTreeViewba(ms As MenuStrip, tv As TreeView)

    ' Rekurzív módon beteszem ezeket a root nodok alá az összes almenüvel együtt.

    tv.BeginUpdate()
    ' Between BeginUpdate and EndUpdate the tree is cleared and rebuilt without redrawing for each
    ' node.
    tv.Nodes.Clear()

    For Each item As ToolStripItem In ms.Items
      If TypeOf item Is ToolStripMenuItem Then
        Dim mnu As ToolStripMenuItem = item
        Dim root As TreeNode = MenuElemMasolasaNodeba(mnu)
        If root IsNot Nothing Then
          tv.Nodes.Add(root)
        End If
      End If
    Next

    tv.ExpandAll()
    tv.EndUpdate()

  End Sub

  Private Function MenuElemMasolasaNodeba(mnu As ToolStripMenuItem) As TreeNode

    ' Csak végpontra retek, az összekat felcsúszunk, rekurzív.
    If Not mnu.Available Then Return Nothing
    Dim szoveg As String = mnu.Text.Replace("&", "").Trim
    If szoveg = "" Then Return Nothing

    Dim node = New TreeNode(szoveg)
    node.Tag = mnu
    node.ForeColor = If(mnu.Enabled, Drawing.SystemColors.WindowText, Drawing.SystemColors.GrayText)

    For Each elem As ToolStripItem In mnu.DropDownItems
      ' Separators and other non-menu items add no node.
      If TypeOf elem Is ToolStripSeparator Then Continue For

      If TypeOf elem Is ToolStripMenuItem Then

        Dim almnu As ToolStripMenuItem = elem
        Dim undernode = MenuElemMasolasaNodeba(almnu)

        If undernode IsNot Nothing Then
          node.Nodes.Add(undernode)
        End If

      End If
    Next

    Return node

  End Function

End Module
