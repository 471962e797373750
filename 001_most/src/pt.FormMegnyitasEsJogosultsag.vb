' Opens application forms as MDI children or modal dialogs and provides the grid, permission and
' string helpers those forms use. ShowForm_20251016ig takes the title, tooltip and icon from the
' menu item or control that triggered the opening. For non-modal forms it then checks the current
' user's group permissions and disables buttons accordingly, shows the form, and calls
' GombokEgyebekPozicionalasa to pin near-bottom buttons above the status bar. The permission
' lookups read the logged-in user from dtPt_v_t_felhasznalo. Sql2Datagrid hides a grid's last
' column, and GridId reads that same last column as the row id, so grids filled this way need the
' id as the last selected column.
Imports System.Text.RegularExpressions


Partial Module pt


  '  modulok kezelése
  Public Const nModul_SzamlazoProgram As Integer = 10

  '/////////////////////////////////////
  '//  Globális változók
  '/////////////////////////////////////

  Public cAlternateColorForGrid As Color


  '--------------------------------------------------------------------------------
  'ÚJ FORM MEGJELENÍTÉSE
  '--------------------------------------------------------------------------------
  '''	<summary>
  '''	Megnyit egy új formot (MDI gyermekként vagy modálisan), beállítja a címét, ikonját és a felhasználói csoport jogosultságait. Hiba esetén visszajelzünk.
  '''	</summary>
  '''	<param name="fForm">Milyen classból létrejött formot jelenítünk meg</param>
  '''	<param name="oToolTip">A formhoz tartozó ToolTip</param>
  '''	<param name="fOwner">Milyen formból nyílt meg</param>
  '''	<param name="oMenuVagyValami">A megnyitást kezdeményező menüpont vagy control (cím, ikon, jogosultság)</param>
  '''	<param name="lModal">Típus: modális vagy sem?</param>
  '''	<param name="lMeretezheto">Változó formátumúra méretezhető legyen? Vagy fix ablak legyen?</param>
  Public Function ShowForm_20251016ig(ByRef fForm As Form, ByRef oToolTip As ToolTip,
                         ByRef fOwner As Form, Optional ByRef oMenuVagyValami As Object = Nothing,
                         Optional ByVal lModal As Boolean = False,
                         Optional ByVal lMeretezheto As Boolean = True
                         ) As DialogResult

    ' Any runtime error, including the Err.Raise permission denials below, jumps to hiba, which
    ' reports it through HibaUz and returns -1.
    On Error GoTo hiba

    Dim cR As String = ""
    Dim cCim As String = ""
    Dim oIcon As Icon = Nothing
    Dim cToolTip As String = ""
    Dim cControlFajtaNeve As String = ""

    If fForm.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedDialog Then
      If fForm.Height > Screen.PrimaryScreen.WorkingArea.Height Then
      End If
    End If

    If Not IsNothing(oMenuVagyValami) Then
      ' Matching is on the exact runtime type name, so a subclass of one of these controls falls
      ' through with an empty title, no tooltip and no icon.
      cControlFajtaNeve = oMenuVagyValami.GetType.Name.ToString
      Select Case cControlFajtaNeve
        Case "ToolStripMenuItem"
          Dim oMenu As ToolStripMenuItem = CType(oMenuVagyValami, ToolStripMenuItem)
          cCim = R(oMenu.Text)
          cToolTip = Strim(oMenu.ToolTipText)
          oIcon = Image2Icon(oMenu.Image, 16)
          ' Menu openings are logged only when this module is licensed.
          If VanIlyenModul(nModul_HalozatiEsBejelentkezteto, False) Then
            Call MenunyitasNaplozasa(oMenuVagyValami)      'Csak az első szintre hívjuk, NEM rekurzív
          End If
        Case "ToolStripButton"
          Dim oMenu As ToolStripButton = CType(oMenuVagyValami, ToolStripButton)
          cCim = R(oMenu.ToolTipText)
          cToolTip = R(cCim)
          oIcon = Image2Icon(oMenu.Image, 16)

        Case "LinkLabel"
          Dim oLBL As LinkLabel = CType(oMenuVagyValami, LinkLabel)
          cToolTip = oToolTip.GetToolTip(oMenuVagyValami)
          cCim = R(oLBL.Text)

        Case "Button"
          Dim oButton As Button = CType(oMenuVagyValami, Button)
          If Not IsNothing(oButton.Image) Then
            oIcon = Image2Icon(oButton.Image, 16)
          End If
          cToolTip = oToolTip.GetToolTip(oMenuVagyValami)
          cCim = R(oButton.Text)

        Case "usr_ComboKeresovel"
          Dim oCB As usr_ComboKeresovel = CType(oMenuVagyValami, usr_ComboKeresovel)
          cToolTip = oToolTip.GetToolTip(oMenuVagyValami)
          cCim = R(oCB.lbl_Kivalaszt.Text)
        Case "PictureBox"
          Dim oPB As PictureBox = CType(oMenuVagyValami, PictureBox)
          cToolTip = oToolTip.GetToolTip(oMenuVagyValami)
          cCim = cToolTip
          oIcon = Image2Icon(oPB.Image, 16)
      End Select
    End If

    ' The icon is touched only when a title was found; with a title but no image, the main form's
    ' icon is used.
    If cCim <> "" Then
      cR = cCim
      If Not IsNothing(oIcon) Then
        fForm.Icon = oIcon
        If lModal Then
          Dim iconUtility = New cls_FormIconColorAdjuster(fForm)
          iconUtility.AdjustIconColor()
        End If
      Else
        fForm.Icon = frm_Main.Icon
      End If
    End If

    fForm.IsMdiContainer = False
    fForm.StartPosition = FormStartPosition.CenterParent

    ' The caption is replaced only when the designer left it equal to the class name.
    If (fForm.Text = fForm.GetType.Name) Then
      fForm.Text = cCim
    End If

    Call FormFordit(fForm, oToolTip)

    If Not lModal Then
      'Ezeket a NEM modális formoknál szoktuk kérni:
      AddHandler fForm.FormClosed, AddressOf Child_FormClosed
    Else
      'Ezeket pedig a modális formoknál:
      fForm.ShowInTaskbar = False       'Mivel kis ablakok, NEM kell, hogy megjelenjenek a tálcán.
      AddHandler fForm.KeyDown, AddressOf frm_KeyDown
      fForm.KeyPreview = True          'Hogy a form kapja meg elsőként a billentyűket!
    End If

    If Not lMeretezheto Then
      fForm.MaximizeBox = False
      fForm.MinimizeBox = False
      fForm.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedDialog
    Else
      fForm.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
    End If

    ' Duplicate check: each open MDI child's caption, with its " (Name)" suffix removed, is
    ' compared with the new title. "Vevők (frm_Vevok)" matches "Vevők". On a match the new form is
    ' disposed, the caller's ByRef reference becomes Nothing, the existing window is activated,
    ' and -1 is returned.
    Dim c As Form
    If Not lModal Then
      For Each c In fOwner.MdiChildren()
        If CStr(Replace(c.Text, " (" & c.Name & ")", "")) = cR Then
          Call fForm.Dispose()
          fForm = Nothing
          c.Focus()
          c.BringToFront()
          Return -1
        End If
      Next c
    Else
      ' Modal dialogs are shrunk so they fit the primary screen's working area less
      ' nModul_DokumentumKezelo.
      Dim nScreenHeight_VesszoAlul = Screen.PrimaryScreen.WorkingArea.Height - nModul_DokumentumKezelo
      fForm.Height = Math.Min(fForm.Height, nScreenHeight_VesszoAlul)

    End If

    fForm.Text = IIf(cR <> "", cR, fForm.Text)
    ' Permissions and input formatting apply only to non-modal forms and only once the user table
    ' is loaded.
    If Not IsNothing(dtPt_v_t_felhasznalo) And Not lModal Then
      'Az adminisztrátor mindenhez hozzáfér, a többi felhasználói csoportnál a menüpont jogosultságait ellenőrizzük:
      If (UA(drPt_v_t_felhasznalo_akt("Felhasználó csoport elnevezése")) <> UA("")) And (cControlFajtaNeve = "ToolStripMenuItem") Then
        Dim oToolStripMenuItem As ToolStripMenuItem = CType(oMenuVagyValami, ToolStripMenuItem)
        If Strim(oToolStripMenuItem.Name) <> "" Then
          ' GetMenuItem looks the name up in the main menu, and a Nothing result is filtered out.
          ' An empty array therefore means the item is not part of the main menu.
          Dim oItemek() As ToolStripItem = {GetMenuItem(frm_Main_ref.MenuStrip1, oToolStripMenuItem.Name)}.Where(Function(o) o IsNot Nothing).ToArray()
          ' Outside the main menu, only frm_M_UjBizonylatRogzitese can pass. It needs the
          ' MÓDOSÍTÁS right of the "new document" menu item for its header's document type. Every
          ' other form leaves lBirt False and is refused.
          If oItemek.Length = 0 Then
            '  Olyan formot nyitott most meg, amihez 1-1 új dolgot, pl új bizonylatot rögzít. Erre a jogosultságot az új bizonylat menütételnél ellenőrizzük.
            Dim lBirt = False
            Dim cFn = fForm.GetType.Name.ToString
            Select Case cFn
              Case "frm_M_UjBizonylatRogzitese"
                Dim f As frm_M_UjBizonylatRogzitese = CType(fForm, frm_M_UjBizonylatRogzitese)
                Dim dt As DataTable = SQL.Sql2DataTable("SELECT pt_x_bizonylattipus_id FROM pt_v_m_bizonylat_fej WHERE [id]=" & CStr(f.nPt_m_bizonylat_fej_id) & " LIMIT 1")
                Select Case dt.Rows(0)("pt_x_bizonylattipus_id")
                  Case Biztip.Arajanlat : lBirt = VanJoga(frm_Main_ref.ÚjÁrajánlatToolStripMenuItem, "MÓDOSÍTÁS")
                  Case Biztip.Dijbekero : lBirt = VanJoga(frm_Main_ref.ÚjDíjbekérőKészítéseToolStripMenuItem, "MÓDOSÍTÁS")
                  Case Biztip.BejovoRendeles : lBirt = VanJoga(frm_Main_ref.ÚjBejövőRendelésToolStripMenuItem, "MÓDOSÍTÁS")
                  Case Biztip.Szallito : lBirt = VanJoga(frm_Main_ref.ÚjSzállítólevélToolStripMenuItem, "MÓDOSÍTÁS")
                End Select

            End Select
            If Not lBirt Then
              Call MsgBox("Nincs jogosultság ehhez a funkcióhoz.", vbExclamation, fForm.Text)
              Return -1
            End If
          ElseIf cCim <> "" Then
            If Strim(oToolStripMenuItem.Name.ToString()) <> "" Then
              ' One permission row per menu item name and user group. A missing row or a false
              ' Megtekintés raises an error, which the hiba handler shows via HibaUz.
              Dim dtEngedely As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_v_t_felhasznalocsoportok_engedelyek " &
                     "WHERE [Almenü elem neve]='" & SqlT(oToolStripMenuItem.Name.ToString()) & "' AND [pt_t_felhasznalocsoportok_id]=" & dtPt_v_t_felhasznalo.Rows(0)("pt_t_felhasznalocsoportok_id") & " " &
                     "LIMIT 1")

              If dtEngedely.Rows.Count = 0 Then
                Err.Raise(1, ,
                           "Nincs felhasználói csoportengedélye erre a menüpontra (1).")
                fForm.Close()
                Return -1
              ElseIf Not BVal(dtEngedely.Rows(0)("Megtekintés")) Then
                Err.Raise(1, ,
                           "Nincs felhasználói csoportengedélye erre a menüpontra (2).")
                fForm.Close()
                Return -1
              ElseIf dtEngedely.Rows.Count = 1 Then
                Call FMT_GombEngedTilt(fForm, "cmd_Felvitel", BVal(dtEngedely.Rows(0)("Felvitel")))
                Call FMT_GombEngedTilt(fForm, "cmd_Modositas", BVal(dtEngedely.Rows(0)("Módosítás")))
                Call FMT_GombEngedTilt(fForm, "cmd_Torles", BVal(dtEngedely.Rows(0)("Törlés")))
              End If
            End If
          Else
            ' A main-menu item without a title gets all three edit buttons disabled.
            Call FMT_GombEngedTilt(fForm, "cmd_Felvitel", False)
            Call FMT_GombEngedTilt(fForm, "cmd_Modositas", False)
            Call FMT_GombEngedTilt(fForm, "cmd_Torles", False)
          End If
        End If
      End If
      Call InputElemekFormazasaFormon(fForm)
    End If
    Call FormForm(fForm)

    If Not lModal Then
      If fForm.IsMdiContainer Then
        fForm.MdiParent = fOwner
      Else
        fForm.MdiParent = frm_Main_ref
      End If
      fForm.Show()
      fForm.PerformAutoScale()
      Call GombokEgyebekPozicionalasa(fForm)
      fForm.BringToFront()
      ' Setting Normal first makes the Maximized assignment a real state change, even if the form
      ' was already maximized.
      fForm.WindowState = FormWindowState.Normal
      fForm.WindowState = FormWindowState.Maximized
      fForm.UseWaitCursor = False
      Call Dolgozom(fForm, False)
      fForm.Select()
      fForm.Focus()
    Else
      ' The modal path returns the dialog's result. Every other path returns -1, which is not a
      ' DialogResult member.
      fForm.Owner = fOwner
      If Not IsNothing(fForm) Then
        Return fForm.ShowDialog
      End If
    End If

    Return -1
hiba:
    ' A disposed form, detected by exception type or by its localized message text, is ignored
    ' silently.
    If TypeName(Err.GetException()) = "ObjectDisposedException" Or Err.Description.Contains("Nem érhető el egy teljesített objektum") Then
      '  Ez OK, hogy volt, csak mondjuk éppen belekattintottunk egy bezáró gombba, amint éppen bezárás folyamatban volt.
      Err.Clear()
      Return -1
    End If
    Call HibaUz("A form feldolgozása közben hiba történt.", Err.GetException())
    Return -1
  End Function


  ''' <summary>
  ''' Returns the menu item unchanged.
  ''' </summary>
  Public Function JogosultsagiMenu(oMenu As ToolStripMenuItem) As ToolStripMenuItem


    Return oMenu

  End Function
