' Builds a print job for a narrow POS receipt printer from a stored template and sends it, one
' receipt per call. BizonylatNyomtatasa loads the template XML, the receipt header row and its
' item rows sorted by Sorrend, then walks the template's tab pages in XML order. Header and footer
' elements print once from the header row. Item elements print once per item row, followed by a
' totals row built from the accumulated sums. Each element is rebuilt as a
' usr_PosMezoNyomtatasParameter, filled by LoadUserControlFromXml and turned into printer commands
' by ProcessUserControlForPrinting. The module fields hold the printer object, the data tables,
' the current row index and the sums, so the helpers are only meaningful during a
' BizonylatNyomtatasa call.
Imports System.Collections.Generic
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports Devart.Data.PostgreSql
Imports Newtonsoft.Json
Imports System.Xml.Linq
Imports System.Linq

''' <summary>
''' Működés: a bizonylatfej-re ill. tételre vonatkozó nyomtatási kódokat/szabályokat állítja elő a keskeny (POS) nyomtatóra.
''' A vezérlés egyesével visszaolvassa az XML mezőleírókat a usr_PosMezoNyomtatasParameter controlba.
''' </summary>
Module bizonylat_nyomtatas_pos_esc_202407
    ''' <summary>
    ''' Printer command buffer for the receipt being built; it is replaced on each
    ''' BizonylatNyomtatasa call and filled by every helper below.
    ''' </summary>
    Private clsP As cls_PosNyomtato_202407
    Private dtPt_v_m_bizonylat_fej As DataTable
    Private dtPt_v_m_bizonylat_tetel As DataTable
    ''' <summary>
    ''' Index of the item row currently printed; ProcessUserControlForPrinting reads
    ''' dtPt_v_m_bizonylat_tetel.Rows(nTetel), so this must be set before it is called for item
    ''' elements.
    ''' </summary>
    Private nTetel As Integer

    'Dictionary az összesítésre szolgáló értékek tárolására
    Private oszlopOsszegek As New Dictionary(Of String, Double)

    ''' <summary>
    ''' Prints one receipt (header id) with one narrow template id; the template must have an xml
    ''' column whose root is TabControl with TabPage children, each holding UserControl elements
    ''' with an Index attribute.
    ''' </summary>
    Public Sub BizonylatNyomtatasa(ByVal nPt_t_m_bizonylat_fej_id As Integer, ByVal nPt_m_bizonylat_keskenysablon_id As Integer)
        Dim tetelekListazva As Boolean = False
        Dim dt As DataTable = pt.SQL.Sql2DataTable("SELECT * FROM pt_m_bizonylat_keskenysablon WHERE [id]=" & nPt_m_bizonylat_keskenysablon_id & " LIMIT 1", False, Nothing)

        dtPt_v_m_bizonylat_fej = pt.SQL.Sql2DataTable("SELECT * FROM pt_v_m_bizonylat_fej WHERE [id]=" & nPt_t_m_bizonylat_fej_id & " LIMIT 1", False, Nothing)
        dtPt_v_m_bizonylat_tetel = pt.SQL.Sql2DataTable("SELECT * FROM pt_v_m_bizonylat_tetel WHERE pt_m_bizonylat_fej_id=" & nPt_t_m_bizonylat_fej_id & " ORDER BY [Sorrend]", False, Nothing)

        ' Sums are keyed by field name and must start empty for each receipt, otherwise totals
        ' from a previous receipt in a batch would be added in.
        oszlopOsszegek.Clear()

        Dim sPosNyomtato As String = pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_reg_cmb_POS_Nyomtato", "")
        ' The printer name comes from the saved POS printer setting, with an empty string as the
        ' default.
        clsP = New cls_PosNyomtato_202407(sPosNyomtato)

        Dim xmlDoc As XDocument = XDocument.Parse(dt.Rows(0)("xml"))
        For Each TabPage As XElement In xmlDoc.Elements("TabControl").Elements("TabPage")
            ' Elements are ordered by their Index attribute, highest first; the query is lazy, so
            ' it is re-evaluated on every loop over userControls.
            Dim userControls = TabPage.Elements("UserControl").OrderByDescending(Function(ctrl) Convert.ToInt32(ctrl.@Index))
            ' Header and footer elements read their fields from the single header row.
            If TabPage.@Name = "tpFejlec" Or TabPage.@Name = "tpLablec" Then
                For Each userControlElement In userControls
                    ' Betöltjük a usr_PosMezoNyomtatasParameter usercontrolt
                    Dim uC As New usr_PosMezoNyomtatasParameter
                    ' Try/Finally disposes the temporary control even when loading or printing its
                    ' element fails.
                    Try
                        uC.ValasztottAdatforras = usr_PosMezoNyomtatasParameter.AdatForras.pt_v_m_bizonylat_fej
                        uC.Ini(True)
                        ' Betöltjük az XML adatokat a vezérlőkbe
                        LoadUserControlFromXml(uC, userControlElement)

                        ' Nyomtatási kód generálása *************************************************************************************************************************************************************************
                        ProcessUserControlForPrinting(uC)
                    Finally
                        uC.Dispose()
                    End Try
                Next
            ElseIf TabPage.@Name = "tpTetelek" And tetelekListazva = False Then
                ' Betöltjük a usr_PosMezoNyomtatasParameter usercontrolt
                Dim lMarVoltWhilebe As Boolean = False
                ' Every template element of the item page is printed for each item row, and a line
                ' break closes each row, so elements without "new line" share one printed line.
                For nTetel = 0 To dtPt_v_m_bizonylat_tetel.Rows.Count - 1
                    For Each userControlElement In userControls
                        Dim uC As New usr_PosMezoNyomtatasParameter
                        uC.ValasztottAdatforras = usr_PosMezoNyomtatasParameter.AdatForras.pt_v_m_bizonylat_tetel
                        uC.Ini(True)
                        ' Betöltjük az XML adatokat a vezérlőkbe
                        LoadUserControlFromXml(uC, userControlElement)

                        ' Számlálgatás *************************************************************************************************************************************************************************
                        If uC.tscmd_AdjaOssze.CheckState = CheckState.Checked AndAlso IsNumeric(dtPt_v_m_bizonylat_tetel.Rows(nTetel)(uC.tscmb_MezoKivalaszt.Text)) Then
                            If Not oszlopOsszegek.ContainsKey(uC.tscmb_MezoKivalaszt.Text) Then
                                oszlopOsszegek((uC.tscmb_MezoKivalaszt.Text)) = 0
                            End If
                            oszlopOsszegek((uC.tscmb_MezoKivalaszt.Text)) += Convert.ToDouble(dtPt_v_m_bizonylat_tetel.Rows(nTetel)(uC.tscmb_MezoKivalaszt.Text))
                        End If

                        ' Nyomtatási kód generálása *************************************************************************************************************************************************************************
                        ProcessUserControlForPrinting(uC)
                        uC.Dispose()
                    Next
                    clsP.AddText(vbCrLf)
                Next
                ' The flag keeps a second items page in the template from printing the items
                ' again.
                tetelekListazva = True
                If Not IsNothing(oszlopOsszegek) Then
                    ' "Összesen" sort nyomtatjuk
                    nTetel = 0

                    ' A dash line separates the item rows from the totals row.
                    clsP.Vonal("-"c)

                    For Each userControlElement In userControls
                        Dim uC As New usr_PosMezoNyomtatasParameter
                        uC.ValasztottAdatforras = usr_PosMezoNyomtatasParameter.AdatForras.pt_v_m_bizonylat_tetel

                        uC.Ini(True)

                        LoadUserControlFromXml(uC, userControlElement)
                        ' The same item layout is reused with the totals flag, so summed fields
                        ' show their totals and other fields print as blanks padded to their
                        ' width.
                        ProcessUserControlForPrinting(uC, True)
                        uC.Dispose()
                    Next
                    clsP.AddText(vbCrLf)
                End If
            End If
        Next
        ' Visszaállítás Normal-ra
        clsP.FontStilusNormal()
        clsP.SzovegKozepreIgazit()
        ' Footer text with the version is centered to 48 characters with box-drawing dashes via
        ' PadTextWithChar.
        clsP.AddText(PadTextWithChar(" ZaldaVik MOST " & pt.Verzio3 & " ", 48, "─"c) & vbCrLf)

        ' Nothing reaches the printer until this call; all earlier steps only buffer commands in
        ' clsP.
        clsP.SendToPrinter(True)
        Return
    End Sub

    ''' <summary>
    ''' Copies saved states into the control's ToolStrip items, matched by the Name attribute and
    ''' handled by the Type attribute; unknown types are ignored.
    ''' </summary>
    Private Sub LoadUserControlFromXml(ByVal userControl As usr_PosMezoNyomtatasParameter, ByVal userControlElement As XElement)
        For Each itemElement As XElement In userControlElement.Elements("ToolStripItems").Elements("Item")
            Dim itemName As String = itemElement.@Name
            Dim itemType As String = itemElement.@Type
            Select Case itemType
                Case "ToolStripButton"
                    Dim toolStripButton As ToolStripButton = DirectCast(userControl.ToolStrip1.Items(itemName), ToolStripButton)
                    toolStripButton.Checked = Boolean.Parse(itemElement.@Checked)
                Case "ToolStripTextBox"
                    ' Errors while setting a text box are swallowed, so a missing or mismatched
                    ' item leaves that setting unchanged.
                    Try
                        Dim toolStripTextBox As ToolStripTextBox = DirectCast(userControl.ToolStrip1.Items(itemName), ToolStripTextBox)
                        toolStripTextBox.Text = itemElement.@Text
                    Catch ex As Exception
                    End Try
                Case "ToolStripComboBox"
                    Dim toolStripComboBox As ToolStripComboBox = DirectCast(userControl.ToolStrip1.Items(itemName), ToolStripComboBox)
                    ' Text is set first, then the matching list entry is selected and clicked, so
                    ' any click handler of the combo box runs as in the UI.
                    toolStripComboBox.Text = itemElement.@Text
                    For i As Integer = 0 To toolStripComboBox.Items.Count - 1
                        If toolStripComboBox.Items(i).ToString() = itemElement.@Text Then
                            toolStripComboBox.SelectedIndex = i
                            toolStripComboBox.PerformClick()
                            Exit For
                        End If
                    Next
                Case "ToolStripDropDownButton"
                    Dim toolStripDropDownButton As ToolStripDropDownButton = DirectCast(userControl.ToolStrip1.Items(itemName), ToolStripDropDownButton)
                    Dim selectedItemName As String = itemElement.@SelectedItem
                    ' Drop-down items are made mutually exclusive: only the item whose text equals
                    ' SelectedItem is checked and clicked.
                    For Each dropDownItem As ToolStripMenuItem In toolStripDropDownButton.DropDownItems
                        If dropDownItem.Text = selectedItemName Then
                            dropDownItem.Checked = True
                            dropDownItem.PerformClick()
                        Else
                            dropDownItem.Checked = False
                        End If
                    Next
            End Select
        Next

    End Sub

    ''' <summary>
    ''' Turns one configured element into printer commands by mode: fixed text, data field, or
    ''' full-width line.
    ''' </summary>
    Private Sub ProcessUserControlForPrinting(ByRef usrC As usr_PosMezoNyomtatasParameter, Optional lMindosszesenSortNyomtassa As Boolean = False)
        ' Any runtime error jumps to hiba, where it is reported and this element is skipped while
        ' the rest of the receipt continues.
        On Error GoTo hiba
        Select Case usrC.eValasztottUzemmod
            Case usr_PosMezoNyomtatasParameter.Uzemmodok.Rögzített_szöveg_megjelenítés
                ' Style, size and alignment are set before the text so they apply to this
                ' element's output.
                FontStilusBeallitasa(usrC)
                FontMeretBeallitasa(usrC)
                SzovegIgazitasBeallitasa(usrC)
                Dim sToPrint As String = ""
                sToPrint = usrC.txt_NyomtatandoSzoveg.Text & EnterHaUjSorKezd(usrC)
                clsP.AddText(sToPrint)

            Case usr_PosMezoNyomtatasParameter.Uzemmodok.Adat_megjelenités

                FontStilusBeallitasa(usrC)
                FontMeretBeallitasa(usrC)
                SzovegIgazitasBeallitasa(usrC)

                Select Case usrC.ValasztottAdatforras
                    Case usr_PosMezoNyomtatasParameter.AdatForras.pt_v_m_bizonylat_fej
                        ' Header fields are read from the first header row by the field name
                        ' chosen in the control.
                        Dim sToPrint As String = dtPt_v_m_bizonylat_fej.Rows(0)(usrC.tscmb_MezoKivalaszt.Text)

                        'Karakterek számának beállítása
                        If pt.Sval(usrC.tstxt_AdatmezoOsszesKarakterekSzama.Text) > 0 Then
                            ' When the character-count setting is positive, the value is shortened
                            ' through pt.SLeft before any rounding.
                            sToPrint = pt.SLeft(sToPrint, Convert.ToInt32(pt.Sval(usrC.tstxt_AdatmezoOsszesKarakterekSzama.Text)))
                        End If

                        'Tizedesek száma
                        If usrC.tstxt_TizedesekSzama.Enabled Then
                            ' Rounding is applied only when the decimal-places box is enabled, and
                            ' it works on the already shortened text.
                            sToPrint = pt.SRound(Convert.ToDouble(pt.Sval(sToPrint)), Convert.ToInt32(pt.Sval(usrC.tstxt_TizedesekSzama.Text)))
                        End If

                        sToPrint &= EnterHaUjSorKezd(usrC)
                        If usrC.tscmd_VonalkodLegyen.CheckState = CheckState.Checked Then
                            ' With the barcode option, the value, including any line break, is
                            ' sent as a barcode instead of text.
                            clsP.AddBarcode(sToPrint)
                        Else
                            clsP.AddText(sToPrint)
                        End If

                    Case usr_PosMezoNyomtatasParameter.AdatForras.pt_v_m_bizonylat_tetel
                        Dim sToPrint As String = ""
                        ' For the totals row, the item row is not read at all.
                        If Not lMindosszesenSortNyomtassa Then sToPrint = dtPt_v_m_bizonylat_tetel.Rows(nTetel)(usrC.tscmb_MezoKivalaszt.Text)

                        ' Mindösszesen sor esetén oszlopösszes nyomtatása
                        If lMindosszesenSortNyomtassa Then
                            If oszlopOsszegek.ContainsKey(usrC.tscmb_MezoKivalaszt.Text) Then
                                ' The Double sum is converted to text here and then formatted like
                                ' any other value.
                                sToPrint = oszlopOsszegek(usrC.tscmb_MezoKivalaszt.Text)
                            Else
                                sToPrint = ""
                            End If
                        End If

                        ' Nyomtatandó tartalom formázása
                        sToPrint = SzokozKitoltesEsAdatFormazas(sToPrint, usrC)
                        ' Without "new line", a trailing space separates this column from the next
                        ' one on the same line.
                        sToPrint &= EnterHaUjSorKezd(usrC)
                        If usrC.tscmd_UjSortKezd.CheckState <> CheckState.Checked Then sToPrint &= " "
                        If usrC.tscmd_VonalkodLegyen.CheckState = CheckState.Checked Then
                            clsP.AddBarcode(sToPrint)
                        Else
                            clsP.AddText(sToPrint)
                        End If

                End Select

            Case usr_PosMezoNyomtatasParameter.Uzemmodok.Vonal_teljes_szélességben
                ' Only the first character of the configured text is used to draw the line.
                clsP.Vonal(CChar(usrC.tstxt_VonalhozHasznaltKarakter.Text))

        End Select

        Return
