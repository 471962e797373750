' Part of the usr_datagridview UserControl: it declares the delegate types for the control's
' events and a row-highlight structure, and handles clicks from the grid, toolbar buttons and
' menus. Several action buttons first call
' HaNincsKijelolveSorDeVanEgySoraAkkorJeloljeKiAzAktualist, then read ID values from the selected
' rows by column header text and pass them to routines outside the control. MouseMove and
' MouseLeave share previousRowIndex and originalRowColors to give the row under the mouse a
' temporary hover color. A column-settings panel holds a searchable CheckedListBox; it is resized
' after the control is resized, and its settings are saved or reset under keys that begin with the
' form name and the control name.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports System.Drawing.Printing

Partial Public Class usr_datagridview
    Inherits UserControl

    'GLOBÁLIS VÁLTOZÓK
    '------------------------

    'EVENTEK
    '-------------
    Public Delegate Sub AdatFrissites_ElottEventHandler()
    Public Delegate Sub AdatFrissites_UtanEventHandler()
    Public Delegate Sub AktualiSorMegvaltozottEventHandler()
    Public Delegate Sub CellBeginEditEventHandler(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs)
    ''' <summary>
    ''' Carries the new value, the field, the row ID and the value from before the edit, so a
    ''' subscriber can compare the old and new values without reading the grid again.
    ''' </summary>
    Public Delegate Sub CellEndEditEventHandler(ByVal cUjErtek As String, ByVal cMezo As String, ByVal nID As Integer, ByVal cEredetiErtek As String)
    Public Delegate Sub CellFormattingEventHandler(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs)
    Public Delegate Sub EgySorKivalasztvaEventHandler()
    Public Delegate Sub EntertNyomtakEventHandler()
    Public Delegate Sub GotFocusGridEventHandler()
    Public Delegate Sub GotFocusSzuresEventHandler()
    Public Delegate Sub GotFocus_controlEventHandler()
    Public Delegate Sub LostFocusGridEventHandler()
    Public Delegate Sub LostFocus_SzuresEventHandler()
    Public Delegate Sub LostFocus_controlEventHandler()
    Public Delegate Sub MezoModositvaEventHandler(ByVal cMezoNeve As String)
    ''' <summary>
    ''' lRogzitheto is ByRef, so a subscriber can set it and the code that raised the event can read
    ''' the result after the event returns.
    ''' </summary>
    Public Delegate Sub MezoModositva_MentesElottiEllenorzesEventHandler(ByVal cMezoNeve As String, ByVal cEredetiErtek As String, ByVal cMezoUjErteke As String, ByRef lRogzitheto As Boolean)
    Public Delegate Sub RowEnterEventHandler()
    Public Delegate Sub RowLeaveEventHandler()
    Public Delegate Sub RowPostPaintEventHandler(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs)
    Public Delegate Sub SelectionChangedEventHandler()
    ''' <summary>
    ''' This delegate and the next take the same deleted-row ID, so subscribers can pair the
    ''' before-delete and after-delete notifications for one row.
    ''' </summary>
    Public Delegate Sub SorTorlesElottEventHandler(ByVal nToroltSorIdErteke As Integer)
    Public Delegate Sub SorTorolveEventHandler(ByVal nToroltSorIdErteke As Integer)
    Public Delegate Sub SzuresMegvaltozottEventHandler()
    Public Delegate Sub TablazatonDuplaKlikkEventHandler()

    ''' <summary>
    ''' Holds an ID column name, one color and an array of ID values, so one color can be applied to
    ''' a whole set of rows.
    ''' </summary>
    Public Structure sKiemeltSorok_tipus
        Public cIdOszlopNeve As String
        Public cKiemeltSorSzine As Color
        Public aId() As Integer
    End Structure

    Private Sub cmd_EmailKuldes_Click(sender As Object, e As EventArgs) Handles cmd_EmailKuldes.Click
        HaNincsKijelolveSorDeVanEgySoraAkkorJeloljeKiAzAktualist()
        ' After the helper has run, a count of zero means no row could be selected, so no query is
        ' built.
        If DataGridView1.SelectedRows.Count = 0 Then Exit Sub
        pt.Dolgozom(Me.ParentForm, True)
        ' The WHERE clause comes from the "id" values of the selected rows. DISTINCT and
        ' [Email]<>'' drop repeated and blank addresses, so each address is passed on once.
        Dim dt As DataTable = pt.SQL.Sql2DataTable("SELECT DISTINCT [Email] FROM pt_t_ugyfel WHERE [Email]<>'' AND " & pt.WhereKijeloltSorokSzerint(Me, "id") & " ORDER BY [Email] ", False, Nothing)
        pt.Dolgozom(Me.ParentForm, False)
        pt.EmailKuldesSok(dt, "", "", "")
    End Sub

    Private Sub DataGridView1_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles DataGridView1.CellBeginEdit
        ' Stores the cell's value before the edit starts, because the edit overwrites the cell.
        ' Convert.ToString turns Nothing and DBNull into an empty string.
        cEredetiErtek = Convert.ToString(DataGridView1.CurrentCell.Value)
        RaiseEvent CellBeginEdit(sender, e)
    End Sub
    Private Sub DataGridView1_Resize(sender As Object, e As EventArgs) Handles DataGridView1.Resize
        SumBoxokIgazitasaGridhez()
    End Sub

    Private Sub DataGridView1_MouseMove(sender As Object, e As MouseEventArgs) Handles DataGridView1.MouseMove
        Dim dgv As DataGridView = DirectCast(sender, DataGridView)
        Dim ht As DataGridView.HitTestInfo = dgv.HitTest(e.X, e.Y)
        ' Only hits on cells count. Moving over headers or empty grid space leaves the current
        ' highlight as it is.
        If ht.Type = DataGridViewHitTestType.Cell Then
            Dim currentRowIndex As Integer = ht.RowIndex
            If currentRowIndex <> previousRowIndex Then
                ' Restore original color for the previously highlighted row
                If previousRowIndex >= 0 AndAlso previousRowIndex < dgv.Rows.Count AndAlso originalRowColors.ContainsKey(previousRowIndex) Then
                    dgv.Rows(previousRowIndex).DefaultCellStyle.BackColor = originalRowColors(previousRowIndex)
                End If
                ' Save the original color of the current row
                If Not originalRowColors.ContainsKey(currentRowIndex) Then
                    originalRowColors(currentRowIndex) = dgv.Rows(currentRowIndex).DefaultCellStyle.BackColor
                End If
                ' Highlight current row
                dgv.Rows(currentRowIndex).DefaultCellStyle.BackColor = Color.LightBlue
                ' Update previous row index
                previousRowIndex = currentRowIndex
            End If
        End If
    End Sub

    Private Sub DataGridView1_MouseLeave(sender As Object, e As EventArgs) Handles DataGridView1.MouseLeave
        ' Restore original color when the mouse leaves the DataGridView
        If previousRowIndex >= 0 AndAlso previousRowIndex < DataGridView1.Rows.Count AndAlso originalRowColors.ContainsKey(previousRowIndex) Then
            ' Clearing the dictionary means colors are captured again on the next visit, so color
            ' changes made to rows in the meantime are picked up.
            DataGridView1.Rows(previousRowIndex).DefaultCellStyle.BackColor = originalRowColors(previousRowIndex)
        End If
        ' Clear stored original colors
        originalRowColors.Clear()
        ' With -1, the next MouseMove treats any row as a new row.
        previousRowIndex = -1
    End Sub

    '---------------------------------------------------------------------------------------
    Private Sub cmd_TetelFoglalRendel_Click(sender As Object, e As EventArgs) Handles cmd_TetelFoglalRendel.Click
        'ÚJ VAGY MÓDOSÍTÓ FOGLALÁSKEZELÉSE
        'ID=0, ha nincs kijelölve
        Dim frm As New frm_R_Foglalasokkezelese_TeteltFoglalasbaEsRendelesbeTesz
        ' The customer ID and item ID are read from the current row by header text. The stock ID
        ' is always passed as 0 here.
        frm.nPt_t_ugyfel_id_ini = GetID("Ügyfél ID")
        frm.nPt_raktar_keszlet_id = 0
        frm.nPt_t_tetel_id = GetID("Tétel ID")
        pt.ShowForm(frm, Me.ToolTip1, Me.ParentForm, sender, True, True)
    End Sub
    Private Sub cmd_TetelKeszletMutat_Click(sender As Object, e As EventArgs) Handles cmd_TetelKeszletMutat.Click
        HaNincsKijelolveSorDeVanEgySoraAkkorJeloljeKiAzAktualist()
        If DataGridView1.SelectedRows.Count = 0 Then Exit Sub
        ' The button stays disabled while the call runs, so a second click cannot start the same
        ' work again.
        cmd_TetelKeszletMutat.Enabled = False
        pt.Dolgozom(pt.frm_Main_ref, True)
        Dim AID(DataGridView1.SelectedRows.Count - 1) As Integer
        For I As Integer = 0 To DataGridView1.SelectedRows.Count - 1
            AID(I) = GetIDFromSelectedRows(I, "Tétel ID")
        Next
        pt_raktar.TetelKeszletenekMutatasaGridben(AID, False)
        cmd_TetelKeszletMutat.Enabled = True
    End Sub
    Private Sub cmd_KeskenyBizonylatSablonNyomtatas_Click(sender As Object, e As EventArgs) Handles cmd_KeskenyBizonylatSablonNyomtatas.Click
        HaNincsKijelolveSorDeVanEgySoraAkkorJeloljeKiAzAktualist()
        If DataGridView1.SelectedRows.Count > 0 Then
            Dim AID(DataGridView1.SelectedRows.Count - 1) As Integer
            For I As Integer = 0 To DataGridView1.SelectedRows.Count - 1
                AID(I) = GetIDFromSelectedRows(I, "Bizonylat ID")
            Next
            ' The IDs come from the "Bizonylat ID" column, one for each selected row.
            bizonylat_nyomtatas_pos_esc_202407.SablonValasztasEsKeskenyBizonylatSablonNyomtatasa(AID)
        End If
    End Sub

    '25.04.22
    Private Sub cmd_UgyfelOsszesBizonylata_Click(sender As Object, e As EventArgs) Handles cmd_UgyfelOsszesBizonylata.Click
        ' The permission check against the main form's menu item must pass before any query runs.
        If Not pt.VanJoga(pt.frm_Main_ref.BizonylatMűveletekToolStripMenuItem, "MEGTEKINTÉS") Then Exit Sub
        Dim nId As Integer = GetID("Ügyfél ID")
        If nId > 0 Then
            pt.SqlMutat("SELECT [Bizonylattípus megnevezése],[Kelt],[Bizonylat sorszám],[Pénznem],[Bizonylat nettó érték],[Bizonylat bruttó érték],[Bizonylat ID],[id] FROM pt_v_m_bizonylat_fej WHERE [pt_t_ugyfel_id]=" & nId & " ORDER BY [Kelt] DESC", "Ügyfél bizonylatai", False, True, "pt_m_bizonylat_fej", "", Nothing)
        End If
    End Sub
    Private Sub cmd_TetelVonalkodNyomtatas_Click(sender As Object, e As EventArgs) Handles cmd_TetelVonalkodNyomtatas.Click
        HaNincsKijelolveSorDeVanEgySoraAkkorJeloljeKiAzAktualist()
        If DataGridView1.SelectedRows.Count = 0 Then Exit Sub
        Dim AID(DataGridView1.SelectedRows.Count - 1) As Integer
        Dim ACimkeszam(DataGridView1.SelectedRows.Count - 1) As Integer
        For I As Integer = 0 To DataGridView1.SelectedRows.Count - 1
            AID(I) = GetIDFromSelectedRows(I, "Tétel ID")
            ACimkeszam(I) = 0
            If VanIlyenOszlop("Nyomtatandó címkék száma") Then ACimkeszam(I) = CInt(pt.Sval(GetIDFromSelectedRows(I, "Nyomtatandó címkék száma")))
            If ACimkeszam(I) = 0 Then ACimkeszam(I) = 1
        Next
        pt_vonalkod.TermekCimkenyomtatas2018(AID, ACimkeszam)
    End Sub
    Private Sub cmd_ArTortenet_Click(sender As Object, e As EventArgs) Handles cmd_ArTortenet.Click
        ' Stops when there is no positive item ID. GetID is read a second time below to build the
        ' query.
        If pt.Sval(GetID("Tétel ID")) <= 0 Then Exit Sub
        Dim SQL As String = ""
        SQL += "SELECT [Dátum],[Eladási nettó egységár],[Pénznem],[Létrehozta név] "
        SQL += "FROM pt_v_t_tetel_artortenet "
        SQL += "WHERE [pt_t_tetel_id]=" & GetID("Tétel ID") & " "
        SQL += "ORDER BY [Dátum] DESC "
        pt.SqlMutat(SQL, cmd_ArTortenet.ToolTipText, False, True, "", "", Nothing)
    End Sub
    Private Sub cmd_RaktarBizonylatMegtekinteseNyomtatasa_Click(sender As Object, e As EventArgs) Handles cmd_RaktarBizonylatMegtekinteseNyomtatasa.Click
        ' The print menu opens only when the current row has a positive ID. Each menu item below
        ' reads GetID again at the moment it is clicked.
        If GetID("Raktárbizonylat ID") <= 0 Then Exit Sub
        pt.GombhozTartozoMenuMegjelenitese(cmd_RaktarBizonylatMegtekinteseNyomtatasa, cmnu_RaktarBizonylatNyomtatas, True)
    End Sub
    Private Sub RaktárbzonylatTételesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RaktárbzonylatTételesToolStripMenuItem.Click
        pt_raktar.RaktarBizonylatNyomtatasa(GetID("Raktárbizonylat ID"))
    End Sub
    Private Sub RaktárbizonylatÉrtékkelToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RaktárbizonylatÉrtékkelToolStripMenuItem.Click
        pt_raktar.RaktarBizonylatNyomtatasa_Ertekkel(GetID("Raktárbizonylat ID"))
    End Sub
    Private Sub PolchelySzerintiListaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PolchelySzerintiListaToolStripMenuItem.Click
        pt_raktar.PolchelySzerintiRaktarBizonylatNyomtatasa(GetID("Raktárbizonylat ID"))
    End Sub

    Private Sub usr_datagridview_Enter(sender As Object, e As EventArgs) Handles Me.Enter
        ' Enter and Leave fire when focus moves into or out of the control as a whole, including
        ' its child controls.
        RaiseEvent GotFocus_control()
    End Sub

    Private Sub usr_datagridview_Leave(sender As Object, e As EventArgs) Handles Me.Leave
        RaiseEvent LostFocus_control()
    End Sub
    Private Sub cmd_EgyediMezokKezelese_DoubleClick(sender As Object, e As EventArgs) Handles cmd_EgyediMezokKezelese.DoubleClick
        EgyediMezőkÉrtékeiToolStripMenuItem.PerformClick()
    End Sub
    Private Sub cmd_MezonevkeresesVege_Click(sender As Object, e As EventArgs) Handles cmd_MezonevkeresesVege.Click
        MezonevKereses(1)
    End Sub

    ''' <summary>
    ''' nIrany is 1 to search toward the end of the list and -1 to search toward the start. The
    ''' search begins one step past the current selection, so pressing again moves to the next
    ''' match. Matching is case-insensitive and the search does not wrap around. For example, with
    ''' "Név","Cím","Név2", index 0 selected and "név" entered, a forward search starts at index 1
    ''' and finds index 2.
    ''' </summary>
    Private Sub MezonevKereses(ByVal nIrany As Integer)
        Dim cKeresettSzoveg As String = Trim(txt_MezonevKereses.Text)
        If cKeresettSzoveg = "" Then
            'Üresen nincs is keresés, csak legyen piros háttere
            txt_MezonevKereses.BackColor = Color.MistyRose
            txt_MezonevKereses.Focus()
            Exit Sub
        End If
        Dim nKezdoIndex As Integer = CheckedListBox1.SelectedIndex
        ' With no selection, a forward search starts at index 0 and a backward search starts at
        ' the last index.
        If nKezdoIndex < 0 Then
            If nIrany = 1 Then
                nKezdoIndex = 0
            Else
                nKezdoIndex = CheckedListBox1.Items.Count - 1
            End If
        Else
            ' The start can fall outside the list: one past the last item going forward, or -1
            ' going back from index 0. In both cases the loop does not run and the box turns pink.
            nKezdoIndex += nIrany
        End If
        Dim nMegtalaltIndex As Integer = -1
        If nIrany = 1 Then
            'VÉGÉRE KERESÜNK
            For n As Integer = nKezdoIndex To CheckedListBox1.Items.Count - 1
                If InStr(1, CheckedListBox1.Items(n).ToString, cKeresettSzoveg, CompareMethod.Text) > 0 Then
                    nMegtalaltIndex = n
                    Exit For
                End If
            Next
        ElseIf nIrany = -1 Then
            'ELEJÉRE KERESÜNK
            For n As Integer = nKezdoIndex To 0 Step -1
                If InStr(1, CheckedListBox1.Items(n).ToString, cKeresettSzoveg, CompareMethod.Text) > 0 Then
                    nMegtalaltIndex = n
                    Exit For
                End If
            Next
        End If

        If nMegtalaltIndex >= 0 Then
            CheckedListBox1.SelectedIndex = nMegtalaltIndex
            ' Setting TopIndex scrolls the match to the top of the list.
            CheckedListBox1.TopIndex = nMegtalaltIndex
            txt_MezonevKereses.BackColor = System.Drawing.Color.LightGreen
        Else
            txt_MezonevKereses.BackColor = System.Drawing.Color.LightPink
            Beep()
        End If
        Exit Sub

    End Sub
    Private Sub cmd_MezonevkeresesEleje_Click(sender As Object, e As EventArgs) Handles cmd_MezonevkeresesEleje.Click
        MezonevKereses(-1)
    End Sub

    Private Sub txt_MezonevKereses_TextChanged(sender As Object, e As EventArgs) Handles txt_MezonevKereses.TextChanged
        ' Any edit resets the color to white, so green or pink always reflects the last search.
        txt_MezonevKereses.BackColor = System.Drawing.Color.White
    End Sub


    Private Sub txt_MezonevKereses_KeyDown(sender As Object, e As KeyEventArgs) Handles txt_MezonevKereses.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Stops the Enter key from being processed further, so the TextBox gets no KeyPress
            ' for it. Shift+Enter searches backward.
            e.SuppressKeyPress = True
            If e.Shift Then
                MezonevKereses(-1)
            Else
                MezonevKereses(1)
            End If
        End If
    End Sub

    Private Sub cmd_MezonevkeresesVege_MouseEnter(sender As Object, e As EventArgs) Handles cmd_MezonevkeresesVege.MouseEnter
    End Sub

    Private Sub Panel1_Paint(sender As Object, e As PaintEventArgs) Handles pnl_OszlopBeallitasok.Paint

    End Sub
    Private Sub usr_datagridview_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        If Me.IsDisposed Then Exit Sub
        ' BeginInvoke needs a window handle, so resizes that happen before the handle exists are
        ' skipped.
        If Not Me.IsHandleCreated Then Exit Sub
        If Me.DesignMode Then Exit Sub
        ' Resizing the panel is queued to run after the current resize has finished, not during
        ' it.
        Me.BeginInvoke(New MethodInvoker(AddressOf Panel1Meretezes))
        Exit Sub


    End Sub
    Private Sub Panel1Meretezes()
        ' The panel is 75% of the control's height, rounded when assigned to an Integer, with a
        ' minimum of 200. Its bottom edge sits 10 pixels above the grid's bottom. For example,
        ' Height 400 gives 300, and with grid Top 30 and Height 350 the top is 30+350-310=70.
        ' Height 240 gives 180, which is raised to 200.
        Dim nMagassag As Integer = Me.Height * 0.75
        If nMagassag < 200 Then nMagassag = 200
        Dim nTeteje As Integer = DataGridView1.Top + DataGridView1.Height - (nMagassag + 10)
        pnl_OszlopBeallitasok.Bounds = New Rectangle(230, nTeteje, pnl_OszlopBeallitasok.Width, nMagassag)
    End Sub
    Private Sub SetDefaultCellStyleAlignment(col As DataGridViewColumn, alignment As DataGridViewContentAlignment)
        ' The style is assigned only when the value differs, so repeated calls with the same value
        ' leave it untouched.
        If col.DefaultCellStyle.Alignment <> alignment Then
            col.DefaultCellStyle.Alignment = alignment
        End If
    End Sub
    Private Sub SetDefaultCellStyleFormat(col As DataGridViewColumn, formatText As String)
        If col.DefaultCellStyle.Format <> formatText Then
            col.DefaultCellStyle.Format = formatText
        End If
    End Sub
    Public Function NincsKijelolveEgySorSem()
        HaNincsKijelolveSorDeVanEgySoraAkkorJeloljeKiAzAktualist()
        If Me.DataGridView1.SelectedRows.Count = 0 Then
            pt_MsgBox.MsgBox(pt_dic.x("Nincs kijelölve egy sor sem."), MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, Nothing)
            Return True
        Else
            Me.ErrorProvider1.Clear()
            Return False
        End If
    End Function
    Private Sub cmd_FutarFeladas_Click(sender As Object, e As EventArgs) Handles cmd_FutarFeladas.Click

        If NincsKijelolveEgySorSem() Then Exit Sub
        pt_futar.Bizonylat2CsomagFeladasDialogus(GetID("Bizonylat ID"))

    End Sub
    Private Sub DataGridView1_Click(sender As Object, e As EventArgs) Handles DataGridView1.Click
        ' Clicking the grid closes the column-settings panel.
        If pnl_OszlopBeallitasok.Visible Then pnl_OszlopBeallitasok.Visible = False
    End Sub

    Private Sub KijelölésFordításaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KijelölésFordításaToolStripMenuItem.Click
        For n As Integer = 0 To CheckedListBox1.Items.Count - 1
            ' Inverts each item's check state.
            CheckedListBox1.SetItemCheckState(n, IIf(CheckedListBox1.GetItemCheckState(n) = CheckState.Checked, CheckState.Unchecked, CheckState.Checked))
        Next

    End Sub

    Private Sub ÖsszesKijelöléseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ÖsszesKijelöléseToolStripMenuItem.Click
        For n As Integer = 0 To CheckedListBox1.Items.Count - 1
            CheckedListBox1.SetItemCheckState(n, CheckState.Checked)
        Next
    End Sub

    Private Sub EredetiMéretToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EredetiMéretToolStripMenuItem.Click
        If pt_MsgBox.MsgBox(pt.K(EredetiMéretToolStripMenuItem.ToolTipText), MsgBoxStyle.Question + MsgBoxStyle.YesNo, EredetiMéretToolStripMenuItem.Text) = MsgBoxResult.Yes Then
            '26.08.04

            For I_oszlop As Integer = 0 To DataGridView1.Columns.Count - 1
                ' Every column is set to width 100 and saved under the key
                ' "<form>:<control>:<header>_width". After that the data is reloaded from
                ' cEredetiSql, the panel is hidden and the column settings are saved.
                DataGridView1.Columns(I_oszlop).Width = 100
                pt.RegWrite(FindFormName() & ":" & Me.Name & ":" & DataGridView1.Columns(I_oszlop).HeaderText & "_width",
                  CStr(DataGridView1.Columns(I_oszlop).Width))
            Next
            Adatfeltoltes(cEredetiSql, Nothing, "", Nothing, Nothing, "", "", "", "", False)
            pnl_OszlopBeallitasok.Visible = False
            OszlopbeallitasokMentese()
        End If


    End Sub

    Private Sub EredetiSorrendToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EredetiSorrendToolStripMenuItem.Click
        If pt_MsgBox.MsgBox(pt.K(EredetiSorrendToolStripMenuItem.ToolTipText), MsgBoxStyle.Question + MsgBoxStyle.YesNo, EredetiSorrendToolStripMenuItem.Text) = MsgBoxResult.Yes Then
            pt.SQL.Sql2Execute("DELETE FROM pt_x_reg WHERE [Kulcs] LIKE '" & FindFormName() & ":" & Me.Name & ":%' ", False, -1, True, 60, -1, "", "id")
            Adatfeltoltes(cEredetiSql, Nothing, "", Nothing, Nothing, "", "", "", "", False)
            pnl_OszlopBeallitasok.Visible = False
            OszlopbeallitasokMentese()
        End If
    End Sub

    Private Sub tsb_Mentes_Click(sender As Object, e As EventArgs) Handles tsb_Mentes.Click
        ' The calls must run in this order: save the settings, apply column visibility, refresh
        ' the data, realign the sum boxes. Dolgozom is called with True before them and False
        ' after.
        pt.Dolgozom(Me.ParentForm, True)
        OszlopbeallitasokMentese()
        OszlopBeKiKapcsolasa(True)
        AdatFrissites(False)
        SumBoxokIgazitasaGridhez()
        pt.Dolgozom(Me.ParentForm, False)
    End Sub

    Private Sub ToolStripLabel2_Click(sender As Object, e As EventArgs) Handles ToolStripLabel2.Click
        pnl_OszlopBeallitasok.Visible = False
    End Sub
    ''' <summary>
    ''' Column names of pt_v_t_tetel are loaded once per control instance on first use. Comparison
    ''' ignores case.
    ''' </summary>
    Private lo As HashSet(Of String)
    ''' <summary>
    ''' Returns True only when at least one column qualifies and the Tag of every qualifying column
    ''' is a column of pt_v_t_tetel. A column qualifies when it is visible, has a non-empty Tag,
    ''' NemFuggveny accepts its header and its FILTER setting is not 0. If no column qualifies the
    ''' result is False, and the first Tag missing from the view returns False at once.
    ''' </summary>
    Private Function TetelAlapuKeresesE() As Boolean
        If lo Is Nothing Then
            lo = New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
            ' In the PostgreSQL catalog query, attnum > 0 skips system columns, NOT attisdropped
            ' skips dropped columns, and ::regclass resolves the view name.
            Dim tt As DataTable = pt.SQL.Sql2DataTable("SELECT attname FROM pg_attribute WHERE attrelid = 'pt_v_t_tetel'::regclass AND attnum > 0 AND NOT attisdropped", False, Nothing)
            For Each r As DataRow In tt.Rows
                lo.Add(r("attname").ToString)
            Next
        End If

        Dim b As Boolean = False
        For Each c As DataGridViewColumn In DataGridView1.Columns
            If Not c.Visible Then Continue For
            If pt.Strim(c.Tag, "", False) = "" Then Continue For
            If Not NemFuggveny(c.HeaderText, False) Then Continue For
            ' The default is -1 when the key is missing, so only a stored 0 leaves a column out.
            Dim nIsMutatandoSzuresOsszehasonlitas As Integer = CInt(pt.RegRead_AB("FILTER " & Me.ParentForm.Text & " " & c.HeaderText, CStr(-1), False, 0))
            If nIsMutatandoSzuresOsszehasonlitas = 0 Then Continue For
            b = True
            If Not lo.Contains(c.Tag.ToString) Then Return False
        Next
        Return b
    End Function

    Private Sub DataGridView1_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles DataGridView1.DataBindingComplete
        ' Runs each time the grid finishes binding, so column switching is applied again to
        ' whatever columns the new data source produced.
        OszlopBeKiKapcsolasa(True)
    End Sub
End Class
