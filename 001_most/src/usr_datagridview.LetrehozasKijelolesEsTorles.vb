' Handles the grid's own events for the user control. Selecting several cells fills the count, sum
' and average boxes, but selecting whole rows does not. The delete button removes selected rows
' one per transaction, and any handler of SorTorlesElott can stop the deletion. The row-limit
' combo saves its choice and reloads the data. The item-code button filters the grid on the
' current row's item code prefix. These handlers share state through cESQL, cTablaNeve and the
' flags lNemTorolheto, lOszlopKijelöléseToolStripMenuItem_Click_fut and lCsakCikkszambanKeressen.
Imports System.ComponentModel

Partial Public Class usr_datagridview
    Inherits UserControl

#Region "DataGridView1_RowPostPaint"

#End Region

    ''' <summary>
    ''' Forwards the paint event at most RowCount + 1 times for each cESQL value. The Static counter
    ''' resets to 0 when cESQL changes and otherwise grows on every paint. For example, with 3 rows
    ''' the event is raised for counter values 0 to 3, and every later paint exits until the query
    ''' text changes.
    ''' </summary>
    Private Sub DataGridView1_RowPostPaint(sender As Object, e As DataGridViewRowPostPaintEventArgs) Handles DataGridView1.RowPostPaint
        Static cElozoCikkszam As String = ""
        Static nAktualisSorIsmetleseSzamlalo As Integer = 0

        If cElozoCikkszam = cESQL Then
            nAktualisSorIsmetleseSzamlalo += 1
            If nAktualisSorIsmetleseSzamlalo > DataGridView1.RowCount Then Exit Sub
        Else
            nAktualisSorIsmetleseSzamlalo = 0
        End If

        RaiseEvent RowPostPaint(sender, e)
        cElozoCikkszam = cESQL
    End Sub


    Private Sub DataGridView1_Scroll(sender As Object, e As ScrollEventArgs) Handles DataGridView1.Scroll
        ' Only horizontal scrolling moves the columns against the sum boxes, so a vertical scroll
        ' leaves them alone.
        If e.ScrollOrientation = ScrollOrientation.HorizontalScroll Then
            Call SumBoxokIgazitasaGridhez()
        End If

    End Sub

#Region "DataGridView1_SelectionChanged"

    Private Sub DataGridView1_SelectionChanged(sender As Object, e As EventArgs) Handles DataGridView1.SelectionChanged
        ' Column selection from the menu changes the selection many times, and this flag skips all
        ' recalculation while that runs.
        If lOszlopKijelöléseToolStripMenuItem_Click_fut Then Exit Sub

        Dim nOversorokSzama As Integer
        If DataGridView1.SelectedRows.Count = 1 Then
            RaiseEvent EgySorKivalasztva()
        End If
        Dim nCellCount As Integer = DataGridView1.GetCellCount(DataGridViewElementStates.Selected)
        ' When whole rows are selected, the handler leaves the boxes unchanged and does not raise
        ' SelectionChanged.
        If DataGridView1.SelectedRows.Count > 0 Then
            Exit Sub
        Else
            txt_Darab.Text = "n 0.00"
            txt_Osszeg.Text = "Σ 0.00"
            txt_Atlag.Text = "x̄ 0.00"
        End If

        DataGridView1.UseWaitCursor = True
        nOversorokSzama = 0
        Dim nOsszeg As Double = 0
        Dim nAtlag As Single = 0
        ' The statistics are computed only when at least two cells are selected and not every cell
        ' is selected. Otherwise the boxes keep the zeros set above.
        If nCellCount > 1 Then
            If DataGridView1.AreAllCellsSelected(True) Then
            Else

                Dim lCommaUsed As Boolean = False  ' Vessző beállítása
                Dim lDotUsed As Boolean = False    ' Pont beállítása

                nOversorokSzama = 0
                nOsszeg = 0

                Dim selectedCells As DataGridViewSelectedCellCollection = DataGridView1.SelectedCells

                For i As Integer = 0 To selectedCells.Count - 1

                    Dim a = selectedCells(i).Value
                    If a Is Nothing OrElse a Is DBNull.Value Then
                        Continue For
                    End If
                    ' Numeric cell values are added directly. Any other value counts only if its
                    ' text parses as a Double under the current culture. Nothing and DBNull cells
                    ' are skipped. For example, the values 10, 4, "abc" and DBNull give n 2, Σ
                    ' 14.00 and x̄ 7.00.
                    If TypeOf a Is Double OrElse TypeOf a Is Decimal OrElse TypeOf a Is Single _
              OrElse TypeOf a Is Integer OrElse TypeOf a Is Long OrElse TypeOf a Is Short _
              OrElse TypeOf a Is ULong Then
                        nOsszeg += CDbl(a)
                        nOversorokSzama += 1
                    Else
                        Dim str As String = a.ToString()
                        Dim nSzamErtek As Double
                        If Double.TryParse(str, nSzamErtek) Then
                            nOsszeg += nSzamErtek
                            nOversorokSzama += 1
                        End If
                    End If
                Next
                ' The "#" placeholders group digits with spaces and can leave leading blanks,
                ' which Trim removes.
                txt_Darab.Text = "n " & Trim(Format(nOversorokSzama, "# ### ### ##0"))
                txt_Osszeg.Text = "Σ " & Trim(Format(nOsszeg, "# ### ### ##0.00"))

                ' The zero check stops a division by zero when no selected cell held a number.
                If nOversorokSzama > 0 Then
                    nAtlag = SRound(nOsszeg / nOversorokSzama, 2)
                Else
                    nAtlag = 0
                End If
                txt_Atlag.Text = "x̄ " & Trim(Format(nAtlag, "# ### ### ##0.00"))
                Me.Refresh()

            End If
        End If

        RaiseEvent SelectionChanged()
        DataGridView1.UseWaitCursor = False

    End Sub

