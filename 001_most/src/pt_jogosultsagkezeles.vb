''' <summary>
''' Keeps the menu permission table in step with the main menu and applies group permissions to the
''' menu items. A recursive walk gathers leaf menu items and skips a fixed set of always-available
''' items. That list drives both the table synchronisation and the module-based SQL filter.
''' Permission checks read the current user's group from dtPt_v_t_felhasznalo, and group 1 is
''' unrestricted. MenuJogosultsagAlkalmazasa enables or disables items bottom-up and marks the ones
''' it disabled through Tag, so a later run can reset them.
''' </summary>
Module pt_jogosultsagkezeles

  Public Sub Pt_x_menurendszer_Aktualizalasa(mnuF As MenuStrip)

    '!! Csak főmenü almenü esetén működik jelenleg !!

    Dim menuVegpontok = New List(Of ToolStripMenuItem)

    ' 1. Menüpontok lekérdezése a programból
    Pt_x_menurendszer_Vegpontok(mnuF.Items, menuVegpontok)

    ' With no leaves there is nothing to synchronise, and the NOT IN list of the final delete
    ' would be empty.
    If menuVegpontok.Count = 0 Then Exit Sub

    ' 2. Táblázat menüelemeinek kitörlése, ami nem létezik a programban már

    If SQL.lTransactionActive Then Exit Sub
    ' Runs only outside another transaction. Every statement below is queued into this one and
    ' committed together by EndTransaction.
    If Not SQL.BeginTransaction("Menürendszer aktualizálása") Then Exit Sub

    Dim bCommited As Boolean = False
    ' Any Exit Sub inside the Try still passes through Finally, which cancels the transaction
    ' unless EndTransaction succeeded.
    Try

      Dim aMenueleme As New List(Of String)

      ' Tetejét beolvasom
      Using dtX_menu As DataTable = SQL.Sql2DataTableTranzakcioban("SELECT * FROM pt_x_menurendszer ORDER BY id")

        '1. Minden eleme:
        For Each menuVegpont In menuVegpontok
          ' Every leaf name is collected before the unchanged-row check below, so rows that need
          ' no update are still kept by the final delete.
          aMenueleme.Add("'" & pt.Sqlt(menuVegpont.Name) & "'")

          'Főmenü neve
          Dim almenuSzoveg As String = menuVegpont.Text
          '"Almenü elem szövege" ezt kell beállítani

          Dim szulo As ToolStripMenuItem = menuVegpont
          ' Climbs to the top-level item, prefixing the text of each intermediate parent but not
          ' the top-level text. For File > Export > CSV this gives main item File and submenu text
          ' Export / CSV.
          While TypeOf szulo.OwnerItem Is ToolStripMenuItem
            szulo = szulo.OwnerItem
            If TypeOf szulo.OwnerItem Is ToolStripMenuItem Then
              almenuSzoveg = szulo.Text & " / " & almenuSzoveg
            End If
          End While

          ' Menüelem beállítása vagy update
          ' Vizsgálat
          Dim row As DataRow = Nothing
          ' Rows are matched by leaf Name only, and the first row with that name is taken.
          For Each row1 As DataRow In dtX_menu.Rows
            If Convert.ToString(row1("Almenü elem neve")) = menuVegpont.Name Then
              row = row1
              Exit For
            End If
          Next

          If row IsNot Nothing Then
            If Convert.ToString(row("Főmenü elem neve")) = szulo.Name _
            AndAlso Convert.ToString(row("Főmenü elem szövege")) = szulo.Text _
            AndAlso Convert.ToString(row("Almenü elem szövege")) = almenuSzoveg Then
              'Ha minden jó, akkor nincs teendő
              Continue For
            End If
          End If

          ' The insert and the update share this SET list, with every value escaped through
          ' pt.Sqlt.
          Dim up As String = "[Főmenü elem neve]='" & pt.Sqlt(szulo.Name) & "',[Főmenü elem szövege]='" & pt.Sqlt(szulo.Text) & "',[Almenü elem neve]='" & pt.Sqlt(menuVegpont.Name) & "',[Almenü elem szövege]='" & pt.Sqlt(almenuSzoveg) & "'"

          ' Inside the loop body this string hides the SQL object, which is why the statement is
          ' queued through pt.SQL.
          Dim SQL As String
          If row Is Nothing Then
            'insert
            SQL = "INSERT INTO pt_x_menurendszer SET " & up
          Else
            'update
            SQL = "UPDATE pt_x_menurendszer SET " & up & " WHERE id=" & row("id")
          End If

          ' If queueing fails, the method leaves the loop, and Finally cancels everything queued
          ' so far.
          If Not pt.SQL.Add2Transaction(SQL) Then Exit Sub


        Next

      End Using

      ' A többit kitörlöm.
      Dim delsql As String = "DELETE FROM pt_x_menurendszer WHERE [Almenü elem neve] IS NULL OR [Almenü elem neve] NOT IN (" & String.Join(",", aMenueleme.ToArray) & ") OR id NOT IN (SELECT MIN(id) FROM pt_x_menurendszer GROUP BY [Almenü elem neve])"
      ' Removes rows for leaves no longer in the menu and rows with a null name. For names that
      ' appear more than once, it keeps only the row with the lowest id.
      If Not SQL.Add2Transaction(delsql) Then Exit Sub

      bCommited = SQL.EndTransaction()

    Catch ex As Exception
      pt.HibaUz("A menürendszer aktualizálása nem sikerült.", ex, False, True)
    Finally
      If Not bCommited Then
        SQL.CancelTransaction()
      End If
    End Try

  End Sub

  ''' <summary>
  ''' Collects leaf menu items depth-first into vegpontok. A skipped fixed item drops its whole
  ''' subtree. An item counts as a parent only when one of its dropdown children is a menu item, so
  ''' an item holding only separators is a leaf.
  ''' </summary>
  Private Sub Pt_x_menurendszer_Vegpontok(elemek As ToolStripItemCollection, vegpontok As List(Of ToolStripMenuItem))

    '1. Elemek sorbavétele, ahol még haol
    '2. Ha van almenü, hívás rekurziívan, ha nincs menü vegpont hozzáadása a listához
    For Each t As ToolStripItem In elemek
      Dim mnu As ToolStripMenuItem = TryCast(t, ToolStripMenuItem)
      If mnu Is Nothing Then Continue For

      'Főmenü vizsgálat
      Select Case mnu.Name
        Case "AblakokToolStripMenuItem", "SúgóToolStripMenuItem", "SúgóToolStripMenuItem1", "KilépésToolStripMenuItem", "NévjegyToolStripMenuItem", "BelepesiKepernyoAtlepeseToolStripMenuItem"
          Continue For
      End Select

      ' Van almenü?
      Dim bVanAlmenu As Boolean = False
      For Each t2 As ToolStripItem In mnu.DropDownItems
        If TypeOf t2 Is ToolStripMenuItem Then
          bVanAlmenu = True
          Exit For
        End If
      Next

      If bVanAlmenu Then
        'Rekurzió
        Pt_x_menurendszer_Vegpontok(mnu.DropDownItems, vegpontok)
      Else
        ' Hozzáadás
        vegpontok.Add(mnu)
      End If
    Next

  End Sub

  ''' <summary>
  ''' Visszaad egy SQL feltételt. Jelenleg csak a [Almenü elem neve] mezőre vonatkozik.
  ''' </summary>
  ''' <param name="mnuF"></param>
  ''' <returns></returns>
  Public Function ModulSzerintElerhetoMenukSql(mnuF As MenuStrip) As String

    ' Uses the same leaf walk as the synchronisation, so both see the same set of names.
    Dim menuVegpontok = New List(Of ToolStripMenuItem)
    Pt_x_menurendszer_Vegpontok(mnuF.Items, menuVegpontok)

    Dim aMenueleme As New List(Of String)

    '1. Minden eleme:
    For Each menuVegpont In menuVegpontok

      'Menü letiltva
      Dim mnu As ToolStripMenuItem = menuVegpont
      ' Walks from the leaf up through its menu-item owners. mnu stays non-Nothing only when the
      ' leaf or an ancestor is tagged letiltva_nincs_modul, and such leaves are left out.
      While mnu IsNot Nothing
        If pt.Strim(mnu.Tag) = "letiltva_nincs_modul" Then
          Exit While
        End If
        mnu = TryCast(mnu.OwnerItem, ToolStripMenuItem)
      End While
      If mnu IsNot Nothing Then
        Continue For
      End If

      aMenueleme.Add("'" & pt.Sqlt(menuVegpont.Name) & "'")

    Next

    ' (1=0) matches no row, so the returned condition stays valid SQL when every leaf is excluded.
    If aMenueleme.Count = 0 Then Return "(1=0)"

    Dim ret As String = "[Almenü elem neve] IN (" & String.Join(",", aMenueleme.ToArray) & ")"
    Return ret

  End Function

  ''' <summary>
  ''' Group 1 gets every right without a query. Otherwise engedely names a column of
  ''' pt_v_t_felhasznalocsoportok_engedelyek in any case ("MÓDOSÍTÁS" or "Módosítás"), and a
  ''' missing row means no right.
  ''' </summary>
  Public Function VegpontVanJoga(menu As ToolStripMenuItem, engedely As String) As Boolean

    'Menu = AblakokToolStripMenuItem
    'engedely = [Törlés]

    If dtPt_v_t_felhasznalo.Rows(0).Item("pt_t_felhasznalocsoportok_id") = 1 Then Return True
    ' Group 1 has already returned True above, so an admin gets True even when menu is Nothing.
    If menu Is Nothing Then Return False
    ' The quoted column names keep their case: [Megtekintés], [Felvitel], [Módosítás], [Törlés].
    engedely = StrConv(engedely, VbStrConv.ProperCase)

    Dim SQLX As String = "SELECT [" & engedely & "] FROM pt_v_t_felhasznalocsoportok_engedelyek WHERE [Almenü elem neve]='" & pt.Sqlt(menu.Name) & "' AND [pt_t_felhasznalocsoportok_id]=" & dtPt_v_t_felhasznalo.Rows(0).Item("pt_t_felhasznalocsoportok_id") & " LIMIT 1"
    Using dtX As DataTable = SQL.Sql2DataTable(SQLX)
      ' Returns False when the view has no row for this item and group; otherwise it returns the
      ' column value read through pt.Bval.
      Return dtX IsNot Nothing AndAlso dtX.Rows.Count > 0 AndAlso pt.Bval(dtX.Rows(0).Item(0))
    End Using

  End Function

  Public Sub MenuJogosultsagokAlkalmazasa()

    ' Group 1 skips the query. Other groups get the exact-case set of item names whose Megtekintés
    ' flag is true.
    Dim bIsAdmin = dtPt_v_t_felhasznalo.Rows(0).Item("pt_t_felhasznalocsoportok_id") = 1
    Dim engedelyezett = New HashSet(Of String)(StringComparer.Ordinal)
    If Not bIsAdmin Then
      Using dtX As DataTable = SQL.Sql2DataTable("SELECT [Almenü elem neve] FROM pt_v_t_felhasznalocsoportok_engedelyek WHERE [Megtekintés]=TRUE AND [pt_t_felhasznalocsoportok_id]=" & dtPt_v_t_felhasznalo.Rows(0).Item("pt_t_felhasznalocsoportok_id"))
        For Each row As DataRow In dtX.Rows
          engedelyezett.Add(Convert.ToString(row(0)))
        Next
      End Using
    End If
    For Each mnu As ToolStripMenuItem In frm_Main_ref.MenuStrip1.Items.OfType(Of ToolStripMenuItem)
      MenuJogosultsagAlkalmazasa(mnu, engedelyezett, bIsAdmin)
    Next

    ' Runs after every top-level item and its subtree have their Enabled state set.
    frm_Main_ref.ToolbarIni()

  End Sub

  ''' <summary>
  ''' Returns whether the item ends up enabled. A parent with menu-item children is enabled exactly
  ''' when at least one child is, whatever its own permission. A leaf needs admin or membership in
  ''' engedelyezett. Example: a parent with children A (allowed) and B (not) ends with B disabled
  ''' and tagged, and the parent enabled.
  ''' </summary>
  Private Function MenuJogosultsagAlkalmazasa(menu As ToolStripMenuItem, engedelyezett As HashSet(Of String), admin As Boolean) As Boolean

    Select Case menu.Name
      Case "AblakokToolStripMenuItem", "SúgóToolStripMenuItem", "SúgóToolStripMenuItem1", "KilépésToolStripMenuItem", "NévjegyToolStripMenuItem", "BelepesiKepernyoAtlepeseToolStripMenuItem"
        ' Fixed items are left untouched and report their current state.
        Return menu.Enabled
    End Select

    ' Undoes an earlier disable made by this function, so a rerun for a different group can enable
    ' the item again.
    If pt.Strim(menu.Tag) = "letiltva_jogosultsag" Then
      menu.Enabled = True
      menu.Tag = Nothing
    End If

    ' Items disabled by anything else stay disabled, and their subtree is not visited.
    If Not menu.Enabled Then Return False

    Dim almenuk() As ToolStripMenuItem = menu.DropDownItems.OfType(Of ToolStripMenuItem).ToArray

    Dim bVanEnged As Boolean = admin OrElse engedelyezett.Contains(menu.Name)

    If almenuk.Length > 0 Then
      bVanEnged = False
      ' There is no early exit, because every child must be visited to receive its own state.
      For Each mu As ToolStripMenuItem In almenuk
        If MenuJogosultsagAlkalmazasa(mu, engedelyezett, admin) Then
          bVanEnged = True
        End If
      Next
    End If

    menu.Enabled = bVanEnged
    If Not bVanEnged Then
      ' The tag marks this disable as coming from permissions, so the reset above can recognise
      ' it.
      menu.Tag = "letiltva_jogosultsag"
    End If

    Return bVanEnged

  End Function

End Module
