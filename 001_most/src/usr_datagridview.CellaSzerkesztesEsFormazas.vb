' Handles the grid's edit, formatting, column layout, clipboard and focus events for
' usr_datagridview. After a cell edit, subscribers can veto the new value through
' MezoModositva_MentesElottiEllenorzes. The value is then either handed to the owner through
' CellEndEdit or written back with an UPDATE, built from aModosithatoMezokNevei, the column type
' in table and the row id from GetID. Cell formatting adds, in order, row highlighting, PDF icons,
' grey text for inactive rows, filter-word highlighting and currency suffixes from
' dicPenznemOszlopok; Ctrl+C copies those currency cells with the suffix stripped. Column order
' and width go to the registry only while the grid has focus.
Imports System.Data
Imports System.Data.DataTableExtensions
Imports Devart.Data.PostgreSql
Imports System.Text.RegularExpressions
Imports System.Text
Partial Public Class usr_datagridview
    Inherits System.Windows.Forms.UserControl


    ''' <summary>
    ''' cEredetiErtek is class state read here, not set; it is what the cell is reset to when the
    ''' edit is vetoed or a DateTime value cannot be parsed.
    ''' </summary>
    Private Sub DataGridView1_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit
        Dim cUjErtek As String
        Dim cCelTabla As String = cTablaNeve
        Dim cIdMezoNeve = "id"
        Dim nSorSzam As Integer = -1

        ' A DBNull cell becomes an empty string, so the subscribers and the SQL helpers below
        ' always receive a String.
        If IsDBNull(DataGridView1.CurrentCell.Value) Then : cUjErtek = "" : Else : cUjErtek = DataGridView1.CurrentCell.Value : End If

        ' Subscribers reject the edit by setting this flag to False; the cell is then put back to
        ' cEredetiErtek and nothing is saved or raised.
        Dim lOriginálisÉrtékRe_Legyen_e_Állítva As Boolean = True
        RaiseEvent MezoModositva_MentesElottiEllenorzes(DataGridView1.Columns(e.ColumnIndex).HeaderText, cEredetiErtek, cUjErtek, lOriginálisÉrtékRe_Legyen_e_Állítva)

        If Not lOriginálisÉrtékRe_Legyen_e_Állítva Then
            DataGridView1.CurrentCell.Value = cEredetiErtek
            Exit Sub
        End If

        ' Módosítható mezők nélkül a szerkesztést a tulajdonos ablak menti (CellEndEdit esemény).
        If IsNothing(aModosithatoMezokNevei) Then
            RaiseEvent CellEndEdit(cUjErtek, DataGridView1.Columns(e.ColumnIndex).HeaderText, GetID(cIdMezoNeve), cEredetiErtek)
            Exit Sub
        End If

        Dim cHibaSzoveg As String = ""
        ' An entry matches either the header text exactly, so the target is the table behind the
        ' view cTablaNeve and the id column stays "id", or contains ".[Header]". Example: entry
        ' "szamla.[Összeg]" for header "Összeg" gives cCelTabla "szamla" and cIdMezoNeve
        ' NezetNeve2TablaNeve("szamla") + "_id". With no match, the UPDATE still runs against
        ' cTablaNeve using "id".
        For i As Integer = 0 To UBound(aModosithatoMezokNevei)
            If aModosithatoMezokNevei(i) = DataGridView1.Columns(e.ColumnIndex).HeaderText Then
                nSorSzam = i
                cCelTabla = pt.SQL.NezetNeve2TablaNeve(cTablaNeve)
            Else
                If InStr(aModosithatoMezokNevei(i), ".[" + DataGridView1.Columns(e.ColumnIndex).HeaderText + "]") > 0 Then
                    cCelTabla = Mid(aModosithatoMezokNevei(i), 1, InStr(aModosithatoMezokNevei(i), ".[") - 1)
                    cIdMezoNeve = pt.SQL.NezetNeve2TablaNeve(cCelTabla) + "_id"
                    nSorSzam = i
                End If
            End If
            ' The first matching entry wins; later entries are not checked.
            If nSorSzam <> -1 Then Exit For
        Next

        Dim cSetSql As String = ""
        '-szám vagy szöveg kell
        Dim cOszlopTipus As String = table.Columns(DataGridView1.Columns(e.ColumnIndex).HeaderText).DataType.Name.ToString
        ' The .NET type name of the DataTable column with the same name as the header chooses how
        ' the value is turned into SQL text.
        Select Case cOszlopTipus
            Case "DateTime"
                ' DateTime values keep only the date part; if parsing fails, the cell reverts and
                ' the method exits before any UPDATE.
                Try
                    Dim dDatum As Date = DateTime.Parse(cUjErtek).Date
                    cSetSql = pt.SQL.SqlDatum(dDatum, False, True)
                Catch ex As Exception
                    DataGridView1.CurrentCell.Value = cEredetiErtek
                    Exit Sub
                End Try
            Case "date"
                Try
                    Dim dDatum As Date = DateTime.Parse(cUjErtek).Date
                Catch ex As Exception
                    cSetSql = ""
                End Try
            ' Integer and decimal column types go through pt.SqlSzam; every other type name falls
            ' to pt.SqlT.
            Case "UInt64", "Int32", "Decimal", "Int64"
                cSetSql = pt.SqlSzam(cUjErtek, False)
            Case Else
                cSetSql = pt.SqlT(cUjErtek, -1, -1)
        End Select

        ' The formatted value is wrapped in single quotes, and the row is chosen by [id] equal to
        ' GetID for the id column picked above. Failure is detected only through cHibaSzoveg,
        ' which starts as an empty string.
        pt.SQL.Sql2Execute("UPDATE " + cCelTabla + " SET [" + DataGridView1.Columns(e.ColumnIndex).HeaderText + "]='" + cSetSql + "' WHERE [id]=" & pt.Sval(GetID(cIdMezoNeve)), True, -1, False, 60, -1, cHibaSzoveg, "id")
        ' On failure the message is shown and MezoModositva is not raised, but the cell keeps the
        ' edited value.
        If cHibaSzoveg <> "" Then
            pt_MsgBox.MsgBox(pt_dic.x("A mező módosítása nem történt meg!") + vbCrLf + vbCrLf + pt_dic.x("Hiba") + ": " + cHibaSzoveg, vbExclamation, Me.ParentForm.Text)
            Exit Sub
        Else
            RaiseEvent MezoModositva(DataGridView1.Columns(e.ColumnIndex).HeaderText)
        End If

    End Sub

    ''' <summary>
    ''' Matches on the column Name, not the header text.
    ''' </summary>
    Public Function VanIlyenOszlop(cOszlopNev As String) As Boolean
        Return DataGridView1.Columns.Contains(cOszlopNev)
    End Function

    ''' <summary>
    ''' Matches on HeaderText instead, returning at the first equal header; an empty grid returns
    ''' False.
    ''' </summary>
    Public Function VanIlyenOszlop_20260312(cHeaderText As String) As Boolean

        For i As Integer = 0 To DataGridView1.Columns.Count - 1
            If cHeaderText = DataGridView1.Columns(i).HeaderText Then Return True
        Next

        Return False
    End Function

    Private Sub DataGridView1_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DataGridView1.CellFormatting
        ' Any runtime error jumps to hiba and is cleared, so the rest of the formatting for that
        ' cell is skipped, including the owner's CellFormatting event.
        On Error GoTo hiba
        Dim dgv As DataGridView = sender
        Dim aktSor As DataGridViewRow = dgv.Rows(e.RowIndex)
        Dim k As Integer
        ' Row highlighting runs only when an id column name is configured; the first id in
        ' sKiemeltSorok.aId equal to the row's id cell colours the whole row.
        If sKiemeltSorok.cIdOszlopNeve <> "" Then
            For k = 0 To UBound(sKiemeltSorok.aId)
                If sKiemeltSorok.aId(k) = aktSor.Cells(sKiemeltSorok.cIdOszlopNeve).Value Then
                    aktSor.DefaultCellStyle.BackColor = sKiemeltSorok.cKiemeltSorSzine
                    Exit For
                End If
            Next

        End If
        ' Cells of the "Címke PDF" column show the PDF icon when they hold a value and are blank
        ' otherwise.
        If dgv.Columns(e.ColumnIndex).DataPropertyName = "Címke PDF" Then
            If e.Value IsNot Nothing AndAlso Not IsDBNull(e.Value) Then
                e.Value = Me.ImageList1.Images("PDF_24.png")
            Else
                e.Value = Nothing
            End If
            e.FormattingApplied = True
        End If

        If VanIlyenOszlop("Aktív") Then
            ' Rows whose "Aktív" cell is false according to pt.BVal get grey text through the
            ' row's default style.
            If Not pt.BVal(aktSor.Cells("Aktív").Value) Then
                aktSor.DefaultCellStyle.ForeColor = Color.Gray
            End If
        End If

        If Not e.Value Is Nothing AndAlso Trim(txt_Szures.Text) <> "" Then
            ' The filter text is split into words after runs of whitespace collapse to one space;
            ' e.g. "  ab   CD " gives "ab" and "CD". A cell whose lowercased text contains any
            ' lowercased word, such as "ABCx", turns light green.
            Dim szavak As String() = Split(Regex.Replace(txt_Szures.Text, "\s+", " ").Trim, " ")
            Dim ertek = e.Value.ToString.ToLower

            Dim lVan As Boolean = False
            For Each szo As String In szavak
                If ertek.Contains(szo.ToLower) Then
                    lVan = True
                    Exit For
                End If
            Next
            If lVan Then
                e.CellStyle.BackColor = Color.LightGreen
            Else
            End If
        End If

        ' Currency formatting runs after the filter check, so filter words are matched against the
        ' raw value, not the text with the currency suffix.
        PenznemOszlopokFormazasa(sender, e)

        ' The owner's CellFormatting event is not raised for the row index held in
        ' nDataGridView1_CellMouseMove_Sor.
        If nDataGridView1_CellMouseMove_Sor <> e.RowIndex Then RaiseEvent CellFormatting(sender, e)
        Exit Sub
hiba:
        Err.Clear()

    End Sub

    ''' <summary>
    ''' The currency column is looked up first under (cTablaNeve, column name), then under ("*",
    ''' column name), and finally, for names ending in " KV", as "Pénznem KV" if such a column
    ''' exists. That column's text in the same row is appended to the amount.
    ''' </summary>
    Private Sub PenznemOszlopokFormazasa(sender As Object, e As DataGridViewCellFormattingEventArgs)

        ' lSet_sql_PenznemMegjelenitesTablazatCellaban switches the whole currency display on or
        ' off.
        If Not lSet_sql_PenznemMegjelenitesTablazatCellaban Then Exit Sub

        '🔎 Csak adatcellák érdekelnek
        If e.RowIndex < 0 Then Exit Sub

        '🔎 Üres érték ne fusson hibára
        If e.Value Is Nothing OrElse IsDBNull(e.Value) Then Exit Sub

        Dim dgv As DataGridView = DirectCast(sender, DataGridView)
        Dim mezoNev As String = dgv.Columns(e.ColumnIndex).Name

        Dim pénznemOszlop As String = Nothing

        '🔎 Konkrét tábla
        If Not dicPenznemOszlopok.TryGetValue((cTablaNeve, mezoNev), pénznemOszlop) Then
            '🔎 Globális szabály
            If Not dicPenznemOszlopok.TryGetValue(("*", mezoNev), pénznemOszlop) Then
                If mezoNev.EndsWith(" KV") AndAlso VanIlyenOszlop("Pénznem KV") Then
                    pénznemOszlop = "Pénznem KV"
                Else
                    Exit Sub
                End If
            End If
        End If
        '🔎 Pénznem oszlop létezik?
        If Not VanIlyenOszlop(pénznemOszlop) Then Exit Sub
        '🔎 Pénznem érték kinyerése
        Dim deviza As String = dgv.Rows(e.RowIndex).Cells(pénznemOszlop).Value?.ToString()
        If String.IsNullOrWhiteSpace(deviza) Then Exit Sub

        '🔎 Összeg parse
        Dim összeg As Decimal
        ' TryParse and N2 both use the current culture; e.g. 1234.5 with "EUR" becomes "1,234.50
        ' EUR" under en-US. Non-numeric values are left untouched.
        If Decimal.TryParse(e.Value.ToString(), összeg) Then
            e.Value = String.Format("{0:N2} {1}", összeg, deviza)
            e.FormattingApplied = True
        End If
    End Sub
    ''' <summary>
    ''' Same lookup and formatting as PenznemOszlopokFormazasa, but without the on/off switch and
    ''' without the " KV" fallback.
    ''' </summary>
    Private Sub PenznemOszlopokFormazasa_20260330ig(sender As Object, e As DataGridViewCellFormattingEventArgs)
        '🔎 Csak adatcellák érdekelnek
        If e.RowIndex < 0 Then Exit Sub

        '🔎 Üres érték ne fusson hibára
        If e.Value Is Nothing OrElse IsDBNull(e.Value) Then Exit Sub

        Dim dgv As DataGridView = DirectCast(sender, DataGridView)
        Dim mezoNev As String = dgv.Columns(e.ColumnIndex).Name

        Dim pénznemOszlop As String = Nothing

        '🔎 Konkrét tábla
        If Not dicPenznemOszlopok.TryGetValue((cTablaNeve, mezoNev), pénznemOszlop) Then
            '🔎 Globális szabály
            If Not dicPenznemOszlopok.TryGetValue(("*", mezoNev), pénznemOszlop) Then
                Exit Sub
            End If
        End If
        '🔎 Pénznem oszlop létezik?
        If Not VanIlyenOszlop(pénznemOszlop) Then Exit Sub
        '🔎 Pénznem érték kinyerése
        Dim deviza As String = dgv.Rows(e.RowIndex).Cells(pénznemOszlop).Value?.ToString()
        If String.IsNullOrWhiteSpace(deviza) Then Exit Sub

        '🔎 Összeg parse
        Dim összeg As Decimal
        If Decimal.TryParse(e.Value.ToString(), összeg) Then
            e.Value = String.Format("{0:N2} {1}", összeg, deviza)
            e.FormattingApplied = True
        End If
    End Sub


    Private Sub DataGridView1_ColumnDisplayIndexChanged(sender As Object, e As DataGridViewColumnEventArgs) Handles DataGridView1.ColumnDisplayIndexChanged
        ' Layout changes made while the grid lacks focus, the settings panel is open or the wait
        ' cursor is on are not written to the registry.
        If Not DataGridView1.Focused Then Exit Sub
        If Not pnl_OszlopBeallitasok.Visible And Not Me.UseWaitCursor Then
            For oszlop As Integer = 0 To DataGridView1.Columns.Count - 1
                ' Each column's DisplayIndex is stored under "form:control:header_sorrend", so
                ' every column is rewritten on any single move.
                pt.RegWrite_AB(FindFormName() + ":" + Me.Name + ":" + DataGridView1.Columns(oszlop).HeaderText.ToString + "_sorrend", DataGridView1.Columns(oszlop).DisplayIndex, False, 0)
            Next
        End If
    End Sub


    Private Sub DataGridView1_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridView1.ColumnHeaderMouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' The clicked column index is kept in nJobbEgergombOszlopIndex before
            ' cmnu_OszlopFejlecre opens at the cursor.
            nJobbEgergombOszlopIndex = e.ColumnIndex
            cmnu_OszlopFejlecre.Show(Cursor.Position.X, Cursor.Position.Y)
        End If
    End Sub

    Private Sub DataGridView1_ColumnToolTipTextChanged(sender As Object, e As DataGridViewColumnEventArgs) Handles DataGridView1.ColumnToolTipTextChanged

    End Sub

    Private Sub DataGridView1_ColumnWidthChanged(sender As Object, e As DataGridViewColumnEventArgs) Handles DataGridView1.ColumnWidthChanged
        ' The sum boxes are realigned on every width change, whether or not the width gets
        ' persisted.
        SumBoxokIgazitasaGridhez()


        If DataGridView1.Focused Then

            pt.RegWrite(FindFormName() + ":" + Me.Name + ":" + e.Column.HeaderText + "_width", e.Column.Width)
        End If
    End Sub

    Private Sub DataGridView1_CurrentCellChanged1(sender As Object, e As EventArgs) Handles DataGridView1.CurrentCellChanged
        On Error GoTo hiba
        ' The Static lh keeps the last reported row across calls; starting at -1 makes the first
        ' row report. Moving between cells of one row raises nothing.
        Static lh As Integer = -1
        If IsNothing(DataGridView1.CurrentRow) Then Exit Sub
        If lh <> DataGridView1.CurrentRow.Index Then
            lh = DataGridView1.CurrentRow.Index
            RaiseEvent AktualiSorMegvaltozott()
        End If
        Exit Sub
