' Edits one narrow print template, made of a name plus, on each tab page, a list of parameter user
' controls, and stores it in the pt_m_bizonylat_keskenysablon table as a single XML string. When
' the form becomes visible, a one-shot timer loads the row for nID and rebuilds the tab contents
' from its XML. The new-item button adds a parameter control to the current tab, and the up/down
' handlers reorder controls by child index. OK validates, serializes every tab page back to XML
' and then inserts or updates the row. The child index of each control is both its on-screen order
' and the Index stored in the XML.
Imports System.Windows.Forms
Imports System.Xml
Imports System.Xml.Linq

Public Class frm_m_BizonylatMuveletek_KeskenyNyomtatasSablonok_Adatlap
    ''' <summary>
    ''' Zero makes OK issue an INSERT and makes the load tick skip reading. A positive value loads
    ''' that row and makes OK an UPDATE restricted to it.
    ''' </summary>
    Public nID As Integer = 0 '0 -> new

    Private Sub Usr_SzovegIgazitasVizszintesen1_Load(sender As Object, e As EventArgs)

    End Sub

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        ' DialogResult is set before closing so the caller can tell a cancel from a save.
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        ' An empty name stops the save before anything is written, with ErrorProvider1 passed
        ' along for the warning.
        If TextBoxUres(txt_NyomtatNeve, ErrorProvider1, Nothing) Then Exit Sub

        ' Only parameter controls that are direct children of GroupBoxes sitting directly on the
        ' form are checked here. The first one whose BeallitasokRendben is False aborts the save
        ' silently.
        For Each ct As Windows.Forms.Control In Me.Controls
            If TypeOf (ct) Is GroupBox Then
                For Each c As Windows.Forms.Control In ct.Controls
                    If TypeOf (c) Is most.usr_PosMezoNyomtatasParameter Then
                        Dim pmn As usr_PosMezoNyomtatasParameter = c
                        If pmn.BeallitasokRendben = False Then Exit Sub
                    End If
                Next
            End If
        Next

        lbl_BetoltesAlatt.Text = "Adatok mentése..." : lbl_BetoltesAlatt.Visible = True

        ' Both the insert and the update use the same SET clause. Only the update gets a WHERE on
        ' nID.
        Dim SQLcomm As String = ""
        If nID = 0 Then
            SQLcomm &= "INSERT INTO pt_m_bizonylat_keskenysablon SET "
        Else
            SQLcomm &= "UPDATE pt_m_bizonylat_keskenysablon SET "
        End If

        ' Text values go through SqlT before being inlined between single quotes in the statement.
        SQLcomm &= "[Keskeny sablon megnevezés]='" & SqlT(txt_NyomtatNeve.Text, -1, -1) & "',"
        ' The XML covers every tab page, including empty ones, so a reload restores the whole
        ' layout.
        Dim xmlContent As String = ExportTabControlToXml()
        SQLcomm &= "[XML]='" & SqlT(xmlContent, -1, -1) & "' "

        If nID > 0 Then
            SQLcomm &= "WHERE [id]=" & nID
        End If

        SQL.Sql2Execute(SQLcomm, False, -1, True, 60, -1, "", "id")

        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' The name is made from the current tick count so that it differs between added controls. The
    ''' XML import matches existing controls by this name.
    ''' </summary>
    Private Sub cmd_UjElem_Click(sender As Object, e As EventArgs) Handles cmd_UjElem.Click
        Dim au As New usr_PosMezoNyomtatasParameter
        au.Dock = DockStyle.Top
        au.Height = 45
        au.Name = "usr_PosMezoNyomtatasParameter_" & DateTime.Now.Ticks.ToString

        AddHandler au.FelEgyel, AddressOf FelEgyelHandler
        AddHandler au.LeEgyel, AddressOf LeEgyelHandler

        Select Case TabControl1.SelectedTab.Name
            Case tpFejlec.Name
                ' The header and footer tabs both draw from the document header view, and only the
                ' items tab uses the item view.
                au.ValasztottAdatforras = usr_PosMezoNyomtatasParameter.AdatForras.pt_v_m_bizonylat_fej
            Case tpTetelek.Name
                au.ValasztottAdatforras = usr_PosMezoNyomtatasParameter.AdatForras.pt_v_m_bizonylat_tetel
            Case tpLablec.Name
                au.ValasztottAdatforras = usr_PosMezoNyomtatasParameter.AdatForras.pt_v_m_bizonylat_fej
        End Select

        TabControl1.SelectedTab.Controls.Add(au)
        ' With Dock Top, WinForms docks the highest child index first, so index 0 places the new
        ' control below all existing ones on the tab.
        TabControl1.SelectedTab.Controls.SetChildIndex(au, 0)
    End Sub

    ''' <summary>
    ''' Raising the child index by one moves a Top-docked control one place up. Nothing happens if
    ''' it already has the last index, which is the topmost place.
    ''' </summary>
    Private Sub FelEgyelHandler(sender As Object, e As EventArgs)
        Dim currentControl As Control = CType(sender, Control)
        Dim parentControl As Control = currentControl.Parent
        If parentControl IsNot Nothing Then
            Dim currentIndex As Integer = parentControl.Controls.GetChildIndex(currentControl)
            If currentIndex < parentControl.Controls.Count - 1 Then
                parentControl.Controls.SetChildIndex(currentControl, currentIndex + 1)
                parentControl.Update()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Lowering the child index by one moves the control one place down. Nothing happens at index
    ''' 0, the bottom place.
    ''' </summary>
    Private Sub LeEgyelHandler(sender As Object, e As EventArgs)
        Dim currentControl As Control = CType(sender, Control)
        Dim parentControl As Control = currentControl.Parent
        If parentControl IsNot Nothing Then
            Dim currentIndex As Integer = parentControl.Controls.GetChildIndex(currentControl)
            If currentIndex > 0 Then
                parentControl.Controls.SetChildIndex(currentControl, currentIndex - 1)
                parentControl.Update()
            End If
        End If
    End Sub

    Private Sub frm_m_BizonylatMuveletek_KeskenyNyomtatasSablonok_Adatlap_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The loading label covers the form until the timer tick hides it.
        lbl_BetoltesAlatt.Visible = True : lbl_BetoltesAlatt.Dock = DockStyle.Fill
    End Sub

    Private Sub frm_m_BizonylatMuveletek_KeskenyNyomtatasSablonok_Adatlap_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            ' Loading is deferred to the timer so the form, with its loading label, is shown
            ' before the database read. The timer is re-armed each time the form becomes visible.
            tmr_Load.Enabled = True
        End If
    End Sub

    Private Sub tmr_Load_Tick(sender As Object, e As EventArgs) Handles tmr_Load.Tick
        ' The timer disables itself first, so each arming gives exactly one load.
        tmr_Load.Enabled = False
        If nID > 0 Then
            ' Rows(0) expects the row for nID to exist. An empty result throws here.
            Dim dt As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_m_bizonylat_keskenysablon WHERE [id]=" & nID, False, Nothing)
            ImportValuesFromXml(dt.Rows(0)("XML"))

            txt_NyomtatNeve.Text = dt.Rows(0)("Keskeny sablon megnevezés")
        End If

        lbl_BetoltesAlatt.Visible = False
    End Sub

    ''' <summary>
    ''' Tab pages in the XML are matched by Name, and unknown names are skipped. Each matched tab is
    ''' selected while it is filled, and the original selection is restored at the end.
    ''' </summary>
    Private Sub ImportValuesFromXml(xmlString As String)
        Dim doc As XDocument = XDocument.Parse(xmlString)

        Dim tabPages = doc.Element("TabControl").Elements("TabPage")

        Dim originalSelectedTab As TabPage = TabControl1.SelectedTab

        For Each tabPageElement As XElement In tabPages
            Dim tabName = tabPageElement.Attribute("Name").Value

            Dim tabPage As TabPage = TabControl1.TabPages.OfType(Of TabPage).FirstOrDefault(Function(tp) tp.Name = tabName)
            If tabPage IsNot Nothing Then
                TabControl1.SelectedTab = tabPage

                Dim userControls = tabPageElement.Elements("UserControl")
                For Each ucElement As XElement In userControls
                    Dim ucName = ucElement.Attribute("Name").Value
                    ' Integer.Parse throws if Index is missing or not a number, which aborts the
                    ' rest of the import.
                    Dim ucIndex = Integer.Parse(ucElement.Attribute("Index").Value)

                    Dim usr_PosMezoNyomtatasParameter As usr_PosMezoNyomtatasParameter =
                        tabPage.Controls.OfType(Of usr_PosMezoNyomtatasParameter).FirstOrDefault(Function(uc) uc.Name = ucName)

                    ' A stored control with no match on the tab is created with the same size and
                    ' docking as a newly added one.
                    If usr_PosMezoNyomtatasParameter Is Nothing Then
                        usr_PosMezoNyomtatasParameter = New usr_PosMezoNyomtatasParameter() : usr_PosMezoNyomtatasParameter.Name = ucName
                        usr_PosMezoNyomtatasParameter.Dock = DockStyle.Top : usr_PosMezoNyomtatasParameter.Height = 45

                        tabPage.Controls.Add(usr_PosMezoNyomtatasParameter)
                    End If

                    Select Case tabPage.Name
                        Case NameOf(tpFejlec)
                            usr_PosMezoNyomtatasParameter.ValasztottAdatforras = usr_PosMezoNyomtatasParameter.AdatForras.pt_v_m_bizonylat_fej
                        Case NameOf(tpTetelek)
                            usr_PosMezoNyomtatasParameter.ValasztottAdatforras = usr_PosMezoNyomtatasParameter.AdatForras.pt_v_m_bizonylat_tetel
                        Case NameOf(tpLablec)
                            usr_PosMezoNyomtatasParameter.ValasztottAdatforras = usr_PosMezoNyomtatasParameter.AdatForras.pt_v_m_bizonylat_fej
                    End Select

                    Dim toolStripElement As XElement = ucElement.Element("ToolStripItems")
                    If toolStripElement IsNot Nothing Then
                        For Each itemElement As XElement In toolStripElement.Elements("Item")
                            Dim itemName = itemElement.Attribute("Name").Value
                            Dim itemType = itemElement.Attribute("Type").Value

                            ' Toolstrip items are matched by Name, and stored items that no longer
                            ' exist are ignored.
                            Dim toolStripItem As ToolStripItem = usr_PosMezoNyomtatasParameter.ToolStrip1.Items.OfType(Of ToolStripItem).FirstOrDefault(Function(i) i.Name = itemName)
                            If toolStripItem IsNot Nothing Then
                                ' Element tulajdonságainak beállítása a típus alapján
                                Select Case itemType
                                    Case "ToolStripButton"
                                        ' Boolean.Parse accepts the "True"/"False" text that the
                                        ' export writes with ToString.
                                        CType(toolStripItem, ToolStripButton).Checked = Boolean.Parse(itemElement.Attribute("Checked").Value)
                                    Case "ToolStripTextBox"
                                        CType(toolStripItem, ToolStripTextBox).Text = itemElement.Attribute("Text").Value
                                    Case "ToolStripComboBox"
                                        CType(toolStripItem, ToolStripComboBox).Text = itemElement.Attribute("Text").Value
                                    Case "ToolStripDropDownButton"
                                        Dim dropDownButton = CType(toolStripItem, ToolStripDropDownButton)
                                        Dim selectedItemAttr = itemElement.Attribute("SelectedItem")
                                        If selectedItemAttr IsNot Nothing Then
                                            Dim selectedItemText = selectedItemAttr.Value
                                            ' The menu item whose Text equals the stored text is
                                            ' checked, its Tag becomes the mode, and
                                            ' UzemmodBeallitasa applies it. All other items are
                                            ' unchecked. If there is no SelectedItem attribute,
                                            ' the current checks are left alone.
                                            For Each dropDownItem As ToolStripMenuItem In dropDownButton.DropDownItems.OfType(Of ToolStripMenuItem)()
                                                If dropDownItem.Text = selectedItemText Then
                                                    dropDownItem.Checked = True
                                                    usr_PosMezoNyomtatasParameter.eValasztottUzemmod = dropDownItem.Tag
                                                    usr_PosMezoNyomtatasParameter.UzemmodBeallitasa()
                                                Else
                                                    dropDownItem.Checked = False
                                                End If
                                            Next
                                        End If
                                    Case Else
                                        ' An unknown type is reported and skipped, and the loop
                                        ' carries on with the next item.
                                        MessageBox.Show("Unrecognized item type: " & itemType)
                                End Select
                            End If
                        Next
                    End If

                    ' Controls are restored in the order they were exported, each moved to its
                    ' stored index. Example: stored A=0, B=1, C=2 are appended in that order, and
                    ' each one lands at its own index.
                    tabPage.Controls.SetChildIndex(usr_PosMezoNyomtatasParameter, ucIndex)
                Next
            End If
        Next

        TabControl1.SelectedTab = originalSelectedTab
    End Sub

    ''' <summary>
    ''' Produces a root TabControl element with one TabPage element per page. Each page holds a
    ''' UserControl element per parameter control, carrying its Name, its child Index and its
    ''' toolstrip state.
    ''' </summary>
    Private Function ExportTabControlToXml() As String
        Dim xmlDoc As XDocument = New XDocument()
        Dim root As XElement = New XElement("TabControl")

        Dim orgSelectedTab As TabPage = TabControl1.SelectedTab

        For Each tabPage As TabPage In TabControl1.TabPages
            ' Selecting each tab makes its controls shown. A toolstrip item reports Visible as
            ' False while its parent is not shown, and the filter below relies on that.
            TabControl1.SelectedTab = tabPage

            Dim tabPageElement As XElement = New XElement("TabPage")
            tabPageElement.SetAttributeValue("Name", tabPage.Name)

            For Each ctrl As Control In tabPage.Controls
                If TypeOf (ctrl) Is usr_PosMezoNyomtatasParameter Then
                    Dim uc As usr_PosMezoNyomtatasParameter = ctrl
                    Dim userControlElement As XElement = New XElement("UserControl")
                    userControlElement.SetAttributeValue("Name", uc.Name)
                    userControlElement.SetAttributeValue("Index", tabPage.Controls.GetChildIndex(ctrl))

                    Dim toolStripElement As XElement = New XElement("ToolStripItems")
                    For Each tsi As ToolStripItem In uc.ToolStrip1.Items
                        ' Hidden items and separators are left out, so only the settings currently
                        ' offered are stored.
                        If tsi.Visible = True AndAlso TypeOf (tsi) IsNot System.Windows.Forms.ToolStripSeparator Then
                            Dim item As New XElement("Item")
                            item.SetAttributeValue("Name", tsi.Name)
                            If TypeOf (tsi) Is ToolStripButton Then
                                item.SetAttributeValue("Type", "ToolStripButton")
                                item.SetAttributeValue("Checked", CType(tsi, ToolStripButton).Checked.ToString())
                            ElseIf TypeOf (tsi) Is ToolStripTextBox Then
                                item.SetAttributeValue("Type", "ToolStripTextBox")
                                item.SetAttributeValue("Text", CType(tsi, ToolStripTextBox).Text)
                            ElseIf TypeOf (tsi) Is ToolStripComboBox Then
                                item.SetAttributeValue("Type", "ToolStripComboBox")
                                item.SetAttributeValue("Text", CType(tsi, ToolStripComboBox).Text)
                            ElseIf TypeOf (tsi) Is ToolStripDropDownButton Then
                                item.SetAttributeValue("Type", "ToolStripDropDownButton")
                                ' The first checked menu item is stored by its Text. When none is
                                ' checked, no SelectedItem is written, and the import then leaves
                                ' that button unchanged.
                                Dim selectedItem = CType(tsi, ToolStripDropDownButton).DropDownItems.OfType(Of ToolStripMenuItem)().FirstOrDefault(Function(i) i.Checked)
                                If selectedItem IsNot Nothing Then item.SetAttributeValue("SelectedItem", selectedItem.Text)
                            End If
                            toolStripElement.Add(item)
                        End If
                    Next
                    userControlElement.Add(toolStripElement)
                    tabPageElement.Add(userControlElement)
                End If
            Next

            root.Add(tabPageElement)
        Next

        ' The user's tab selection is restored, since the loop above switched tabs.
        TabControl1.SelectedTab = orgSelectedTab

        xmlDoc.Add(root)

        ExportTabControlToXml = xmlDoc.ToString
        Return ExportTabControlToXml
    End Function
End Class
