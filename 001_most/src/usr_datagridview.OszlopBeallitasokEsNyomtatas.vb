' Partial of the grid user control holding the toolbar and context-menu handlers around
' DataGridView1: choosing filter columns, setting the font, finding, selecting, hiding and
' formatting columns, restoring column order, counting filtered rows and printing. Settings are
' stored through pt.RegRead_AB/pt.RegWrite_AB under keys built from the parent form's text or
' FindFormName(), the control Name and the column header text. The column-level menu items all act
' on the column index held in nJobbEgergombOszlopIndex. Detail-sheet buttons take an ID with GetID
' from a named column, open a form, and call AdatFrissites(False) when that form reports success.
' Printing rewrites the shared cSQL_GRIDBEN query before passing it to pt_print.
Imports System.ComponentModel
Imports System.Data.SqlClient


Imports System.Windows.Forms.VisualStyles.VisualStyleElement.Rebar
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.Toolbar
Imports DocumentFormat.OpenXml.Wordprocessing
Imports Newtonsoft.Json
Imports OnlineSzamla_30_Mester

Partial Public Class usr_datagridview
    Inherits System.Windows.Forms.UserControl


    ''' <summary>
    ''' Opens the filter-column dialog, filled with the grid columns that are visible, pass
    ''' NemFuggveny, have a ValueType and are not Boolean. Each column's tick comes from the key
    ''' "FILTER &lt;form text&gt; &lt;header&gt;". On OK every column's key is reset to 0 and only
    ''' the ticked ones are set back to 1. The typing-search checkbox is stored separately under a
    ''' key built from its control name.
    ''' </summary>
    Private Sub ToolStripButton1_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton1.Click

        ' Szűrés beállítása, ha end-user is módosíthatja.
        Dim frm As New frm_datagridview_szuresbeallitas_adatlap

        Dim i As Integer
        Dim lVan As Boolean
        Dim nVan As Integer

        For i = 0 To DataGridView1.Columns.Count - 1

            ' Csak az látszanak oszlopokat vizsgáljuk, mert pl. a fugvényes mezők igen.
            If Not DataGridView1.Columns(i).Visible Then Continue For
            If Not NemFuggveny(DataGridView1.Columns(i).HeaderText, False) Then Continue For

            If IsNothing(DataGridView1.Columns(i).ValueType) Then Continue For
            If DataGridView1.Columns(i).ValueType Is GetType(Boolean) Then Continue For

            ' The default is -1, so a column that has never been saved counts as nonzero and
            ' starts ticked. Only a stored 0 leaves it unticked.
            nVan = CInt(pt.RegRead_AB("FILTER " & ParentForm.Text & " " & DataGridView1.Columns(i).HeaderText, -1, False, 0))

            If nVan <> 0 Then
                lVan = True
            Else
                lVan = False
            End If

            frm.CheckedListBox1.Items.Add(DataGridView1.Columns(i).HeaderText, lVan)
        Next

        ' The stored number becomes the CheckState directly: 0 is Unchecked and 1 is Checked,
        ' matching the 1/0 written back below.
        frm.chk_SzuresGepelesKozbenNeKeressen.CheckState = pt.RegRead_AB("FILTER " & frm.chk_SzuresGepelesKozbenNeKeressen.Name, 0, False, 0)

        If pt.ShowForm(frm, ToolTip1, ParentForm, sender, True, True) = System.Windows.Forms.DialogResult.OK Then

            aSzureshezHasznaltOszlopoknevei = Nothing ' Törlöm a szűrésre legutóbb alkalmazott adatot.

            ' Korábbi szűrési beállítás törlése.
            For i = 0 To DataGridView1.Columns.Count - 1
                ' This runs for every column, including hidden and Boolean ones that were never
                ' listed. For example, a hidden column with no key (read as -1, so included) is
                ' stored as 0 after the first OK.
                pt.RegWrite_AB("FILTER " & ParentForm.Text & " " & DataGridView1.Columns(i).HeaderText, 0, False, 0)
            Next

            ' Csak az t.CheckedItems valóban bepipáltak.
            For i = 0 To frm.CheckedListBox1.Items.Count - 1
                ' An Indeterminate item is treated like an unticked one.
                If frm.CheckedListBox1.GetItemCheckState(i) <> System.Windows.Forms.CheckState.Checked Then Continue For

                ' Items(i) is the header text added above, so this key is the same one RegRead_AB
                ' reads when the dialog is next filled.
                pt.RegWrite_AB("FILTER " & ParentForm.Text & " " & frm.CheckedListBox1.Items(i), 1, False, 0)
            Next
            pt.RegWrite_AB("FILTER " & frm.chk_SzuresGepelesKozbenNeKeressen.Name, IIf(frm.chk_SzuresGepelesKozbenNeKeressen.CheckState = System.Windows.Forms.CheckState.Checked, 1, 0), False, 0)

        End If

    End Sub

    ''' <summary>
    ''' Holds the start time set by Idomeres; later calls measure from it.
    ''' </summary>
    Private ln As Date ' az Idomeres kezdőidőpontja

    ''' <summary>
    ''' Works in two modes. A start time in the current year stores it in ln and returns 0. With no
    ''' argument the default Nothing date (year 1) fails that test, so the call returns the seconds
    ''' elapsed since ln. Example: Idomeres(Now), then Idomeres() 2.5 s later returns 2.5.
    ''' </summary>
    Private Function Idomeres(Optional dtStartTime As DateTime = Nothing) As Double

        If dtStartTime.Year = Now.Year Then

            ln = dtStartTime
            Idomeres = 0

        Else

            Idomeres = Now.Subtract(ln).TotalSeconds

        End If

    End Function

    ''' <summary>
    ''' Lets the user pick the grid font, limited to sizes 6 to 20, with colour shown and effects
    ''' hidden. On OK the font is applied and its size, name and style are saved under three fixed
    ''' keys that are not specific to any form.
    ''' </summary>
    Private Sub tscmd_FontBeallitas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tscmd_FontBeallitas.Click

        FontDialog1.Font = DataGridView1.Font
        FontDialog1.ShowColor = True
        FontDialog1.ShowEffects = False
        FontDialog1.ShowApply = False

        FontDialog1.MinSize = 6
        FontDialog1.MaxSize = 20

        If FontDialog1.ShowDialog(ParentForm) = System.Windows.Forms.DialogResult.OK Then

            pt.Dolgozom(ParentForm, True)

            DataGridView1.Font = FontDialog1.Font
            ' Row heights do not follow a font change by themselves. Without this call, larger
            ' fonts would be clipped.
            DataGridView1.AutoResizeRows()

            pt.RegWrite_AB("DATAGRIDVIEW_FONT_SIZE", DataGridView1.Font.Size, False, 0)
            pt.RegWrite_AB("DATAGRIDVIEW_FONT_NAME", DataGridView1.Font.Name, False, 0)
            ' Style is saved as the FontStyle flag value, so combined styles such as Bold+Italic
            ' fit in one number.
            pt.RegWrite_AB("DATAGRIDVIEW_FONT_STYLE", DataGridView1.Font.Style, False, 0)

            pt.Dolgozom(ParentForm, False)

        End If

    End Sub


    ''' <summary>
    ''' Turns a cross-reference search text into a filter fragment on item IDs. The item-ID column
    ''' is found by scanning the grid for a column named "pt_t_tetel_id" or "Tétel ID"; the first
    ''' one in column order wins. An empty string is returned when no rows match or neither column
    ''' exists. Otherwise every term, including the last, is followed by " OR ". Example: IDs 5 and
    ''' 9 with column "Tétel ID" give "[Tétel ID] =5  OR [Tétel ID] =9  OR ", so the caller must
    ''' append a further condition.
    ''' </summary>
    Function KereztreferenciaraSzures2tetelId(ByVal cKeres As String) As String


        Dim dtW As DataTable


        ' The search text is upper-cased and passed through pt.SqlT before being placed between %
        ' wildcards. ILIKE makes the match a case-insensitive substring test.
        dtW = pt.SQL.Sql2DataTable("SELECT pt_t_tetel_id FROM pt_t_tetel_keresztreferencia_cikkszam " &
                                    "WHERE [Keresztreferencia cikkszám] ILIKE '%" & pt.SqlT(UCase(cKeres), -1, -1) & "%' ", False, Nothing)
        Dim cmezo As String = ""
        For i = 0 To DataGridView1.Columns.Count - 1
            If DataGridView1.Columns(i).Name = "pt_t_tetel_id" Then
                cmezo = "pt_t_tetel_id"
                Exit For
            ElseIf DataGridView1.Columns(i).Name = "Tétel ID" Then
                cmezo = "Tétel ID"
                Exit For
            End If
        Next

        ' Both sides of Or are evaluated, which is harmless here because both are plain
        ' comparisons.
        If dtW.Rows.Count = 0 Or cmezo = "" Then Return ""


        Dim cTomb As String = ""
        For i = 0 To dtW.Rows.Count - 1

            cTomb += "[" & cmezo & "] =" & dtW.Rows(i)("pt_t_tetel_id") & " "
            cTomb += " OR "


        Next

        Return cTomb

    End Function


    ''' <summary>
    ''' Selects every data cell of the column that was right-clicked.
    ''' </summary>
    Private Sub OszlopKijelöléseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OszlopKijelöléseToolStripMenuItem.Click


        Dim oRow As DataGridViewRow


        If nJobbEgergombOszlopIndex < 0 Then Exit Sub ' Ha valamiért nem sikerül kiszámolni az oszlopindertet, akkor kilépünk azonnal!


        ' The flag stays True while the cells are selected one by one. It is lowered before the
        ' single explicit SelectionChanged call at the end, so that call sees it False.
        lOszlopKijelöléseToolStripMenuItem_Click_fut = True


        With DataGridView1

            ' Clearing first leaves the chosen column as the only selection.
            .ClearSelection()
            For Each oRow In .Rows

                ' The new-row placeholder is skipped, so only real records are selected.
                If oRow.IsNewRow Then Continue For

                oRow.Cells(nJobbEgergombOszlopIndex).Selected = True

            Next


        End With

        lOszlopKijelöléseToolStripMenuItem_Click_fut = False
        ' Calling the handler directly runs the selection logic once for the whole column instead
        ' of once per cell.
        DataGridView1_SelectionChanged(DataGridView1, EventArgs.Empty) ' Ezt kézzel is meg kell hívni, mert csak a kódolós kijelölésnél nem tűzi ki ezt a hívást, különben.

    End Sub

    Private Sub CímMásolásaVágóasztalraToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CímMásolásaVágóasztalraToolStripMenuItem.Click

        ' Az oszlop neve kerül a vágólapra


        If nJobbEgergombOszlopIndex = -1 Then Exit Sub

        ' Copies the column header text, not the internal column Name.
        Clipboard.SetText(DataGridView1.Columns(nJobbEgergombOszlopIndex).HeaderText)
        ' Resetting to -1 makes a repeated click do nothing until another column index is stored.
        nJobbEgergombOszlopIndex = -1

    End Sub

    Private Sub OszlopElrejtéseATáblázatbanToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OszlopElrejtéseATáblázatbanToolStripMenuItem.Click

        ' Hides the column by storing 0 under "<form name>:<control Name>:<header>".
        ' OszlopBeKiKapcsolasa(True) then re-applies column visibility.
        pt.RegWrite_AB(FindFormName() & ":" & Name & ":" & DataGridView1.Columns(nJobbEgergombOszlopIndex).HeaderText, 0, False, 0)
        OszlopBeKiKapcsolasa(True)

    End Sub

    Private Sub txt_Szures_LostFocus(sender As Object, e As EventArgs) Handles txt_Szures.LostFocus

        ' Passes the filter box's focus loss on to the host as the LostFocus_Szures event.
        RaiseEvent LostFocus_Szures()

    End Sub
    ''' <summary>
    ''' Register-or-apply store for per-column display formats in aOszlopFormatumokEgyedi. Called
    ''' with a column name, it adds or updates one entry, so names stay unique and the last call
    ''' wins. Example: ("Összeg","N2") followed by ("Összeg","N0") leaves a single entry holding
    ''' "N0". Called with no name, it writes every stored format into the matching column's
    ''' DefaultCellStyle.Format. Registering before the columns exist is fine, because formats are
    ''' only applied in the second mode.
    ''' </summary>
    Public Sub OszlopFormazasaEgyedi(Optional cOszlopNeve As String = "", Optional cFormatum As String = "")

        ' 1, Ha a cOszlopNeve üres, akkor ez minden egyes esetben végrehajtódik újra
        ' 2, Ha van paraméter, akkor az hozzáadódik vagy frissítésre kerül a listához. Ez azért nem lehet precízen írni, mert egeyszerűen még nincs bejárva az egész lista és ezt nem tudjuk előre!

        If cOszlopNeve <> "" Then

            ' Eddig nem volt oszlop definiálva a listához.
            If IsNothing(aOszlopFormatumokEgyedi) Then

                ' The first registration creates a one-element array.
                ReDim aOszlopFormatumokEgyedi(0)
                aOszlopFormatumokEgyedi(0).cNev = cOszlopNeve
                aOszlopFormatumokEgyedi(0).cErtek = cFormatum

            Else

                ' Ha szerepel már a lista, akkor frissítés
                Dim Van As Boolean = False

                ' Linear search by name; when a match is found, only its format is replaced.
                For i = 0 To UBound(aOszlopFormatumokEgyedi)
                    If aOszlopFormatumokEgyedi(i).cNev = cOszlopNeve Then
                        aOszlopFormatumokEgyedi(i).cErtek = cFormatum
                        Van = True
                        Exit For
                    End If
                Next

                If Not Van Then ' ha az adott oszlopnév még nem szerpel, akkor hozzáadás
                    ' The array grows by one element, keeping earlier entries, and the new name
                    ' goes in the last slot.
                    ReDim Preserve aOszlopFormatumokEgyedi(UBound(aOszlopFormatumokEgyedi) + 1)

                    aOszlopFormatumokEgyedi(UBound(aOszlopFormatumokEgyedi)).cNev = cOszlopNeve
                    aOszlopFormatumokEgyedi(UBound(aOszlopFormatumokEgyedi)).cErtek = cFormatum
                End If
            End If
        Else

            ' Végig kell menni a listán és be kell írni az értékeket az oszlopokba.

            If Not IsNothing(aOszlopFormatumokEgyedi) Then

                For i = 0 To UBound(aOszlopFormatumokEgyedi)

                    Try
                        ' Looking up a name with no matching column yields Nothing, so this line
                        ' throws. The catch lets the remaining entries still be applied.
                        DataGridView1.Columns.Item(aOszlopFormatumokEgyedi(i).cNev).DefaultCellStyle.Format = aOszlopFormatumokEgyedi(i).cErtek
                    Catch ex As Exception
                        ' Egyedi formátum beállítása. Ha programhibából kimarad oszlop, akkor is tovább kell menjen, ne álljon meg a feltöltés ezért!
                    End Try
                Next

            End If

        End If

    End Sub
    ''' <summary>
    ''' Searches column headers to the right of the current cell for the text typed in an InputBox
    ''' prefilled with the previous search. pt.UA is applied to both the header and the search text
    ''' before the InStr substring test. The first visible match becomes the current cell in the
    ''' same row. There is no wrap-around, so searching from the last column never finds anything.
    ''' Errors jump to hiba.
    ''' </summary>
    Private Sub OszlopKereséseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OszlopKereséseToolStripMenuItem.Click


        ' The function remember last searched column for comfortable information
        ' re-search.
        On Error GoTo hiba
        Dim cUj As String
        Dim cUzenet As String = ""

        If IsNothing(DataGridView1.CurrentCell) Then Exit Sub


        cUj = Me.cUtoljarakeresettOszlopNeve ' Keep last search if cancel pressed (perv. message)

        cUj = InputBox(OszlopKereséseToolStripMenuItem.ToolTipText, OszlopKereséseToolStripMenuItem.Text, Me.cUtoljarakeresettOszlopNeve)


        ' Cancel returns an empty string, so nothing runs and the remembered search text stays
        ' unchanged.
        If cUj <> "" Then

            Me.cUtoljarakeresettOszlopNeve = cUj ' Now I know which was the correct message


            ' The search starts one column after the current one. Repeating the same search
            ' therefore moves on to the next match.
            For i = DataGridView1.CurrentCell.OwningColumn.Index + 1 To DataGridView1.Columns.Count - 1

                If DataGridView1.Columns(i).Visible Then
                    If InStr(pt.UA(DataGridView1.Columns(i).HeaderText, -1), pt.UA(cUj, -1)) > 0 Then

                        DataGridView1.CurrentCell = DataGridView1(i, DataGridView1.CurrentRow.Index)
                        Exit Sub
                    End If
                Else  ' Az oszlop nem látszó
                    If InStr(pt.UA(DataGridView1.Columns(i).HeaderText, -1), pt.UA(cUj, -1)) > 0 Then
                        ' A hidden match does not stop the loop. It only adds a note to the
                        ' not-found message, which is shown when no visible match follows.
                        cUzenet = vbCrLf & "A kikapcsolt oszlopok között viszont található!"
                    End If

                End If
            Next

            pt_MsgBox.MsgBox(pt_dic.x("Nincs olyan oszlop elnevezés amely tartalmazza ezt:") & " '" & cUj & "'" & cUzenet, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, OszlopKereséseToolStripMenuItem.Text)


        End If
        ' Keeps the normal path from running into the error handler below.
        Exit Sub


