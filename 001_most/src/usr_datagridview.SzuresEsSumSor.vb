' Builds the document-template menu, keeps a row of total boxes lined up under the grid columns,
' and turns the search box text into a row filter. Szures normalizes the text and builds an OR
' group of column conditions for each word, then joins the groups with AND. It either reloads the
' data or sets BindingSource1.Filter, and finally calls _SzuresMegvaltozott. That method
' recomputes totals through SumSorSzamol, which rebuilds controls named "sum_<column index>" and
' hands them to SumBoxokIgazitasaGridhez for placement, so both methods depend on that naming. The
' methods share aSumOszlopokNevei, table, cWHERE_BELSO and the filter text state.
Imports System.Text.RegularExpressions
Partial Public Class usr_datagridview
    Inherits System.Windows.Forms.UserControl


    ''' <summary>
    ''' Lists active templates whose basis matches an ID column in the current view. Each menu
    ''' item's Tag gets the value GetID returns for that column. If VanIlyenModul fails, the button
    ''' is disabled and hidden.
    ''' </summary>
    Public Sub DokumentumKitoltoGombEsMenuIni()

        If VanIlyenModul(52, False) Then

            ' Dokumentum kitöltő gomb menüje feltöltése a listából
            Dim dokumKitoltoLista As DataTable
            ' Conditions are joined with OR, and the IIf adds the separator only after the first
            ' one. With just "Tétel ID" and "Bizonylat ID" present, the result is
            ' "[BizonylatAlapja id]=2 OR [BizonylatAlapja id]=3 ".
            Dim cFeltetel As String = ""

            ' Csak olyan sablonokat rakunk ki, ami az aktív nézetben lévő "BizonylatAlapja Id" oszlop ID-eját tartalmazza
            If VanIlyenOszlop("Ügyfél ID") Then
                cFeltetel += IIf(cFeltetel = "", "", "OR ") & "[BizonylatAlapja id]=1 "
            End If
            If VanIlyenOszlop("Tétel ID") Then
                cFeltetel += IIf(cFeltetel = "", "", "OR ") & "[BizonylatAlapja id]=2 "
            End If
            If VanIlyenOszlop("Bizonylat ID") Then
                cFeltetel += IIf(cFeltetel = "", "", "OR ") & "[BizonylatAlapja id]=3 "
            End If
            If VanIlyenOszlop("Hibabejelentés ID") Then
                cFeltetel += IIf(cFeltetel = "", "", "OR ") & "[BizonylatAlapja id]=4 "
            End If

            ' With no matching ID column the method returns before querying, so the existing menu
            ' items and button state stay as they were.
            If cFeltetel = "" Then
                Exit Sub
            End If

            ' Ordering by basis id, then by name, keeps the menu items grouped by basis.
            dokumKitoltoLista = SQL.Sql2DataTable("SELECT * FROM pt_t_dokumentum_sablon " &
                                                  "WHERE [Aktív]=True AND (" & cFeltetel & ") " &
                                                  "ORDER BY [BizonylatAlapja id],[Dokumentum sablon elnevezése]", False, Nothing)

            ' Clearing first stops repeated calls from adding the same templates twice.
            cmnu_DokuKitoltoValaszt.Items.Clear()

            Dim cId_Oszl_Nev As String
            For i As Integer = 0 To dokumKitoltoLista.Rows.Count - 1
                ' Reset for each row, so a basis id outside 1–4 passes an empty column name to
                ' GetID.
                cId_Oszl_Nev = ""
                cmnu_DokuKitoltoValaszt.Items.Add(Strim(dokumKitoltoLista.Rows(i)("Dokumentum sablon elnevezése"), "", False))
                Select Case dokumKitoltoLista.Rows(i)("BizonylatAlapja id")
                    Case 1 : cId_Oszl_Nev = "Ügyfél ID"
                    Case 2 : cId_Oszl_Nev = "Tétel ID"
                    Case 3 : cId_Oszl_Nev = "Bizonylat ID"
                    Case 4 : cId_Oszl_Nev = "Hibabejelentés ID"
                End Select
                ' The item just added is the last one in the collection, so Count - 1 addresses
                ' it.
                cmnu_DokuKitoltoValaszt.Items(cmnu_DokuKitoltoValaszt.Items.Count - 1).Tag = GetID(cId_Oszl_Nev)
            Next

            ' The button is enabled only when the query returned at least one template.
            cmd_DokuKitoltoValaszt.Enabled = (dokumKitoltoLista.Rows.Count > 0)


        Else

            cmd_DokuKitoltoValaszt.Enabled = False
            cmd_DokuKitoltoValaszt.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Removes a "table." prefix: InStr finds ".[", Mid keeps what follows it, and Replace drops
    ''' "]". For "pt_t_tetel.[Cikkszám]", ii = 11, Mid from 13 gives "Cikkszám]", and the result is
    ''' "Cikkszám". Text without ".[" comes back unchanged.
    ''' </summary>
    Function ModosithatoMezoNeveTablaNelkul(cTablaEsMezoNev As String)

        Dim ii As Integer = InStr(cTablaEsMezoNev, ".[")

        If ii = 0 Then
            Return cTablaEsMezoNev
        Else
            Return Replace(Mid(cTablaEsMezoNev, ii + 2), "]", "")
        End If
    End Function

    ''' <summary>
    ''' Recomputes column totals and rebuilds one text box per grid column. Nothing happens until
    ''' aSumOszlopokNevei has been assigned.
    ''' </summary>
    Public Sub SumSorSzamol(Optional lForce As Boolean = False)

        If IsNothing(aSumOszlopokNevei) Then
            Exit Sub
        End If

        Dim SumErtekek() As Single
        Dim SumOszlopokSzam As Integer = 0

        Dim osszSger As Double = 0
        ' One Single for each summed column name, indexed like aSumOszlopokNevei.
        ReDim SumErtekek(UBound(aSumOszlopokNevei))

        ' Oszloponkénti összegek kiszámítása
        For i As Integer = 0 To UBound(aSumOszlopokNevei)
            Try
                ' DataTable.Compute sums the whole column. Any exception, including a result that
                ' cannot convert to Single, stores 0 for that column.
                SumErtekek(i) = table.Compute("SUM([" & aSumOszlopokNevei(i) & "])", "")
            Catch ex As Exception
                SumErtekek(i) = 0
            End Try
        Next

        ' On each pass, the box left by a previous call under the same name is removed before its
        ' replacement is created.
        For i As Integer = 0 To DataGridView1.ColumnCount - 1
            ' ablak törlés /masik oldal/
            If Not IsNothing(Me.Controls.Item("sum_" & i)) Then
                Dim regiBox As Control = Me.Controls.Item("sum_" & i)
                Me.Controls.Remove(regiBox)
                ' Only a sum box can still hold the bold font made for it below; the hidden boxes
                ' share the grid's font (or the form's), which must not be disposed.
                Dim regiFont As Font = IIf(regiBox.Text <> "" AndAlso regiBox.Font IsNot txt_Darab.Font, regiBox.Font, Nothing)
                ' The font reference was taken before this call, so it can still be disposed after
                ' the box is gone.
                regiBox.Dispose()
                If regiFont IsNot Nothing Then regiFont.Dispose()
            End If

            ' Összesítő sor elkészítése
            Dim t As New TextBox
            t.ReadOnly = True
            t.BorderStyle = BorderStyle.None
            t.TextAlign = HorizontalAlignment.Right
            t.Height = ts_Sum.Height
            ToolTip1.SetToolTip(t, "SUM:" & DataGridView1.Columns(i).HeaderText)

            t.Font = DataGridView1.Font
            t.Name = "sum_" & i
            ' SumOszlopokSzam advances only on matching headers, so the nth matching column in
            ' grid order shows the nth computed total. With the list {"Nettó","Bruttó"} and
            ' columns "Név","Nettó","Bruttó", column 1 gets SumErtekek(0) and column 2 gets
            ' SumErtekek(1).
            If TombenKeres(aSumOszlopokNevei, DataGridView1.Columns(i).HeaderText, False) > -1 Then
                ' Uses the column's DefaultCellStyle.Format, so the total is formatted like the
                ' cells above it.
                t.Text = Format(Sval(SumErtekek(SumOszlopokSzam)), DataGridView1.Columns(i).DefaultCellStyle.Format)
                t.ForeColor = ts_Sum.ForeColor
                t.BackColor = Color.White
                ' This newly created bold font is the one the removal step or the alignment step
                ' later disposes.
                t.Font = New Font(t.Font.Name, t.Font.Size, FontStyle.Bold)
                SumOszlopokSzam += 1
            Else
                ' Columns without a total still get a hidden, empty box, so every index has a
                ' "sum_i" control. The alignment loop stops at the first index without one.
                t.Visible = False
            End If

            Me.Controls.Add(t)
        Next

        ' Most igazítasa a SumBoxokat a gridhez
        SumBoxokIgazitasaGridhez()

        UseWaitCursor = False

    End Sub

    ''' <summary>
    ''' Places each total box at the left edge of its displayed column and centers it vertically in
    ''' ts_Sum.
    ''' </summary>
    Public Sub SumBoxokIgazitasaGridhez()

        ' Igazítja a Sum boxokat a datagrid view-hoz
        Dim X As Integer = DataGridView1.Left + DataGridView1.RowHeadersWidth
        For i As Integer = 0 To DataGridView1.ColumnCount - 1
            Dim SumBox As TextBox = DirectCast(Me.Controls.Item("sum_" & i), TextBox)
            ' Stops at the first missing box, for example before SumSorSzamol has run or after
            ' columns were added.
            If IsNothing(SumBox) Then Exit Sub
            If DataGridView1.Columns(i).Displayed Then
                ' The visible part of the column (cutOverflow True) gives the box's left position.
                Dim pnt = New Point(DataGridView1.GetColumnDisplayRectangle(i, True).Left, DataGridView1.Top)
                ' Only boxes with text are restyled and shown. Empty boxes of displayed columns
                ' keep their current visibility.
                If SumBox.Text <> "" Then
                    SumBox.BackColor = txt_Darab.BackColor
                    SumBox.ForeColor = txt_Darab.ForeColor
                    SumBox.BorderStyle = txt_Darab.BorderStyle
                    Dim regiFont As Font = SumBox.Font
                    SumBox.Font = txt_Darab.Font
                    ' The old font is disposed unless it is shared with txt_Darab or the grid.
                    ' This releases the bold font from SumSorSzamol, and afterwards SumSorSzamol's
                    ' own check sees txt_Darab.Font and disposes nothing.
                    If regiFont IsNot txt_Darab.Font AndAlso regiFont IsNot DataGridView1.Font Then regiFont.Dispose()
                    SumBox.Visible = True
                    SumBox.ReadOnly = True
                    SumBox.Width = DataGridView1.Columns(i).Width
                    SumBox.Left = pnt.X
                    ' Centering example: with ts_Sum.Top 0, height 25 and box height 20, the
                    ' result is 2.5, which VB rounds to 2 when it is assigned to the Integer Top.
                    SumBox.Top = ts_Sum.Top + (ts_Sum.Height - SumBox.Height) / 2
                    SumBox.BringToFront()
                    X += DataGridView1.Columns(i).Width
                End If
            Else
                ' Columns scrolled out of view hide their box.
                SumBox.Visible = False
            End If
        Next

    End Sub


    Public Sub _SzuresMegvaltozott()
        ' Any error jumps to hiba, which clears it, so a failure ends the method silently. Normal
        ' flow also falls through to that label.
        On Error GoTo hiba
        ' Megjeleniti a számított sumokat.
        SumSorSzamol(True)

        ' Ha átírtam a szöveget, akkor csak ENTERre ugorjon a kereső
        Static cUjSzuresText As String = "-"

        Dim cMostaniSzuresText As String

        ' The placeholder cSzuresText counts as an empty filter. The Static value starts as "-",
        ' so the first call raises the event even when the filter is empty.
        If (txt_Szures.Text = cSzuresText) Then
            cMostaniSzuresText = ""
        Else
            cMostaniSzuresText = txt_Szures.Text
        End If

        If cUjSzuresText <> cMostaniSzuresText Then
            cUjSzuresText = cMostaniSzuresText
            ' Raised only when the effective text differs from the value at the last raise.
            ' Recomputing the totals happens on every call.
            RaiseEvent SzuresMegvaltozott()
        End If

hiba:
        Err.Clear()
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Returns the row count after filtering, -1 for an empty search, and 0 when the control is
    ''' hidden or an error is handled.
    ''' </summary>
    Private Function Szures(cKeres As String) As Integer

        ' Outside Fejlesztes mode, errors go to the hiba message. Otherwise they propagate to the
        ' caller.
        If Not Fejlesztes() Then
            On Error GoTo hiba
        End If

        ' Brackets are removed because column names are wrapped in [] inside the built expression.
        cKeres = Replace(Replace(cKeres, "[", ""), "]", "")

        ' Paired with the Idomeres(Nothing) call near the end, whose result is shown in
        ' tslbl_Idomeres.
        Idomeres(Now)
        If cKeres = cSzuresText Then
            cKeres = ""
        End If

        ' Collapses whitespace, so "  abc   12 " becomes "abc 12", and writes the normalized text
        ' back to the box.
        cKeres = Regex.Replace(cKeres.Trim, "\s+", " ")
        txt_Szures.Text = cKeres

        ' When the control is hidden, the text is updated but no filtering happens.
        If Not Me.Visible Then Return 0

        Dim cWHERE As String = ""
        Dim cWHERE_Oszlopok As String = ""
        Dim cWHERE_kisz2 As String = ""

        Dim nSorokSzama As Integer = -1

        ' An empty search clears cWHERE_BELSO and the binding filter. When
        ' cmb_MegjelenitettSorokSzama is shown, the data is also reloaded from cEredetiSql.
        If Trim(cKeres) = "" Then
            cWHERE_BELSO = ""
            BindingSource1.RemoveFilter()
            txt_Szures.BackColor = txt_Szinminta.BackColor

            If cmb_MegjelenitettSorokSzama.Visible Then
                ' Az adatok újratöltése *sql alapján
                Adatfeltoltes(cEredetiSql, Nothing, "", Nothing, Nothing, "", "", "", "", False)
            End If
        Else

            cWHERE = ""
            Dim c As Integer

            Dim cW As String = ""
            cWHERE = ""

            ' Ha van több szavas keresés, akkor zárójelbe tesszük és AND-del kötjük össze...
            Dim Szavak() As String = Split(cKeres)
            For i As Integer = 0 To UBound(Szavak)
                Szavak(i) = Strim(Szavak(i), "", False)
            Next

            ' In this mode, the whole text, not each word, becomes one upper-cased prefix match on
            ' Cikkszám.
            If lCsakCikkszambanKeressen Then

                cWHERE &= "[" & "Cikkszám" & "] LIKE '" & UCase(SqlT(BC(cKeres), -1, -1)) & "%' "
                cW &= cWHERE

            Else

                For i As Integer = 0 To UBound(Szavak)

                    cKeres = Szavak(i)
                    cWHERE = ""
                    cWHERE_kisz2 = ""
                    cWHERE_Oszlopok = ""

                    For c = 0 To DataGridView1.ColumnCount - 1

                        ' A column contributes only if it is visible and passes both NemFuggveny
                        ' and SzureshezHasznaltOszlop.
                        If Me.DataGridView1.Columns(c).Visible = True Then
                            If NemFuggveny(DataGridView1.Columns(c).HeaderText, False) Then
                                If SzureshezHasznaltOszlop(DataGridView1.Columns(c).HeaderText) Then

                                    If cKeres = "" Then Continue For

                                    Select Case DataGridView1.Columns(c).ValueType.Name
                                        Case "String"
                                            Select Case DataGridView1.Columns(c).HeaderText
                                                ' These columns use a substring LIKE without
                                                ' upper-casing the word.
                                                Case "Vonalkód", "Barcode", "Hibajegy sorszáma", "Munkalap sorszáma", "Azonosító kód", "Nyugta sorszám", "Bizonylat sorszám"
                                                    ' LIKE kereséshez 
                                                    cWHERE_Oszlopok &= "[" & DataGridView1.Columns(c).HeaderText & "] like '%" & SqlT(BC(cKeres), -1, -1) & "%' OR "

                                                Case "Cikkszám"
                                                    ' az eleje és a végén jelenjen meg a keresett szó
                                                    Dim dt As DataTable

                                                    ' For these two views, matching item ids are looked
                                                    ' up in pt_t_tetel and the filter is on
                                                    ' [pt_t_tetel_id]. For ids 5 and 9 the result is
                                                    ' "([pt_t_tetel_id]=5 OR [pt_t_tetel_id]=9) OR ".
                                                    ' Matches of 100 or more fall back to a Cikkszám
                                                    ' prefix match. No match adds "1=2", so only the
                                                    ' other columns can satisfy this word.
                                                    If cTablaNeve = "pt_v_raktar_keszlet" Or cTablaNeve = "pt_v_t_tetel" Then
                                                        If EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_CikkszamKozepebenIsKeressen", "") Then
                                                            dt = SQL.Sql2DataTable("SELECT [id] FROM pt_t_tetel WHERE [Cikkszám] LIKE '%" & SqlT(UCase(cKeres), -1, -1) & "%' ", False, Nothing)
                                                        Else
                                                            dt = SQL.Sql2DataTable("SELECT [id] FROM pt_t_tetel WHERE [Cikkszám] LIKE '" & SqlT(UCase(cKeres), -1, -1) & "%' ", False, Nothing)
                                                        End If
                                                        If dt.Rows.Count > 0 Then
                                                            ' Ne legyen túl hosszú a lista a keresett cikkszámból
                                                            ' ha mégis hosszú, akkor kezdődőre szűrünk!
                                                            If dt.Rows.Count < 100 Then
                                                                cWHERE_Oszlopok &= "("
                                                                For n As Integer = 0 To dt.Rows.Count - 1
                                                                    cWHERE_Oszlopok += "[pt_t_tetel_id]=" & dt.Rows(n)("id")
                                                                    If n < dt.Rows.Count - 1 Then cWHERE_Oszlopok &= " OR "
                                                                Next
                                                                cWHERE_Oszlopok &= ") OR "
                                                            Else
                                                                ' Sok találat volt, akkor szűrjünk kezdőre (n)
                                                                cWHERE_Oszlopok &= "[Cikkszám] LIKE '" & SqlT(cKeres, -1, -1) & "%' OR "
                                                            End If
                                                        Else
                                                            ' Nem találtam ilyen typous cikkszámot
                                                            cWHERE_Oszlopok &= "1=2 OR "
                                                        End If
                                                    Else

                                                        If EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_CikkszamKozepebenIsKeressen", "") Then
                                                            cWHERE_Oszlopok &= "[" & DataGridView1.Columns(c).HeaderText & "] LIKE '%" & UCase(SqlT(cKeres, -1, -1)) & "%' OR "
                                                        Else
                                                            cWHERE_Oszlopok &= "[" & DataGridView1.Columns(c).HeaderText & "] LIKE '" & UCase(SqlT(cKeres, -1, -1)) & "%' OR "

                                                        End If

                                                    End If
                                                ' Same id lookup as Cikkszám but case-insensitive
                                                ' with ILIKE, and both the fallback and the other
                                                ' views use a substring match.
                                                Case "Megnevezés"
                                                    ' LIKE kereséshez ez csak %x% alakban működik
                                                    If cTablaNeve = "pt_v_raktar_keszlet" Or cTablaNeve = "pt_v_t_tetel" Then
                                                        Dim dt As DataTable = SQL.Sql2DataTable("SELECT id FROM pt_t_tetel WHERE [Megnevezés] ILIKE '%" & SqlT(cKeres, -1, -1) & "%'", False, Nothing)
                                                        If dt.Rows.Count > 0 Then
                                                            ' Ne legyen túl hosszú a lista a keresett megnevezésből
                                                            If dt.Rows.Count < 100 Then
                                                                cWHERE_Oszlopok &= "("
                                                                For n As Integer = 0 To dt.Rows.Count - 1
                                                                    cWHERE_Oszlopok += "[pt_t_tetel_id]=" & dt.Rows(n)("id")
                                                                    If n < dt.Rows.Count - 1 Then cWHERE_Oszlopok &= " OR "
                                                                Next
                                                                cWHERE_Oszlopok &= ") OR "
                                                            Else
                                                                cWHERE_Oszlopok &= "[Megnevezés] ILIKE '%" & SqlT(cKeres, -1, -1) & "%' OR "
                                                            End If
                                                        Else
                                                            cWHERE_Oszlopok &= "1=2 OR "
                                                        End If
                                                    Else
                                                        cWHERE_Oszlopok &= "[Megnevezés] ILIKE '%" & SqlT(cKeres, -1, -1) & "%' OR "
                                                    End If

                                                ' The condition goes to cWHERE_kisz2 as returned by
                                                ' KereztreferenciaraSzures2tetelId, so it is ORed
                                                ' with the column conditions later.
                                                Case "Keresztreferencia cikkszámok"
                                                    ' így kell kezelni őket, mivel jön velük adat és az OSZLOP csak lista, az érték nem változik
                                                    cWHERE_kisz2 &= KereztreferenciaraSzures2tetelId(cKeres)

                                                Case Else
                                                    ' When CsakszamMaradhat leaves the word unchanged,
                                                    ' LIKE with upper-casing is used. Otherwise ILIKE is
                                                    ' used.
                                                    If CsakszamMaradhat(cKeres, 250) = cKeres Then
                                                        cWHERE_Oszlopok &= "[" & DataGridView1.Columns(c).HeaderText & "] like '%" & UCase(SqlT(cKeres, -1, -1)) & "%' OR "
                                                    Else
                                                        cWHERE_Oszlopok &= "[" & DataGridView1.Columns(c).HeaderText & "] ILIKE '%" & SqlT(cKeres, -1, -1) & "%' OR "
                                                    End If

                                            End Select


                                        ' Numeric columns get an equality test, and only when
                                        ' EzSzam accepts the word. Val parses it.
                                        Case "Decimal", "Int32", "Int64", "UInt64"
                                            If EzSzam(cKeres, 10) Then
                                                cWHERE_kisz2 &= "[" & Me.DataGridView1.Columns(c).HeaderText & "] = " & SqlSzam(Val(cKeres), False) & " OR "
                                            End If

                                        ' Boolean and DateTime columns add no condition.
                                        Case "Boolean"

                                        Case "DateTime"

                                        Case Else
                                            If Fejlesztes() Then
                                            End If
                                    End Select
                                End If
                            End If
                        End If
                    Next
                    ' A ciklus után: Még több SZAVAS keresésnél itt csak egy szó van... 
                    If cWHERE_Oszlopok <> "" Then cWHERE_Oszlopok = Mid(cWHERE_Oszlopok, 1, Len(cWHERE_Oszlopok) - 4)
                    ' Both lists end with " OR ", and Mid drops those last four characters.
                    If cWHERE_kisz2 <> "" Then cWHERE_kisz2 = Mid(cWHERE_kisz2, 1, Len(cWHERE_kisz2) - 4)

                    ' Itt lehetne vizsgálni, összefűzni Közvetlen és Fv-el keresést is!
                    If cWHERE_Oszlopok <> "" AndAlso cWHERE_kisz2 <> "" Then
                        cWHERE = "(" & cWHERE_Oszlopok & " OR " & cWHERE_kisz2 & ")"
                    Else
                        If cWHERE_Oszlopok <> "" Then cWHERE = "(" & cWHERE_Oszlopok & ")"
                        If cWHERE_kisz2 <> "" Then cWHERE = "(" & cWHERE_kisz2 & ")"
                    End If

                    ' A word that produced no condition is skipped, so no empty AND term is added.
                    If cWHERE <> "" Then
                        If cW <> "" Then
                            cW &= " AND "
                        End If
                        ' Az elkészült szavas részt berakom az ÉSBE a még nem változotthoz
                        cW &= cWHERE
                    End If
                Next
            End If
            cWHERE = cW
            ' cWHERE_BELSO keeps the finished expression. The reload below passes no filter
            ' arguments of its own.
            cWHERE_BELSO = cWHERE

            If cmb_MegjelenitettSorokSzama.Visible Then
                ' Az adatok újratöltése a megadott és az új szűrés alapján
                Adatfeltoltes(cEredetiSql, Nothing, "", Nothing, Nothing, "", "", "", "", False)
                nSorokSzama = DataGridView1.RowCount
            Else
                ' DataView filter expressions know LIKE but not ILIKE, so the operator is replaced
                ' before the filter is applied on the client side.
                BindingSource1.Filter = Replace(cWHERE, " ILIKE ", " LIKE ")
                nSorokSzama = BindingSource1.Count
            End If

            ' Pink means no rows matched. Green means at least one did.
            If nSorokSzama = 0 Then txt_Szures.BackColor = Color.LightPink Else txt_Szures.BackColor = Color.LightGreen
        End If

        ' Runs for both empty and non-empty searches, so totals and the change event follow every
        ' filter.
        _SzuresMegvaltozott()
        tslbl_Idomeres.Text = Format(Idomeres(Nothing), "0.00")
        Return nSorokSzama

hiba:
        ' Shows the condition built so far, which helps trace bad column expressions. The normal
        ' path has already returned above.
        HibaUz("Keresés közben hiba történt." & vbCrLf & "cF=" & cWHERE, Err.GetException, False, True, False, "")
        Return 0
    End Function



End Class
