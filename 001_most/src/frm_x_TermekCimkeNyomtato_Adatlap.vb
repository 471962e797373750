' Lets the user pick a saved label profile, a label size and a printer, choose which item fields
' go on the label, and then print barcode labels for a batch of items. The caller fills
' aNyomtatandoCimkeAdatok before showing the form. A timer started when the form becomes visible
' fills the lists, totals the label counts and restores the last used profile. The profile's XML
' then sets the content panel's controls, with each field's font or the barcode height kept in
' that control's Tag. Edits enable the save button, and saving writes the panel back to the
' profile row as XML. OK validates, saves and sends each item to the label printer class, while
' preview sends only the first item.
Imports Devart.Data.PostgreSql
Imports System.IO
Imports System.ComponentModel ' A TYPE kiolvasásához
Imports System.Xml.Serialization ' XML -> Objektum konverzióhoz
Imports System.Xml ' XML tartalom kereséshez
Imports System.Data
Imports System.Drawing.Printing ' Nyomtatási dokumentum

Public Class frm_x_TermekCimkeNyomtato_Adatlap

    ' Ez csak eldobandó adat típus!
    Public Structure NyomtatandoCimkeAdat
        ''' <summary>
        ''' Item id handed to the label printer as the item whose data is printed.
        ''' </summary>
        Dim nPt_t_tetel_id As Int32
        ''' <summary>
        ''' Copies to print for this item; the load timer raises zero or negative values to 1.
        ''' </summary>
        Dim nCimkekSzama As Int32
    End Structure
    ''' <summary>
    ''' Label printer helper. The load timer replaces it, and OK and preview give it a reference
    ''' back to this form before each print call.
    ''' </summary>
    Dim cP As cls_VonalkodCimkeNyomtato = New cls_VonalkodCimkeNyomtato
    ''' <summary>
    ''' Must be filled by the caller before the form is shown, because the load timer reads its
    ''' bounds. Preview always uses element 0.
    ''' </summary>
    Public aNyomtatandoCimkeAdatok() As NyomtatandoCimkeAdat = Nothing


    ''' <summary>
    ''' While OK is disabled (printing has started), closing asks first and returns Cancel;
    ''' otherwise the form just closes. Either way FormClosing still checks for unsaved profile
    ''' edits.
    ''' </summary>
    Private Sub cmd_Megsem_Click(sender As Object, e As System.EventArgs) Handles cmd_Megsem.Click
        If Not cmd_Rendben.Enabled Then
            ' The question shown is the button's own tooltip text.
            If pt_MsgBox.MsgBox(pt.K(Me.ToolTip1.GetToolTip(sender)), MsgBoxStyle.Question + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                Me.Close()
            End If

        Else
            Me.Close()
        End If
    End Sub

    Private Sub frm_x_TermekCimkeNyomtato_Adatlap_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        ' Fejlesztési segéd adatmező
        txt_xml.Visible = pt.Fejlesztes

        Me.Text = pt_dic.x("Vonalkód címke nyomtatás")
    End Sub

    Private Sub frm_x_TermekCimkeNyomtato_Adatlap_VisibleChanged(sender As Object, e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            ' Each time the form becomes visible the timer is restarted, so the setup in the tick
            ' runs again and the profile is reloaded.
            tmr_Load.Enabled = True ' Csak utólag a visible-re van a dolog kötve, hogy a form-unk első betöltésekor biztokan ne legyen keret!
        End If
    End Sub

    Private Sub tmr_Load_Tick(sender As Object, e As System.EventArgs) Handles tmr_Load.Tick
        ' Switched off first so the setup runs once per showing rather than on every interval.
        tmr_Load.Enabled = False
        ' Inicializáljuk az adatstruktúrát

        cP = New cls_VonalkodCimkeNyomtato
        ' The lists must be filled before the stored selection is applied below, and before the
        ' profile XML selects items in them by text.
        cP.NyomtatottCimke_Funkcio2Combo(cmb_CimkeFunkcio)
        cP.NyomtatottCimke_Meret2Combo(cmb_CimkeMerete)
        pt.PrinterList2Combo(cmb_Vonalkod_Nyomtato, True, False, False)

        If Not pt.Cikkszamhasznalata Then
            ' With article numbers off, the checkbox is also cleared. Profile loading at the end
            ' of this method sets checkboxes from the XML again, and the unit-price and
            ' article-number boxes are cleared after that.
            cmd_TetelCikkszamFont.Enabled = False
            chk_TetelCikkszamNyomtatasa.Enabled = False
            chk_TetelCikkszamNyomtatasa.CheckState = CheckState.Unchecked
        End If

        ' Unlike the article-number case above, the barcode checkboxes keep their state here and
        ' are only disabled.
        If Not pt.Vonalkodhasznalata Then
            cmd_VonalkodMagassaga.Enabled = False
            cmd_VonalkodOlvashatoFont.Enabled = False
            chk_VonalkodNyomtatas.Enabled = False
            chk_VonalkodOlvashatoNyomtatasa.Enabled = False
        End If

        ' Megnézzük, hogy mennyi tételt kell nyomtatni!
        txt_TermekekSzama.Text = UBound(aNyomtatandoCimkeAdatok) + 1
        ' Total copies over all items. For example, counts 0, 3 and -2 become 1, 3 and 1, giving
        ' 5.
        Dim nCimkek As Int32 = 0
        For iCn As Int32 = 0 To UBound(aNyomtatandoCimkeAdatok)
            If pt.Sval(aNyomtatandoCimkeAdatok(iCn).nCimkekSzama) <= 0 Then aNyomtatandoCimkeAdatok(iCn).nCimkekSzama = 1
            nCimkek = nCimkek + aNyomtatandoCimkeAdatok(iCn).nCimkekSzama
        Next iCn
        ' OK uses this total to decide whether to ask for confirmation and to show the finished
        ' message.
        txt_CimkekSzama.Text = nCimkek

        ' The unit-price field is offered only when this stored setting is on. It is cleared here
        ' and again at the end of the profile load, because the XML could check it back.
        If pt.BVal(pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_EgysegnyiMertekegysegEsMennyisegeKezeléseTetelhez", "0")) Then
            cmd_TetelEgysegnyiArFont.Enabled = True
            chk_TetelEgysegnyiArNyomtatasa.Enabled = True
        Else
            cmd_TetelEgysegnyiArFont.Enabled = False
            chk_TetelEgysegnyiArNyomtatasa.Enabled = False
            chk_TetelEgysegnyiArNyomtatasa.CheckState = CheckState.Unchecked
        End If

        ' Rögzített számú címkét lehet nyomatni!
        If aNyomtatandoCimkeAdatok.Length = 1 Then
            ' Only a single-item batch lets the user type the number of copies; OK writes it back
            ' into element 0.
            txt_CimkekSzama.Enabled = True
            txt_CimkekSzama.ReadOnly = False
        Else
            txt_CimkekSzama.Enabled = False
            txt_CimkekSzama.ReadOnly = True
        End If

        ' Megnézzük, hogy ki lett-e választva valami! Ha igen akkor a betöltést is csinálni kell!
        pt.CmbSelectByValue(cmb_CimkeFunkcio, pt.Sval(pt.RegRead(Me.Name & "_" & cmb_CimkeFunkcio.Name, -1)))
        ' Called directly so the profile is loaded even when the stored selection did not change
        ' the index and so raised no SelectedIndexChanged.
        cmb_CimkeFunkcio_SelectedIndexChanged(cmb_CimkeFunkcio, EventArgs.Empty)


        ' Ha betöltötte, akkor semmi sem lett módosítva, ezért disabled!
        cmd_Mentes.Enabled = False

    End Sub

    ''' <summary>
    ''' Stores the chosen profile id in the registry under the same key the load timer reads, then
    ''' writes the serialized panel into that profile's row. The save button is then disabled, so
    ''' closing no longer asks.
    ''' </summary>
    Public Sub BeallitasokMentese()
        pt.RegWrite(Me.Name & "_" & cmb_CimkeFunkcio.Name, cmb_CimkeFunkcio.SelectedValue)

        ' Először mentünk
        Dim sXML As String = Me.GroupBox_SaveSettingsToXml(pnl_CimkeTartalma)
        ' The whole panel state is written to the settings XML column of the row whose id is
        ' selected in the profile list.
        pt.SQL.Sql2Execute("UPDATE pt_t_vonalkodcimke_funkcio SET [Beállítás XML]='" & pt.SqlT(sXML, -1, -1) & "' WHERE [id]=" & pt.Sval(cmb_CimkeFunkcio.SelectedValue), False, -1, True, 60, -1, "", "id")

        cmd_Mentes.Enabled = False
    End Sub

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click

        ' Validation runs first, so nothing is saved or printed while a required choice is
        ' missing.
        If Not UrlapOk() Then Exit Sub

        ' The printer helper gets this form before any print call.
        cP.frmFrm_x_TermekCimkeNyomtato_Adatlap = Me

        ' Ha több címkét kell kinyomtani, akkor kérdéses
        If pt.Sval(txt_CimkekSzama.Text) > 1 Then
            ' The total counts copies over all items, so two items with one copy each also ask
            ' here.
            If pt_MsgBox.MsgBox(pt.K(Me.ToolTip1.GetToolTip(sender)), MsgBoxStyle.Question + MsgBoxStyle.YesNo, Me.Text) <> MsgBoxResult.Yes Then Exit Sub
        End If

        ' Saving comes before printing, so the stored profile matches the panel when the print
        ' calls receive only the profile id. It also clears the unsaved state, so the final Close
        ' does not ask.
        BeallitasokMentese()

        pt.Dolgozom(Me, True)
        ToolStripProgressBar1.Value = 0
        ' One step per item. The value is set to index + 1 before each item, so the bar is full
        ' when the last item starts.
        ToolStripProgressBar1.Maximum = UBound(aNyomtatandoCimkeAdatok) + 1

        ' Disabling OK also switches the cancel button to its confirm-before-close branch.
        cmd_Rendben.Enabled = False
        cmd_Elonezet.Enabled = False

        ' Only in the single-item case is the text box editable; the typed number overrides
        ' element 0's copy count.
        If txt_CimkekSzama.Enabled Then aNyomtatandoCimkeAdatok(0).nCimkekSzama = pt.Sval(txt_CimkekSzama.Text)

        For nIndex As Int32 = 0 To UBound(aNyomtatandoCimkeAdatok)
            ToolStripProgressBar1.Value = nIndex + 1
            ' Prints for real (no preview) each item with its own copy count.
            EgyCimkeNyomtatasa2018(nIndex, False)
        Next
        pt.Dolgozom(Me, False)

        If pt.Sval(txt_CimkekSzama.Text) > 1 Then
            pt_MsgBox.MsgBox("Kész: " & Me.ToolTip1.GetToolTip(sender), MsgBoxStyle.Information, Me.Text)
        End If
        Me.Close() ' Még maradhatna nyitva


    End Sub

    Private Sub StatusStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles StatusStrip1.ItemClicked

    End Sub

    Private Sub StatusStrip1_Resize(sender As Object, e As System.EventArgs) Handles StatusStrip1.Resize
        ' Keeps the progress bar as wide as the status strip.
        ToolStripProgressBar1.Size = New Size(StatusStrip1.Width, 16)
    End Sub

    Private Sub cmbFont_SelectedIndexChanged(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Preview uses only the first item and does not save the profile.
    ''' </summary>
    Private Sub cmd_Elonezet_Click(sender As Object, e As EventArgs) Handles cmd_Elonezet.Click
        If UrlapOk() Then
            cP.frmFrm_x_TermekCimkeNyomtato_Adatlap = Me
            EgyCimkeNyomtatasa2018(0, True)
        End If

    End Sub

    Private Sub EgyCimkeNyomtatasa2018(nIndex As Int32, lElonezet As Boolean)

        ' Passes the profile id, the item id, the copy count, the printer name as shown in the
        ' list, and the preview flag.
        cP.TermekCimkenyomtatas2024(cmb_CimkeFunkcio.SelectedValue, aNyomtatandoCimkeAdatok(nIndex).nPt_t_tetel_id, aNyomtatandoCimkeAdatok(nIndex).nCimkekSzama, cmb_Vonalkod_Nyomtato.Text, lElonezet)

    End Sub

    ''' <summary>
    ''' Checks run in order, and the first failure marks its control on the error provider and
    ''' returns False. The order is profile, size, at least one checked field, price mode when price
    ''' is printed, then printer.
    ''' </summary>
    Public Function UrlapOk() As Boolean
        ' Clears marks from an earlier check so only the current problem is shown.
        ErrorProvider1.Clear()
        ' A címkefunkció kötelező

        If pt.ComboBoxUres(cmb_CimkeFunkcio, ErrorProvider1, False, Nothing) Then Return False

        If pt.ComboBoxUres(cmb_CimkeMerete, ErrorProvider1, False, Nothing) Then Return False

        ' Valamit ki kell nyomtatni
        Dim lValaminekKivannaNyomatva As Boolean = False
        ' Only direct children of the content panel that are CheckBoxes count. Any one checked box
        ' is enough.
        For Each con As Control In pnl_CimkeTartalma.Controls
            If TypeOf con Is CheckBox Then
                If CType(con, CheckBox).Checked Then
                    lValaminekKivannaNyomatva = True
                    Exit For
                End If
            End If
        Next

        If Not lValaminekKivannaNyomatva Then
            ' The error is attached to the item-name checkbox as the place to start.
            pt.SetError(Me.chk_TetelMegnevezesNyomtatasa, ErrorProvider1, "Legalább egy adatmezőt ki kell nyomtatni.")
            Return False

        Else

            ' Itt bizony az ár mód kötelező!
            If chk_ArNyomtatasa.CheckState = CheckState.Checked Then
                ' A price mode is required only when the price checkbox is checked.
                If cmb_ArNyomtatasaMod.SelectedIndex < 0 Then
                    pt.SetError(Me.cmb_ArNyomtatasaMod, ErrorProvider1, "Nincs kiválasztva, hogy az árat hogyan is kellene nyomatni.")
                    Return False ' Ez túl kritikus, hogy csak úgy tovább lehessen lépni!
                End If
            End If

            If pt.ComboBoxUres(cmb_Vonalkod_Nyomtato, ErrorProvider1, False, Nothing) Then Return False

        End If

        Return True

    End Function

    Private Sub lnk_BalMargo_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
        cP.BalMargoBeallitasa()
    End Sub

    Private Sub lnk_MargokAllitasa_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_MargokAllitasa.LinkClicked
        ' Opens the margin menu next to the link; its items call the printer helper's margin
        ' setters.
        pt.GombhozTartozoMenuMegjelenitese(sender, cmnu_MargoAllitas, True)
    End Sub

    Private Sub BalOldaliMargóToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles BalOldaliMargóToolStripMenuItem.Click
        cP.BalMargoBeallitasa()
    End Sub

    Private Sub FelsőMargóToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles FelsőMargóToolStripMenuItem.Click
        cP.FelsoMargoBeallitasa()
    End Sub

    Private Sub cmd_FejlecSzovegFont_Click(sender As System.Object, e As System.EventArgs) Handles cmd_FejlecSzovegFont.Click
        FontBeallitasDialogus(sender, Me.txt_FejlecSzoveg)
    End Sub

    ''' <summary>
    ''' A field's font is kept as a string in the Tag of the control that represents the field. The
    ''' dialog starts from that font, and on OK the new font is written back and the profile is
    ''' marked modified. Because the save routine stores every Tag, the font travels with the
    ''' profile.
    ''' </summary>
    Private Sub FontBeallitasDialogus(cmd_Gomb As Button, cnt_CelElem As Control)
        Dim dlgFont As FontDialog = New FontDialog
        dlgFont.Font = cP.XmlStringToFont(cnt_CelElem.Tag)
        If dlgFont.ShowDialog = Windows.Forms.DialogResult.OK Then
            cnt_CelElem.Tag = cP.FontToXmlString(dlgFont.Font)
            cmd_Mentes.Enabled = True
        End If
    End Sub

    Private Sub lnk_CimkefunkcioFelvitele_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)

    End Sub

    ''' <summary>
    ''' Price-related inputs are enabled only while price printing is checked. Profile loading also
    ''' fires this, and the load handler clears the save button afterwards.
    ''' </summary>
    Private Sub chk_ArNyomtatasa_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chk_ArNyomtatasa.CheckedChanged
        cmd_Mentes.Enabled = True
        Dim lEnabled As Boolean
        If chk_ArNyomtatasa.CheckState = CheckState.Checked Then
            lEnabled = True
        Else
            lEnabled = False
        End If
        cmb_ArNyomtatasaMod.Enabled = lEnabled
        txt_ArNyomtatasaFelettiSzoveg.Enabled = lEnabled
        cmd_ArNyomtatasaFelettiSzovegFont.Enabled = lEnabled
        cmd_ArNyomtatasaFont.Enabled = lEnabled
    End Sub

    Private Sub lnk_CimkefunkcioTorlese_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)

    End Sub


    ''' <summary>
    ''' Turns each direct child of the panel into one entry holding its name, a value string and its
    ''' Tag. The list is then serialized to an XML string.
    ''' </summary>
    Private Function GroupBox_SaveSettingsToXml(pnl As Panel) As String
        Dim settings As New List(Of GroupBox_ControlSetting)()
        For Each control As Control In pnl.Controls
            Dim controlSetting As New GroupBox_ControlSetting()
            controlSetting.Name = control.Name
            If TypeOf control Is CheckBox Then
                controlSetting.Value = CType(control, CheckBox).Checked.ToString()
            ElseIf TypeOf control Is RadioButton Then
                controlSetting.Value = CType(control, RadioButton).Checked.ToString()
            ElseIf TypeOf control Is ComboBox Then
                ' The combo's text is stored, not its value; loading selects the item again by
                ' this text.
                controlSetting.Value = CType(control, ComboBox).Text?.ToString()
            ElseIf TypeOf control Is TextBox Then
                controlSetting.Value = CType(control, TextBox).Text?.ToString()
            ElseIf TypeOf control Is NumericUpDown Then
                ' Stored as text; loading converts it back to an integer and range-checks it.
                controlSetting.Value = CType(control, NumericUpDown).Text?.ToString()
            End If
            ' Every control gets an entry, including types without a value branch, whose Value
            ' stays Nothing while the Tag is kept.
            If Not IsNothing(controlSetting) Then
                controlSetting.Tag = control.Tag?.ToString() ' Ez egy plusz itt
                settings.Add(controlSetting)
            End If
        Next

        Dim serializer As New XmlSerializer(GetType(List(Of GroupBox_ControlSetting)))
        Using textWriter As New StringWriter()
            serializer.Serialize(textWriter, settings)
            Return textWriter.ToString()
        End Using
    End Function

    ''' <summary>
    ''' One saved control. The Name is used to find the control again on load, Value holds its state
    ''' as a string, and Tag holds its font string or barcode height.
    ''' </summary>
    Public Class GroupBox_ControlSetting
        Public Property Name As String
        Public Property Value As String
        Public Property Text As String
        Public Property Tag As String ' Ez egy plusz itt

    End Class

    ''' <summary>
    ''' Walks the controls recursively, so nested children are included, but only CheckBox,
    ''' RadioButton and ComboBox pass the outer test. For combos it stores the selected item's text.
    ''' </summary>
    Private Function GetControlSettings(controls As Control.ControlCollection) As List(Of GroupBox_ControlSetting)
        Dim settings As New List(Of GroupBox_ControlSetting)()
        For Each control As Control In controls
            If TypeOf control Is CheckBox OrElse TypeOf control Is RadioButton OrElse TypeOf control Is ComboBox Then
                Dim controlSetting As New GroupBox_ControlSetting()
                controlSetting.Name = control.Name
                If TypeOf control Is CheckBox Then
                    controlSetting.Value = CType(control, CheckBox).Checked.ToString()
                ElseIf TypeOf control Is RadioButton Then
                    controlSetting.Value = CType(control, RadioButton).Checked.ToString()
                ElseIf TypeOf control Is ComboBox Then
                    controlSetting.Value = CType(control, ComboBox).SelectedItem?.ToString()
                ElseIf TypeOf control Is TextBox Then
                    controlSetting.Value = CType(control, TextBox).Text?.ToString()
                End If
                controlSetting.Tag = control.Tag?.ToString() ' Ez egy plusz itt
                settings.Add(controlSetting)
            End If

            If control.HasChildren Then
                settings.AddRange(GetControlSettings(control.Controls))
            End If
        Next
        Return settings
    End Function


    ''' <summary>
    ''' First resets every direct child of the panel to an empty state, then applies the saved
    ''' entries, so anything missing from the XML stays reset.
    ''' </summary>
    Private Sub Panel_LoadSettingsFromXml(panel As Panel, xml As String)
        For Each c As Control In panel.Controls
            If TypeOf c Is CheckBox Then
                CType(c, CheckBox).Checked = False
            ElseIf TypeOf c Is RadioButton Then
                CType(c, RadioButton).Checked = False
            ElseIf TypeOf c Is ComboBox Then
                CType(c, ComboBox).SelectedIndex = -1
            ElseIf TypeOf c Is TextBox Then
                CType(c, TextBox).Text = ""
            ElseIf TypeOf c Is NumericUpDown Then
                ' 15 is also the fallback used for out-of-range saved numbers below.
                CType(c, NumericUpDown).Value = CDec("15")
            End If
            ' Tags are cleared too, so a field has no font or barcode height unless the profile
            ' supplies one.
            c.Tag = ""
        Next
        ' An empty profile leaves the panel in its reset state.
        If String.IsNullOrEmpty(xml) Then Exit Sub

        Dim serializer As New XmlSerializer(GetType(List(Of GroupBox_ControlSetting)))
        Dim settings As List(Of GroupBox_ControlSetting)
        Using textReader As New StringReader(xml)
            ' XmlSerializer throws on XML that does not match the list type, and nothing here
            ' catches it.
            settings = CType(serializer.Deserialize(textReader), List(Of GroupBox_ControlSetting))
        End Using

        ' A GroupBox-on belüli összes checkbox, radiobutton, és combobox értékét betöltjük!

        For Each setting As GroupBox_ControlSetting In settings
            ' Searching all children also finds nested controls, and the first match by name is
            ' used. Saved names with no matching control are skipped.
            Dim control As Control = panel.Controls.Find(setting.Name, True).FirstOrDefault()
            If control IsNot Nothing Then
                If TypeOf control Is CheckBox Then
                    ' Boolean.Parse reads the True/False text written by the save routine.
                    CType(control, CheckBox).Checked = Boolean.Parse(setting.Value)
                    control.Tag = setting.Tag
                ElseIf TypeOf control Is RadioButton Then
                    CType(control, RadioButton).Checked = Boolean.Parse(setting.Value)
                    control.Tag = setting.Tag
                ElseIf TypeOf control Is ComboBox Then
                    pt.CmbSelect(CType(control, ComboBox), setting.Value, False, False)
                    control.Tag = setting.Tag
                ElseIf TypeOf control Is TextBox Then
                    CType(control, TextBox).Text = setting.Value
                    control.Tag = setting.Tag
                ElseIf TypeOf control Is NumericUpDown Then
                    ' Saved numbers from 1 to 250 are kept and others become 15. For example, "40"
                    ' stays 40, while "0" and "300" both become 15.
                    Dim nValue As Integer = CInt(setting.Value)
                    If nValue < 1 Or nValue > 250 Then nValue = 15
                    CType(control, NumericUpDown).Value = nValue
                    control.Tag = setting.Tag
                End If
            Else

                ' Mindegyik element megvan eddig, de ha esetleg nincsen meg akkor nem gond!
            End If
        Next

        ' These run after the XML, since the XML may have checked options that are switched off in
        ' the settings; the clearing done in the load timer came before this.
        If Not chk_TetelEgysegnyiArNyomtatasa.Enabled Then chk_TetelEgysegnyiArNyomtatasa.CheckState = CheckState.Unchecked
        ' The same holds for the article-number option when article numbers are switched off.
        If Not pt.Cikkszamhasznalata Then chk_TetelCikkszamNyomtatasa.CheckState = CheckState.Unchecked
    End Sub
    ''' <summary>
    ''' When a real profile id is selected, its row is read and its XML is shown in the development
    ''' box and applied to the panel. With no selection only the development box is cleared, and the
    ''' panel keeps its previous state.
    ''' </summary>
    Private Sub cmb_CimkeFunkcio_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_CimkeFunkcio.SelectedIndexChanged
        If pt.Sval(cmb_CimkeFunkcio.SelectedValue) > 0 Then
            Dim dtCsoport As DataTable = pt.SQL.Sql2DataTable("SELECT * FROM pt_t_vonalkodcimke_funkcio WHERE [id]=" & pt.Sval(cmb_CimkeFunkcio.SelectedValue) & " " & "LIMIT 1", False, Nothing)
            txt_xml.Text = dtCsoport.Rows(0).Item("Beállítás XML")
            Panel_LoadSettingsFromXml(Me.pnl_CimkeTartalma, dtCsoport.Rows(0).Item("Beállítás XML"))
            ' Mivel betöltünk, Ezért eddig semmi sem lett módosítva:
            cmd_Mentes.Enabled = False
        Else
            txt_xml.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Gives every child of the panel the same font, starting from the header text's font. The
    ''' barcode checkbox is skipped because its Tag holds the barcode height.
    ''' </summary>
    Private Sub lnk_OsszesFontlegyenEgyforma_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_OsszesFontlegyenEgyforma.LinkClicked
        Dim dlgFont As FontDialog = New FontDialog
        dlgFont.Font = cP.XmlStringToFont(txt_FejlecSzoveg.Tag)
        If dlgFont.ShowDialog = Windows.Forms.DialogResult.OK Then
            For Each conChild As Control In pnl_CimkeTartalma.Controls
                If conChild.Name <> chk_VonalkodNyomtatas.Name Then conChild.Tag = cP.FontToXmlString(dlgFont.Font)
            Next
            cmd_Mentes.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' This and the change handlers below only mark the profile as modified, which FormClosing
    ''' checks before letting the form close.
    ''' </summary>
    Private Sub txt_FejlecSzoveg_TextChanged(sender As Object, e As EventArgs) Handles txt_FejlecSzoveg.TextChanged
        cmd_Mentes.Enabled = True
    End Sub


    Private Sub chk_TetelMegnevezesNyomtatasa_CheckedChanged(sender As Object, e As EventArgs) Handles chk_TetelMegnevezesNyomtatasa.CheckedChanged
        cmd_Mentes.Enabled = True
    End Sub

    Private Sub chk_TeteMegjegyzesNyomtatas_CheckedChanged(sender As Object, e As EventArgs) Handles chk_TeteMegjegyzesNyomtatas.CheckedChanged
        cmd_Mentes.Enabled = True
    End Sub

    Private Sub chk_TetelCikkszamNyomtatasa_CheckedChanged(sender As Object, e As EventArgs) Handles chk_TetelCikkszamNyomtatasa.CheckedChanged
        cmd_Mentes.Enabled = True
    End Sub

    Private Sub cmb_ArNyomtatasaMod_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_ArNyomtatasaMod.SelectedIndexChanged
        cmd_Mentes.Enabled = True
    End Sub

    Private Sub chk_TetelEgysegnyiArNyomtatasa_CheckedChanged(sender As Object, e As EventArgs) Handles chk_TetelEgysegnyiArNyomtatasa.CheckedChanged
        cmd_Mentes.Enabled = True
    End Sub

    Private Sub chk_VonalkodNyomtatas_CheckedChanged(sender As Object, e As EventArgs) Handles chk_VonalkodNyomtatas.CheckedChanged
        cmd_Mentes.Enabled = True
    End Sub

    Private Sub chk_VonalkodOlvashatoNyomtatasa_CheckedChanged(sender As Object, e As EventArgs) Handles chk_VonalkodOlvashatoNyomtatasa.CheckedChanged
        cmd_Mentes.Enabled = True
    End Sub

    ''' <summary>
    ''' Each font button targets the control whose Tag stores that field's font.
    ''' </summary>
    Private Sub cmd_TetelMegnevezesFont_Click(sender As Object, e As EventArgs) Handles cmd_TetelMegnevezesFont.Click
        FontBeallitasDialogus(sender, Me.chk_TetelMegnevezesNyomtatasa)
    End Sub

    Private Sub cmd_TeteMegjegyzesFont_Click(sender As Object, e As EventArgs) Handles cmd_TeteMegjegyzesFont.Click
        FontBeallitasDialogus(sender, Me.chk_TeteMegjegyzesNyomtatas)
    End Sub

    Private Sub cmd_TetelCikkszamFont_Click(sender As Object, e As EventArgs) Handles cmd_TetelCikkszamFont.Click
        FontBeallitasDialogus(sender, Me.chk_TetelCikkszamNyomtatasa)
    End Sub

    Private Sub cmd_ArNyomtatasaFont_Click(sender As Object, e As EventArgs) Handles cmd_ArNyomtatasaFont.Click
        ' The price font is kept on the price mode combo.
        FontBeallitasDialogus(sender, Me.cmb_ArNyomtatasaMod)
    End Sub

    Private Sub cmd_VonalkodOlvashatoFont_Click(sender As Object, e As EventArgs) Handles cmd_VonalkodOlvashatoFont.Click
        FontBeallitasDialogus(sender, Me.chk_VonalkodOlvashatoNyomtatasa)
    End Sub

    Private Sub cmd_TetelEgysegnyiArFont_Click(sender As Object, e As EventArgs) Handles cmd_TetelEgysegnyiArFont.Click
        FontBeallitasDialogus(sender, Me.chk_TetelEgysegnyiArNyomtatasa)
    End Sub

    ''' <summary>
    ''' With unsaved profile edits, answering No cancels the close. OK saves before closing, so it
    ''' does not ask.
    ''' </summary>
    Private Sub frm_x_TermekCimkeNyomtato_Adatlap_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If cmd_Mentes.Enabled Then ' Ha nem mentett formot akarnak bezárni:
            If pt_MsgBox.MsgBox("A '" & Me.grp_CimkeTartalma.Text & "'-ban a változtatások nem lettek elmentve. Ennek ellenére adatlap bezárása?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then

            Else
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub cmd_Mentes_Click(sender As Object, e As EventArgs) Handles cmd_Mentes.Click
        ' Saving also requires a valid form, so a profile cannot be stored without a size, a
        ' printer and at least one field.
        If UrlapOk() Then BeallitasokMentese()
    End Sub

    Private Sub cmb_CimkeMerete_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_CimkeMerete.SelectedIndexChanged
        cmd_Mentes.Enabled = True
    End Sub

    Private Sub cmd_ArNyomtatasaFelettiSzovegFont_Click(sender As Object, e As EventArgs) Handles cmd_ArNyomtatasaFelettiSzovegFont.Click
        FontBeallitasDialogus(sender, Me.txt_ArNyomtatasaFelettiSzoveg)
    End Sub

    Private Sub lnk_CimkeMeretFelvitel_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)

    End Sub

    Private Sub lnk_CimkeMeretModositas_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)

    End Sub

    Private Sub lnk_CimkeMeretTorles_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)

    End Sub

    Private Sub cmd_VonalkodMagassaga_Click(sender As Object, e As EventArgs) Handles cmd_VonalkodMagassaga.Click

        ' The barcode height is kept in the barcode checkbox's Tag. InputBox returns an empty
        ' string when cancelled, which leaves it unchanged.
        Dim sVonalkodMagassaga As String = InputBox(Me.ToolTip1.GetToolTip(sender), Me.Text, Me.chk_VonalkodNyomtatas.Tag)
        If sVonalkodMagassaga <> "" Then
            Dim nVonalkodMagassaga As Int32 = pt.Sval(sVonalkodMagassaga)
            ' For example, "12" is stored as 12, while "2" or "40" only shows the message.
            If nVonalkodMagassaga >= 3 And nVonalkodMagassaga <= 30 Then
                Me.chk_VonalkodNyomtatas.Tag = nVonalkodMagassaga
                cmd_Mentes.Enabled = True
            Else
                pt_MsgBox.MsgBox("A vonalkód magassága 3-30mm " & " lehet.", MsgBoxStyle.Exclamation, Me.Text)
            End If
        End If

    End Sub
    ''' <summary>
    ''' The row is deleted by matching the name shown in the list, not its id. The list is then
    ''' refilled.
    ''' </summary>
    Private Sub Usr_FelvitelModositasTorlesLinkek1_TorlesKlikk() Handles Usr_FelvitelModositasTorlesLinkek1.TorlesKlikk
        If pt.Sval(Me.cmb_CimkeFunkcio.SelectedValue) > 0 Then
            If pt_MsgBox.MsgBox(Usr_FelvitelModositasTorlesLinkek1.ToolTipText & vbCrLf & vbCrLf & Usr_FelvitelModositasTorlesLinkek1.lnk_Torles.Text & ": " & cmb_CimkeFunkcio.Text, MsgBoxStyle.Question + MsgBoxStyle.YesNo, pt.R(lbl_CimkeFunkcio.Text)) = MsgBoxResult.Yes Then
                pt.SQL.Sql2Execute("DELETE FROM pt_t_vonalkodcimke_funkcio WHERE [Címkefunkció elnevezése]='" & pt.SqlT(cmb_CimkeFunkcio.Text, -1, -1) & "' ", False, -1, True, 60, -1, "", "id")
                cP.NyomtatottCimke_Funkcio2Combo(cmb_CimkeFunkcio)
            End If
        End If

    End Sub

    ''' <summary>
    ''' The name is passed to the SQL text helper with 30, which matches the 30-character SLeft used
    ''' to find the new entry again.
    ''' </summary>
    Private Sub Usr_FelvitelModositasTorlesLinkek1_FelvitelKlikk() Handles Usr_FelvitelModositasTorlesLinkek1.FelvitelKlikk
        Dim sCimkeFunyeve As String = InputBox(Usr_FelvitelModositasTorlesLinkek1.ToolTipText & vbCrLf & vbCrLf & Usr_FelvitelModositasTorlesLinkek1.lnk_Felvitel.Text & ":", pt.R(lbl_CimkeFunkcio.Text), "")
        If sCimkeFunyeve <> "" Then
            pt.SQL.Sql2Execute("INSERT INTO pt_t_vonalkodcimke_funkcio SET [Címkefunkció elnevezése]='" & pt.SqlT(sCimkeFunyeve, -1, 30) & "' ", True, -1, True, 60, -1, "", "id")
            cP.NyomtatottCimke_Funkcio2Combo(cmb_CimkeFunkcio)
            ' After the list is refilled, the new profile is found again by its stored name.
            pt.CmbSelect(cmb_CimkeFunkcio, pt.SLeft(pt.Strim(sCimkeFunyeve), 30), False, False)
        End If
    End Sub

    Private Sub Usr_FelvitelModositasTorlesLinkek1_Load(sender As Object, e As EventArgs) Handles Usr_FelvitelModositasTorlesLinkek1.Load

    End Sub

    ''' <summary>
    ''' Renames the selected profile by id, refills the list and selects the entry by its new name.
    ''' </summary>
    Private Sub Usr_FelvitelModositasTorlesLinkek1_ModositasKlikk() Handles Usr_FelvitelModositasTorlesLinkek1.ModositasKlikk
        If pt.Sval(Me.cmb_CimkeFunkcio.SelectedValue) > 0 Then
            Dim sCimkeFunyeve As String = InputBox(Usr_FelvitelModositasTorlesLinkek1.ToolTipText & vbCrLf & vbCrLf & Usr_FelvitelModositasTorlesLinkek1.lnk_Modositas.Text, Me.Text, cmb_CimkeFunkcio.Text)
            If sCimkeFunyeve <> "" Then
                pt.SQL.Sql2Execute("UPDATE pt_t_vonalkodcimke_funkcio SET [Címkefunkció elnevezése]='" & pt.SqlT(sCimkeFunyeve, -1, 30) & "' WHERE [id]=" & pt.Sval(Me.cmb_CimkeFunkcio.SelectedValue), True, -1, True, 60, -1, "", "id")
                cP.NyomtatottCimke_Funkcio2Combo(cmb_CimkeFunkcio)
                pt.CmbSelect(cmb_CimkeFunkcio, sCimkeFunyeve, False, False)
            End If
        End If

    End Sub

    Private Sub Usr_FelvitelModositasTorlesLinkek2_Load(sender As Object, e As EventArgs) Handles Usr_FelvitelModositasTorlesLinkek2.Load

    End Sub

    ''' <summary>
    ''' The size is added in its own form. On OK the list is refilled and the new row is selected by
    ''' the id that form reports.
    ''' </summary>
    Private Sub Usr_FelvitelModositasTorlesLinkek2_FelvitelKlikk() Handles Usr_FelvitelModositasTorlesLinkek2.FelvitelKlikk
        Dim newfrm As frm_x_TermekCimkeNyomtato_Adatlap_CimkeMeret_Adatlap = New frm_x_TermekCimkeNyomtato_Adatlap_CimkeMeret_Adatlap
        Dim eRet As DialogResult = pt.ShowForm(newfrm, ToolTip1, Me, Usr_FelvitelModositasTorlesLinkek2.lnk_Felvitel, True, True)
        If eRet = DialogResult.OK Then
            cP.NyomtatottCimke_Meret2Combo(cmb_CimkeMerete)
            pt.CmbSelectByValue(cmb_CimkeMerete, newfrm.nLastInsertedId)
        End If

    End Sub

    ''' <summary>
    ''' Passes the current size id to the form, and after OK selects that same id in the refilled
    ''' list.
    ''' </summary>
    Private Sub Usr_FelvitelModositasTorlesLinkek2_ModositasKlikk() Handles Usr_FelvitelModositasTorlesLinkek2.ModositasKlikk
        If pt.Sval(cmb_CimkeMerete.SelectedValue) <= 0 Then Exit Sub
        Dim newfrm As frm_x_TermekCimkeNyomtato_Adatlap_CimkeMeret_Adatlap = New frm_x_TermekCimkeNyomtato_Adatlap_CimkeMeret_Adatlap
        newfrm.nPt_t_vonalkodcimke_meret_id = cmb_CimkeMerete.SelectedValue
        Dim eRet As DialogResult = pt.ShowForm(newfrm, ToolTip1, Me, Usr_FelvitelModositasTorlesLinkek2.lnk_Modositas, True, True)
        If eRet = DialogResult.OK Then
            cP.NyomtatottCimke_Meret2Combo(cmb_CimkeMerete)
            pt.CmbSelectByValue(cmb_CimkeMerete, newfrm.nPt_t_vonalkodcimke_meret_id)
        End If

    End Sub

    ''' <summary>
    ''' After confirmation the size row is deleted by id and the list is refilled.
    ''' </summary>
    Private Sub Usr_FelvitelModositasTorlesLinkek2_TorlesKlikk() Handles Usr_FelvitelModositasTorlesLinkek2.TorlesKlikk
        If Not (pt.Sval(Me.cmb_CimkeMerete.SelectedValue) > 0) Then Exit Sub
        If (pt_MsgBox.MsgBox("Címkeméret törlése" & ": " & cmb_CimkeMerete.Text & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes) Then
            pt.SQL.Sql2Execute("DELETE FROM pt_t_vonalkodcimke_meret WHERE [id]=" & pt.Sval(cmb_CimkeMerete.SelectedValue), False, -1, True, 60, -1, "", "id")
            cP.NyomtatottCimke_Meret2Combo(cmb_CimkeMerete)

        End If

    End Sub


    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' The print-date field's font is kept on its checkbox.
        FontBeallitasDialogus(sender, Me.chk_CimkeNyomtatasDatumNyomtat)
    End Sub

    Private Sub txt_ArNyomtatasaFelettiSzoveg_TextChanged(sender As Object, e As EventArgs) Handles txt_ArNyomtatasaFelettiSzoveg.TextChanged
        cmd_Mentes.Enabled = True
    End Sub

    Private Sub nud_TeteMegjegyzesNyomtatasMaxkar_ValueChanged(sender As Object, e As EventArgs) Handles nud_TeteMegjegyzesNyomtatasMaxkar.ValueChanged
        cmd_Mentes.Enabled = True
    End Sub

    Private Sub nud_TetelMegnevezesNyomtatasaMaxKar_ValueChanged(sender As Object, e As EventArgs) Handles nud_TetelMegnevezesNyomtatasaMaxKar.ValueChanged
        cmd_Mentes.Enabled = True
    End Sub

    ''' <summary>
    ''' KeyUp also marks the profile modified, because typing into a NumericUpDown changes Value
    ''' only once the text is validated.
    ''' </summary>
    Private Sub nud_TetelMegnevezesNyomtatasaMaxKar_KeyUp(sender As Object, e As KeyEventArgs) Handles nud_TetelMegnevezesNyomtatasaMaxKar.KeyUp
        cmd_Mentes.Enabled = True
    End Sub

    Private Sub nud_TeteMegjegyzesNyomtatasMaxkar_KeyUp(sender As Object, e As KeyEventArgs) Handles nud_TeteMegjegyzesNyomtatasMaxkar.KeyUp
        cmd_Mentes.Enabled = True
    End Sub
End Class