hiba:
        pt.HibaUz("Oszlop keresése közben hiba történt.", Err.GetException, False, True, False, "")

    End Sub

    Private Sub cmd_EgyediMezokKezelese_Click(sender As Object, e As EventArgs) Handles cmd_EgyediMezokKezelese.Click
        ' Opens the custom-field context menu attached to the button.
        pt.GombhozTartozoMenuMegjelenitese(cmd_EgyediMezokKezelese, Me.cmnu_EgyediMezo, True)
    End Sub

    ''' <summary>
    ''' Opens the master-data maintenance form in add mode for the table that pt.SQL.TablaNeve
    ''' derives from cSELECT_KULSO, with the custom fields added by pt_crm.
    ''' </summary>
    Private Sub cmd_EgyediMezokErtekeinekSzerkesztese_Click(sender As Object, e As EventArgs)

        Dim f As New frm_t_Torzskarbantarto
        Dim t As frm_t_Torzskarbantarto.FormInputElem
        t = Nothing

        f.cSqlTableName = pt.SQL.TablaNeve(cSELECT_KULSO)
        pt_crm.EgyediMezokKipakolasaHaVannak(f)

        f.Felvitel(0, "Felvitel")

    End Sub

    Private Sub cmnu_EgyediMezo_Opening(sender As Object, e As CancelEventArgs) Handles cmnu_EgyediMezo.Opening

    End Sub

    Private Sub EgyediMezőkSzerkezeteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EgyediMezőkSzerkezeteToolStripMenuItem.Click

        ' The editor reports a change through the shared flag pt.lEgyediMezoModositasTortent.
        pt_crm.EgyediMezokkezelese(cEgyediMezo_AlapTablaNeve, ToolTip1, sender, ParentForm.Text)
        If pt.lEgyediMezoModositasTortent Then

            ' Azért kell bezárni az ablakot, mert az egyedi mezők nevei és más paraméterek kerülnek be egy másik, üres adatszerkezetbe, ami a programindításkor feltölődik és kétoldali a hírköz.
            ' Ezt nem szabadna belülről bezárni, viszont sok kódolás lenne benne, így egyszerűbb bezárni az összes részt és majd újra töltve választható újból.

            pt_MsgBox.MsgBox(pt_dic.x("Egyedi mezők beállításának érvényesítéséhez ez az ablak most bezáródik. Következő belépésor már az új egyedi mezőbeállítások lesznek érvényben."), MsgBoxStyle.Information, Nothing)
            ' The shared flag is reset before the form closes, so other windows do not react to
            ' the same change again.
            pt.lEgyediMezoModositasTortent = False
            ParentForm.Close()

        End If

    End Sub

    ''' <summary>
    ''' Opens the custom-field data sheet for the current row's ID. On OK the grid is refreshed so
    ''' the edited values show.
    ''' </summary>
    Private Sub EgyediMezőkÉrtékeiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EgyediMezőkÉrtékeiToolStripMenuItem.Click

        ' Adatlap készítés (lejön és ablak jön fel az aktuális tábla rekordjaival.

        If pt_crm.EgyediMezoAdatlap(cEgyediMezo_AlapTablaNeve, cEgyediMezo_IdMezoNeve, GetID(cEgyediMezo_IdMezoNeve), ToolTip1, ParentForm, EgyediMezőkÉrtékeiToolStripMenuItem.Image) = System.Windows.Forms.DialogResult.OK Then

            ' Érték módosításra jött meg az adatlap ezért az aktuális nézet legyen frissítve, ahol ezt a funkciót meghívták.
            pt.Dolgozom(ParentForm, True)
            AdatFrissites(False)
            pt.Dolgozom(ParentForm, False)

        End If

    End Sub

    ''' <summary>
    ''' Restores the user's saved column order from pt_x_reg. It reads rows whose key matches
    ''' "&lt;form name&gt;:&lt;control Name&gt;:%_sorrend" for the user ID in the first row of
    ''' pt.dtPt_v_t_felhasznalo, sorted by the numeric value. The column name is the last
    ''' ':'-separated part of the key with the "_sorrend" suffix removed. Example: key
    ''' "frm:grid:Név_sorrend" with value 2 sets column "Név" to DisplayIndex 2.
    ''' </summary>
    Sub OszlopSorendBeallitasa()

        ' Ha adódtak olyan többsoros szerkesztés funkciók, amelyeknél a nem felvitelhez vagy módosításhoz hozzá van rendelve mentési funkció (pl.: "Címlista" mentése / email küldése lekémekhez) egyedi oszlopsorrendje, akkor az letárolódik a REG táblába, és ezekből visszaolvasom a soros néven, hogy melyik állomány, ahol törlök és előállítom a visszaolvasott sorszám alapján az oszlopokat. Így lehet, hogy összetűzés lesz amíg nem vagyok lefedve a madárosok, ezért a rendezetlen részeket majd csak... ezen most nem faragok. Az alapértelmezett oszlopdisztribúciókor pedig csak optimalizálok oszlopszélességet, nem az eredeti nézet alapján máris mentek el a sorrendek. Déli harangszóra :-)


        Dim dt As DataTable
        Dim cTomb() As String
        Dim cOszlopNeve As String

        ' Sorting by [Érték]::INTEGER applies the smaller display indexes first. Each assignment
        ' shifts other columns, so ascending order keeps the earlier placements intact.
        dt = pt.SQL.Sql2DataTable("SELECT * FROM pt_x_reg WHERE " &
                                  "[Kulcs] ILIKE '" & FindFormName() & ":" & Name & ":%_sorrend' AND " &
                                  "[pt_t_felhasznalo_id]=" & pt.dtPt_v_t_felhasznalo.Rows(0)("id") & " " &
                                  "ORDER BY [Érték]::INTEGER ", False, Nothing)


        If Not IsNothing(dt) Then

            For i = 0 To dt.Rows.Count - 1

                cTomb = Split(dt.Rows(i)("Kulcs"), ":")
                ' Only the part after the last colon is used, so a column name containing ':'
                ' would be cut short.
                cOszlopNeve = cTomb(UBound(cTomb))
                cOszlopNeve = pt.SLeft(cOszlopNeve, cOszlopNeve.Length - "_sorrend".Length)

                Try
                    ' A missing column name returns Nothing and is skipped. An out-of-range
                    ' DisplayIndex throws and is swallowed by the catch.
                    If Not IsNothing(DataGridView1.Columns(cOszlopNeve)) Then DataGridView1.Columns(cOszlopNeve).DisplayIndex = pt.Sval(dt.Rows(i)("Érték"))

                Catch ex As Exception
                    ' Csak nem létező oszlopnév esetén, de akkor az nagyon jó!!!
                End Try

            Next

        End If



    End Sub

    Private Sub DataGridView1_CellMouseMove(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseMove

        ' lExit is set to True, so the handler returns at once.
        Dim lExit As Boolean = True

        If lExit Then Exit Sub



    End Sub

    Private Sub DataGridView1_CellMouseLeave(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellMouseLeave

        On Error GoTo hiba

        ' lExit is set to True, so the handler returns before doing anything.
        Dim lExit As Boolean = True

        If lExit Then Exit Sub


        Exit Sub

hiba:

        Err.Clear()

    End Sub


    ''' <summary>
    ''' Opens the customer edit form for the current row's "Ügyfél ID". This needs either add or
    ''' modify rights on the customers menu item.
    ''' </summary>
    Private Sub cmd_UgyfelAdatlap_Click(sender As Object, e As EventArgs) Handles cmd_UgyfelAdatlap.Click
        Dim ugyfelID As Integer

        If pt.VanJoga(pt.frm_Main_ref.ÜgyfelekToolStripMenuItem, "FELVITEL") Or pt.VanJoga(pt.frm_Main_ref.ÜgyfelekToolStripMenuItem, "MÓDOSÍTÁS") Then

            ugyfelID = GetID("Ügyfél ID")

            ' A value of zero or less means no usable customer ID, so nothing opens.
            If ugyfelID > 0 Then

                ' The button stays disabled while the modal edit is open, which blocks a second
                ' click. It is re-enabled whatever the edit returns.
                cmd_UgyfelAdatlap.Enabled = False
                If pt.t_UjUgyfelfelviteleVagyModositasa(ParentForm, pt_dic.x("Ügyfél módosítás"), ugyfelID, "", -1, 0) Then
                    AdatFrissites(False)
                End If
                cmd_UgyfelAdatlap.Enabled = True

            End If

        Else
            pt_MsgBox.MsgBox(pt_dic.x("Nincs engedélyezve felvitel és/vagy módosítás a Törzsadatok / Ügyfelek menüpontra."), MsgBoxStyle.Information, Nothing)
        End If
    End Sub

    Private Sub cmd_TetelAdatlap_Click(sender As Object, e As EventArgs) Handles cmd_TetelAdatlap.Click

        ' Any of add, modify or view rights on the items menu is enough to open the item form.
        If pt.VanJoga(pt.frm_Main_ref.TételekÉsSzolgáltatásokToolStripMenuItem, "FELVITEL") Or pt.VanJoga(pt.frm_Main_ref.TételekÉsSzolgáltatásokToolStripMenuItem, "MÓDOSÍTÁS") Or pt.VanJoga(pt.frm_Main_ref.TételekÉsSzolgáltatásokToolStripMenuItem, "MEGTEKINTÉS") Then


            Dim nCsoportID As Integer
            nCsoportID = GetID("Tétel ID")

            If nCsoportID > 0 Then

                cmd_TetelAdatlap.Enabled = False
                ' The grid is refreshed only when the item form closes with OK.
                If pt.frm_Main_ref.TetelekEsSzolgaltatasokTorzs(False, nCsoportID, "", True) = System.Windows.Forms.DialogResult.OK Then
                    AdatFrissites(False)
                End If
                cmd_TetelAdatlap.Enabled = True

            End If

        Else
            pt_MsgBox.MsgBox(pt_dic.x("Nincs engedélyezve felvitel és/vagy módosítás a Törzsadatok / Tételek és szolgáltatások menüpontra."), MsgBoxStyle.Information, Nothing)
        End If
    End Sub

    Private Sub cmd_SqlFejlesztesben_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_SqlFejlesztesben.Click
        ' Shows the grid's current SQL, formatted by pt.SQL.SqlForm, in a text viewer.
        pt.SzovegMutat(cmd_SqlFejlesztesben.ToolTipText, pt.SQL.SqlForm(cSQL_GRIDBEN), ParentForm, "txt")
    End Sub

    ''' <summary>
    ''' Prints the grid through pt_print.Sql2Print. It is allowed only when cmd_Save is enabled, so
    ''' saving and printing share one permission. The dialog lists the visible columns, all ticked,
    ''' plus a sort combo. The ticked headers are collected in grid column order, whatever their
    ''' order in the dialog list. The sort choice is written into cSQL_GRIDBEN itself, so it stays
    ''' in the query after printing.
    ''' </summary>
    Private Sub cmd_Nyomtat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Nyomtat.Click

        ' Tábla nyomtatása.

        On Error GoTo hiba
        Dim i As Integer
        Dim frm As frm_x_TablazatNyomtatasa_Adatlap
        Dim aNyomtatniKivant() As String
        Dim aCimkek As cls_printing.str_CimkeAdattal()
        Dim cKieg1 As String
        Dim Rendezes As String
        Dim j As Integer

        If Not cmd_Save.Enabled Then
            pt_MsgBox.MsgBox("Táblázat mentése fájlba és nyomtatás funkció nincs engedélyezve a bejelentkezett felhasználónak.", MsgBoxStyle.Information, cmd_Nyomtat.ToolTipText)
        Else

            frm = New frm_x_TablazatNyomtatasa_Adatlap
            frm.usrgrd = Me
            frm.Text = cmd_Nyomtat.ToolTipText
            frm.GroupBox1.Text = frm.Text

            frm.cmb_Sorrend.Items.Clear()
            For i = 0 To DataGridView1.Columns.Count - 1
                If DataGridView1.Columns(i).Visible Then
                    frm.CheckedListBox1.Items.Add(DataGridView1.Columns(i).HeaderText, CheckState.Checked)
                    frm.cmb_Sorrend.Items.Add(DataGridView1.Columns(i).HeaderText)
                End If
            Next

            If pt.ShowForm(frm, ToolTip1, ParentForm, Nothing, True, False) = System.Windows.Forms.DialogResult.OK Then

                ' Kivágja az output oszlopokhoz a sorokat.

                For i = 0 To DataGridView1.Columns.Count - 1
                    ' For each grid column, this loop looks for a ticked item with the same header
                    ' text. That is why the output keeps the grid's column order.
                    For j = 0 To frm.CheckedListBox1.CheckedItems.Count - 1

                        If frm.CheckedListBox1.CheckedItems.Item(j) = DataGridView1.Columns(i).HeaderText Then
                            If IsNothing(aNyomtatniKivant) Then
                                ReDim aNyomtatniKivant(0)
                            Else
                                ' The array grows by one per ticked column. It stays Nothing when
                                ' nothing is ticked.
                                ReDim Preserve aNyomtatniKivant(UBound(aNyomtatniKivant) + 1)
                            End If

                            aNyomtatniKivant(UBound(aNyomtatniKivant)) = DataGridView1.Columns(i).HeaderText

                            Exit For
                        End If

                    Next
                Next

                ReDim aCimkek(0)
                aCimkek(0).cCimke = "Teszt"
                aCimkek(0).cErtek = "ABC"

                cKieg1 = ""
                ' Ellenőrzés a szövegírásnál, hogy ne legyen sortöréske legelöl!
                cKieg1 = Trim(frm.cmb_MentettBeallitasok.Text)
                If cKieg1 <> "" Then
                    ' The saved-setting name becomes a second title line. The line break is added
                    ' only when the name is not empty, so the title never starts with an empty
                    ' line.
                    cKieg1 = vbCrLf + cKieg1
                End If


                Rendezes = pt.Strim(frm.cmb_Sorrend.Text, "", False)
                ' A sort column is used only when the text matches a combo item exactly; free text
                ' is ignored. With no ORDER BY present, the clause is inserted before " LIMIT ",
                ' which does nothing if the query has no " LIMIT ". Otherwise the existing ORDER
                ' BY is replaced.
                If frm.cmb_Sorrend.Items.Contains(Rendezes) Then
                    Rendezes = "[" & Rendezes & "]"
                    If InStr(cSQL_GRIDBEN, " ORDER BY ") = 0 Then
                        cSQL_GRIDBEN = Replace(cSQL_GRIDBEN, " LIMIT ", " ORDER BY " & Rendezes & " LIMIT ")
                    Else
                        cSQL_GRIDBEN = pt.SQL.ReplaceOrderByClause(cSQL_GRIDBEN, Rendezes)

                    End If
                End If
                ' rdo_Fekvo selects landscape. The selected headers limit the printed columns, and
                ' cWHERE_BELSO is passed along as the inner filter.
                pt_print.Sql2Print(cSQL_GRIDBEN, ParentForm.Text & cKieg1, Nothing, "", Nothing, frm.rdo_Fekvo.Checked, Nothing, Nothing, False, Nothing, 0, False, aNyomtatniKivant, cWHERE_BELSO, Nothing, False, "")

            End If

        End If

        Exit Sub