#End Region

    Private Sub lnk_EredetiMeret_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
    End Sub


    Sub SzuresBeKi(lBe As Boolean)
        If lBe = True Then
            ToolStrip1.Visible = True
        Else
            ToolStrip1.Visible = False
            ' The True branch only makes the toolbar visible and leaves the grid's top and height
            ' as they are.
            DataGridView1.Top = 0
            DataGridView1.Height += ToolStrip1.Height
        End If
    End Sub

    Private Sub cmb_MegjelenitettSorokSzama_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_MegjelenitettSorokSzama.SelectedIndexChanged
        ' The handler also runs when SelectedIndex is set in the constructor. It returns early
        ' while the combo is hidden or no query is loaded, so nothing is saved or reloaded then.
        If cmb_MegjelenitettSorokSzama.Visible = False Then Exit Sub
        If cESQL = "" Then Exit Sub
        ' The key is made of the form, control and combo names, so each grid on each form keeps
        ' its own row-limit choice.
        Call RegWrite_AB(FindForm.Name & "_" & Me.Name & "_" & cmb_MegjelenitettSorokSzama.Name, CStr(cmb_MegjelenitettSorokSzama.SelectedIndex), False, 0)
        ' The reload starts again from cEredetiSql, so the query is rebuilt with the new limit.
        selectCommand = cEredetiSql
        Adatfeltoltes(cEredetiSql, Nothing, "", Nothing, Nothing, "", "", "", "", False)
    End Sub

    Private cElozoOszlopok As String = ""

    ''' <summary>
    ''' Each key pairs a view name, or "*", with an amount column header. The value is the header of
    ''' the column that holds that amount's currency.
    ''' </summary>
    Private dicPenznemOszlopok As New Dictionary(Of (tabla As String, oszlop As String), String) From {
    {("pt_v_t_tetel", "Beszerzési nettó egységár"), "Pénznem"},
    {("pt_v_t_tetel", "Beszerzési bruttó egységár"), "Pénznem"},
    {("pt_v_raktar_keszlet", "Beszerzési bruttó egységár"), "Pénznem"},
    {("pt_v_raktar_keszlet", "Beszerzési nettó egységár"), "Pénznem"},
    {("pt_v_raktar_keszlet", "Eladási bruttó egységár"), "Pénznem"},
    {("pt_v_raktar_keszlet", "Eladási nettó egységár"), "Pénznem"},
    {("pt_v_raktar_keszlet", "Tételérték eladási bruttó egységár"), "Pénznem"},
    {("pt_v_raktar_keszlet", "Tételérték eladási nettó egységár"), "Pénznem"},
    {("pt_v_raktar_keszlet", "Tételérték beszerzési nettó egységár"), "Pénznem"},
    {("pt_v_raktar_keszlet", "Tételérték beszerzési bruttó egységár"), "Pénznem"},
    {("pt_v_raktar_keszlet", "Utolsó nettó beszerzési ár"), "Utolsó beszerzés pénznem"},
    {("pt_v_raktar_keszlet", "Utolsó bruttó beszerzési ár"), "Utolsó beszerzés pénznem"},
    {("pt_v_raktar_keszlet", "Átlagos beszerzési nettó ár KV"), "Utolsó beszerzés pénznem KV"},
    {("pt_v_raktar_keszlet", "Átlagos beszerzési bruttó ár KV"), "Utolsó beszerzés pénznem KV"},
    {("pt_v_raktar_keszlet", "Utolsó nettó beszerzési ár KV"), "Utolsó beszerzés pénznem KV"},
    {("pt_v_raktar_keszlet", "Utolsó bruttó beszerzési ár KV"), "Utolsó beszerzés pénznem KV"},
    {("pt_v_raktar_keszlet", "Tételérték átlagos beszerzési nettó ár KV"), "Utolsó beszerzés pénznem KV"},
    {("pt_v_t_tetel", "Eladási nettó egységár"), "Pénznem"},
    {("pt_v_t_tetel", "Eladási bruttó egységár"), "Pénznem"},
    {("*", "Tétel nettó érték"), "Pénznem"},
    {("*", "Tétel bruttó érték"), "Pénznem"},
    {("*", "Tétel nettó érték KV"), "Pénznem KV"},
    {("*", "Beszerzési nettó egységár"), "Tétel pénzneme"},
    {("*", "Tétel bruttó érték KV"), "Pénznem KV"},
    {("*", "Beszerzési bruttó egységár"), "Tétel pénzneme"},
    {("*", "Ügyfél egyedi nettó egységár"), "Ügyfél egyedi ár pénznem"},
    {("*", "Ügyfél egyedi bruttó egységár"), "Ügyfél egyedi ár pénznem"},
    {("*", "Bizonylat bruttó érték"), "Pénznem"},
    {("*", "Bizonylat nettó érték"), "Pénznem"},
    {("*", "Bizonylat ÁFA érték"), "Pénznem"},
    {("*", "Kifizetett összeg"), "Pénznem"},
    {("*", "Hátralék"), "Pénznem"},
    {("*", "Bizonylat nettó érték KV"), "Pénznem KV"},
    {("*", "Bizonylat bruttó érték KV"), "Pénznem KV"},
    {("*", "Bizonylat ÁFA érték KV"), "Pénznem KV"},
    {("*", "Bizonylat levonható ÁFA KV"), "Pénznem KV"},
    {("*", "Nettó érték KV"), "Pénznem KV"},
    {("*", "Bruttó érték KV"), "Pénznem KV"},
    {("*", "ÁFA érték KV"), "Pénznem KV"},
    {("*", "Levonható ÁFA KV"), "Pénznem KV"},
    {("*", "Beszerzési nettó egységár tételtörzsben"), "Pénznem tételtörzsben"},
    {("*", "Beszerzési bruttó egységár tételtörzsben"), "Pénznem tételtörzsben"},
    {("*", "Beszerzési nettó egységár tételtörzsben KV"), "Könyvvezetés pénznem"},
    {("*", "Csúsztatott nettó beszerzési átlagár KV"), "Csúsztatott nettó beszerzési átlagár KV pénznem"},
    {("*", "Beszerzési bruttó egységár tételtörzsben KV"), "Könyvvezetés pénznem"}
}