hiba:
        Err.Clear()
    End Sub

    Private Sub DataGridView1_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError
        ' Having a DataError handler keeps the grid from showing its default error dialog;
        ' Err.Clear only resets the VB error object.
        Err.Clear()
    End Sub
    Private Sub DataGridView1_GotFocus(sender As Object, e As EventArgs) Handles DataGridView1.GotFocus
        RaiseEvent GotFocusGrid()
    End Sub

    Private Sub DataGridView1_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridView1.KeyDown
        If e.KeyCode = Keys.C AndAlso e.Modifiers = Keys.Control Then

            ' When nothing is waiting to be saved, the selection shrinks to the current cell, so a
            ' Ctrl+C copies and currency-checks only that cell.
            If Not cmd_Save.Enabled Then
                '⚠️ Nincs mentendő változás → engedjük a másolást
                DataGridView1.ClearSelection()
                If DataGridView1.CurrentCell IsNot Nothing Then
                    DataGridView1.CurrentCell.Selected = True
                End If
            End If
        End If


        ' When the currency copy handled Ctrl+C, the Ctrl+O and Enter checks are skipped.
        If KezelCtrlCPenznemMasolast(DirectCast(sender, DataGridView), e) Then Exit Sub


        If e.KeyCode = Keys.O AndAlso e.Modifiers = Keys.Control Then
            OszlopKereséseToolStripMenuItem.PerformClick()
        End If


        ' Enter is swallowed so the grid does not move to the next row, and only EntertNyomtak is
        ' raised.
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            e.SuppressKeyPress = True
            RaiseEvent EntertNyomtak()
        End If

    End Sub
    ''' <summary>
    ''' Returns True and takes over Ctrl+C only when at least one selected cell is in a currency
    ''' column. All selected cells are then copied, ordered by row and then column, with tabs
    ''' between cells and a line break between rows.
    ''' </summary>
    Private Function KezelCtrlCPenznemMasolast(grid As DataGridView, e As KeyEventArgs) As Boolean
        ' Csak CTRL+C kezelése
        If e.KeyCode <> Keys.C OrElse e.Modifiers <> Keys.Control Then Return False
        If grid.GetCellCount(DataGridViewElementStates.Selected) = 0 Then Return False

        ' Van-e penznem alapú cella a kijelölésben?
        Dim vanPenznem As Boolean = False
        For Each cell As DataGridViewCell In grid.SelectedCells
            Dim colName As String = grid.Columns(cell.ColumnIndex).Name
            If dicPenznemOszlopok.ContainsKey((cTablaNeve, colName)) OrElse
           dicPenznemOszlopok.ContainsKey(("*", colName)) Then
                vanPenznem = True
                Exit For
            End If
        Next

        If Not vanPenznem Then
            Return False
        End If

        ' Billentyűesemény továbbadásának megállítása
        e.SuppressKeyPress = True
        e.Handled = True

        ' 🔧 Kijelölt cellák összegyűjtése és sorrendezése
        Dim cellakRendezve As List(Of DataGridViewCell) =
        grid.SelectedCells.Cast(Of DataGridViewCell)() _
        .OrderBy(Function(c) c.RowIndex) _
        .ThenBy(Function(c) c.ColumnIndex) _
        .ToList()

        ' Formatálás: tabulátorokkal és sortörésekkel
        Dim sb As New StringBuilder()
        Dim lastRow As Integer = -1
        Dim lFirstInRow As Boolean = True

        For Each cell As DataGridViewCell In cellakRendezve
            ' A line break is added only before the second and later rows, so the text has no
            ' leading empty line.
            If cell.RowIndex <> lastRow Then
                If lastRow <> -1 Then
                    sb.AppendLine() ' sortörés új sor előtt
                End If
                lastRow = cell.RowIndex
                lFirstInRow = True
            End If

            If Not lFirstInRow Then
                sb.Append(vbTab)
            End If

            ' Tisztított érték másolása
            Dim colName As String = grid.Columns(cell.ColumnIndex).Name
            Dim cleanValue As String

            If dicPenznemOszlopok.ContainsKey((cTablaNeve, colName)) OrElse
           dicPenznemOszlopok.ContainsKey(("*", colName)) Then

                If dicPenznemOszlopok.ContainsKey((cTablaNeve, colName)) OrElse dicPenznemOszlopok.ContainsKey(("*", colName)) Then
                    'tisztitás
                    If cell.FormattedValue IsNot Nothing Then
                        ' Everything except digits, comma, dot and minus is removed from the
                        ' displayed text; e.g. "1,234.50 EUR" is copied as "1,234.50".
                        cleanValue = System.Text.RegularExpressions.Regex.Replace(cell.FormattedValue.ToString(), "[^\d,\.\-]", "")
                    Else
                        cleanValue = ""
                    End If
                Else
                    cleanValue = If(cell.FormattedValue IsNot Nothing, cell.FormattedValue.ToString(), "")
                End If
            Else
                cleanValue = If(cell.FormattedValue IsNot Nothing, cell.FormattedValue.ToString(), "")
            End If
            sb.Append(cleanValue)
            lFirstInRow = False
        Next

        ' Biztos helyre tesszük a vágólapra
        If sb.Length > 0 Then
            Clipboard.SetText(sb.ToString())
        Else
            Clipboard.Clear()
        End If

        Return True
    End Function

    Private Sub DataGridView1_LostFocus(sender As Object, e As EventArgs) Handles DataGridView1.LostFocus
        RaiseEvent LostFocusGrid()
    End Sub

    ''' <summary>
    ''' Row enter and leave are forwarded to the owner without the row or column index.
    ''' </summary>
    Private Sub DataGridView1_RowEnter(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.RowEnter
        RaiseEvent RowEnter()
    End Sub

    Private Sub DataGridView1_RowLeave(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.RowLeave
        RaiseEvent RowLeave()
    End Sub

End Class