hiba:
        pt.HibaUz("Táblázat nyomtatása nem sikerült.", Err.GetException, False, True, False, "")

    End Sub

    Private Sub cmd_WeblinkKapcsolat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_WeblinkKapcsolat.Click

        Dim btn As New System.Windows.Forms.Button

        ' Rows.Count includes the new-row placeholder when the grid allows adding, so only a
        ' completely empty grid is stopped here.
        If Me.DataGridView1.Rows.Count = 0 Then
            pt_MsgBox.MsgBox("Nincs megjeleníthető adat.", MsgBoxStyle.Information, Nothing)
            Exit Sub
        End If

        ' WeblinkKapcsolatMenu takes a Button. A toolbar button is therefore copied into a
        ' temporary Button with the same text and content position, which the menu uses as its
        ' anchor.
        If sender.GetType.Name.ToString = "ToolStripButton" Then
            With DirectCast(sender, System.Windows.Forms.ToolStripButton)
                btn.Text = .Text
                btn.Location = .ContentRectangle.Location
            End With
        Else
            btn = DirectCast(sender, System.Windows.Forms.Button)
        End If

        pt_crm.WeblinkKapcsolatMenu(btn, Me.DataGridView1.CurrentRow, 0)

    End Sub

    Private Sub DataGridView1_DpiChangedBeforeParent(sender As Object, e As EventArgs)

    End Sub

    Private Sub cmd_BizonylatMegtekint_Click(sender As Object, e As EventArgs) Handles cmd_BizonylatMegtekint.Click

        ' Shows the document for the current row's "Bizonylat ID" with default print parameters.
        Dim bizID As Integer = GetID("Bizonylat ID")
        Dim nyomtatasParameterei As New bizonylat_nyomtatas.NyomtatasParameterei
        Dim pdfCombinedFilePath As String = ""

        bizonylat_nyomtatas.EgyBizonylatNyomtatasa(bizID, nyomtatasParameterei, pdfCombinedFilePath, True, False, True, False, False, False)

    End Sub

    Private Sub txt_SzuresnekMegfeleloSorokSzama_Click(sender As Object, e As EventArgs) Handles txt_SzuresnekMegfeleloSorokSzama.Click

        pt.Dolgozom(ParentForm, True)

        ' With no active filter the filtered count equals the table total, so the total label's
        ' text is copied without a query.
        If cWHERE_FULL = "" Then

            Me.txt_SzuresnekMegfeleloSorokSzama.Text = txt_MindosszesenrekordTablaban.Text
        Else

            txt_SzuresnekMegfeleloSorokSzama.Visible = True

            Dim dt As DataTable
            ' Counts the rows of cTablaNeve matching cWHERE_FULL. The result is formatted with
            ' space-separated digit groups and " sor" appended.
            dt = pt.SQL.Sql2DataTable("SELECT COUNT(*) FROM " & cTablaNeve & " WHERE " & cWHERE_FULL, False, Nothing)

            Me.txt_SzuresnekMegfeleloSorokSzama.Text = Format(pt.Sval(dt.Rows(0).Item(0)), "### ### ### ##0") & " sor"
            pt.BuborekTipp(ToolStrip1, "Kész, szűrésnek megfelelő sorok mindösszesen számlálása.", "Súgó", ToolTipIcon.Warning)


        End If


        ' Takes the font, colour and right alignment of the total-count label so the two counts
        ' look alike.
        With txt_SzuresnekMegfeleloSorokSzama
            .Font = txt_MindosszesenrekordTablaban.Font
            .TextAlign = ContentAlignment.MiddleRight
            .ForeColor = txt_MindosszesenrekordTablaban.ForeColor
        End With

        pt.Dolgozom(ParentForm, False)

    End Sub

    Private Sub cmd_Tortenet_Click(sender As Object, e As EventArgs) Handles cmd_Tortenet.Click


        Dim tetelID, raktarID As Integer

        tetelID = GetID("Tétel ID")
        raktarID = GetID("Raktár ID")

        ' Opens the material card for the current row's "Tétel ID" and "Raktár ID".
        pt_raktar.Anyagkarton(tetelID, raktarID)

    End Sub

    Private Sub cmd_DokuKitoltoValaszt_Click(sender As Object, e As EventArgs) Handles cmd_DokuKitoltoValaszt.Click
        pt.GombhozTartozoMenuMegjelenitese(sender, Me.cmnu_DokuKitoltoValaszt, False)
    End Sub

    Private Sub cmnu_DokuKitoltoValaszt_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles cmnu_DokuKitoltoValaszt.ItemClicked
        ' Passes the clicked template's text and its Tag as an integer. Every menu item's Tag must
        ' hold a value CInt can convert.
        pt.DokumentumNyomtatasSablonAlapjan(e.ClickedItem.Text, CInt(e.ClickedItem.Tag))
    End Sub

End Class
