' Partial module of shared WinForms helpers: restoring saved settings into controls, selecting
' combo box items and radio buttons, turning values into SQL literals, making random numbers and
' strings, cleaning scanned barcodes, opening the envelope-printing dialog, and styling a form's
' input fields. The two setting readers build their key from the control name and read either from
' GetSetting or from RegRead_AB. The form stylers walk every control in tab order with
' GetNextControl and pass each input field to FormForm_InputControlFormazas. That method reads the
' two colour fields below, and CmbSelect reports through frm_Main_ref.ErrorProvider1.
Option Strict Off
Option Explicit On


Partial Module pt
    ''' <summary>
    ''' Used as the length of the group prefix cut from "set_" names in
    ''' EgyBeallitasVisszaolvasasaVezerloNeveAlapjan; it matches the Mid(..., 13) calls that skip
    ''' that same prefix.
    ''' </summary>
    Public Const nModul_CsoportosSzamlazas As Integer = 12

    ''' <summary>
    ''' Background and foreground colours that FormForm_InputControlFormazas gives image pickers and
    ''' DateTimePicker calendars.
    ''' </summary>
    Public cIntputMezoHatterszine As System.Drawing.Color
    Public cIntputMezoEloterszine As System.Drawing.Color

    ''' <summary>
    ''' Reads the stored setting for a control (or for a name passed as a String) and, when it is
    ''' not empty, writes it back into that control. The stored string is also returned, "" when
    ''' nothing was saved.
    ''' </summary>
    Public Function EgyBeallitasVisszaolvasasaVezerloAlapjan(ByRef obj As Object, Optional nBeallitasCsoportId As Integer = 0) As String
        EgyBeallitasVisszaolvasasaVezerloAlapjan = ""
        Dim cVezerloNeve As String = ""
        Dim lFelhasznaloNevAzEleje As Boolean
        ' Only the variable that matches obj's runtime type is replaced by obj below; the others
        ' stay fresh, unused instances.
        Dim cmb As New System.Windows.Forms.ComboBox
        Dim chk As New System.Windows.Forms.CheckBox
        Dim rdo As New System.Windows.Forms.RadioButton
        Dim nud As New System.Windows.Forms.NumericUpDown
        Dim txt As New System.Windows.Forms.TextBox
        Dim llbl As New System.Windows.Forms.LinkLabel
        Dim pct As New System.Windows.Forms.PictureBox
        Dim chklst As New System.Windows.Forms.CheckedListBox
        Dim htm As New usr_HtmlEditor
        Dim kep As New usr_Kepvalaszto
        Dim dtp As New System.Windows.Forms.DateTimePicker
        Dim szinval As New usr_HtmlSzinvalaszto

        ' Matches the exact runtime type name, so a control of a derived type hits no case and
        ' leaves the name empty.
        Select Case obj.GetType.Name
            Case "usr_HtmlEditor" : htm = obj : cVezerloNeve = htm.Name
            Case "ComboBox" : cmb = obj : cVezerloNeve = cmb.Name
            Case "CheckBox" : chk = obj : cVezerloNeve = chk.Name
            Case "RadioButton" : rdo = obj : cVezerloNeve = rdo.Name
            Case "NumericUpDown" : nud = obj : cVezerloNeve = nud.Name
            Case "TextBox" : txt = obj : cVezerloNeve = txt.Name
            Case "String" : cVezerloNeve = obj
            Case "LinkLabel" : llbl = obj : cVezerloNeve = llbl.Name
            Case "PictureBox" : pct = obj : cVezerloNeve = pct.Name
            Case "CheckedListBox" : chklst = obj : cVezerloNeve = chklst.Name
            Case "usr_Kepvalaszto" : kep = obj : cVezerloNeve = kep.Name
            Case "DateTimePicker" : dtp = obj : cVezerloNeve = dtp.Name
            Case "usr_HtmlSzinvalaszto" : szinval = obj : cVezerloNeve = szinval.Name
        End Select
        ' A "set_" name carries a 12-character group prefix: "set_reg_txt_Nev" has "reg" at
        ' positions 5–7, so it is read with GetSetting under the key "Nev". Any other text there
        ' sends the read to RegRead_AB together with nBeallitasCsoportId.
        If Mid(cVezerloNeve, 1, 4) = "set_" Then
            lFelhasznaloNevAzEleje = IIf(Mid(cVezerloNeve, 5, 3) = "reg", True, False)
            cVezerloNeve = Mid(cVezerloNeve, 13)
        Else
            With CType(obj, System.Windows.Forms.Control)
                ' Other controls get a per-user key such as "5_frm_Ugyfel_txt_Nev". This needs a
                ' first row in dtPt_v_t_felhasznalo and a control that sits on a form, because
                ' FindForm is dereferenced.
                cVezerloNeve = dtPt_v_t_felhasznalo.Rows(0)("id") & "_" & .FindForm.Name & "_" & cVezerloNeve
            End With
            lFelhasznaloNevAzEleje = True
        End If
        If lFelhasznaloNevAzEleje Then
            EgyBeallitasVisszaolvasasaVezerloAlapjan = GetSetting(System.Windows.Forms.Application.ProductName, "Beállítások", cVezerloNeve, "")
        Else
            EgyBeallitasVisszaolvasasaVezerloAlapjan = RegRead_AB("Beállítások_" & cVezerloNeve, "", True, nBeallitasCsoportId)
        End If

        ' An empty value leaves the control unchanged. Otherwise each type parses the text in its
        ' own way.
        If EgyBeallitasVisszaolvasasaVezerloAlapjan <> "" Then
            Select Case obj.GetType.Name
                Case "usr_HtmlEditor" : htm.txt_Szerkesztes.Text = EgyBeallitasVisszaolvasasaVezerloAlapjan
                ' FindStringExact returns -1 when no item matches, so an outdated value clears the
                ' selection.
                Case "ComboBox" : cmb.SelectedIndex = cmb.FindStringExact(EgyBeallitasVisszaolvasasaVezerloAlapjan)
                Case "CheckBox"
                    ' The stored text is the numeric CheckState, so "1" gives Checked and "2"
                    ' gives Indeterminate.
                    If EgyBeallitasVisszaolvasasaVezerloAlapjan <> "" Then chk.CheckState = CType(CInt(EgyBeallitasVisszaolvasasaVezerloAlapjan), System.Windows.Forms.CheckState)
                Case "RadioButton"
                    ' Only "0" unchecks the radio button; any other non-empty text checks it.
                    If EgyBeallitasVisszaolvasasaVezerloAlapjan <> "" Then rdo.Checked = CBool(IIf(EgyBeallitasVisszaolvasasaVezerloAlapjan = "0", False, True))
                Case "NumericUpDown" : nud.Value = Sval(EgyBeallitasVisszaolvasasaVezerloAlapjan)
                Case "TextBox" : txt.Text = EgyBeallitasVisszaolvasasaVezerloAlapjan
                Case "PictureBox" : pct.BackColor = Integer2Color(CInt(EgyBeallitasVisszaolvasasaVezerloAlapjan))
                Case "LinkLabel"
                ' LinkLabel and CheckedListBox values are returned but not applied to the control.
                Case "CheckedListBox"
                Case "usr_Kepvalaszto" : kep.PictureBox1.Image = Base64ToImage(EgyBeallitasVisszaolvasasaVezerloAlapjan)
                Case "DateTimePicker" : dtp.Value = DateTime.Parse(EgyBeallitasVisszaolvasasaVezerloAlapjan)
                Case "usr_HtmlSzinvalaszto" : szinval.txt_Szinkod.Text = Strim(EgyBeallitasVisszaolvasasaVezerloAlapjan)
            End Select

        End If

        Return EgyBeallitasVisszaolvasasaVezerloAlapjan
    End Function


    ''' <summary>
    ''' Reads a setting by its "set_" name alone, with no control involved, and returns an Object
    ''' whose kind depends on the type tag in the 12-character prefix. For example,
    ''' "set_abc_chk_Aktiv" reads "Beállítások_Aktiv" through RegRead_AB, and a stored "1" comes
    ''' back as True.
    ''' </summary>
    Public Function EgyBeallitasVisszaolvasasaVezerloNeveAlapjan(cVezerloNeve As String, Optional cAlapertelmezett As String = "")
        Dim lFelhasznaloNevAzEleje As Boolean = IIf(Mid(cVezerloNeve, 5, 3) = "reg", True, False)
        Dim cCsoport As String = Mid(cVezerloNeve, 1, nModul_CsoportosSzamlazas)
        cVezerloNeve = Mid(cVezerloNeve, 13)

        Dim cVisszaadott As String

        If lFelhasznaloNevAzEleje Then
            cVisszaadott = GetSetting(System.Windows.Forms.Application.ProductName, "Beállítások", cVezerloNeve, "")
        Else
            cVisszaadott = RegRead_AB("Beállítások_" & cVezerloNeve, "", True, 0)
        End If
        ' An unsaved radio setting is treated as "0".
        If cVisszaadott = "" Then
            If InStr(cCsoport, "_rdo_") > 0 Then
                cVisszaadott = 0
            End If
        End If

        Dim vret = Nothing
        If InStr(cCsoport, "_chk_") > 0 Then
            ' Any value other than exactly "1" becomes False.
            vret = IIf(cVisszaadott = "1", True, False)
        End If
        If (InStr(cCsoport, "_htm_") > 0 Or InStr(cCsoport, "_txt_") > 0 Or InStr(cCsoport, "_cmb_") > 0) Then
            vret = cVisszaadott
        End If
        If InStr(cCsoport, "_nud_") > 0 Then
            vret = Sval(cVisszaadott)
        End If
        ' A picture-box colour stays "" when it was never saved; otherwise it is returned as a
        ' number from Sval.
        If InStr(cCsoport, "_pct_") > 0 Then
            If Strim(cVisszaadott) = "" Then
                vret = ""
            Else
                vret = Sval(cVisszaadott)
            End If
        End If
        ' Names with none of the known tags return the raw string.
        If IsNothing(vret) Then vret = cVisszaadott
        ' The default is used only when Strim leaves nothing. A False checkbox value is a Boolean,
        ' not an empty string, so it never falls back to the default.
        If Strim(vret) = "" Then vret = cAlapertelmezett


        Return vret
    End Function


    ''' <summary>
    ''' Passes the text through x, trims it, removes every period and appends "?". For example, "
    ''' Folytatja. " from x becomes "Folytatja?", and "1.5" becomes "15?".
    ''' </summary>
    Public Function K(cMondat As String) As String
        cMondat = x(cMondat)
        Dim cEredmeny As String = Microsoft.VisualBasic.Trim(cMondat)
        cEredmeny = Replace(cEredmeny, ".", "")
        cEredmeny &= "?"
        Return cEredmeny
    End Function


    ''' <summary>
    ''' Selects by the bound value rather than the display text, so the combo box needs a
    ''' ValueMember set.
    ''' </summary>
    Public Sub CmbSelectByValue(ByRef cmb As System.Windows.Forms.ComboBox, nSelectedValue As Integer)
        cmb.SelectedValue = nSelectedValue
    End Sub


    ''' <summary>
    ''' Returns True only when an item is found. With lElegendoHaIgyKezdodik a prefix match is
    ''' enough (FindString); without it the whole item text must match (FindStringExact). Both
    ''' searches ignore case.
    ''' </summary>
    Public Function CmbSelect(ByRef cmb As System.Windows.Forms.ComboBox, cErtek As String, Optional lSetErrorHaNincsBeallithatoErtek As Boolean = False, Optional lElegendoHaIgyKezdodik As Boolean = False) As Boolean
        Dim lEredmeny As Boolean = False
        Try
            Dim nItemIndex As Integer = -1

            'A szöveg végén sokszor 2 space van
            If lElegendoHaIgyKezdodik Then
                nItemIndex = cmb.FindString(Strim(cErtek))
            Else
                nItemIndex = cmb.FindStringExact(Strim(cErtek))
            End If

            If nItemIndex >= 0 Then
                cmb.SelectedIndex = nItemIndex
                ' Clear removes every error on the main ErrorProvider, not only this combo box's
                ' error.
                frm_Main_ref.ErrorProvider1.Clear()
                lEredmeny = True
                cmb.Text = Microsoft.VisualBasic.Trim(cErtek)
            Else
                ' On a miss the selection is cleared but the raw value is kept as text, and an
                ' error is shown only if requested.
                cmb.SelectedIndex = -1
                cmb.Text = cErtek
                If lSetErrorHaNincsBeallithatoErtek Then SetError(cmb, frm_Main_ref.ErrorProvider1, x("Ismeretlen érték: " & cErtek))
                lEredmeny = False
            End If

        Catch ex As Exception
            ' Any exception counts as a failed selection, with the same optional error message.
            If lSetErrorHaNincsBeallithatoErtek Then SetError(cmb, frm_Main_ref.ErrorProvider1, x("Ismeretlen érték: " & cErtek))
            lEredmeny = False
        End Try
        Return lEredmeny
    End Function

    ''' <summary>
    ''' Indeterminate, like Unchecked, becomes "FALSE".
    ''' </summary>
    Public Function CheckState2SqlBool(c As System.Windows.Forms.CheckState) As String
        Select Case c
            Case CheckState.Checked : Return "TRUE"
            Case CheckState.Unchecked : Return "FALSE"
        End Select
        Return "FALSE"
    End Function

    Public Function Bool2CheckState(l As Boolean) As System.Windows.Forms.CheckState
        Return CType(IIf(l, System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked), System.Windows.Forms.CheckState)
    End Function

    ''' <summary>
    ''' Returns the digit at the end of the first checked radio button's name among the group box's
    ''' direct children, so "rdo_Tipus3" gives 3. If none is checked it returns -1.
    ''' </summary>
    Public Function Radio2SelectedValue(grp As System.Windows.Forms.GroupBox) As Integer
        For i As Integer = 0 To grp.Controls.Count - 1
            If grp.Controls(i).GetType.Name = "RadioButton" Then
                Dim rdo As System.Windows.Forms.RadioButton = CType(grp.Controls(i), System.Windows.Forms.RadioButton)
                If rdo.Checked Then
                    ' Only one character is read, so this works for values 1–9 only. A name ending
                    ' in "0", a letter, or a two-digit number such as "rdo10" shows the message
                    ' and End stops the whole application.
                    If Sval(Mid(rdo.Name, rdo.Name.Length, 1)) <= 0 Then
                        MsgBox("A(z) " & rdo.Name & " rádiógomb elnevezése nem számra végződik, ezért a PTRadio2SelectedValue függvény nem működik!", MsgBoxStyle.Critical, Nothing)
                        End
                    End If
                    Return CInt(Mid(rdo.Name, rdo.Name.Length, 1))
                End If
            End If
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Checks the first radio button whose last name character equals nValue and leaves the group
    ''' unchanged when none matches. Val of a letter is 0, so nValue 0 also matches names that end
    ''' in a non-digit.
    ''' </summary>
    Public Sub SelectedValue2Radio(nValue As Integer, grp As System.Windows.Forms.GroupBox)
        For i As Integer = 0 To grp.Controls.Count - 1
            If grp.Controls(i).GetType.Name = "RadioButton" Then
                Dim rdo As System.Windows.Forms.RadioButton = CType(grp.Controls(i), System.Windows.Forms.RadioButton)
                If Val(Mid(rdo.Name, rdo.Name.Length, 1)) = nValue Then
                    rdo.Checked = True
                    Exit Sub
                End If
            End If
        Next
    End Sub


    ''' <summary>
    ''' Formats a value as a SQL numeric literal. Null or DBNull becomes "NULL" on request and "0"
    ''' otherwise.
    ''' </summary>
    Public Function SqlSzam(x As Object, Optional lNUllLegyenHaNothing As Boolean = False) As String
        If IsDBNull(x) Or IsNothing(x) Then
            If lNUllLegyenHaNothing Then
                Return "NULL"
            Else
                x = 0
            End If
        End If

        Dim cVisszaadott As String = x.ToString
        ' ToString uses the current culture, so a decimal comma is turned into a point: 12,5
        ' becomes "12.5".
        cVisszaadott = Replace(cVisszaadott, ",", ".")

        Return cVisszaadott
    End Function

    Public Function VeletlenSzam(nMin As Integer, nMax As Integer) As Integer
        Dim nVisszaadott As Integer = 0
        ' A Static Random is created once and reused on every call, so quick repeated calls do not
        ' restart the same sequence. Next excludes nMax, which gives results in [nMin, nMax), and
        ' it throws when nMin > nMax.
        Static Rnd As New Random()
        nVisszaadott = Rnd.Next(nMin, nMax)
        Return nVisszaadott
    End Function

    ''' <summary>
    ''' Builds nHossz characters picked from 62 letters and digits, using its own Static Random;
    ''' zero or a negative length gives "".
    ''' </summary>
    Public Function Veletlen(nHossz As Integer) As String
        Dim cKarakterhalmaz As String = "qwertzuioplkjhgfdsayxcvbnmABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789"
        Static rnd As New Random()
        Dim cVisszaadott As String = ""

        Dim nEgyKarakterListabeliSorszama As Integer

        For i As Integer = 1 To nHossz
            nEgyKarakterListabeliSorszama = rnd.Next(0, cKarakterhalmaz.Length)
            cVisszaadott &= cKarakterhalmaz.Substring(nEgyKarakterListabeliSorszama, 1)
        Next
        Return cVisszaadott
    End Function

    ''' <summary>
    ''' An nMaxHossz of -1 means no cut. SLeft runs before Strim, and any exception returns "".
    ''' </summary>
    Public Function UA(cMit As Object, Optional nMaxHossz As Integer = -1) As String
        Try
            If nMaxHossz <> -1 Then cMit = SLeft(cMit, nMaxHossz)
            Return UCase(Strim(cMit))
        Catch ex As Exception
            Return ""
        End Try
    End Function


    ''' <summary>
    ''' Replaces ö/Ö with "0" and ü/Ü with "-" in a scanned barcode and removes CR and LF.
    ''' </summary>
    Function BC(cBeolvasottVonalkod As String) As String
        Dim cVisszaadott As String = cBeolvasottVonalkod
        cVisszaadott = Replace(cVisszaadott, "ö", "0")
        cVisszaadott = Replace(cVisszaadott, "Ö", "0")
        cVisszaadott = Replace(cVisszaadott, "ü", "-")
        cVisszaadott = Replace(cVisszaadott, "Ü", "-")
        cVisszaadott = Replace(cVisszaadott, vbLf, "")
        cVisszaadott = Replace(cVisszaadott, vbCr, "")
        Return cVisszaadott
    End Function


    ''' <summary>
    ''' Returns True only when the dialog closes with OK. Using disposes the form on both return
    ''' paths.
    ''' </summary>
    Function BoritekNyomtatasa(nPt_t_ugyfel_id As Integer) As Boolean
        Using frm As New frm_X_BoritekNyomtatasa
        frm.nPt_t_ugyfel_id = nPt_t_ugyfel_id
        frm.Text = x("Boríték nyomtatása")
        FormFordit(frm, frm.ToolTip1)
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            Return True
        Else
            Return False
        End If
        End Using
    End Function


    ''' <summary>
    ''' Clears the given ErrorProvider, sets an across-first tab order, then styles each TextBox,
    ''' MaskedTextBox and NumericUpDown on the form, however deeply nested.
    ''' </summary>
    Public Sub FormForm(f As System.Windows.Forms.Form, Optional erp As System.Windows.Forms.ErrorProvider = Nothing, Optional ttp As System.Windows.Forms.ToolTip = Nothing)
        If Not IsNothing(erp) Then erp.Clear()

        Dim cbs As TabOrderManager.TabScheme = TabOrderManager.TabScheme.AcrossFirst
        Dim tbm As New TabOrderManager(f)
        tbm.SetTabOrder(cbs)

        Dim c As System.Windows.Forms.Control = f
        Do
            ' Starting from the form itself, GetNextControl visits the controls in tab order and
            ' returns Nothing after the last one, which ends the loop.
            c = f.GetNextControl(c, True)
            If Not IsNothing(c) Then
                Select Case c.GetType.Name
                    Case "TextBox", "MaskedTextBox", "NumericUpDown" : FormForm_InputControlFormazas(c)
                End Select
            End If
        Loop While Not IsNothing(c)
    End Sub


    ''' <summary>
    ''' Styles one input field. Read-only fields keep their look, and the shared colour and font
    ''' block at the end is skipped for them and for DateTimePicker.
    ''' </summary>
    Private Sub FormForm_InputControlFormazas(c As Control)
        Dim lReadOnly As Boolean = False
        Select Case c.GetType.Name
            Case "usr_Kepvalaszto"
                Dim kepv As usr_Kepvalaszto = CType(c, usr_Kepvalaszto)
                kepv.PictureBox1.BackColor = cIntputMezoHatterszine
                kepv.BackColor = cIntputMezoHatterszine
            Case "TextBox"
                Dim txt As System.Windows.Forms.TextBox = CType(c, System.Windows.Forms.TextBox)
                lReadOnly = txt.ReadOnly
            Case "MaskedTextBox"
                Dim mtxt As System.Windows.Forms.MaskedTextBox = CType(c, System.Windows.Forms.MaskedTextBox)
                lReadOnly = mtxt.ReadOnly
            Case "CheckedListBox"
                Dim chkl As System.Windows.Forms.CheckedListBox = CType(c, System.Windows.Forms.CheckedListBox)
                lReadOnly = Not chkl.Enabled
            Case "NumericUpDown"
                Dim nud As System.Windows.Forms.NumericUpDown = CType(c, System.Windows.Forms.NumericUpDown)
                lReadOnly = nud.ReadOnly
                If lReadOnly Then
                    nud.Increment = 0 'Ez azért jó, ha readonly és le van véve az autoincrement
                End If
                ' Right-aligned digits with thousands separators.
                nud.TextAlign = HorizontalAlignment.Right
                ' Monón a belső szövegmező a léptetőgombok alá is benyúlik, így a jobbra igazított szám vége
                ' takarásba kerül: előre hozva a dokkolás a gombok mellé teszi.
                nud.Controls.OfType(Of TextBox)().First().BringToFront()
                nud.ThousandsSeparator = True

            ' ComboBox and ListBox need no special case: lReadOnly stays False, so they always get
            ' the shared styling below.
            Case "ComboBox"
                Dim cmb As System.Windows.Forms.ComboBox = CType(c, System.Windows.Forms.ComboBox)


            Case "ListBox"
                Dim lbox As System.Windows.Forms.ListBox = CType(c, System.Windows.Forms.ListBox)

            Case "DateTimePicker"
                Dim dtp As System.Windows.Forms.DateTimePicker = CType(c, System.Windows.Forms.DateTimePicker)
                ' The date picker gets the same Courier New 8 font as other fields, and its
                ' calendar uses the input colour fields.
                dtp.Font = New Drawing.Font("Courier New", 8)
                dtp.CalendarFont = New Drawing.Font("Courier New", 8)
                dtp.CalendarMonthBackground = cIntputMezoHatterszine
                dtp.CalendarForeColor = cIntputMezoEloterszine
                dtp.CalendarTitleBackColor = cIntputMezoHatterszine
                dtp.CalendarTitleForeColor = cIntputMezoEloterszine
        End Select
        If Not lReadOnly And c.GetType.Name <> "DateTimePicker" Then
            ' A MistyRose background is kept as it is; only the foreground and font change then.
            If c.BackColor <> Drawing.Color.MistyRose Then c.BackColor = System.Drawing.SystemColors.Info
            c.ForeColor = System.Drawing.SystemColors.InfoText
            c.Font = New Drawing.Font("Courier New", 8)
        End If

    End Sub

    ''' <summary>
    ''' Styles a whole form: labels get a transparent background, and six kinds of input field are
    ''' styled and get focus handlers. AddHandler adds again on each call, so the method should run
    ''' once per form.
    ''' </summary>
    Public Sub InputElemekFormazasaFormon(f As System.Windows.Forms.Form)
        Dim c As System.Windows.Forms.Control = f
        Do
            c = f.GetNextControl(c, True)
            If Not IsNothing(c) Then
                Select Case c.GetType.Name

                    Case "Label"
                        Dim lbl As System.Windows.Forms.Label = CType(c, System.Windows.Forms.Label)
                        lbl.BackColor = Color.Transparent

                    Case "TextBox", "MaskedTextBox", "NumericUpDown",
                        "ComboBox", "DateTimePicker", "ListBox"                                              '************** szöveg, massk, nud, combobox, listbox, dtpicker

                        FormForm_InputControlFormazas(c)

                        AddHandler c.GotFocus, AddressOf InputElemGotFocus
                        AddHandler c.LostFocus, AddressOf InputElemLostFocus

                End Select
            End If
        Loop While Not IsNothing(c)
    End Sub

End Module
