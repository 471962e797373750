' Implements an operator chat console that works against the pt_chat_* tables. On load it records
' a login row, and a timer then keeps rebuilding two grids: the list of open conversations and the
' messages of the selected one. FillGrid_Beszelgetesek recounts unanswered messages for recently
' active conversations, rebinds the list while keeping the selected row, and beeps and flashes the
' taskbar when a newer message appears. FillGrid_EgyBeszelgetes reads the SID of the current list
' row to load its messages. Sending a reply, closing a conversation and closing the form write
' back to the same tables and reload the grids.
Imports MySql.Data.MySqlClient

Public Class frm_chat
    Dim MyCon As MySqlConnection
    Dim MyConStringB As MySqlConnectionStringBuilder
    ''' <summary>
    ''' Starts at the time the form is created, so messages already stored before the console opened
    ''' do not trigger the alert in FillGrid_Beszelgetesek.
    ''' </summary>
    Dim dUtolsoUzenetErkezett As Date = Now

    Private Sub frm_chat_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Logs the operator in under the id in the first row of dtPt_v_t_felhasznalo.
        ' frm_chat_Closing later stamps the logout time on this row. The timer is enabled only
        ' after the first fill, so its first tick never runs against an unbound grid.
        pt.SQL.Sql2Execute("INSERT INTO pt_chat_login SET [pt_t_felhasznalo_id]=" & dtPt_v_t_felhasznalo.Rows(0)("id") & "," & "[Belépés időpontja]=NOW()", False, -1, True, 60, -1, "", "id")
        grd_BeszelgetesekListaja.Focus()
        Me.FillGrid_Beszelgetesek(True)
        frm_Main_ref.nti_Chat.Visible = True
        tmr_Frissit.Enabled = True
    End Sub

    Private Sub FillGrid_Beszelgetesek(ByVal lMindenkeppenToltseFel As Boolean)

        Dim cSQL As String = ""
        Dim dt As DataTable
        Dim nKijeloltBeszelgetesSor As Integer
        Dim Pic As PictureBox
        Dim nKepOszlop As Integer
        Dim dt_kezelt As DataTable

        grd_BeszelgetesekListaja.ColumnHeadersVisible = False
        grd_BeszelgetesekListaja.RowHeadersVisible = True

        ' beszélgetések megválaszolatlan üzenetsorainak beállítása
        Dim dt_beszelgetesek As DataTable
        ' A conversation counts as active when its web heartbeat is newer than 10 seconds ago.
        ' Only these conversations get their unanswered count recalculated here.
        dt_beszelgetesek = pt.SQL.Sql2DataTable("SELECT [SID],[id] FROM pt_chat_beszelgetes WHERE [Utolsó aktív jel webről] > '" & pt.SQL.SqlDatum(Now.AddSeconds(-10), False, True) & "' ", False, Nothing)
        For I As Integer = 0 To dt_beszelgetesek.Rows.Count - 1
            ' Messages are read newest first, so the loop below counts only the unbroken run of
            ' customer messages (replier id 0) after the last operator reply. For example, replier
            ' ids 0, 0, 5, 0 from newest to oldest give a count of 2.
            Dim dtt_uzenetek As DataTable = pt.SQL.Sql2DataTable("SELECT [Válaszolt pt_t_felhasznalo_id] FROM pt_chat_uzenet WHERE [SID]='" & SqlT(dt_beszelgetesek.Rows(I)("SID"), -1, -1) & "' " & "ORDER BY [id] DESC", False, Nothing)
            Dim nMegSemValaszoltUzenetsorokSzama As Integer = 0
            For J As Integer = 0 To dtt_uzenetek.Rows.Count - 1
                If dtt_uzenetek.Rows(J)("Válaszolt pt_t_felhasznalo_id") = 0 Then
                    nMegSemValaszoltUzenetsorokSzama += 1
                Else
                    Exit For
                End If
            Next
            pt.SQL.Sql2Execute("UPDATE pt_chat_beszelgetes SET [Megválaszolatlan üzenetsorok száma]=" & CStr(nMegSemValaszoltUzenetsorokSzama) & " WHERE [id]=" & dt_beszelgetesek.Rows(I)("id"), False, -1, True, 60, -1, "", "id")
        Next

        ' ugyfelek
        cSQL &= "SELECT null::bytea AS [Kép],[Megválaszolatlan üzenetsorok száma],[SID], "
        cSQL &= "CASE "
        cSQL &= "   WHEN [Utolsó aktív jel webről] > '" & pt.SQL.SqlDatum(Now.AddSeconds(-10), False, True) & "' THEN 'Jelen van' "
        cSQL &= "   ELSE 'Kilépett' "
        cSQL &= "END AS [Jelen van]"
        cSQL &= "FROM pt_chat_beszelgetes "
        cSQL &= "WHERE [Lezárt beszélgetés]=FALSE "
        cSQL &= "ORDER BY [id] "
        dt_kezelt = pt.SQL.Sql2DataTable(cSQL, False, Nothing)

        ' The selected row index is saved before rebinding, because setting DataSource resets the
        ' selection. GridbenSortKivalaszt restores it afterwards by position, not by SID.
        nKijeloltBeszelgetesSor = 0
        If Not IsNothing(grd_BeszelgetesekListaja.CurrentRow) Then
            nKijeloltBeszelgetesSor = grd_BeszelgetesekListaja.CurrentRow.Index
        End If
        grd_BeszelgetesekListaja.DataSource = dt_kezelt

        Pic = New PictureBox()

        For I As Integer = 0 To dt_kezelt.Rows.Count - 1
            nKepOszlop = grd_BeszelgetesekListaja.Columns("Kép").Index
            Pic.Load("https://www.chatvendor.example/chat/V7/img/usr/" & CStr(I Mod 1024) & ".png")
            grd_BeszelgetesekListaja.Item(nKepOszlop, I).Value = Pic.Image
            grd_BeszelgetesekListaja.Rows(I).Height = Pic.Height
            grd_BeszelgetesekListaja.Columns(nKepOszlop).Width = Pic.Width
        Next

        grd_BeszelgetesekListaja.Columns("SID").Visible = False
        grd_BeszelgetesekListaja.Columns("Jelen van").Visible = True
        grd_BeszelgetesekListaja.Columns("Megválaszolatlan üzenetsorok száma").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        For I As Integer = 0 To grd_BeszelgetesekListaja.Columns.Count - 1
            grd_BeszelgetesekListaja.Columns(I).SortMode = DataGridViewColumnSortMode.NotSortable
        Next
        Call GridbenSortKivalaszt(grd_BeszelgetesekListaja, nKijeloltBeszelgetesSor)

        ' beszélgetési sor esemény
        dt = pt.SQL.Sql2DataTable("SELECT MAX([Kelt]) FROM pt_chat_uzenet", False, Nothing)
        If dt.Rows.Count > 0 AndAlso Not IsDBNull(dt.Rows(0)(0)) Then
            If dt.Rows(0)(0) > dUtolsoUzenetErkezett Then
                dUtolsoUzenetErkezett = dt.Rows(0)(0)
                Beep()
                cls_talcaikonvillog.FlashWindow(Process.GetCurrentProcess().MainWindowHandle, True, True, 5)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Finds the column whose header text matches cMezoNeve and returns that cell of the
    ''' conversation list's current row. If no header matches, it returns an empty string. It
    ''' expects a current row to exist.
    ''' </summary>
    Private Function GridSorbanEgyMezoErteke(ByVal grd As DataGridView, ByVal cMezoNeve As String) As String
        Dim retval As String = ""

        For I As Integer = 0 To grd.Rows(grd.CurrentRow.Index).Cells.Count - 1
            If grd.Columns(I).HeaderText = cMezoNeve Then
                retval = grd.Item(I, grd_BeszelgetesekListaja.CurrentRow.Index).Value
                Exit For
            End If
        Next

        Return retval

    End Function

    Private Sub FillGrid_EgyBeszelgetes(ByVal lMindenkeppenToltseFel As Boolean)

        Dim cSQL As String
        Dim dt As DataTable
        Dim cKijeloltSID As String

        ' The timer is paused while the query runs so a tick cannot start a second reload in the
        ' middle of this one. It is re-enabled at the end.
        tmr_Frissit.Enabled = False
        ErrorProvider1.Clear()

        cKijeloltSID = ""
        ' With no current row the SID stays empty, so the query matches no messages.
        If grd_BeszelgetesekListaja.Rows.Count = 0 Or IsNothing(grd_BeszelgetesekListaja.CurrentRow) Then
            cKijeloltSID = ""
        Else
            cKijeloltSID = grd_BeszelgetesekListaja.CurrentRow.Cells("SID").Value
        End If

        cSQL = ""
        cSQL &= "SELECT [Kelt],"
        ' The message text lands in one of two columns: the operator column when a replier id is
        ' set, and the customer column when it is 0.
        cSQL &= "(CASE "
        cSQL &= "WHEN [Válaszolt pt_t_felhasznalo_id]>0 THEN [Üzenet] "
        cSQL &= "ELSE '' "
        cSQL &= "END) AS [Operátor üzenete],"
        cSQL &= "(CASE "
        cSQL &= "WHEN [Válaszolt pt_t_felhasznalo_id]=0 THEN [Üzenet] "
        cSQL &= "ELSE '' "
        cSQL &= "END) AS [Ügyfél üzenete],"
        cSQL &= "[id] "
        cSQL &= "FROM pt_chat_uzenet "
        cSQL &= "WHERE [SID]='" & SqlT(cKijeloltSID, -1, -1) & "' "
        cSQL &= "ORDER BY [id]"
        dt = pt.SQL.Sql2DataTable(cSQL, False, Nothing)

        ' An unforced call rebinds only when the newest message id differs from the last grid row,
        ' or when there are more messages than rows. This keeps the operator's scroll position
        ' when nothing changed.
        If grd_EgyBeszelgetes.Rows.Count > 0 And dt.Rows.Count > 0 Then
            If dt.Rows(dt.Rows.Count - 1)("id") <> grd_EgyBeszelgetes.Rows(grd_EgyBeszelgetes.Rows.Count - 1).Cells("id").Value Then
                lMindenkeppenToltseFel = True
            End If
        End If

        If dt.Rows.Count > grd_EgyBeszelgetes.Rows.Count Then
            lMindenkeppenToltseFel = True
        End If

        If lMindenkeppenToltseFel Then
            grd_EgyBeszelgetes.DataSource = dt
            If grd_EgyBeszelgetes.Rows.Count > 0 Then
                ' After rebinding, the view scrolls to the last row so the newest message is
                ' visible.
                grd_EgyBeszelgetes.FirstDisplayedScrollingRowIndex = grd_EgyBeszelgetes.RowCount - 1
            End If
        End If

        tmr_Frissit.Enabled = True

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If IsNothing(grd_BeszelgetesekListaja.CurrentRow) Then
            Exit Sub
        End If
        ' A reply is stored only when there is text and the current row has a SID. It is saved
        ' with the operator's id, which makes it an operator message in both grids.
        If txt_Valasz.Text <> "" And grd_BeszelgetesekListaja.CurrentRow.Cells("SID").Value <> "" Then

            Dim cSQL As String = ""
            cSQL &= "INSERT INTO pt_chat_uzenet SET "
            cSQL += "[Válaszolt pt_t_felhasznalo_id]=" & dtPt_v_t_felhasznalo.Rows(0)("id") & ","
            cSQL += "[Kelt]=NOW(),"
            cSQL += "[SID]='" & SqlT(grd_BeszelgetesekListaja.CurrentRow.Cells("SID").Value, -1, -1) & "',"
            cSQL += "[Üzenet]='" & SqlT(txt_Valasz.Text, -1, -1) & "'"

            pt.SQL.Sql2Execute(cSQL, False, -1, True, 60, -1, "", "id")

            ' The reload is forced so the new reply appears at once, before the input box is
            ' cleared.
            Call FillGrid_EgyBeszelgetes(True)

            txt_Valasz.Text = ""

        End If

    End Sub

    Private Sub frm_chat_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Every open login row of this operator (one with no logout time) is closed, not just the
        ' row inserted in frm_chat_Load.
        pt.SQL.Sql2Execute("UPDATE pt_chat_login SET [Kilépés időpontja]=NOW() WHERE [pt_t_felhasznalo_id]=" & dtPt_v_t_felhasznalo.Rows(0)("id") & " " & "AND [Kilépés időpontja] IS NULL", False, -1, True, 60, -1, "", "id")
        frm_Main_ref.nti_Chat.Visible = False

    End Sub

    Private Sub grd_BeszelgetesekListaja_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles grd_BeszelgetesekListaja.CellFormatting

        ' Errors while colouring, for example a row whose "Jelen van" cell cannot be read, are
        ' cleared and that row stays uncoloured.
        On Error GoTo L0

        Dim cDataGridView As DataGridView = CType(sender, DataGridView)
        Dim cDataGridViewRow As DataGridViewRow = cDataGridView.Rows(e.RowIndex)

        ' The whole row is coloured from the presence label computed in the list query: green for
        ' present, grey on pink for left.
        If Convert.ToString(cDataGridViewRow.Cells("Jelen van").Value) = "Jelen van" Then
            cDataGridViewRow.DefaultCellStyle.ForeColor = Color.Black
            cDataGridViewRow.DefaultCellStyle.BackColor = Color.LightGreen
        Else
            cDataGridViewRow.DefaultCellStyle.ForeColor = Color.Gray
            cDataGridViewRow.DefaultCellStyle.BackColor = Color.MistyRose
        End If

        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub GridbenSortKivalaszt(ByRef grd As DataGridView, ByVal nSor As Integer)
        ' Does nothing when the index is past the last row, which also covers an empty grid (0 <=
        ' -1 is false) or a list that shrank. A row that is already selected is left alone.
        If nSor <= grd.Rows.Count - 1 Then
            If grd.Rows(nSor).Selected = False Then
                grd.MultiSelect = False
                grd.CurrentCell = grd.Item(0, nSor)
                grd.Rows.Item(nSor).Selected = True
                grd.CurrentRow.Selected = True
            End If
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs)
        Me.FillGrid_Beszelgetesek(False)
    End Sub

    Private Sub grd_BeszelgetesekListaja_MouseClick(sender As Object, e As MouseEventArgs) Handles grd_BeszelgetesekListaja.MouseClick

        ' Right click opens the conversation context menu. Any other button loads the clicked
        ' conversation with a forced reload.
        If e.Button = MouseButtons.Right Then
            Call pt.GombhozTartozoMenuMegjelenitese(grd_BeszelgetesekListaja, cmnu_Beszelgetesek, True)
        Else
            Call FillGrid_EgyBeszelgetes(True)
        End If

    End Sub

    Private Sub BeszélgetésZárásaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BeszélgetésZárásaToolStripMenuItem.Click
        Dim cMSG As String = "Egy beszélgetés mindaddig a nyitott beszélgetések listájáján marad amíg azt egy operátor le nem zárja. Abban az esetben ha az ügyfél visszatér és a lezárt beszélgetést folytatja, akkor a beszélgetés újra nyitott lesz."
        ' Only after confirmation is the conversation closed, by the SID of the current row. The
        ' list reload then drops it, because the list query excludes closed conversations.
        If pt_MsgBox.MsgBox(cMSG & vbCrLf & vbCrLf & K(BeszélgetésZárásaToolStripMenuItem.ToolTipText), MsgBoxStyle.Question + MsgBoxStyle.YesNo, BeszélgetésZárásaToolStripMenuItem.Text) = MsgBoxResult.Yes Then
            Dim cSID As String = GridSorbanEgyMezoErteke(grd_BeszelgetesekListaja, "SID")
            pt.SQL.Sql2Execute("UPDATE pt_chat_beszelgetes SET [Lezárt beszélgetés]=TRUE WHERE [SID]='" & SqlT(cSID, -1, -1) & "'", False, -1, True, 60, -1, "", "id")
            Call FillGrid_Beszelgetesek(True)
        End If
    End Sub

    Private Sub grd_BeszelgetesekListaja_CellMouseDown(sender As Object, e As DataGridViewCellMouseEventArgs) Handles grd_BeszelgetesekListaja.CellMouseDown
        If e.Button = MouseButtons.Right Then
            ' Right click first moves the current cell to the clicked row, so the context menu
            ' acts on that conversation. Math.Max maps a row-header click (column -1) to column 0.
            grd_BeszelgetesekListaja.CurrentCell = grd_BeszelgetesekListaja.Item(Math.Max(e.ColumnIndex, 0), e.RowIndex)
        End If
    End Sub

    Private Sub tmr_Frissit_Tick(sender As Object, e As EventArgs) Handles tmr_Frissit.Tick
        ' The list refreshes first, so the conversation grid then reads the SID of the row the
        ' list has just restored.
        Call FillGrid_Beszelgetesek(False)
        Call FillGrid_EgyBeszelgetes(False)
    End Sub

    Private Sub grd_BeszelgetesekListaja_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles grd_BeszelgetesekListaja.CellContentClick

    End Sub

    Private Sub grd_BeszelgetesekListaja_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles grd_BeszelgetesekListaja.RowEnter

    End Sub
End Class