#Disable Warning IDE1006 ' Benennungsstile
  Public Function VanJoga(oMenu As ToolStripMenuItem, cEngedelyNeve As String) As Boolean
#Enable Warning IDE1006 ' Benennungsstile
    ' Permission checks are delegated entirely to pt_jogosultsagkezeles.
    Return pt_jogosultsagkezeles.VegpontVanJoga(oMenu, cEngedelyNeve)
  End Function
  Public Function VanJoga_20260909ig(oMenu As ToolStripMenuItem, cEngedelyNeve As String) As Boolean

    ' Group id 1 gets every right. Other groups read the column named cEngedelyNeve from their
    ' permission row, and no row means False.
    If dtPt_v_t_felhasznalo.Rows(0)("pt_t_felhasznalocsoportok_id") = 1 Then        'Az adminisztrátor csoportnak mindenhez van joga.
      Return True
    Else
      Dim dtEngedely As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_v_t_felhasznalocsoportok_engedelyek " &
                     "WHERE [Almenü elem neve]='" & SqlT(oMenu.Name) & "' AND [pt_t_felhasznalocsoportok_id]=" & dtPt_v_t_felhasznalo.Rows(0)("pt_t_felhasznalocsoportok_id") & " " &
                     "LIMIT 1")

      If dtEngedely.Rows.Count = 1 Then
        Return CBool(dtEngedely.Rows(0)(cEngedelyNeve))
      Else
        Return False
      End If
    End If

  End Function
  ''' <summary>
  ''' A button counts as near the bottom when its top is less than 300 px above the form's bottom
  ''' edge. Fixed dialogs are never rearranged.
  ''' </summary>
  Public Sub GombokEgyebekPozicionalasa(ByVal f As Form)
    If f.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedDialog Then
      Exit Sub
    End If

    Dim nGombMagassag As Integer = 0
    Dim nOV As Integer
    Dim i As Integer
    Dim nUD As Integer

    '  Első menet:
    For i = 0 To f.Controls.Count - 1
      ' The first pass measures the button block: a near-bottom button's height, plus the height
      ' of the label named in its Tag. The scan stops at the first button that has such a label.
      ' Otherwise the last near-bottom button's height remains.
      If f.Controls(i).GetType.Name = "Button" Then
        Dim oButton As Button
        oButton = CType(f.Controls(i), Button)
        nOV = f.Height - oButton.Top
        If nOV < 300 Then
          nGombMagassag = oButton.Height
          If oButton.Tag <> "" Then
            Dim oLbl As Label = CType(f.Controls.Item(oButton.Tag), Label)
            If Not IsNothing(oLbl) Then
              nGombMagassag = oButton.Height + oLbl.Height
              Exit For
            End If

          End If
        End If
      End If
    Next

    If nGombMagassag = 0 Then
      ' Ha nincs egy talált gomb sem, akkor nincs mit igazítani
      Exit Sub
    End If

    ' Worked example: a form height of 600 with a 40 px button and a 20 px label gives 540 minus
    ' nModul_DokumentumKezelo. The height of every StatusStrip is then subtracted as well.
    nUD = f.Height - (nGombMagassag + nModul_DokumentumKezelo)

    For i = 0 To f.Controls.Count - 1
      If f.Controls(i).GetType.Name.ToString = "StatusStrip" Then
        Dim oSS As StatusStrip
        oSS = CType(f.Controls(i), StatusStrip)
        nUD = nUD - oSS.Height                  '  Az állapotsor felettire húzunk minden gombot!

      End If
    Next i


    ' The last pass moves every near-bottom button to nUD. The Label or LinkLabel named in a
    ' button's Tag is placed directly under it at the same left edge and width.
    For i = 0 To f.Controls.Count - 1
      If f.Controls(i).GetType.Name = "Button" Then
        Dim oButton As Button
        oButton = CType(f.Controls(i), Button)

        nOV = f.Height - oButton.Top
        If nOV < 300 Then

          oButton.Top = nUD
          If oButton.Tag <> "" Then
            Dim oControl As Control = CType(f.Controls.Item(oButton.Tag), Control)
            If Not IsNothing(oControl) Then

              Select Case oControl.GetType.Name
                Case "LinkLabel"
                  Dim oLinkLbl = CType(oControl, LinkLabel)
                  oLinkLbl.Top = oButton.Top + oButton.Height
                  oLinkLbl.Left = oButton.Left
                  oLinkLbl.Width = oButton.Width
                Case "Label"
                  Dim oLbl = CType(oControl, Label)
                  oLbl.Top = oButton.Top + oButton.Height
                  oLbl.Left = oButton.Left
                  oLbl.BackColor = Color.Transparent
                  oLbl.Width = oButton.Width
              End Select

            End If
          End If
        End If
      End If
      If f.Controls(i).GetType.Name = "TabControl" Then
        Dim oTC As TabControl
        oTC = CType(f.Controls(i), TabControl)
        ' A TabControl stretches to 130 px above the form's bottom edge.
        oTC.Height = (f.Height - (130 + oTC.Top))
      End If

      '  Vizsgáljuk, hogy létezik-e usr_datagridview elem.
      If f.Controls(i).GetType.Name = "usr_datagridview" Then
        Dim oGrid As usr_datagridview
        oGrid = CType(f.Controls(i), usr_datagridview)
        ' A usr_datagridview ends nModul_SzamlazoProgram (10 px) above the button row. With nUD
        ' 500 and the grid's top at 100, its height is 390.
        oGrid.Height = nUD - oGrid.Top - nModul_SzamlazoProgram
      End If

    Next i

  End Sub
  ''' <summary>
  ''' Only disables. Passing True returns at once, so this never re-enables a button. The matching
  ''' caption label is found by turning the "cmd_" prefix into "lbl_" and is grayed.
  ''' </summary>
  Private Sub FMT_GombEngedTilt(ByRef f As Form, cGombneve As String, lEnabled As Boolean)
    If lEnabled Then Exit Sub
    Dim i As Integer
    Dim cLbl As String = Replace(cGombneve, "cmd_", "lbl_")
    For i = 0 To f.Controls.Count - 1
      If UA(f.Controls(i).Name) = UA(cGombneve) Then
        Dim oButton As Button
        oButton = CType(f.Controls(i), Button)
        oButton.Enabled = lEnabled
      End If
      If UA(f.Controls(i).Name) = UA(cLbl) Then
        Dim oLbl As Label
        oLbl = CType(f.Controls(i), Label)
        oLbl.ForeColor = Color.Gray
      End If
    Next
  End Sub
  ''' <summary>
  ''' Grid feltöltése SQL lekérdezésből; opcionálisan kiírja a sorok számát.
  ''' </summary>
  ''' <param name="cSQL">A lekérdezés</param>
  ''' <param name="oGrid">A feltöltendő grid</param>
  ''' <param name="lSum">Ide írjuk ki a sorok számát</param>
  ''' <param name="lMeretezes">Méretezés</param>
  Public Sub Sql2Datagrid(cSQL As String, oGrid As DataGridView, Optional lSum As ToolStripStatusLabel = Nothing, Optional lMeretezes As Boolean = True)
    ' The grid is made read-only with no add or delete rows, so RowCount below equals the number
    ' of data rows.
    oGrid.ReadOnly = True
    oGrid.AllowUserToAddRows = False
    oGrid.AllowUserToDeleteRows = False
    If lMeretezes Then
    Else
    End If
    oGrid.AutoResizeColumns(Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells)

    oGrid.DataSource = SQL.Sql2DataTable(cSQL)
    oGrid.DefaultCellStyle.NullValue = ""
    oGrid.DefaultCellStyle.WrapMode = DataGridViewTriState.True
    oGrid.AlternatingRowsDefaultCellStyle.BackColor = cAlternateColorForGrid

    ' A legutolsó oszlopot ÁLTALÁBAN nem szeretnénk megmutatni:

    Try
      ' The last column is hidden because GridId reads it as the record id. The Try covers a
      ' result with no columns, where the index would be -1.
      oGrid.Columns(oGrid.ColumnCount - 1).Visible = False
    Catch
    End Try

    If Not lSum Is Nothing Then
      Try
        lSum.Text = "Sorok száma: " & oGrid.RowCount
      Catch ex As Exception

      End Try


    End If

  End Sub
  Public Function GridId(ByRef grd As DataGridView) As Long
    ' If nothing is selected, the current row is selected so the row stays highlighted.
    If grd.SelectedRows.Count = 0 AndAlso grd.CurrentRow IsNot Nothing Then grd.CurrentRow.Selected = True
    If Not IsNothing(grd.CurrentCell) Then
      Try
        ' The value of the last column in the current row goes through Val, so a non-numeric value
        ' gives 0 rather than -1. With no current cell, or on any error, the result is -1.
        Return Val(grd(grd.ColumnCount - 1, grd.CurrentCell.RowIndex).Value)
      Catch ex As Exception
        Return -1
      End Try
    End If
    Return -1
  End Function

  Public Function CsakOlvashatoKarakterekMaradhatnak(c As String) As String

    On Error GoTo hiba
    ' \p{C} covers control, format, private-use, surrogate and unassigned characters. On an error
    ' the trimmed input is returned.
    c = Strim(c)
    ' A vezérlő- és egyéb nem nyomtatható karakterek (\p{C}) eltávolítása
    Return Regex.Replace(c, "\p{C}+", String.Empty)

hiba:

    Return Strim(c)

  End Function
  Public Function Strim(xMit As Object, Optional cMitKellLeszedni As String = "",
   Optional lCsakOlvashatoKarakterekMaradhatnak As Boolean = False) As String

    On Error GoTo hiba
    ' DBNull gives "". Without cMitKellLeszedni only a Trim is applied.
    If xMit Is System.DBNull.Value Then
      Return ""
    End If
    If lCsakOlvashatoKarakterekMaradhatnak Then
      xMit = CsakOlvashatoKarakterekMaradhatnak(xMit)
    End If
    If cMitKellLeszedni = "" Then
      Return Trim(CStr(xMit))
    End If
    ' Repeated copies are stripped from the start and then from the end, without trimming spaces.
    ' Strim("--ab--", "-") gives "ab", and " -a- " stays unchanged.
    While Mid(CStr(xMit), 1, cMitKellLeszedni.Length) = cMitKellLeszedni  '  ciklussal, mert többször is előfordulhat az elején
      xMit = Mid(CStr(xMit), (cMitKellLeszedni.Length + 1))
    End While

    While Right(CStr(xMit), cMitKellLeszedni.Length) = cMitKellLeszedni  '  ciklussal, mert többször is előfordulhat a végén
      xMit = Mid(CStr(xMit), 1, (Len(xMit) - cMitKellLeszedni.Length))
    End While


    Return xMit

hiba:
    Return ""

  End Function
  Public Function Afanev2Afakulcs(cAfaneve As String) As Single
    ' An unknown VAT name gives a rate of 0.
    Dim dt As DataTable = SQL.Sql2DataTable("SELECT [ÁFA kulcs] FROM pt_t_afakulcs WHERE [ÁFA neve]='" & SqlT(cAfaneve) & "' LIMIT 1")
    If dt.Rows.Count = 1 Then
      Return CSng(dt.Rows(0)("ÁFA kulcs"))
    Else
      Return 0.0
    End If
  End Function
  Public Function SqlLimit(nLimit As Integer) As String
    ' Zero means no limit and gives "". A value of 5 gives " LIMIT 5 ".
    Return IIf(nLimit = 0, "", " LIMIT " & CStr(nLimit) & " ")
  End Function


#Disable Warning IDE1006 ' Benennungsstile
  Public Function EzSzam(cValami As String, Optional nMaxLength As Integer = 10) As Boolean
#Enable Warning IDE1006 ' Benennungsstile

    On Error GoTo hiba
    ' Only digits and at most one "." or "," are accepted, with no sign. "12,5" passes, while
    ' "1.2.3" and "-5" fail.
    Dim cEngedely As String = "0123456789.,"
    Dim i As Integer, nCount_Instr_dot As Integer = 0
    ' An empty string passes because the loop never runs. A Nothing input fails through the error
    ' handler.
    If cValami.Length > nMaxLength Then Return False     'Az Int32 max hossza 10!

    For i = 1 To cValami.Length
      If InStr(cEngedely, Mid(cValami, i, 1)) = 0 Then
        Return False
      Else
        If Mid(cValami, i, 1) = "." Or Mid(cValami, i, 1) = "," Then
          nCount_Instr_dot += 1
          If nCount_Instr_dot > 1 Then Return False   'Legfeljebb egy tizedesjel.
        End If
      End If
    Next
    Return True

hiba:
    Return False
  End Function

End Module
