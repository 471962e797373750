' Opens application forms in one uniform way: given a form, an optional trigger control and an
' owner, it derives the title and icon from the control, applies translation and styling, checks
' the current user's group rights, then shows the form modally, as an MDI child of the main
' window, or as a free top-level window. ShowForm and a second method with the same signature run
' the same steps in the same order and differ only in how a found permission record gates the
' form. Both read the user table and current row set elsewhere and use frm_Main_ref for menu
' lookups and MDI parenting. Both also rewrite the multi-window flag and window state from
' settings on each call. A non-modal form whose title matches an already open window is disposed,
' and the existing window is focused instead.
Partial Module pt

#Region "Deklarációk"
    ''' <summary>
    ''' Used here as a pixel margin: a modal form's height is capped at the primary screen's
    ''' working-area height minus this value.
    ''' </summary>
    Public Const nModul_DokumentumKezelo As Integer = 50

    ''' <summary>
    ''' Passed to VanIlyenModul; only when that check returns true is the opening of a
    ''' ToolStripMenuItem passed to MenunyitasNaplozasa.
    ''' </summary>
    Public Const nModul_HalozatiEsBejelentkezteto As Integer = 20

    ''' <summary>
    ''' Main window reference. It must be set before a non-modal form is shown, because it becomes
    ''' the MDI parent in single-window mode and its MenuStrip1 and named menu items are searched
    ''' during permission checks.
    ''' </summary>
    Public frm_Main_ref As frm_Main
#End Region 'Deklarációk

#Region "Publikusok.Dolgok"

    ''' <summary>
    ''' When Nothing, the whole permission block and InputElemekFormazasaFormon are skipped, so
    ''' forms open unrestricted. The second method also reads the group id from row 0 of this table.
    ''' </summary>
    Public dtPt_v_t_felhasznalo As DataTable
    ''' <summary>
    ''' Current user row. It is read only when dtPt_v_t_felhasznalo is not Nothing, so both must be
    ''' set together.
    ''' </summary>
    Public drPt_v_t_felhasznalo_akt As DataRow

    ''' <summary>
    ''' Overwritten at the start of every ShowForm call from a stored setting. True means non-modal
    ''' forms open as independent taskbar windows rather than MDI children.
    ''' </summary>
    Public lTobbAblakosUzemmod As Boolean
    ''' <summary>
    ''' Also refreshed on every call; it is applied only to windows opened in multi-window mode.
    ''' </summary>
    Public nTobbAblakosUzemmodWindowState As FormWindowState

    ''' <summary>
    ''' Adatbázis kapcsolat
    ''' </summary>
    Public SQL As New cls_sql
#End Region 'Publikusok

#Region "Formkezelés"
    ''' <summary>
    ''' Megadott formot kapcsolódik az mdiparent-re
    ''' </summary>
    ''' <param name="fForm">A megjelenítendő form.</param>
    ''' <param name="oToolTip">A menüelemhez tartozó tooltip, lehet null is</param>
    ''' <param name="oMenuVagyValami"> Opcionális. Egy ToolStripMenuItem, ToolStripButton, LinkLabel, Button, PictureBox, vagy usr_ComboKeresovel objektum, amely a formot megjeleníti.
    ''' Ezen objektumokból próbáljuk kihámozni:
    ''' - a form nevét aminek meg kell tudjuk jeleníteni
    ''' - a tooltipjét
    ''' - a form-hoz tartozó icont
    ''' </param>
    Public Function ShowForm(ByRef fForm As Form, ByRef oToolTip As ToolTip, ByRef fOwner As Form, Optional ByRef oMenuVagyValami As Object = Nothing, Optional lModal As Boolean = False, Optional lMeretezheto As Boolean = True) As DialogResult

        ' Any runtime error from here on jumps to the hiba label, including errors raised inside
        ' the helper calls and a failing permission query.
        On Error GoTo hiba
        Dim myForm As Form
        ' Stays empty unless the trigger control yields non-empty text. In that case the form
        ' keeps its own title, and the duplicate check compares other windows against an empty
        ' string.
        Dim cFormNeve As String = ""
        Dim cFormek_MenuText As String = ""
        Dim oFormIcon As Icon = Nothing
        Dim cTooltip As String = ""
        ' Holds the runtime type name of the trigger. The permission block later runs only when it
        ' equals "ToolStripMenuItem", so a trigger of any other type opens the form without rights
        ' checks.
        Dim cMenuObjects_Tipusa As String = ""

        'Mdiparent beállítást átállítani FullScreen-re ha kérik!
        lTobbAblakosUzemmod = BVal(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_reg_chk_MdiParentOff", 0))
        ' Maps the stored window-state text: exactly "NORMÁL" gives Normal, and anything else,
        ' including an empty or unknown value, gives Maximized.
        Dim nTobbAblakosUzemmodWindowStateTEXT As String = UA(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_reg_cmb_MdiParentWindowState", 0), -1)
        Select Case nTobbAblakosUzemmodWindowStateTEXT
            Case "NORMÁL"
                nTobbAblakosUzemmodWindowState = FormWindowState.Normal
            Case Else
                nTobbAblakosUzemmodWindowState = FormWindowState.Maximized
        End Select

        ' Without a trigger control, no title, tooltip or icon is derived and the type name stays
        ' empty.
        If Not IsNothing(oMenuVagyValami) Then
            'Ha át lett adva egy menu objektum, akkor a megjelenítendő form nevét és tooltipjét onnan szedjük ki:
            cMenuObjects_Tipusa = oMenuVagyValami.GetType.Name.ToString

            ' The dispatch compares exact type names, so a class derived from one of these
            ' controls matches no branch. In that case the title and icon stay empty.
            Select Case cMenuObjects_Tipusa
                Case "ToolStripMenuItem"
                    Dim oMenuToolStripMenuItem As ToolStripMenuItem = oMenuVagyValami
                    cFormek_MenuText = oMenuToolStripMenuItem.Text
                    cFormek_MenuText = R(cFormek_MenuText)
                    cTooltip = Strim(oMenuToolStripMenuItem.ToolTipText, "", False)
                    ' Converts the menu image into a 16-pixel icon for the form.
                    oFormIcon = Image2Icon(oMenuToolStripMenuItem.Image, 16)
                    If VanIlyenModul(nModul_HalozatiEsBejelentkezteto, False) Then
                        Dim frm_main_MenuPointFromSender As ToolStripMenuItem = oMenuVagyValami
                        MenunyitasNaplozasa(frm_main_MenuPointFromSender)
                        ' Written back into the ByRef parameter, because later code casts
                        ' oMenuVagyValami to ToolStripMenuItem again for the permission lookup.
                        oMenuVagyValami = frm_main_MenuPointFromSender
                    End If
                Case "ToolStripButton"
                    Dim oToolStripButtonMenuItem As ToolStripButton = oMenuVagyValami
                    ' A toolbar button supplies its ToolTipText rather than its Text, and the same
                    ' string also becomes the tooltip.
                    cFormek_MenuText = oToolStripButtonMenuItem.ToolTipText
                    cFormek_MenuText = R(cFormek_MenuText)
                    cTooltip = R(cFormek_MenuText)
                    oFormIcon = Image2Icon(oToolStripButtonMenuItem.Image, 16)
                Case "LinkLabel"
                    Dim oLinkLabelMenuItem As LinkLabel = oMenuVagyValami
                    ' The tooltip is read from the passed ToolTip component only when one was
                    ' given; otherwise it stays empty.
                    If Not IsNothing(oToolTip) Then cTooltip = oToolTip.GetToolTip(oMenuVagyValami)
                    cFormek_MenuText = oLinkLabelMenuItem.Text
                    cFormek_MenuText = R(cFormek_MenuText)
                Case "Button"
                    Dim oButtonMenuItem As Button = oMenuVagyValami
                    ' An imageless button leaves the icon Nothing, so the form later gets the main
                    ' window's icon.
                    If Not IsNothing(oButtonMenuItem.Image) Then
                        oFormIcon = Image2Icon(oButtonMenuItem.Image, 16)
                    End If
                    If Not IsNothing(oToolTip) Then
                        cTooltip = oToolTip.GetToolTip(oMenuVagyValami)
                    End If
                    cFormek_MenuText = oButtonMenuItem.Text
                    cFormek_MenuText = R(cFormek_MenuText)
                Case "usr_ComboKeresovel"
                    Dim oComboKeresovelMenuItem As usr_ComboKeresovel = oMenuVagyValami
                    If Not IsNothing(oToolTip) Then cTooltip = oToolTip.GetToolTip(oMenuVagyValami)
                    ' The title comes from the inner label lbl_Kivalaszt, not from the combo's own
                    ' text.
                    cFormek_MenuText = oComboKeresovelMenuItem.lbl_Kivalaszt.Text
                    cFormek_MenuText = R(cFormek_MenuText)
                Case "PictureBox"
                    Dim oPictureBoxItem As PictureBox = oMenuVagyValami
                    If Not IsNothing(oToolTip) Then cTooltip = oToolTip.GetToolTip(oMenuVagyValami)
                    ' A picture box has no text, so its title is the tooltip. With no ToolTip
                    ' passed, the title is empty and the form keeps its own title and icon.
                    cFormek_MenuText = cTooltip
                    oFormIcon = Image2Icon(oPictureBoxItem.Image, 16)
            End Select
        End If

        ' Icon and name are applied only when the trigger produced text. An empty text leaves the
        ' designer icon untouched, even if an image was found.
        If cFormek_MenuText <> "" Then
            cFormNeve = cFormek_MenuText
            If Not IsNothing(oFormIcon) Then
                fForm.Icon = oFormIcon
                'Modális formok ikonja kavarodott volt frm_kimuTTypeChoice-nál!
                If lModal Then
                    ' The colour adjustment runs only for modal forms, and only after the new icon
                    ' has been assigned.
                    Dim frmIconColorAdjuster As New cls_FormIconColorAdjuster(fForm)
                    frmIconColorAdjuster.AdjustIconColor()
                End If
            Else
                fForm.Icon = frm_Main.Icon
            End If
        End If
        ' Always switched off here, so the shown form never hosts MDI children of its own.
        fForm.IsMdiContainer = False
        ' A title still equal to the class name, for example "frm_Partner", is replaced by the
        ' trigger text, even when that text is empty.
        If fForm.Text = fForm.GetType.Name Then
            fForm.Text = cFormek_MenuText
        End If
        ' Example: trigger text "Partners" gives the title "Partners", while empty trigger text
        ' keeps the current title.
        fForm.Text = If(cFormNeve <> "", cFormNeve, fForm.Text)
        ' Runs after the title is settled and receives the same ToolTip component.
        pt_dic.FormFordit(fForm, oToolTip)
        If lModal = False Then
            ' Only non-modal forms get the shared close handler. Modal forms instead get the key
            ' handler, stay off the taskbar and open centred.
            AddHandler fForm.FormClosed, AddressOf Child_FormClosed
        Else
            'Modális ablak appearance!
            fForm.ShowInTaskbar = False
            AddHandler fForm.KeyDown, AddressOf frm_KeyDown
            ' KeyPreview lets the form's KeyDown handler see keys before the focused control does.
            fForm.KeyPreview = True
            fForm.StartPosition = FormStartPosition.CenterScreen
        End If
        ' Non-resizable forms become fixed dialogs without minimise or maximise boxes. Otherwise
        ' Sizable is forced, overriding whatever border the designer set.
        If lMeretezheto = False Then
            fForm.MaximizeBox = False
            fForm.MinimizeBox = False
            fForm.FormBorderStyle = FormBorderStyle.FixedDialog
        Else
            fForm.FormBorderStyle = FormBorderStyle.Sizable
        End If
        ' Rights are checked only for non-modal forms with a loaded user table. Modal forms skip
        ' both the checks and input formatting.
        If Not IsNothing(dtPt_v_t_felhasznalo) AndAlso lModal = False Then
            'Ha van jog rendelve a csoporthoz
            If UA(drPt_v_t_felhasznalo_akt.Item("Felhasználó csoport elnevezése"), -1) <> UA("", -1) AndAlso cMenuObjects_Tipusa = "ToolStripMenuItem" Then
                Dim frml_main_ModelEngedelyzesLookup As ToolStripMenuItem = oMenuVagyValami
                'Ha kell korlátozás
                If Strim(frml_main_ModelEngedelyzesLookup.Name, "", False) <> "" Then
                    'És keresek a jogok között
                    Dim frml_main_ModelEngedelyzesLookup_Result() As ToolStripItem = {GetMenuItem(frm_Main_ref.MenuStrip1, frml_main_ModelEngedelyzesLookup.Name)}.Where(Function(o) o IsNot Nothing).ToArray()

                    'Ha nem találtam,
                    If frml_main_ModelEngedelyzesLookup_Result.Length = 0 Then
                        'Ha nem létezett a csoporthoz eleve eredendően ez az almenüpont, akkor
                        Dim bCsoport_MeNyithat_m As Boolean = False
                        Select Case fForm.GetType.Name.ToString
                            Case "frm_M_UjBizonylatRogzitese"
                                Dim oUjBizonylatRogzitese As frm_M_UjBizonylatRogzitese = fForm
                                ' Reads the header's document type with Rows(0). If no header row
                                ' matches, the resulting error goes to hiba and is reported as a
                                ' general form error.
                                Select Case SQL.Sql2DataTable("SELECT pt_x_bizonylattipus_id FROM pt_v_m_bizonylat_fej WHERE [id]=" & oUjBizonylatRogzitese.nPt_m_bizonylat_fej_id & " LIMIT 1", False, Nothing).Rows(0).Item("pt_x_bizonylattipus_id")
                                    ' Each known document type is allowed through the "MÓDOSÍTÁS"
                                    ' right of the matching new-document menu item. Any other type
                                    ' stays denied.
                                    Case Biztip.Arajanlat
                                        bCsoport_MeNyithat_m = VanJoga(frm_Main_ref.ÚjÁrajánlatToolStripMenuItem, "MÓDOSÍTÁS")
                                    Case Biztip.Dijbekero
                                        bCsoport_MeNyithat_m = VanJoga(frm_Main_ref.ÚjDíjbekérőKészítéseToolStripMenuItem, "MÓDOSÍTÁS")
                                    Case Biztip.BejovoRendeles
                                        bCsoport_MeNyithat_m = VanJoga(frm_Main_ref.ÚjBejövőRendelésToolStripMenuItem, "MÓDOSÍTÁS")
                                    Case Biztip.Szallito
                                        bCsoport_MeNyithat_m = VanJoga(frm_Main_ref.ÚjSzállítólevélToolStripMenuItem, "MÓDOSÍTÁS")
                                End Select
                        End Select
                        If Not bCsoport_MeNyithat_m Then
                            MsgBox("Nincs jogosultság ehhez a funkcióhoz.", vbExclamation, fForm.Text)
                            ' A denied form is not shown. The caller gets -1 and the form object
                            ' is left to the caller.
                            Return -1
                        End If
                    Else
                        'Van egy rekordom, szóval hozzá van rendelve valamelyik menupontomhoz az engedélyezés/tiltás
                        If Not VanJoga(frml_main_ModelEngedelyzesLookup, "Megtekintés") Then
                            MsgBox("Nincs jogosultság ehhez a funkcióhoz.", vbExclamation, fForm.Text)
                            fForm.Dispose()
                            Return -1
                        Else
                            'Engedélyezés-Tiltogatások
                            FMT_GombEngedTilt(fForm, "cmd_Felvitel", VanJoga(frml_main_ModelEngedelyzesLookup, "Felvitel"))
                            FMT_GombEngedTilt(fForm, "cmd_Modositas", VanJoga(frml_main_ModelEngedelyzesLookup, "Módosítás"))
                            FMT_GombEngedTilt(fForm, "cmd_Torles", VanJoga(frml_main_ModelEngedelyzesLookup, "Törlés"))
                            'Kimarad: cmd_Bizonylat_Lezaras,cmd_Bizonylat_Szamolas,cmd_Bizonylat_Nyomtatas,cmd_Modositas_mentese,cmd_Modositas_kibovites
                        End If
                    End If
                End If
            End If
            ' Input formatting runs for every non-modal form once a user table is loaded, whether
            ' or not restrictions applied.
            InputElemekFormazasaFormon(fForm)
        End If

        ' Applied to every form, modal or not, before it is shown.
        FormForm(fForm, Nothing, Nothing)

        If lModal = True Then
            fForm.Owner = fOwner
            fForm.ShowInTaskbar = False
            'print preview bele is elférjen
            Dim screenHeightAvailableAll As Integer = Screen.PrimaryScreen.WorkingArea.Height - nModul_DokumentumKezelo
            fForm.Height = Math.Min(fForm.Height, screenHeightAvailableAll)
            ' ShowDialog blocks until the form closes, and its result is the only real
            ' DialogResult returned. Every other path returns -1.
            Return fForm.ShowDialog()
        Else
            ' In multi-window mode every open form except the new one is compared, and only
            ' visible ones count. In MDI mode only fOwner's MDI children are compared, without a
            ' visibility test, so fOwner must not be Nothing there.
            If lTobbAblakosUzemmod Then
                For Each myForm In Application.OpenForms
                    If Not myForm Is Nothing AndAlso Not myForm Is fForm Then
                        ' The " (Name)" suffix is stripped before comparing. Example: "Partners
                        ' (frm_Partner)" with Name frm_Partner becomes "Partners" and matches a
                        ' new form titled "Partners".
                        If Replace(myForm.Text, " (" & myForm.Name & ")", "") = cFormNeve AndAlso myForm.Visible Then
                            ' The new form is discarded and, through ByRef, the caller's variable
                            ' becomes Nothing. The existing window is raised instead.
                            fForm.Dispose()
                            fForm = Nothing
                            myForm.Focus()
                            myForm.BringToFront()
                            Return -1
                        End If
                    End If
                Next
            Else
                For Each oChildForm As Form In fOwner.MdiChildren
                    If Replace(oChildForm.Text, " (" & oChildForm.Name & ")", "") = cFormNeve Then
                        fForm.Dispose()
                        fForm = Nothing
                        oChildForm.Focus()
                        oChildForm.BringToFront()
                        Return -1
                    End If
                Next
            End If

            If lTobbAblakosUzemmod Then
                ' A free window is detached from any parent or owner, appears on the taskbar,
                ' takes the configured state and gets the shared FormClosing handler.
                fForm.MdiParent = Nothing
                fForm.Owner = Nothing
                fForm.ShowInTaskbar = True
                fForm.WindowState = nTobbAblakosUzemmodWindowState
                fForm.StartPosition = FormStartPosition.CenterScreen
                AddHandler fForm.FormClosing, AddressOf CommonFormClosing
                fForm.Show()
                ' Placement is restored only after Show, on the already visible window, so it runs
                ' after the centred start position.
                RestoreFormPlacement(fForm)
            Else
                If fForm.IsMdiContainer = True Then
                    fForm.MdiParent = fOwner
                Else
                    fForm.MdiParent = frm_Main_ref
                End If
                fForm.Show()
                ' MDI children are maximised after they are shown inside the parent.
                fForm.WindowState = FormWindowState.Maximized
            End If

            ' These finishing steps run for both non-modal modes: scaling first, then control
            ' positioning, then bringing to front, clearing the wait state and focusing.
            fForm.PerformAutoScale()
            GombokEgyebekPozicionalasa(fForm)
            fForm.BringToFront()
            fForm.UseWaitCursor = False
            Dolgozom(fForm, False)
            fForm.Select()
            fForm.Focus()
            Return -1
        End If

hiba:
        ' Errors from disposed objects, recognised by exception type or by the localised message
        ' text, are cleared and end the call silently with -1.
        If TypeName(Err.GetException) = "ObjectDisposedException" OrElse Err.Description.Contains("Nem érhető el egy teljesített objektum") Then
            '"Nem érhető el egy teljesített objektum."
            Err.Clear()
            Return -1
        End If

        ' Any other error is reported through HibaUz, and the method still returns -1.
        HibaUz("A form feldolgozása közben hiba történt.", Err.GetException, False, True, False, "")
        Return -1
    End Function

    ''' <summary>
    ''' Runs the same steps as ShowForm, except when the menu item is found in the main menu. There
    ''' it has no "Megtekintés" gate and does not call VanJoga. Instead it reads the group's
    ''' permission row for the menu item's name and sets the three buttons from that row's columns,
    ''' and the form always opens.
    ''' </summary>
    Public Function ShowForm_20260909ig(ByRef fForm As Form, ByRef oToolTip As ToolTip, ByRef fOwner As Form, Optional ByRef oMenuVagyValami As Object = Nothing, Optional lModal As Boolean = False, Optional lMeretezheto As Boolean = True) As DialogResult

        On Error GoTo hiba
        Dim myForm As Form
        Dim cFormNeve As String = ""
        Dim cFormek_MenuText As String = ""
        Dim oFormIcon As Icon = Nothing
        Dim cTooltip As String = ""
        Dim cMenuObjects_Tipusa As String = ""

        'Mdiparent beállítást átállítani FullScreen-re ha kérik!
        lTobbAblakosUzemmod = BVal(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_reg_chk_MdiParentOff", 0))
        Dim nTobbAblakosUzemmodWindowStateTEXT As String = UA(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_reg_cmb_MdiParentWindowState", 0), -1)
        Select Case nTobbAblakosUzemmodWindowStateTEXT
            Case "NORMÁL"
                nTobbAblakosUzemmodWindowState = FormWindowState.Normal
            Case Else
                nTobbAblakosUzemmodWindowState = FormWindowState.Maximized
        End Select

        ' Trigger parsing is identical to ShowForm, including the exact type-name match.
        If Not IsNothing(oMenuVagyValami) Then
            'Ha át lett adva egy menu objektum, akkor a megjelenítendő form nevét és tooltipjét onnan szedjük ki:
            cMenuObjects_Tipusa = oMenuVagyValami.GetType.Name.ToString

            Select Case cMenuObjects_Tipusa
                Case "ToolStripMenuItem"
                    Dim oMenuToolStripMenuItem As ToolStripMenuItem = oMenuVagyValami
                    cFormek_MenuText = oMenuToolStripMenuItem.Text
                    cFormek_MenuText = R(cFormek_MenuText)
                    cTooltip = Strim(oMenuToolStripMenuItem.ToolTipText, "", False)
                    oFormIcon = Image2Icon(oMenuToolStripMenuItem.Image, 16)
                    ' Logging of menu opens again depends on the module check.
                    If VanIlyenModul(nModul_HalozatiEsBejelentkezteto, False) Then
                        Dim frm_main_MenuPointFromSender As ToolStripMenuItem = oMenuVagyValami
                        MenunyitasNaplozasa(frm_main_MenuPointFromSender)
                        oMenuVagyValami = frm_main_MenuPointFromSender
                    End If
                Case "ToolStripButton"
                    Dim oToolStripButtonMenuItem As ToolStripButton = oMenuVagyValami
                    cFormek_MenuText = oToolStripButtonMenuItem.ToolTipText
                    cFormek_MenuText = R(cFormek_MenuText)
                    cTooltip = R(cFormek_MenuText)
                    oFormIcon = Image2Icon(oToolStripButtonMenuItem.Image, 16)
                Case "LinkLabel"
                    Dim oLinkLabelMenuItem As LinkLabel = oMenuVagyValami
                    If Not IsNothing(oToolTip) Then cTooltip = oToolTip.GetToolTip(oMenuVagyValami)
                    cFormek_MenuText = oLinkLabelMenuItem.Text
                    cFormek_MenuText = R(cFormek_MenuText)
                Case "Button"
                    Dim oButtonMenuItem As Button = oMenuVagyValami
                    If Not IsNothing(oButtonMenuItem.Image) Then
                        oFormIcon = Image2Icon(oButtonMenuItem.Image, 16)
                    End If
                    If Not IsNothing(oToolTip) Then
                        cTooltip = oToolTip.GetToolTip(oMenuVagyValami)
                    End If
                    cFormek_MenuText = oButtonMenuItem.Text
                    cFormek_MenuText = R(cFormek_MenuText)
                Case "usr_ComboKeresovel"
                    Dim oComboKeresovelMenuItem As usr_ComboKeresovel = oMenuVagyValami
                    If Not IsNothing(oToolTip) Then cTooltip = oToolTip.GetToolTip(oMenuVagyValami)
                    cFormek_MenuText = oComboKeresovelMenuItem.lbl_Kivalaszt.Text
                    cFormek_MenuText = R(cFormek_MenuText)
                Case "PictureBox"
                    Dim oPictureBoxItem As PictureBox = oMenuVagyValami
                    If Not IsNothing(oToolTip) Then cTooltip = oToolTip.GetToolTip(oMenuVagyValami)
                    cFormek_MenuText = cTooltip
                    oFormIcon = Image2Icon(oPictureBoxItem.Image, 16)
            End Select
        End If

        ' The title and icon rules match ShowForm: nothing is applied when the trigger text is
        ' empty.
        If cFormek_MenuText <> "" Then
            cFormNeve = cFormek_MenuText
            If Not IsNothing(oFormIcon) Then
                fForm.Icon = oFormIcon
                'Modális formok ikonja kavarodott volt frm_kimuTTypeChoice-nál!
                If lModal Then
                    Dim frmIconColorAdjuster As New cls_FormIconColorAdjuster(fForm)
                    frmIconColorAdjuster.AdjustIconColor()
                End If
            Else
                fForm.Icon = frm_Main.Icon
            End If
        End If
        ' No MDI hosting for the shown form.
        fForm.IsMdiContainer = False
        If fForm.Text = fForm.GetType.Name Then
            fForm.Text = cFormek_MenuText
        End If
        fForm.Text = If(cFormNeve <> "", cFormNeve, fForm.Text)
        pt_dic.FormFordit(fForm, oToolTip)
        If lModal = False Then
            AddHandler fForm.FormClosed, AddressOf Child_FormClosed
        Else
            'Modális ablak appearance!
            fForm.ShowInTaskbar = False
            AddHandler fForm.KeyDown, AddressOf frm_KeyDown
            fForm.KeyPreview = True
            fForm.StartPosition = FormStartPosition.CenterScreen
        End If
        If lMeretezheto = False Then
            fForm.MaximizeBox = False
            fForm.MinimizeBox = False
            fForm.FormBorderStyle = FormBorderStyle.FixedDialog
        Else
            fForm.FormBorderStyle = FormBorderStyle.Sizable
        End If
        ' The same conditions as ShowForm decide whether rights are checked at all.
        If Not IsNothing(dtPt_v_t_felhasznalo) AndAlso lModal = False Then
            'Ha van jog rendelve a csoporthoz
            If UA(drPt_v_t_felhasznalo_akt.Item("Felhasználó csoport elnevezése"), -1) <> UA("", -1) AndAlso cMenuObjects_Tipusa = "ToolStripMenuItem" Then
                Dim frml_main_ModelEngedelyzesLookup As ToolStripMenuItem = oMenuVagyValami
                'Ha kell korlátozás
                If Strim(frml_main_ModelEngedelyzesLookup.Name, "", False) <> "" Then
                    'És keresek a jogok között
                    Dim frml_main_ModelEngedelyzesLookup_Result() As ToolStripItem = {GetMenuItem(frm_Main_ref.MenuStrip1, frml_main_ModelEngedelyzesLookup.Name)}.Where(Function(o) o IsNot Nothing).ToArray()

                    'Ha nem találtam,
                    If frml_main_ModelEngedelyzesLookup_Result.Length = 0 Then
                        'Ha nem létezett a csoporthoz eleve eredendően ez az almenüpont, akkor
                        Dim bCsoport_MeNyithat_m As Boolean = False
                        Select Case fForm.GetType.Name.ToString
                            Case "frm_M_UjBizonylatRogzitese"
                                Dim oUjBizonylatRogzitese As frm_M_UjBizonylatRogzitese = fForm
                                ' A missing header row raises an error that reaches hiba.
                                Select Case SQL.Sql2DataTable("SELECT pt_x_bizonylattipus_id FROM pt_v_m_bizonylat_fej WHERE [id]=" & oUjBizonylatRogzitese.nPt_m_bizonylat_fej_id & " LIMIT 1", False, Nothing).Rows(0).Item("pt_x_bizonylattipus_id")
                                    Case Biztip.Arajanlat
                                        bCsoport_MeNyithat_m = VanJoga(frm_Main_ref.ÚjÁrajánlatToolStripMenuItem, "MÓDOSÍTÁS")
                                    Case Biztip.Dijbekero
                                        bCsoport_MeNyithat_m = VanJoga(frm_Main_ref.ÚjDíjbekérőKészítéseToolStripMenuItem, "MÓDOSÍTÁS")
                                    Case Biztip.BejovoRendeles
                                        bCsoport_MeNyithat_m = VanJoga(frm_Main_ref.ÚjBejövőRendelésToolStripMenuItem, "MÓDOSÍTÁS")
                                    Case Biztip.Szallito
                                        bCsoport_MeNyithat_m = VanJoga(frm_Main_ref.ÚjSzállítólevélToolStripMenuItem, "MÓDOSÍTÁS")
                                End Select
                        End Select
                        If Not bCsoport_MeNyithat_m Then
                            MsgBox("Nincs jogosultság ehhez a funkcióhoz.", vbExclamation, fForm.Text)
                            Return -1
                        End If
                    Else
                        'Van egy rekordom, szóval hozzá van rendelve valamelyik menupontomhoz az engedélyezés/tiltás
                        If cFormek_MenuText <> "" Then
                            ' A second name check that mirrors the outer one.
                            If Strim(frml_main_ModelEngedelyzesLookup.Name.ToString, "", False) <> "" Then
                                ' The group id comes from row 0 of dtPt_v_t_felhasznalo, not from
                                ' drPt_v_t_felhasznalo_akt, and LIMIT 1 keeps at most one
                                ' permission row.
                                Dim dtEngedelyek As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_v_t_felhasznalocsoportok_engedelyek WHERE [Almenü elem neve]='" & SqlT(frml_main_ModelEngedelyzesLookup.Name.ToString, -1, -1) & "' AND [pt_t_felhasznalocsoportok_id]=" & dtPt_v_t_felhasznalo.Rows(0).Item("pt_t_felhasznalocsoportok_id") & " " & "LIMIT 1", False, Nothing)
                                ' With exactly one row, each button follows its column's value
                                ' through BVal. With no row, the form opens with the buttons as
                                ' designed.
                                If dtEngedelyek.Rows.Count = 1 Then
                                    'Engedélyekző-tiltógombok
                                    FMT_GombEngedTilt(fForm, "cmd_Felvitel", BVal(dtEngedelyek.Rows(0).Item("Felvitel")))
                                    FMT_GombEngedTilt(fForm, "cmd_Modositas", BVal(dtEngedelyek.Rows(0).Item("Módosítás")))
                                    FMT_GombEngedTilt(fForm, "cmd_Torles", BVal(dtEngedelyek.Rows(0).Item("Törlés")))
                                Else
                                    'Nem kell korlátozás
                                End If
                            End If
                        Else
                            'A form adatmenüjei: 
                            FMT_GombEngedTilt(fForm, "cmd_Felvitel", False)
                            FMT_GombEngedTilt(fForm, "cmd_Modositas", False)
                            FMT_GombEngedTilt(fForm, "cmd_Torles", False)
                        End If
                    End If
                End If
            End If
            ' Formatting applies as in ShowForm.
            InputElemekFormazasaFormon(fForm)
        End If

        ' Common form setup, applied to modal forms as well.
        FormForm(fForm, Nothing, Nothing)

        If lModal = True Then
            fForm.Owner = fOwner
            fForm.ShowInTaskbar = False
            'print preview bele is elférjen
            Dim screenHeightAvailableAll As Integer = Screen.PrimaryScreen.WorkingArea.Height - nModul_DokumentumKezelo
            ' The same height cap as ShowForm.
            fForm.Height = Math.Min(fForm.Height, screenHeightAvailableAll)
            ' The dialog result is returned only on this path.
            Return fForm.ShowDialog()
        Else
            If lTobbAblakosUzemmod Then
                ' Duplicate detection is unchanged from ShowForm.
                For Each myForm In Application.OpenForms
                    If Not myForm Is Nothing AndAlso Not myForm Is fForm Then
                        If Replace(myForm.Text, " (" & myForm.Name & ")", "") = cFormNeve AndAlso myForm.Visible Then
                            ' Disposing the new form and focusing the existing one also clears the
                            ' caller's variable.
                            fForm.Dispose()
                            fForm = Nothing
                            myForm.Focus()
                            myForm.BringToFront()
                            Return -1
                        End If
                    End If
                Next
            Else
                ' Only the owner's MDI children are searched here.
                For Each oChildForm As Form In fOwner.MdiChildren
                    If Replace(oChildForm.Text, " (" & oChildForm.Name & ")", "") = cFormNeve Then
                        fForm.Dispose()
                        fForm = Nothing
                        oChildForm.Focus()
                        oChildForm.BringToFront()
                        Return -1
                    End If
                Next
            End If

            ' The window mode chosen at the start decides the parent and the taskbar presence.
            If lTobbAblakosUzemmod Then
                fForm.MdiParent = Nothing
                fForm.Owner = Nothing
                fForm.ShowInTaskbar = True
                fForm.WindowState = nTobbAblakosUzemmodWindowState
                fForm.StartPosition = FormStartPosition.CenterScreen
                AddHandler fForm.FormClosing, AddressOf CommonFormClosing
                fForm.Show()
                ' Placement restore runs after the form becomes visible.
                RestoreFormPlacement(fForm)
            Else
                If fForm.IsMdiContainer = True Then
                    fForm.MdiParent = fOwner
                Else
                    fForm.MdiParent = frm_Main_ref
                End If
                fForm.Show()
                ' Maximised only after the form is shown as an MDI child.
                fForm.WindowState = FormWindowState.Maximized
            End If

            ' Shared finishing steps for both non-modal modes.
            fForm.PerformAutoScale()
            GombokEgyebekPozicionalasa(fForm)
            fForm.BringToFront()
            fForm.UseWaitCursor = False
            Dolgozom(fForm, False)
            fForm.Select()
            fForm.Focus()
            Return -1
        End If

hiba:
        ' Disposed-object errors end the call silently.
        If TypeName(Err.GetException) = "ObjectDisposedException" OrElse Err.Description.Contains("Nem érhető el egy teljesített objektum") Then
            '"Nem érhető el egy teljesített objektum."
            Err.Clear()
            Return -1
        End If

        ' Other errors are reported, then -1 is returned.
        HibaUz("A form feldolgozása közben hiba történt.", Err.GetException, False, True, False, "")
        Return -1
    End Function
#End Region 'formkezelés

End Module