#Region "Új form létrehozása"


    ''' <summary>
    ''' Starts at -1, which lies outside any valid row index.
    ''' </summary>
    Private nDataGridView1_CellMouseMove_Sor As Integer = -1

    Private previousRowIndex As Integer = -1

    Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        If DesignMode = True Then Exit Sub
        ' Reads whether filtering should wait for Enter instead of searching while the user types.
        lCsakEnterreKeressen = BVal(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("chk_SzuresGepelesKozbenNeKeressen", ""))

        ToolTip1.ShowAlways = True

        ' The "not loaded yet" label fills the control and sits on top of the grid.
        lbl_MegNincsfeltoltve.Dock = DockStyle.Fill
        lbl_MegNincsfeltoltve.BringToFront()
        ' Index 0 means no limit. The other texts must stay in the form "number rekord", because
        ' BelsoBeallitottRekordLimit reads the number from the text in front of " rekord".
        Call cmb_MegjelenitettSorokSzama.Items.Add("Összes rekord")
        Call cmb_MegjelenitettSorokSzama.Items.Add("25 rekord")
        Call cmb_MegjelenitettSorokSzama.Items.Add("50 rekord")
        Call cmb_MegjelenitettSorokSzama.Items.Add("100 rekord")
        Call cmb_MegjelenitettSorokSzama.Items.Add("1000 rekord")
        Call cmb_MegjelenitettSorokSzama.Items.Add("10000 rekord")
        Call cmb_MegjelenitettSorokSzama.Items.Add("100000 rekord")
        cmb_MegjelenitettSorokSzama.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Returns 99999999 when there is no combo, when index 0 is selected, or when any error occurs.
    ''' For example, "1000 rekord" gives InStr = 5, so Substring(0, 4) = "1000", and the function
    ''' returns 1000. Text without " rekord" makes the length -1, which throws and lands in the
    ''' error handler.
    ''' </summary>
    Private Function BelsoBeallitottRekordLimit() As Integer
        On Error GoTo Here
        If IsNothing(cmb_MegjelenitettSorokSzama) Then Return 99999999
        If cmb_MegjelenitettSorokSzama.SelectedIndex = 0 Then Return 99999999
        Dim [cStr] As String = cmb_MegjelenitettSorokSzama.Text.Substring(0,
                                                     InStr(cmb_MegjelenitettSorokSzama.Text, " rekord") - 1)
        Return CInt(Sval([cStr]))
Here:
        Err.Clear()
        Return 99999999
    End Function

#End Region

    Private Sub cmd_SorTorlese_Click(sender As Object, e As EventArgs) Handles cmd_SorTorlese.Click
        ' Lets a single click on the button delete the current row when no row is selected.
        Call HaNincsKijelolveSorDeVanEgySoraAkkorJeloljeKiAzAktualist()
        If DataGridView1.SelectedRows.Count > 0 Then
            If MsgBox(K(cmd_SorTorlese.ToolTipText) & vbCrLf &
                      x("Sorok száma: ") & DataGridView1.SelectedRows.Count,
                      CType(MsgBoxStyle.Question + MsgBoxStyle.YesNo, MsgBoxStyle),
                      R(cmd_SorTorlese.Text)) = MsgBoxResult.Yes Then

                Dim nId As Integer

                ' Each selected row gets its own transaction. A veto from a SorTorlesElott handler
                ' setting lNemTorolheto cancels only the current transaction and leaves the whole
                ' method. Rows already deleted stay deleted, and the data is not refreshed.
                For i = 0 To DataGridView1.SelectedRows.Count - 1
                    Call pt.SQL.BeginTransaction(cmd_SorTorlese.ToolTipText, IsolationLevel.ReadCommitted, Nothing)
                    nId = GetIDFromSelectedRows(i, "id")

                    'eseményre van átadva a feladat, hogy foglalt-e a rekord, törölhető-e
                    lNemTorolheto = False
                    RaiseEvent SorTorlesElott(nId)
                    If lNemTorolheto Then
                        SQL.CancelTransaction()
                        Exit Sub
                    End If

                    ' If the transaction is active, the delete is queued in it. Otherwise it runs
                    ' immediately. Either way it removes at most one row, matched by id, from the
                    ' table that View2TableName returns for cTablaNeve.
                    If SQL.lTransactionActive Then
                        SQL.Add2Transaction("DELETE FROM " & View2TableName(cTablaNeve) & " WHERE [id]=" & nId & " LIMIT 1", -1, -1, False, "id")
                    Else
                        pt.SQL.Sql2Execute("DELETE FROM " & View2TableName(cTablaNeve) & " WHERE [id]=" & nId & " LIMIT 1", False, -1, True, 60, -1, "", "id")
                    End If
                    RaiseEvent SorTorolve(nId)

                    Call SQL.EndTransaction()

                Next
                Call AdatFrissites(False)
            End If
        Else
            Call BuborekTipp(DataGridView1, "Nincs kijelölve sor!", "Infó", ToolTipIcon.Info)
        End If
    End Sub

    Sub HaNincsKijelolveSorDeVanEgySoraAkkorJeloljeKiAzAktualist()
        If DataGridView1.Rows.Count = 0 Then Exit Sub
        If DataGridView1.SelectedRows.Count > 0 Then
            Exit Sub
        Else
            ' Only reached when the grid has rows but none is selected.
            DataGridView1.CurrentRow.Selected = True
        End If
    End Sub

    Dim nSorrendezettGridOszlopIndex As Integer = -1
    Private Sub DataGridView1_Sorted(sender As Object, e As EventArgs) Handles DataGridView1.Sorted
        ' Keeps the sorted column index and direction in class fields after each sort.
        nSorrendezettGridOszlopIndex = DataGridView1.SortedColumn.Index
        If DataGridView1.SortOrder = SortOrder.Ascending Then
            oSorrendezettGridOszlopAscDesc = ListSortDirection.Ascending
        Else
            oSorrendezettGridOszlopAscDesc = ListSortDirection.Descending
        End If
    End Sub


    Dim nMaxSorokSzama As Integer = 65000





    Private Sub cmb_MegjelenitettSorokSzama_Click(sender As Object, e As EventArgs) Handles cmb_MegjelenitettSorokSzama.Click

    End Sub

#Region "Update settings"


    Public Shadows aModosithatoMezokNevei As String() = Nothing


    Public Shadows lSet_sql_PenznemMegjelenitesTablazatCellaban As Boolean = True


#End Region

    Public cOszlopokNevei As String = ""
    ''' <summary>
    ''' Set to True while columns are selected from the menu, so that DataGridView1_SelectionChanged
    ''' skips its work.
    ''' </summary>
    Public lOszlopKijelöléseToolStripMenuItem_Click_fut As Boolean = False

    Private Sub tscmd_CikkszamEloUtotagElvalasztoSzures_Click(sender As Object, e As EventArgs) Handles tscmd_CikkszamEloUtotagElvalasztoSzures.Click
        Dim nId As Integer
        ' Rows of pt_v_t_tetel carry the item id themselves. For other views, the item id is read
        ' from their pt_t_tetel_id column through the current row's id. If there is no item, or no
        ' single row matches, nId stays 0 and the method exits.
        If cTablaNeve = "pt_v_t_tetel" Then
            nId = GetID("id")
        Else
            Dim id As Integer = GetID("id")
            Dim dt As DataTable = SQL.Sql2DataTable("SELECT pt_t_tetel_id FROM " & cTablaNeve & " WHERE [id]=" & id & " LIMIT 1", False, Nothing)
            If dt.Rows.Count = 1 Then
                nId = CInt(dt.Rows(0).Item("pt_t_tetel_id"))
            End If
        End If
        If nId <= 0 Then Exit Sub


        Dim cElvalasztok = Split(Strim(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_txt__CikkszamEloUtotagElvalaszto", ""), "", False), ",")
        Dim cTetelCikkszam As String
        Dim cElvalasztoMegJegyzes As String = ""
        cTetelCikkszam = TetelId2CikkszamElotag(nId)

        If cElvalasztoMegJegyzes = "" Then
        Else
        End If

        txt_Szures.Text = cTetelCikkszam
        ' Stopping the typing timer keeps it from starting a second filter on the text just set.
        tmr_Szures.Enabled = False

        ' The item-code-only search stays on just for this one Szures call and is switched off
        ' again afterwards.
        lCsakCikkszambanKeressen = True
        Call Szures(txt_Szures.Text)
        lCsakCikkszambanKeressen = False

    End Sub


    Dim originalRowColors As New Dictionary(Of Integer, Color)()

End Class
