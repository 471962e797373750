''' <summary>
''' A toolbar user control that configures one printed field. The user picks a display mode (fixed
''' text, data field, full-width line or image) and the field's options. Ini fills the mode menu and
''' calls UzemmodBeallitasa, which hides every toolbar item and then shows only those the current
''' mode needs. In data mode it fills the field combo with column names read from information_schema
''' for the chosen source. BeallitasokRendben checks that the mode's required input is present.
''' BeallitasokXmlbe and BeallitasokXmlbol save and restore only visible items, so the mode and
''' source must be applied before settings are restored.
''' </summary>
Public Class usr_PosMezoNyomtatasParameter
    ''' <summary>
    ''' Set only by Ini. When True, UzemmodBeallitasa skips the editing items, but the base items
    ''' and the source-specific items in data mode are still shown.
    ''' </summary>
    Dim _printingMode As Boolean

    ''' <summary>
    ''' Menu captions are these names via ToString. Kep_nyomtatás has no branch in UzemmodBeallitasa
    ''' and falls to its Case Else message.
    ''' </summary>
    Public Enum Uzemmodok
        Rögzített_szöveg_megjelenítés
        Adat_megjelenités
        Vonal_teljes_szélességben
        Kep_nyomtatás
    End Enum

    ''' <summary>
    ''' Member names are put verbatim into the information_schema query as table names, so each must
    ''' match a database view or table name exactly.
    ''' </summary>
    Public Enum AdatForras
        pt_v_m_bizonylat_fej
        pt_v_m_bizonylat_tetel
    End Enum

    ''' <summary>
    ''' Defaults to pt_v_m_bizonylat_fej, the first member, until the property is set.
    ''' </summary>
    Private eValasztottAdatforras As AdatForras
    ''' <summary>
    ''' Public field: assigning it directly does not refresh the toolbar until UzemmodBeallitasa is
    ''' called.
    ''' </summary>
    Public eValasztottUzemmod As Uzemmodok = Uzemmodok.Rögzített_szöveg_megjelenítés

    ''' <summary>
    ''' Because this calls Ini with its default argument, printing mode is off after Load even if
    ''' Ini(True) ran earlier.
    ''' </summary>
    Private Sub usr_PosMezoNyomtatasParameter_Load(sender As Object, e As EventArgs) Handles Me.Load
        Ini()
    End Sub
    ''' <summary>
    ''' Resets the editor: font size goes to the first entry and left alignment is checked. The mode
    ''' menu is rebuilt, and the first mode is selected and applied. Clearing the dropdown first
    ''' keeps repeated calls from adding duplicate entries.
    ''' </summary>
    Public Sub Ini(Optional lPrintingMode As Boolean = False)
        Me._printingMode = lPrintingMode
        ' Requires at least one font size entry; an empty list makes this assignment throw.
        tscmb_FontSize.SelectedIndex = 0

        tslcmd_Left.CheckState = CheckState.Checked
        ToolStrip1.Enabled = True

        tsdrcmd_Uzemmodok.DropDownItems.Clear()

        'Üzemmódok feltöltése
        Dim firstItem As Boolean = True
        ' GetValues returns members in ascending value order, so the first item is always
        ' Rögzített_szöveg_megjelenítés.
        For Each elem In System.Enum.GetValues(GetType(Uzemmodok))
            Dim menuItem As New ToolStripMenuItem(elem.ToString)
            ' The enum value travels in Tag so the click handler can recover it with DirectCast
            ' instead of parsing the caption.
            menuItem.Tag = elem

            If firstItem Then
                menuItem.Checked = True
                eValasztottUzemmod = CType(elem, Uzemmodok)
                ' Safe to call mid-loop: UzemmodBeallitasa touches only ToolStrip1.Items, not this
                ' dropdown's entries.
                UzemmodBeallitasa()
                firstItem = False
            End If

            AddHandler menuItem.Click, AddressOf UzemmodokItem_Click
            tsdrcmd_Uzemmodok.DropDownItems.Add(menuItem)
        Next
    End Sub

    Private Sub tsdrcmd_Uzemmodok_Click(sender As Object, e As EventArgs) Handles tsdrcmd_Uzemmodok.Click

    End Sub

    ''' <summary>
    ''' Radio-style selection. Every menu entry is unchecked and then the clicked one is checked.
    ''' TryCast skips dropdown entries that are not menu items, such as separators.
    ''' </summary>
    Private Sub UzemmodokItem_Click(sender As Object, e As EventArgs)
        Dim myItem As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        'Tecknely kipipalása a többi menüpontnál

        For i As Integer = 0 To tsdrcmd_Uzemmodok.DropDownItems.Count - 1
            Dim menuItem = TryCast(tsdrcmd_Uzemmodok.DropDownItems(i), ToolStripMenuItem)
            If menuItem IsNot Nothing Then menuItem.Checked = False
        Next
        myItem.Checked = True
        eValasztottUzemmod = DirectCast(myItem.Tag, Uzemmodok)
        UzemmodBeallitasa()
    End Sub

    ''' <summary>
    ''' Setting this does not reapply the mode. Call UzemmodBeallitasa or Ini afterwards so the
    ''' field list reflects the new source.
    ''' </summary>
    Public Property ValasztottAdatforras As AdatForras
        Get
            Return eValasztottAdatforras
        End Get
        Set(value As AdatForras)
            eValasztottAdatforras = value
        End Set
    End Property

    ''' <summary>
    ''' The old error is cleared first, so only the current failure is shown. Errors attach to
    ''' ToolStrip1 because toolbar items are not Controls. Text that is only spaces trims to "" and
    ''' fails. The line and image modes always pass.
    ''' </summary>
    Public Function BeallitasokRendben() As Boolean
        ErrorProvider1.Clear()

        Select Case eValasztottUzemmod
            Case Uzemmodok.Rögzített_szöveg_megjelenítés
                If Trim(txt_NyomtatandoSzoveg.Text) = "" Then
                    ErrorProvider1.SetError(ToolStrip1, "Hiányzó adat: " & txt_NyomtatandoSzoveg.ToolTipText)
                    Return False
                End If

            Case Uzemmodok.Adat_megjelenités
                If tscmb_MezoKivalaszt.SelectedIndex < 0 Then
                    ErrorProvider1.SetError(ToolStrip1, "Hiányzó adat: " & tscmb_MezoKivalaszt.ToolTipText)
                    Return False
                End If
        End Select


        Return True
    End Function


    'Igazításgombok közül csak egy lehetséges (radio button) 
    Private Sub SetAlignmentButtonState(pressedButton As ToolStripButton)
        ' All three are cleared and then the pressed one is checked, so exactly one alignment
        ' stays checked, even when the pressed button was already checked.
        tslcmd_Left.Checked = False
        tslcmd_Center.Checked = False
        tslcmd_Right.Checked = False
        pressedButton.Checked = True
    End Sub

    Private Sub tslcmd_Left_Click(sender As Object, e As EventArgs) Handles tslcmd_Left.Click
        ' sender arrives as Object and is converted implicitly to ToolStripButton on the call.
        SetAlignmentButtonState(sender)
    End Sub

    Private Sub tslcmd_Center_Click(sender As Object, e As EventArgs) Handles tslcmd_Center.Click
        Me.SetAlignmentButtonState(sender)
    End Sub

    Private Sub tslcmd_Right_Click(sender As Object, e As EventArgs) Handles tslcmd_Right.Click
        SetAlignmentButtonState(sender)
    End Sub

    ''' <summary>
    ''' Hiding every item first makes each call independent of the previous mode. Only the mode
    ''' menu, up, down and delete items and the delete separator are then shown for every mode.
    ''' </summary>
    Public Sub UzemmodBeallitasa()
        'Azt összes eleműzemmód összes elemének láthatóságát invizivre állítjuk
        For i As Integer = 0 To ToolStrip1.Items.Count - 1
            Dim seged As ToolStripItem
            seged = ToolStrip1.Items(i)
            seged.Visible = False
        Next

        tsdrcmd_Uzemmodok.Visible = True
        tscmd_FelEgyel.Visible = True
        tscmd_LeEgyel.Visible = True
        tscmd_Torol.Visible = True
        tssep_Torol.Visible = True


        Select Case eValasztottUzemmod
            Case Uzemmodok.Rögzített_szöveg_megjelenítés
                If Not Me._printingMode Then
                    txt_NyomtatandoSzoveg.Visible = True
                    KarakterFormazasGombokEngedelyezese()
                    JobbraBalraIgazitasEngedelyezese()
                    tscmd_UjSortKezd.Visible = True
                    tssep_UjSortkezd.Visible = True
                End If

            Case Uzemmodok.Adat_megjelenités
                If Not Me._printingMode Then
                    tscmd_VonalkodLegyen.Visible = True
                    KarakterFormazasGombokEngedelyezese()
                    tscmd_UjSortKezd.Visible = True
                    tssep_UjSortkezd.Visible = True
                    tstxt_AdatmezoOsszesKarakterekSzama.Visible = True
                    tstxt_TizedesekSzama.Visible = True
                End If
                ' Filled only for the item source: it holds the header view's column names, used
                ' to exclude item columns that the header already provides.
                Dim tetelekAdatoszlopai As DataTable = Nothing
                If eValasztottAdatforras = AdatForras.pt_v_m_bizonylat_tetel Then
                    ' In LIKE, _ matches any single character. So this filter drops every column
                    ' whose name has "id" after at least one character, not just names containing
                    ' "_id".
                    tetelekAdatoszlopai = pt.SQL.Sql2DataTable("SELECT column_name FROM information_schema.columns WHERE table_name = 'pt_v_m_bizonylat_fej' AND table_schema = 'public' AND column_name NOT LIKE '%_id%' AND column_name <> 'tmp' ORDER BY column_name", False, Nothing)
                End If

                'Az összes kiválasztott adatbázisforrás elérhető oszlopnevei
                Dim segedTabla As DataTable = pt.SQL.Sql2DataTable("SELECT column_name FROM information_schema.columns WHERE table_name = '" & eValasztottAdatforras.ToString() & "' AND table_schema = 'public' AND column_name NOT LIKE '%_id%' AND column_name <> 'tmp' ORDER BY column_name", False, Nothing)

                ' The combo is filled below even in printing mode, where it stays hidden.
                If Not Me._printingMode Then
                    tscmb_MezoKivalaszt.Visible = True
                    tscmb_MezoKivalaszt.Visible = True
                End If

                ' For the item source, a column is listed only if no header column has the same
                ' name. For example, a column present in both views is omitted, and an item-only
                ' column is added.
                tscmb_MezoKivalaszt.Items.Clear()
                'Kilistázzuk az adatmezők neveit (kivéve a fejenként újraírakozó adatokat és a tételenként újraírakozó azonos nevű adatokat
                For i As Integer = 0 To segedTabla.Rows.Count - 1
                    Dim FejOsszevonasNemKell As Boolean = True
                    If eValasztottAdatforras = AdatForras.pt_v_m_bizonylat_tetel Then
                        For j As Integer = 0 To tetelekAdatoszlopai.Rows.Count - 1
                            ' Compares the two DataRow values as Objects with late-bound =, which
                            ' compares them as strings here.
                            If segedTabla.Rows(i)("column_name") = tetelekAdatoszlopai.Rows(j)("column_name") Then
                                FejOsszevonasNemKell = False
                                Exit For
                            End If
                        Next
                    End If
                    If FejOsszevonasNemKell Then
                        tscmb_MezoKivalaszt.Items.Add(segedTabla.Rows(i)("column_name"))
                    End If
                Next

                ' For the item source, sum and decimals are shown but disabled until
                ' SelectedIndexChanged finds a numeric column. For the header source, only
                ' alignment is added, even in printing mode.
                Select Case eValasztottAdatforras
                    Case AdatForras.pt_v_m_bizonylat_tetel
                        tssep_NumerikusTulajdonsagok.Visible = False
                        tscmd_AdjaOssze.Visible = True
                        tscmd_AdjaOssze.Enabled = False
                        tstxt_TizedesekSzama.Visible = True
                        'Hogyha a kiválasztott mező numerikus, akkor engedélyeződik a tizedesek számának és a számok összegének szerkesztése
                        tstxt_TizedesekSzama.Enabled = False

                    Case AdatForras.pt_v_m_bizonylat_fej
                        JobbraBalraIgazitasEngedelyezese()
                End Select

            Case Uzemmodok.Vonal_teljes_szélességben
                If Not Me._printingMode Then
                    tstxt_VonalhozHasznaltKarakter.Visible = True
                End If

            ' Reached by Kep_nyomtatás. After the message, only the base items remain visible.
            Case Else
                pt_MsgBox.MsgBox("Ez az üzemmód jelenleg nem választható.", MsgBoxStyle.Information, Me.ParentForm.Text)
        End Select
    End Sub


    ''' <summary>
    ''' Shows the font separator, size, underline and bold items together.
    ''' </summary>
    Private Sub KarakterFormazasGombokEngedelyezese()
        tssep_FontStilusok.Visible = True
        tscmb_FontSize.Visible = True
        tscmd_FontAlahuzott.Visible = True
        tscmd_FontKover.Visible = True
    End Sub

    ''' <summary>
    ''' Every call in this class uses the default, so these four items are only ever made visible
    ''' here.
    ''' </summary>
    Private Sub JobbraBalraIgazitasEngedelyezese(Optional lVisible As Boolean = True)
        tssep_Elrendezes.Visible = lVisible
        tslcmd_Left.Visible = lVisible
        tslcmd_Center.Visible = lVisible
        tslcmd_Right.Visible = lVisible
    End Sub

    Private Sub tscmd_FontDolt_Click(sender As Object, e As EventArgs)
        tscmd_VonalkodLegyen.Checked = False
    End Sub

    ''' <summary>
    ''' Barcode and new line exclude each other. SetFontStyleState then also makes barcode exclusive
    ''' with underline and bold.
    ''' </summary>
    Private Sub tscmd_VonalkodLegyen_Click(sender As Object, e As EventArgs) Handles tscmd_VonalkodLegyen.Click
        If tscmd_VonalkodLegyen.CheckState = CheckState.Checked Then
            tscmd_UjSortKezd.CheckState = CheckState.Unchecked
        End If

        SetFontStyleState(sender)
    End Sub

    'Akkor állítsa be, hogyha a hívó tscmd-nek állítja be
    Private Sub SetFontStyleState(ByRef tscmd As ToolStripButton)
        ' The caller's state is saved before all three are cleared and restored afterwards.
        ' Example: with bold checked, clicking underline leaves only underline checked; clicking a
        ' checked item that toggled off leaves all three unchecked.
        Dim segedChkBox As CheckState = tscmd.CheckState
        tscmd_FontAlahuzott.CheckState = CheckState.Unchecked
        tscmd_FontKover.CheckState = CheckState.Unchecked
        tscmd_VonalkodLegyen.CheckState = CheckState.Unchecked
        tscmd.CheckState = segedChkBox
    End Sub

    Private Sub tscmd_FontKover_Click(sender As Object, e As EventArgs) Handles tscmd_FontKover.Click
        SetFontStyleState(sender)
    End Sub

    Private Sub tscmd_FontAlahuzott_Click(sender As Object, e As EventArgs) Handles tscmd_FontAlahuzott.Click
        'Aláhúzott
        SetFontStyleState(sender)
    End Sub

    Private Sub tscmd_FontDuplaSzeles_Click(sender As Object, e As EventArgs)

        'Kiírandó szöveg dupla szélességű betűvel
        SetFontStyleState(sender)
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles tscmd_Torol.Click
        ' Disposing removes the control from its parent; no event is raised to tell the container.
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Raised with this control as sender, so a handler shared by several instances can tell which
    ''' one asked to move.
    ''' </summary>
    Public Event FelEgyel(sender As Object, e As EventArgs)

    Public Event LeEgyel(sender As Object, e As EventArgs)


    Private Sub tscmd_FelEgyel_Click(sender As Object, e As EventArgs) Handles tscmd_FelEgyel.Click
        RaiseEvent FelEgyel(Me, EventArgs.Empty)
    End Sub

    Private Sub tscmd_LeEgyel_Click(sender As Object, e As EventArgs) Handles tscmd_LeEgyel.Click
        RaiseEvent LeEgyel(Me, EventArgs.Empty)
    End Sub


    Private Sub tscmb_MezoKivalaszt_Click(sender As Object, e As EventArgs) Handles tscmb_MezoKivalaszt.Click

    End Sub

    ''' <summary>
    ''' The type is always looked up in pt_v_m_bizonylat_tetel, whatever the source, and single
    ''' quotes are doubled inside the literal. When no row comes back, the sum and decimals states
    ''' are left as they were.
    ''' </summary>
    Private Sub tscmb_MezoKivalaszt_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tscmb_MezoKivalaszt.SelectedIndexChanged
        Dim myDt As DataTable
        myDt = pt.SQL.Sql2DataTable("SELECT data_type FROM information_schema.columns WHERE table_name = 'pt_v_m_bizonylat_tetel' AND column_name = '" & Replace(tscmb_MezoKivalaszt.Text, "'", "''") & "' LIMIT 1", False, Nothing)
        If myDt.Rows.Count = 1 Then
            If pt.SQL.IsNumericType(myDt.Rows(0)("data_type")) Then
                tscmd_AdjaOssze.Enabled = True
                tstxt_TizedesekSzama.Enabled = True
            Else
                tscmd_AdjaOssze.Enabled = False
                tstxt_TizedesekSzama.Enabled = False
            End If
        End If
    End Sub


    Private Sub txt_NyomtatandoSzoveg_Click(sender As Object, e As EventArgs) Handles txt_NyomtatandoSzoveg.Click

    End Sub

    ''' <summary>
    ''' Opens a text prompt prefilled with the current text; the box changes only when the prompt
    ''' returns OK.
    ''' </summary>
    Private Sub txt_NyomtatandoSzoveg_DoubleClick(sender As Object, e As EventArgs) Handles txt_NyomtatandoSzoveg.DoubleClick
        Dim myStr As String = txt_NyomtatandoSzoveg.Text
        If pt.SzovegBeker(myStr, txt_NyomtatandoSzoveg.ToolTipText, "", False, "", False, False) = Windows.Forms.DialogResult.OK Then
            txt_NyomtatandoSzoveg.Text = myStr
        End If
    End Sub

    ''' <summary>
    ''' Produces a Controls element holding one Control element per visible item, in toolbar order.
    ''' Buttons store Checked as True or False, and the text, combo and dropdown items store their
    ''' Text. Other item types, such as separators, get a Name but no Value.
    ''' </summary>
    Public Function BeallitasokXmlbe() As String
        ' Create the root XDocument
        Dim xmlDoc As New XDocument()

        ' Create the Controls element
        Dim controlsElement As New XElement("Controls")

        For Each myElem As ToolStripItem In Me.ToolStrip1.Items
            If myElem.Visible = True Then
                Dim newControlElement As New XElement("Control")
                newControlElement.SetAttributeValue("Name", myElem.Name)

                ' Add Value attribute based on control type
                If TypeOf myElem Is ToolStripButton Then
                    newControlElement.SetAttributeValue("Value", CType(myElem, ToolStripButton).Checked.ToString())
                ElseIf TypeOf myElem Is ToolStripTextBox Then
                    newControlElement.SetAttributeValue("Value", CType(myElem, ToolStripTextBox).Text)
                ElseIf TypeOf myElem Is ToolStripComboBox Then
                    newControlElement.SetAttributeValue("Value", CType(myElem, ToolStripComboBox).Text)
                ElseIf TypeOf myElem Is ToolStripDropDownButton Then
                    newControlElement.SetAttributeValue("Value", CType(myElem, ToolStripDropDownButton).Text)
                End If

                controlsElement.Add(newControlElement)
            End If
        Next
        ' Add the Controls element to the XDocument
        xmlDoc.Add(controlsElement)
        ' Output the XML string
        Return xmlDoc.ToString()
    End Function

    ''' <summary>
    ''' Only items that are currently visible are restored, so the mode must be applied first. The
    ''' dropdown gets only its caption back; eValasztottUzemmod and the menu checks are not changed
    ''' here.
    ''' </summary>
    Public Sub BeallitasokXmlbol(xmlString As String)
        Dim xmlDoc As XDocument = XDocument.Parse(xmlString)

        ' Extract control data
        Dim controlsData = xmlDoc.Element("Controls").Elements("Control")


        For Each controlData In controlsData
            Dim controlName = controlData.Attribute("Name").Value
            Dim controlValue = controlData.Attribute("Value").Value

            ' Find the corresponding control
            Dim control = ToolStrip1.Items.OfType(Of ToolStripItem).FirstOrDefault(Function(c) c.Name = controlName)
            If Not control Is Nothing Then
                If control.Visible Then

                    ' Set the control value based on type
                    If TypeOf control Is ToolStripButton Then
                        ' Boolean.Parse accepts the True and False strings that BeallitasokXmlbe
                        ' writes.
                        CType(control, ToolStripButton).Checked = Boolean.Parse(controlValue)
                    ElseIf TypeOf control Is ToolStripTextBox Then
                        CType(control, ToolStripTextBox).Text = controlValue
                    ElseIf TypeOf control Is ToolStripComboBox Then
                        CType(control, ToolStripComboBox).Text = controlValue
                    ElseIf TypeOf control Is ToolStripDropDownButton Then
                        CType(control, ToolStripDropDownButton).Text = controlValue
                    End If

                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Mirrors the barcode handler: checking new line clears barcode, so the two are never both
    ''' checked.
    ''' </summary>
    Private Sub tscmd_UjSortKezd_Click(sender As Object, e As EventArgs) Handles tscmd_UjSortKezd.Click
        If tscmd_UjSortKezd.CheckState = CheckState.Checked Then
            tscmd_VonalkodLegyen.CheckState = CheckState.Unchecked
        End If
    End Sub
End Class