hiba:
        ' The control's ToString text is included in the message to identify the failing element.
        HibaUz("Elem értékének nyomtatása nem sikerült: " & vbCrLf & usrC.ToString, Err.GetException, False, True, False, "")

    End Sub

    ''' <summary>
    ''' Numeric fields (decimal box enabled) are right-aligned via FormatNumericalData; other fields
    ''' are left-aligned with PadRight to the configured width.
    ''' </summary>
    Private Function SzokozKitoltesEsAdatFormazas(nyomtatandoSzoveg As String, ByVal usrC As usr_PosMezoNyomtatasParameter) As String
        Dim sReturn As String = nyomtatandoSzoveg

        If usrC.tstxt_TizedesekSzama.Enabled Then
            sReturn = FormatNumericalData(nyomtatandoSzoveg, usrC.tstxt_AdatmezoOsszesKarakterekSzama.Text, usrC.tstxt_TizedesekSzama.Text)
        Else
            ' The width text is converted implicitly to Integer; for example "AB" with width 5
            ' becomes "AB   ".
            sReturn = nyomtatandoSzoveg.PadRight(usrC.tstxt_AdatmezoOsszesKarakterekSzama.Text)
        End If

        Return sReturn

    End Function

    ''' <summary>
    ''' Numeric text is formatted with fixed decimals, then padded on the left or cut on the right
    ''' to exactly totalLength; non-numeric text is only padded or cut.
    ''' </summary>
    Private Function FormatNumericalData(nyomtatandoSzoveg As String,
                                     ByVal totalLength As Integer,
                                     ByVal decimalPlaces As Integer) As String
        Dim returnString As String
        If IsNumeric(nyomtatandoSzoveg) Then
            ' Format the text as a number with the specified number of decimal places
            returnString = Convert.ToDouble(nyomtatandoSzoveg).ToString("F" & decimalPlaces)
        Else
            ' Handle non-numeric text as needed
            returnString = nyomtatandoSzoveg
        End If

        ' Pad or truncate text to totalLength
        If returnString.Length < totalLength Then
            ' Example: "12.5" with 2 decimals gives "12.50", and width 8 makes it "   12.50".
            returnString = returnString.PadLeft(totalLength)
        ElseIf returnString.Length > totalLength Then
            ' Example: "123456.789" with 2 decimals gives "123456.79"; width 8 cuts it to
            ' "123456.7".
            returnString = returnString.Substring(0, totalLength)
        End If
        Return returnString
    End Function

    ''' <summary>
    ''' Centers text between runs of kar so the result is totalLength long; text already that long
    ''' or longer is returned unchanged.
    ''' </summary>
    Private Function PadTextWithChar(text As String, ByVal totalLength As Integer, ByVal kar As Char) As String
        ' Ellenőrizzük, hogy a szövegünk hossza kisebb-e, mint a kívánt totalLength
        If text.Length >= totalLength Then
            Return text ' Nem szükséges kitöltő karaktert hozzáadni
        End If

        ' A hiányzó karakterek megosztása a bal és a jobb oldal között
        Dim difference As Integer = totalLength - text.Length
        Dim halfLeft As Integer = difference \ 2
        ' An odd difference puts the extra character on the right: length 21 in 48 gives 13 on the
        ' left and 14 on the right.
        Dim halfRight As Integer = difference - halfLeft

        ' A szöveg kitöltése a kar karakterrel a bal és a jobb oldalon
        Dim paddedText As String = text.PadLeft(text.Length + halfLeft, kar).PadRight(totalLength, kar)

        Return paddedText
    End Function

    ''' <summary>
    ''' Returns CRLF when the element's "new line" option is checked, otherwise an empty string that
    ''' is appended to the output.
    ''' </summary>
    Private Function EnterHaUjSorKezd(ByRef usrC As usr_PosMezoNyomtatasParameter) As String
        If usrC.tscmd_UjSortKezd.CheckState = CheckState.Checked Then
            Return vbCrLf
        End If
        Return "" ' Üres string, ha nem kell új sort kezdeni
    End Function

    Private Sub FontMeretBeallitasa(ByRef usrC As usr_PosMezoNyomtatasParameter)
        ' List positions 0 to 3 map to printer sizes 1 to 4; any other index, such as -1 for no
        ' selection, sends no size command.
        Select Case usrC.tscmb_FontSize.SelectedIndex
            Case 0
                clsP.FontMeret(1)
            Case 1
                clsP.FontMeret(2)
            Case 2
                clsP.FontMeret(3)
            Case 3
                clsP.FontMeret(4)
        End Select
    End Sub

    Private Sub UjSorKezdHaKell(ByRef usrC As usr_PosMezoNyomtatasParameter)
        If usrC.tscmd_UjSortKezd.CheckState = CheckState.Checked Then
            clsP.AddNewLine()
        End If
    End Sub

    Private Sub SzovegIgazitasBeallitasa(ByRef usrC As usr_PosMezoNyomtatasParameter)
        ' Each checked alignment button sends its command, in the order left, center, right.
        If usrC.tslcmd_Left.CheckState = CheckState.Checked Then clsP.SzovegBalraIgazit()
        If usrC.tslcmd_Center.CheckState = CheckState.Checked Then clsP.SzovegKozepreIgazit()
        If usrC.tslcmd_Right.CheckState = CheckState.Checked Then clsP.SzovegJobbraIgazit()
    End Sub

    Private Sub FontStilusBeallitasa(ByRef usrC As usr_PosMezoNyomtatasParameter)
        ' Style is reset to normal first, so underline and bold are on only when this element has
        ' them checked.
        clsP.FontStilusNormal()
        If usrC.tscmd_FontAlahuzott.CheckState = CheckState.Checked Then clsP.FontStilusAlahuzott(True)
        If usrC.tscmd_FontKover.CheckState = CheckState.Checked Then clsP.FontStilusKover(True)
    End Sub

    ''' <summary>
    ''' Looks up a printer through WMI and returns \\SystemName\ShareName for the first match that
    ''' has both values, for example \\SRV\POS; otherwise returns Nothing.
    ''' </summary>
    Public Function GetUNCNameUsingWMI(ByVal printerName As String) As String
        ' Backslashes and single quotes are escaped for the WQL string literal; a Nothing name is
        ' treated as empty.
        Dim safePrinterName As String = If(printerName, "").Replace("\", "\\").Replace("'", "\'")
        Dim query As String = $"SELECT ShareName, SystemName FROM Win32_Printer WHERE Name = '{safePrinterName}'"
        Using searcher As New Management.ManagementObjectSearcher(query)
        Using results As Management.ManagementObjectCollection = searcher.Get()

        For Each queryObj As Management.ManagementObject In results
            Dim shareName = queryObj("ShareName")?.ToString()
            Dim systemName = queryObj("SystemName")?.ToString()

            If Not String.IsNullOrEmpty(shareName) AndAlso Not String.IsNullOrEmpty(systemName) Then
                Return $"\\{systemName}\{shareName}"
            End If
        Next queryObj
        End Using
        End Using

        Return Nothing
    End Function

    ''' <summary>
    ''' Lets the user choose a narrow template, then prints each receipt id in the array with it,
    ''' while showing a progress bar.
    ''' </summary>
    Public Sub SablonValasztasEsKeskenyBizonylatSablonNyomtatasa(aPt_t_bizonylat_fej_id() As Integer)

        Dim nPt_m_keskenysablon_id As Integer
        ' The prompt shows the receipt count as UBound + 1; the selected template id is returned
        ' in nPt_m_keskenysablon_id, and nothing is printed if the selection is cancelled.
        If ComboFormalValaszt("SELECT [Keskeny sablon megnevezés], [id] FROM pt_m_bizonylat_keskenysablon ORDER BY [Keskeny sablon megnevezés]",
                           "Nyomtatandó sablon", "Összesen " & UBound(aPt_t_bizonylat_fej_id) + 1 & " bizonylat lesz nyomtatva.",
                           "",
                           nPt_m_keskenysablon_id,
                           False, "Összes", True, -1) Then
            pt.Dolgozom(pt.frm_Main_ref, True)

            ' Progressbar a betöltéshez
            pt.frm_Main_ref.ProgressBarStart(UBound(aPt_t_bizonylat_fej_id) + 1, "", False)

            For N = 0 To UBound(aPt_t_bizonylat_fej_id)
                ' The progress bar is advanced before each receipt is printed.
                pt.frm_Main_ref.ProgressBarLepj()

                BizonylatNyomtatasa(aPt_t_bizonylat_fej_id(N), nPt_m_keskenysablon_id)
            Next

            pt.frm_Main_ref.ProgressBarStop("", False)

            pt.Dolgozom(pt.frm_Main_ref, False)

            ' The completion message appears only when more than one receipt was printed.
            If UBound(aPt_t_bizonylat_fej_id) > 0 Then
                pt_MsgBox.MsgBox("Kész, nyomtatott bizonylatok száma: " & vbCrLf &
                       "Bizonylatok száma: " & UBound(aPt_t_bizonylat_fej_id) + 1 & ".",
                       MsgBoxStyle.Information, Nothing)
            End If
        End If
    End Sub

End Module
