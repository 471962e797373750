''' <summary>
''' Lets the user edit the loading and packing rows stored in pt_m_bizonylat_rakomany for the single
''' document header whose id is put into nPt_m_bizonylat_fej_id. Each time the form becomes visible
''' it resets to no-pallet mode and reloads two grids: the header's items with their loaded and
''' unloaded quantities, and the loading rows already saved. The plus, minus and import buttons
''' write to the loading table and then refresh both grids, so the source grid's quantities follow
''' each change. The two pallet radio buttons and the pallet counter keep the tab pages in step;
''' lRaklapVisszaallitas stops the pallet handler from resetting the tabs while the no-pallet
''' handler reverts a choice. The save-to-file and send-to-server buttons both have
''' cls_Edifact.DESADV write a DESADV message file for the header.
''' </summary>
Public Class frm_M_BizonylatMuveletek_DesadvCsomagolasiParameterek
    ''' <summary>
    ''' Every query and both generated files filter on this id, so it must be set before the form is
    ''' shown; VisibleChanged loads data at once.
    ''' </summary>
    Public nPt_m_bizonylat_fej_id As Integer = 0   'Ezzel töltjük fel ürlap megnyitása előtt
    ''' <summary>
    ''' Package type codes offered in the "Csomag típus" menu; VisibleChanged sorts the array in
    ''' place, so the menu lists them in sorted order.
    ''' </summary>
    Private aCsomagTipus() As String = {"200", "201", "202", "203", "204", "205", "206", "PK", "SL", "CT"}
    ''' <summary>
    ''' Set only while the no-pallet handler re-checks the pallet option after the user answers No,
    ''' so the pallet handler keeps the existing tabs.
    ''' </summary>
    Private lRaklapVisszaallitas As Boolean = False
    ''' <summary>
    ''' Holds the last package type menu so that it can be disposed before the next one is built.
    ''' </summary>
    Private ck_CsomagTipusMenu As ContextMenuStrip

    ''' <summary>
    ''' When unchecked, only disables the pallet count controls. When checked, enables them and,
    ''' unless a revert is in progress, replaces all tabs with a single "Raklap 1" tab; the counter
    ''' value is left as it is.
    ''' </summary>
    Private Sub rdo_RaklapHasznalat_Raklapos_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdo_RaklapHasznalat_Raklapos.CheckedChanged

        If rdo_RaklapHasznalat_Raklapos.Checked = False Then
            lbl_RaklapokSzama.Enabled = False
            nud_RaklapokSzama.Enabled = False
            Exit Sub
        End If

        lbl_RaklapokSzama.Enabled = True
        nud_RaklapokSzama.Enabled = True
        If lRaklapVisszaallitas Then Exit Sub

        'Töröljük az összes fület
        For Each ck_Tab As TabPage In TabControl1.TabPages
            TabControl1.TabPages.Remove(ck_Tab)
        Next

        'Beszúrunk egy fület
        TabControl1.TabPages.Add("")
        TabControl1.TabPages(0).Text = "Raklap 1"

    End Sub



    ''' <summary>
    ''' Empty; data loading happens in VisibleChanged instead.
    ''' </summary>
    Private Sub frm_M_BizonylatMuveletek_DesadvCsomagolasiParameterek_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Runs on every show, not only the first, so the mode reset and the grid reload repeat each
    ''' time the form reappears.
    ''' </summary>
    Private Sub frm_M_BizonylatMuveletek_DesadvCsomagolasiParameterek_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible = True Then
            System.Array.Sort(aCsomagTipus)
            GroupBox1.Width = Me.Width - 30
            ' CheckedChanged fires only when the value actually changes, so the no-pallet tab
            ' setup and the loading grid fill run from here only if the option was not already
            ' checked.
            rdo_RaklapHasznalat_NincsRaklap.Checked = True
            FillBizonylatForras()
        End If
    End Sub

    ''' <summary>
    ''' Lists every item of the header with its quantity, its loaded quantity and the remainder.
    ''' Because of the LEFT JOIN, an item with no loading row still shows: COALESCE turns its loaded
    ''' quantity into 0. For example, with a quantity of 10 and 4 loaded, the result is 4 loaded and
    ''' 6 not loaded; with nothing loaded, it is 0 and 10.
    ''' </summary>
    Private Sub FillBizonylatForras()

        Dim cSql As String = ""

        cSql &= "SELECT " & _
                "pt_v_m_bizonylat_tetel.[Tétel megnevezés]," & _
                "pt_v_m_bizonylat_tetel.[Mennyiség]," & _
                "pt_v_m_bizonylat_tetel.[Mértékegység],"

        ' Each optional column ends in a comma, so the fixed columns that follow always join
        ' cleanly.
        If pt.VanIlyenModul(100) Then
            cSql &= "pt_v_m_bizonylat_tetel.[EDI kód],"
        End If


        If pt.BVal(pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_CikkszamHasznalata", "")) Then
            cSql &= "pt_v_m_bizonylat_tetel.[Cikkszám],"
        End If

        If pt.BVal(pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_VonalkodHasznalata", "")) Then
            cSql &= "pt_v_m_bizonylat_tetel.[Vonalkód],"
        End If

        ' cmd_Plus reads the "Mennyiség rakodva" alias by name from the current row, so the alias
        ' must stay.
        cSql &= "COALESCE(pt_v_m_bizonylat_rakomany.[Mennyiség rakodva],0) AS [Mennyiség rakodva]," & _
                "pt_v_m_bizonylat_tetel.[Mennyiség]-COALESCE(pt_v_m_bizonylat_rakomany.[Mennyiség rakodva],0) AS [Mennyiség nem rakodva]," & _
                "pt_v_m_bizonylat_tetel.[id] " & _
                "FROM pt_v_m_bizonylat_tetel " & _
                "LEFT JOIN pt_v_m_bizonylat_rakomany ON pt_v_m_bizonylat_rakomany.[pt_m_bizonylat_tetel_id]=pt_v_m_bizonylat_tetel.[id] "

        cSql &= "WHERE pt_v_m_bizonylat_tetel.[pt_m_bizonylat_fej_id]=" & nPt_m_bizonylat_fej_id & " "

        UsrGrd_BizonylatForras.Adatfeltoltes(cSql, Nothing, "pt_m_bizonylat_tetel", Nothing, Nothing, "", "", "", "", False)
        UsrGrd_BizonylatForras.AdatFrissites(False)

    End Sub

    ''' <summary>
    ''' Keeps the tab count equal to the counter. For example, going from 2 tabs to a value of 4
    ''' adds "Raklap 3" and "Raklap 4"; going from 4 to 2 removes the tabs at indexes 3 and 2. The
    ''' early exit matters when the no-pallet handler sets the value to 1 after it has already left
    ''' exactly one tab.
    ''' </summary>
    Private Sub nud_RaklapokSzama_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nud_RaklapokSzama.ValueChanged

        If nud_RaklapokSzama.Value = TabControl1.TabPages.Count Then Exit Sub

        If nud_RaklapokSzama.Value > TabControl1.TabPages.Count Then

            For i As Decimal = TabControl1.TabPages.Count + 1 To nud_RaklapokSzama.Value
                TabControl1.TabPages.Add("Raklap " & i.ToString)
            Next

        Else

            ' Counting down removes tabs from the end, so the indexes still to be removed stay
            ' valid.
            For i As Decimal = TabControl1.TabPages.Count To nud_RaklapokSzama.Value + 1 Step -1
                TabControl1.TabPages.RemoveAt(i - 1)
            Next

        End If

    End Sub

    ''' <summary>
    ''' Acts only when this option becomes checked. With more than one pallet it asks for
    ''' confirmation; on No, it restores pallet mode and exits. Otherwise it leaves one tab named
    ''' after this option, sets the counter to 1, moves the no-pallet panel onto that tab and
    ''' reloads the loading grid.
    ''' </summary>
    Private Sub rdo_RaklapHasznalat_NincsRaklap_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdo_RaklapHasznalat_NincsRaklap.CheckedChanged

        If rdo_RaklapHasznalat_NincsRaklap.Checked = False Then Exit Sub

        'Ha több raklap van, akkor figyelmeztetünk töröljük őket
        If nud_RaklapokSzama.Value > 1 Then

            If pt_MsgBox.MsgBox("Ezzel a választással az eddig létrehozott raklapok törlődnek, biztosan ezt szeretné?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, Me.Text) = MsgBoxResult.No Then
                ' With the flag set, the pallet handler enables its controls but skips the tab
                ' reset, so the existing pallet tabs survive.
                lRaklapVisszaallitas = True
                rdo_RaklapHasznalat_Raklapos.Checked = True
                lRaklapVisszaallitas = False
                Exit Sub
            End If

        End If

        'Töröljük az összes fület
        For Each ck_Tab As TabPage In TabControl1.TabPages
            TabControl1.TabPages.Remove(ck_Tab)
        Next

        'Beszúrunk egy fület
        TabControl1.TabPages.Add("")
        TabControl1.TabPages(0).Text = rdo_RaklapHasznalat_NincsRaklap.Text
        ' The tab count is already 1 here, so the counter's ValueChanged handler exits at once.
        nud_RaklapokSzama.Value = 1

        'Hozzáadjuk a panelt, az első lapunkhoz
        Dim ck_Panel As New Panel
        ' The new Panel is replaced at once by the designer panel; Controls.Add then moves that
        ' panel onto the tab page, because a control has only one parent.
        ck_Panel = pnl_NincsRaklapAdatok
        ck_Panel.Visible = True
        ck_Panel.Dock = DockStyle.Fill
        TabControl1.TabPages(0).Controls.Add(ck_Panel)

        ' Removing the handler first keeps repeated selections of this option from attaching it
        ' twice; removing a handler that is not attached does nothing.
        RemoveHandler UsrGrd_Rakomany.CellBeginEdit, AddressOf Rakomany_NincsRaklap_CellBeginEdit
        AddHandler UsrGrd_Rakomany.CellBeginEdit, AddressOf Rakomany_NincsRaklap_CellBeginEdit

        'feltöltjük a rakományadatok grideket
        FillGridRakomany_NincsRaklap()

    End Sub


    ''' <summary>
    ''' Reacts only to the "Csomag típus" column. It rebuilds the menu from aCsomagTipus and shows
    ''' it just under the cell, using the cell's grid-relative rectangle (Left, Bottom). The edit is
    ''' not cancelled; the chosen code is written by Rakomany_CsomagtipusValasztva.
    ''' </summary>
    Private Sub Rakomany_NincsRaklap_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs)

        If UsrGrd_Rakomany.DataGridView1.Columns(e.ColumnIndex).HeaderText = "Csomag típus" Then
            If ck_CsomagTipusMenu IsNot Nothing Then ck_CsomagTipusMenu.Dispose()
            Dim ck_ContextMenuStrip As New ContextMenuStrip
            ck_CsomagTipusMenu = ck_ContextMenuStrip
            Dim ck_Rect As Rectangle

            ck_ContextMenuStrip.ShowImageMargin = False
            AddHandler ck_ContextMenuStrip.ItemClicked, AddressOf Rakomany_CsomagtipusValasztva

            For i As Integer = 0 To UBound(aCsomagTipus)
                ck_ContextMenuStrip.Items.Add(aCsomagTipus(i))
            Next

            ck_Rect = UsrGrd_Rakomany.DataGridView1.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, False)
            ck_ContextMenuStrip.Show(UsrGrd_Rakomany.DataGridView1, ck_Rect.Left, ck_Rect.Bottom)

        End If

    End Sub

    Private Sub Rakomany_CsomagtipusValasztva(ByVal sender As Object, ByVal e As ToolStripItemClickedEventArgs)

        ' Writes into the grid's current cell, which is assumed to still be the one whose edit
        ' opened the menu; EndEdit then commits the value.
        Dim ck_tcell As DataGridViewTextBoxCell = UsrGrd_Rakomany.DataGridView1.CurrentCell

        ck_tcell.Value = e.ClickedItem.Text
        UsrGrd_Rakomany.DataGridView1.EndEdit()

    End Sub


    ''' <summary>
    ''' Loads the header's saved loading rows, ordered by item id, with each item's name taken from
    ''' the joined view. The three package columns are passed by name to Adatfeltoltes.
    ''' </summary>
    Private Sub FillGridRakomany_NincsRaklap()
        Dim cSql As String = ""

        cSql &= "SELECT " & _
                "pt_v_m_bizonylat_tetel.[Tétel megnevezés]," & _
                "pt_m_bizonylat_rakomany.[Mennyiség rakodva]," & _
                "pt_m_bizonylat_rakomany.[Csomag típus]," & _
                "pt_m_bizonylat_rakomany.[Csomag mennyiség]," & _
                "pt_m_bizonylat_rakomany.[Csomag SSCC kód]," & _
                "pt_m_bizonylat_rakomany.[id] " & _
                "FROM pt_m_bizonylat_rakomany " & _
                "LEFT JOIN pt_v_m_bizonylat_tetel ON pt_v_m_bizonylat_tetel.[id]=pt_m_bizonylat_rakomany.[pt_m_bizonylat_tetel_id] "

        cSql &= "WHERE pt_m_bizonylat_rakomany.[pt_m_bizonylat_fej_id]=" & nPt_m_bizonylat_fej_id & " "
        cSql &= "ORDER BY pt_m_bizonylat_rakomany.[pt_m_bizonylat_tetel_id] "

        UsrGrd_Rakomany.Adatfeltoltes(cSql, New String() {"Csomag típus", "Csomag mennyiség", "Csomag SSCC kód"}, "", Nothing, Nothing, "", "", "", "", False)
        UsrGrd_Rakomany.AdatFrissites(False)
    End Sub

    Private Sub SplitContainer1_SplitterMoved(ByVal sender As Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles SplitContainer1.SplitterMoved

    End Sub

    Private Sub SplitContainer1_HandleDestroyed(ByVal sender As Object, ByVal e As System.EventArgs) Handles SplitContainer1.HandleDestroyed

    End Sub


    Private Sub SplitContainer1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles SplitContainer1.Paint

        ' Draws a 5-pixel dark line along the left edge of the splitter rectangle; the pen is
        ' disposed right after the draw.
        Dim rect As Rectangle = SplitContainer1.SplitterRectangle
        Dim mypen As Pen = New Pen(SystemColors.ControlDarkDark, 5)
        e.Graphics.DrawLine(mypen, rect.Left, rect.Top, rect.Left, rect.Bottom)
        mypen.Dispose()

    End Sub

    Private Sub cmd_Plus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Plus.Click
        ' A selected source row is required. The maximum is quantity minus loaded: with 10 and 4
        ' loaded, the prompt proposes 6. Entering 7 is rejected, and so is any value of 0 or less.
        If UsrGrd_BizonylatForras.GetID("id") = 0 Then Exit Sub

        Dim dMaxDarabszam As Double = CDbl(UsrGrd_BizonylatForras.DataGridView1.CurrentRow.Cells("Mennyiség").Value - UsrGrd_BizonylatForras.DataGridView1.CurrentRow.Cells("Mennyiség rakodva").Value)

        If dMaxDarabszam <= 0 Then
            pt_MsgBox.MsgBox("A kiválasztott sorból már minden mennyiség a jobb oldalon van.", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If

        Dim cInput As String = InputBox(Me.ToolTip1.GetToolTip(sender), Me.Text, dMaxDarabszam)

        ' InputBox returns an empty string when cancelled, so Cancel leaves everything unchanged.
        If cInput <> "" Then

            If CDbl(pt.Sval(cInput)) > dMaxDarabszam Then
                pt_MsgBox.MsgBox("A megadott mennyiség nem áll rendelkezésre a forrás bizonylaton.", MsgBoxStyle.Exclamation, Me.Text)
                Exit Sub
            End If

            If pt.Sval(cInput) <= 0 Then
                pt_MsgBox.MsgBox("A megadott mennyiség érvénytelen.", MsgBoxStyle.Exclamation, Me.Text)
                Exit Sub
            End If

            Dim dMennyiseg As Double = CDbl(pt.Sval(cInput))

            'Most megpróbáljuk lekérni a bizonlat tételsor adatait
            Dim ck_Tetel As DataTable = pt.SQL.Sql2DataTable("SELECT * FROM pt_v_m_bizonylat_tetel WHERE [id]=" & UsrGrd_BizonylatForras.GetID("id") & " LIMIT 1")
            Dim cSql As String = ""

            cSql &= "INSERT INTO pt_m_bizonylat_rakomany SET "
            cSql &= "[pt_m_bizonylat_fej_id]=" & ck_Tetel.Rows(0).Item("pt_m_bizonylat_fej_id") & ","
            cSql &= "[pt_m_bizonylat_tetel_id]=" & ck_Tetel.Rows(0).Item("id") & ","
            cSql &= "[Mennyiség rakodva]=" & pt.SqlSzam(dMennyiseg) & " "

            pt.SQL.Sql2Execute(cSql, , , , , , , "id")

            'Frissítjük a gridet
            UsrGrd_BizonylatForras.AdatFrissites(False)
            UsrGrd_Rakomany.AdatFrissites(False)

        End If

    End Sub


    Private Sub ContextMenuStrip1_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs)
    End Sub


    Private Sub ContextMenuStrip1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub


    Private Sub ContextMenuStrip1_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs)
    End Sub


    Private Sub cmd_Minus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Minus.Click

        ' Deletes the selected loading row; refreshing both grids returns its quantity to the
        ' source item's not-loaded figure.
        If UsrGrd_Rakomany.GetID("id") <= 0 Then Exit Sub

        pt.SQL.Sql2Execute("DELETE FROM pt_m_bizonylat_rakomany WHERE [id]=" & UsrGrd_Rakomany.GetID("id"), , , , , , , "id")
        UsrGrd_Rakomany.AdatFrissites(False)
        UsrGrd_BizonylatForras.AdatFrissites(False)

    End Sub

    Private Sub cmd_Megsem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Megsem.Click

        'Ha van, akkor törlés vagy sem 
        Dim rs As DataTable = pt.SQL.Sql2DataTable("SELECT COUNT(*) FROM pt_m_bizonylat_rakomany WHERE [pt_m_bizonylat_fej_id]=" & Me.nPt_m_bizonylat_fej_id)

        If rs.Rows(0).Item(0) > 0 Then
            If pt_MsgBox.MsgBox("Biztosan törli a bizonylathoz tartozó rakodás, csomagolás információkat?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, Me.Text) = MsgBoxResult.Yes Then
                pt.SQL.Sql2Execute("DELETE FROM pt_m_bizonylat_rakomany WHERE [pt_m_bizonylat_fej_id]=" & Me.nPt_m_bizonylat_fej_id, , , , , , , "id")
                DialogResult = Windows.Forms.DialogResult.Cancel 'Ezzel a mentés művelet leáll
                Me.Close()
            Else
                Exit Sub
            End If
        Else
            Me.Close()
        End If

    End Sub

    Private Sub frm_M_BizonylatMuveletek_DesadvCsomagolasiParameterek_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    End Sub

    Private Sub cmd_Rendben_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        DialogResult = Windows.Forms.DialogResult.OK  'Ezzel a mentés művelet végrehajtódik
        Me.Close()
    End Sub

    Private Sub cmd_MentesFileba_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_MentesFileba.Click
        ' The suggested file name is the cls_EDI name for the header's customer followed by the
        ' header id and ".edi"; for header 57 it ends in "57.edi".
        Dim ck_SaveFileDialog1 As New SaveFileDialog
        Dim ck_Edi As New cls_EDI
        Dim ck_Dt As DataTable
        Dim ck_Edifact As cls_Edifact

        'A fájlnév javasláshoz kikeressük a gyűjtőpartner azonosítóját.
        ck_Dt = pt.SQL.Sql2DataTable("SELECT [pt_t_ugyfel_id] FROM pt_m_bizonylat_fej WHERE [id]=" & Me.nPt_m_bizonylat_fej_id & " LIMIT 1")

        ck_SaveFileDialog1.FileName = ck_Edi.EidUzenetFileNeveEleresiUtEsKiterjesztesNelkul(ck_Dt.Rows(0).Item("pt_t_ugyfel_id"), cls_EDI.EdiUzenetTipus.DESADV) & Me.nPt_m_bizonylat_fej_id.ToString & ".edi"

        If ck_SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The pt.Dolgozom True/False calls bracket the file generation; afterwards the folder
            ' holding the written file is opened.
            pt.Dolgozom(Me, True)
            ck_Edifact = New cls_Edifact
            ck_Edifact.DESADV(Me.nPt_m_bizonylat_fej_id, ck_SaveFileDialog1.FileName)
            pt.Dolgozom(Me, False)
            pt.FajltTartalmazoMappaNyitasa(ck_SaveFileDialog1.FileName)
        End If

    End Sub


    Private Sub cmd_KuldesSzerverre_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_KuldesSzerverre.Click

        ' Asks for confirmation, using the button's tooltip text run through pt.K as the question.
        If pt_MsgBox.MsgBox(pt.K(Me.ToolTip1.GetToolTip(Me.cmd_KuldesSzerverre)), MsgBoxStyle.Question + MsgBoxStyle.YesNo, Me.cmd_KuldesSzerverre.Text) <> MsgBoxResult.Yes Then Exit Sub

        pt.Dolgozom(Me, True)

        Dim ck_Dt As DataTable
        Dim ck_Edi As cls_EDI
        Dim ck_Edifact As cls_Edifact
        Dim cFile As String

        '
        'Kikeressük, hogy ez melyik gyűjtőpartnernek szól
        '
        ck_Dt = pt.SQL.Sql2DataTable("SELECT [pt_t_ugyfel_id] FROM pt_m_bizonylat_fej WHERE [id]=" & Me.nPt_m_bizonylat_fej_id & " LIMIT 1")

        ck_Edi = New cls_EDI
        ck_Edifact = New cls_Edifact

        ' GetTempPath ends with a directory separator, so plain concatenation gives a valid path.
        ' It is the same name that the save button suggests.
        cFile = System.IO.Path.GetTempPath & ck_Edi.EidUzenetFileNeveEleresiUtEsKiterjesztesNelkul(ck_Dt.Rows(0).Item("pt_t_ugyfel_id"), cls_EDI.EdiUzenetTipus.DESADV) & Me.nPt_m_bizonylat_fej_id.ToString & ".edi"
        '
        'Ha eddig létezett volna, akkor azt kitöröljük.
        '
        pt.FileDelete(cFile)
        '
        'Létrehozzuk az üzenet fájlt
        '
        ck_Edifact.DESADV(Me.nPt_m_bizonylat_fej_id, cFile)

        ' The message is sent from the temporary file, which is deleted right after the send.
        ck_Edi.EdiUzenetKuldeseEdiportra("DESADV", cFile, Me.nPt_m_bizonylat_fej_id)

        'Törlöm a fájlt.
        pt.FileDelete(cFile)

        pt.Dolgozom(Me, False)

    End Sub

    Private Sub cmd_Bezar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Bezar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Imports loading rows from a tab-separated file whose first line is a header. Each data row's
    ''' EDI code must match exactly one item on this header; otherwise Err.Raise jumps to Hiba. The
    ''' errors are trapped only when pt.Fejlesztes() returns False; otherwise they propagate.
    ''' </summary>
    Private Sub cmd_Import_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Import.Click

        If Not pt.Fejlesztes() Then On Error GoTo Hiba

        Dim cUzenet As String = ""
        Dim ck_OpenFileDialog1 As OpenFileDialog
        Dim DestArr(,) As String
        Dim ck_rs As DataTable
        Dim cSQL As String
        Dim LineSplit2() As String
        Dim LineSplit() As String


        cUzenet &= Me.ToolTip1.GetToolTip(sender) & vbCrLf

        cUzenet &= "Az importálás UTF-8 karakterkódolású tabulátorral tagolt szöveges fájlból lehetséges. Fejlécsor szükséges. Az oszlopok kötelező sorrendje: 'EDI kód', 'Mennyiség rakodva', 'Csomag típus','Csomag mennyiség','Csomag SSCC kód'." & vbCrLf
        cUzenet &= vbCrLf
        cUzenet &= "Folytatás a fájl kiválasztásával?"

        If pt_MsgBox.MsgBox(cUzenet, MsgBoxStyle.YesNo + MsgBoxStyle.Question, Me.Text) = MsgBoxResult.Yes Then

            ck_OpenFileDialog1 = New OpenFileDialog()
            ck_OpenFileDialog1.Filter = "Szöveges fájlok (*.txt)|*.txt|Összes fájl (*.*)|*.*"
            ck_OpenFileDialog1.FilterIndex = 1

            If ck_OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

                LineSplit = IO.File.ReadAllLines(ck_OpenFileDialog1.FileName)
                ' The array is sized as lines by header columns: 3 lines with 5 columns give
                ' DestArr(2,4).
                ReDim DestArr(LineSplit.Length - 1, Split(LineSplit(0), vbTab).Length - 1)

                For iTetel As Integer = 0 To LineSplit.Length - 1
                    LineSplit2 = LineSplit(iTetel).Split(vbTab) ' Split by vbTab 
                    'Ha hülyeség van escvébe, akkor a Split nem tudja lekezelni.
                    If LineSplit2.Length <> Split(LineSplit(0), vbTab).Length Then
                        ' Raising here, before filling, keeps a row with extra columns from
                        ' overrunning DestArr. This happens before the transaction starts, so Hiba
                        ' has nothing to cancel.
                        Err.Raise(1, , "Az adatsorban eltérő számú oszlop van mint a fejlécben. Hibás sor: " & LineSplit(iTetel))
                    End If

                    For iIndex As Integer = 0 To LineSplit2.Length - 1
                        DestArr(iTetel, iIndex) = LineSplit2(iIndex) ' fill into the arrays 
                    Next
                Next

                'indul a tranzakció
                pt.SQL.BeginTransaction("Adatbázis művelet", Data.IsolationLevel.ReadCommitted)

                ' UBound returns the first dimension, which is the line count minus 1; starting at
                ' 1 skips the header line. A file holding only the header line inserts nothing.
                For iL As Integer = 1 To UBound(DestArr) 'Az elsőt kihagyjuk

                    ck_rs = pt.SQL.Sql2DataTable("SELECT * FROM pt_v_m_bizonylat_tetel WHERE [EDI kód]='" & pt.SqlT(DestArr(iL, 0)) & "' AND [pt_m_bizonylat_fej_id]=" & Me.nPt_m_bizonylat_fej_id & " ")

                    Select Case ck_rs.Rows.Count
                        Case 0
                            Err.Raise(1, , "Nem található ez az 'EDI kód' a bizonylaton: " & DestArr(iL, 0))

                        Case 1
                            'ilyent szeretünk. Egy bizonylat tételváltozat csak egyszer
                        Case Else
                            Err.Raise(1, , "Ez az EDI kód " & ck_rs.Rows.Count & " alkalommal is szerepel a bizonylaton, ezért az import funkció nem használható erre a tételre: " & DestArr(iL, 0))

                    End Select

                    cSQL = ""
                    cSQL &= "INSERT INTO pt_m_bizonylat_rakomany SET "

                    cSQL &= "[pt_m_bizonylat_fej_id]=" & Me.nPt_m_bizonylat_fej_id & ","

                    cSQL &= "[pt_m_bizonylat_tetel_id]=" & ck_rs.Rows(0).Item("id") & ","
                    cSQL &= "[Mennyiség rakodva]=" & pt.SqlSzam(DestArr(iL, 1)) & ","
                    cSQL &= "[Csomag típus]='" & pt.SqlT(DestArr(iL, 2)) & "',"
                    cSQL &= "[Csomag mennyiség]=" & pt.SqlSzam(DestArr(iL, 3)) & ","
                    cSQL &= "[Csomag SSCC kód]='" & pt.SqlT(DestArr(iL, 4)) & "' "

                    ' Inserts are queued in the transaction and written together by
                    ' EndTransaction; the grids are refreshed only when it returns True.
                    pt.SQL.Add2Transaction(cSQL, , , , "id")

                Next

                If pt.SQL.EndTransaction Then
                    'Frissítjük a gridet
                    UsrGrd_BizonylatForras.AdatFrissites(False)
                    UsrGrd_Rakomany.AdatFrissites(False)
                End If

            End If

        End If

        Exit Sub
Hiba:

        ' Cancels the transaction only when one is open, so a failure during the import loop
        ' leaves none of the rows inserted by that run.
        If pt.SQL.lTransactionActive Then pt.SQL.CancelTransaction()

        pt.HibaUz("Adatok importálása nem sikerült.", Err.GetException)

    End Sub

End Class
