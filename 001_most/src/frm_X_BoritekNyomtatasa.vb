' A dialog that prints one envelope for a pt_t_ugyfel record. When the form becomes visible it
' loads the record into dt, restores the saved options and builds the recipient address in
' txt_Cim. Nyomtat creates a cls_printing for the chosen size (C6, C5 or LA4) and subscribes
' OldaltartalmanakNyomtatasa to its page event. Either print or preview then runs, and that
' handler draws the logo, sender, recipient, bottom text and fee box. nXO/nYO are set by Nyomtat
' and dt by the show handler, and the drawing handler reads both, so the form must have been shown
' before printing.
Imports System.Drawing.Printing

Public Class frm_X_BoritekNyomtatasa

#Region "Declarations"
    ''' <summary>
    ''' Horizontal and vertical offsets set by Nyomtat for each run and added to every coordinate
    ''' the page handler draws at.
    ''' </summary>
    Public nXO As Integer
    Public nYO As Integer

    ''' <summary>
    ''' Must be set by the caller before the form is shown, because the show handler concatenates it
    ''' into the pt_t_ugyfel query.
    ''' </summary>
    Public nPt_t_ugyfel_id As Integer = 0

    ''' <summary>
    ''' Read by the page handler through Rows(0), so the fee box needs the loaded query to have at
    ''' least one row.
    ''' </summary>
    Dim dt As DataTable
    ''' <summary>
    ''' Set only after an OK in the font dialog; it gates whether the save link writes the three
    ''' font keys.
    ''' </summary>
    Dim lFontotValtoztatott As Boolean = False
#End Region

#Region "Methods"
    ''' <summary>
    ''' Builds and runs one print job; lElonezet chooses preview, which keeps the dialog open, or
    ''' printing, which closes it with OK.
    ''' </summary>
    Private Sub Nyomtat(lElonezet As Boolean)
#Region "Declarations1"
        Dim sType As String
#End Region

        ' The recipient text is always required; the custom sender text only when option 3 is
        ' checked. Both exits happen before cmd_Rendben is disabled, so it stays usable.
        If pt.TextBoxUres(txt_Cim, ErrorProvider1, Nothing) Then Exit Sub
        If rdo_FeladoEgyebSzoveg_3.Checked Then If pt.TextBoxUres(set_sql_txt_feladoEgyediCimeBoritekon, ErrorProvider1, Nothing) Then Exit Sub

        cmd_Rendben.Enabled = False

        ' Any state other than the C6 or C5 radio, including none checked, yields "LA4".
        If rdo_C6_1.Checked Then : sType = "C6"
        Else
            If rdo_C5_2.Checked Then : sType = "C5"
            Else : sType = "LA4"
            End If
        End If

        Dim cls = New cls_printing(sType, True, Nothing)

        ' The stored correction comes from the same keys the save link writes from the numeric
        ' boxes; it is divided by 10 before CmX/CmY, e.g. a stored 15 passes 1.5. Unsaved numeric
        ' box changes therefore do not affect the print.
        nXO = cls.CmX(pt.RegRead_AB("Boríték nyomtatás korrekció X", 0, False, 0) / 10)
        nYO = cls.CmY(pt.RegRead_AB("Boríték nyomtatás korrekció Y", 0, False, 0) / 10)

        ' The subscription must precede NyomtatasiNezet/Nyomtass, since the drawing happens in
        ' this handler. Printer and tray come from the two named settings.
        AddHandler cls.OldaltartalmanakNyomtatasa, AddressOf OldaltartalmanakNyomtatasa
        If lElonezet Then : cls.NyomtatasiNezet(pt.EgyBeallitasVisszaolvasasaVezerloAlapjan("set_reg_cmb_BoritekNyomtatasanakHelye", 0), pt.EgyBeallitasVisszaolvasasaVezerloAlapjan("set_reg_cmb_BoritekNyomtatasanakHelyeTalca", 0), "")
        Else : cls.Nyomtass(pt.EgyBeallitasVisszaolvasasaVezerloAlapjan("set_reg_cmb_BoritekNyomtatasanakHelye", 0), pt.EgyBeallitasVisszaolvasasaVezerloAlapjan("set_reg_cmb_BoritekNyomtatasanakHelyeTalca", 0), "", "", 1)
        End If

        pt.LogoFileNevenekBeolvasasa(-1)

        ' Printing ends the dialog; preview re-enables the button disabled above.
        If Not lElonezet Then : DialogResult = Windows.Forms.DialogResult.OK : Me.Close()
        Else : cmd_Rendben.Enabled = True
        End If
    End Sub

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        Nyomtat(False)
    End Sub

    ''' <summary>
    ''' Draws in order: optional logo, sender block below it, recipient centred vertically,
    ''' cmb_EgyebSzoveg text at the bottom left and an optional fee box at the top right. The font
    ''' comes from the stored keys, not from txt_Cim.Font, so an unsaved font choice shows on screen
    ''' but not on paper.
    ''' </summary>
    Sub OldaltartalmanakNyomtatasa(ByRef sender As Object, ByRef e As PrintPageEventArgs, ByRef cls As cls_printing)
#Region "Declarations"
        Dim sFeladoCime As String = ""
        Dim sCimzesCime As String = ""
        Dim sFelsoMargo As String = ""
        Dim nBoritekFontSize As Integer = pt.RegRead_AB("boritek_font_size", 11, True, 0)
        Dim eBoritekFontStyle As FontStyle = pt.RegRead_AB("boritek_font_style", 0, True, 0)
        Dim aBoritekFont As Font = New Font(pt.RegRead_AB("boritek_font_name", "Arial", True, 0), nBoritekFontSize, eBoritekFontStyle)

        ' nYO is already included here, so the sender line below does not add it again; a logo
        ' pushes this down by its height plus 10.
        Dim nTop As Integer = cls.Cm(0.5) + nYO
        Dim nLeft As Integer
        Dim sizeF As SizeF
#End Region
        'a logó a cégadatok [pt_t_cegadatok] "Fájl tartalma" mezőjéből kerül a borítékra

        If chk_LogoNyomtatasBoritekon.CheckState = CheckState.Checked Then
            Dim sFileName As String = pt.GetFile2Database(pt.drPt_t_cegadatok("id"), "", "pt_t_cegadatok", "Fájl tartalma", "Fájl mérete (bájt)")
            ' An empty file name means no logo is drawn and nTop stays unchanged.
            If sFileName <> "" Then
                ' AutoSize first makes the box the image's size; wider images are scaled by
                ' MaxWidth/.Width on both sides, e.g. 600x200 becomes 300x100.
                Dim MaxWidth As Integer = 300
                Dim PictureBox_ As New PictureBox

                With PictureBox_
                    .SizeMode = PictureBoxSizeMode.AutoSize
                    .Image = Image.FromFile(sFileName)
                    .Tag = sFileName
                    .Refresh()
                    If .Width > MaxWidth Then
                        Dim OsszekicsinyitesMerteke = MaxWidth / .Width
                        Dim nNewWidth = .Width * OsszekicsinyitesMerteke
                        Dim nNewHeight = .Height * OsszekicsinyitesMerteke
                        .SizeMode = PictureBoxSizeMode.StretchImage
                        .Width = nNewWidth
                        .Height = nNewHeight
                    End If
                    nTop += .Height + 10
                    e.Graphics.DrawImage(.Image, cls.nLmargo + nXO, cls.nTmargo + nYO, .Width, .Height)
                End With
                ' Disposing the image releases the file Image.FromFile keeps open.
                PictureBox_.Image.Dispose()
                PictureBox_.Dispose()
            End If

        End If
        If rdo_FeladoFelhasznaloCime_1.Checked Then
            ' Uses the row with the highest id and expects at least one row; the lines are name,
            ' town, street address, postcode.
            Dim dtCegadatok As DataTable = pt.SQL.Sql2DataTable("SELECT * FROM pt_t_cegadatok ORDER BY id DESC LIMIT 1", False, Nothing)
            sFeladoCime = pt.Strim(dtCegadatok.Rows(0)("Név"), "", False) + vbCrLf + pt.Strim(dtCegadatok.Rows(0)("Székhely helység"), "", False) + vbCrLf + pt.Strim(dtCegadatok.Rows(0)("Székhely cím"), "", False) + vbCrLf + pt.Strim(dtCegadatok.Rows(0)("Székhely irányítószám"), "", False)
        End If

        ' Checked after option 1, so options 2 and 3 replace its text; with no option checked the
        ' sender is "".
        If rdo_FeladoFelhasznaloCimetNeNyomtassa_2.Checked Then sFeladoCime = ""
        If rdo_FeladoEgyebSzoveg_3.Checked Then sFeladoCime = set_sql_txt_feladoEgyediCimeBoritekon.Text

        'nyomtat('első sor, FELADÓ CÍME, szöveg, x-koordináta, 'y-koordináta)
        e.Graphics.DrawString(sFeladoCime, aBoritekFont, Brushes.Black, cls.nLmargo + nXO, nTop)

        'nyomtat('CÍMZÉS, szöveg, x-koordináta, 'y-koordináta)
        sCimzesCime = txt_Cim.Text
        sizeF = e.Graphics.MeasureString(sCimzesCime, aBoritekFont)

        ' A narrow address is centred in the right half: width 1000 and text 300 give 500 + (500 -
        ' 300)/2 = 600. A wider one is right-aligned at 1000 - w. nLeft is relative; nLmargo is
        ' added when drawing.
        If sizeF.Width < (cls.nNyomtatasSzelesseg / 2) Then : nLeft = cls.nNyomtatasSzelesseg / 2 + ((cls.nNyomtatasSzelesseg / 2 - sizeF.Width) / 2)
        Else : nLeft = cls.nNyomtatasSzelesseg - sizeF.Width
        End If
        Dim nBoritekCimTop As Integer = cls.nTmargo + (cls.nNyomtatasMagassag / 2)
        e.Graphics.DrawString(sCimzesCime, aBoritekFont, Brushes.Black, cls.nLmargo + nLeft + nXO, nBoritekCimTop + nYO)

        ' The bottom text's top is the printable height minus its measured height, with no nTmargo
        ' added.
        sizeF = e.Graphics.MeasureString(cmb_EgyebSzoveg.Text, aBoritekFont)
        nLeft = cls.nLmargo
        nTop = cls.nNyomtatasMagassag - sizeF.Height
        'nyomtat('egyebek Combo szöveg, szöveg, x-koordináta, 'y-koordináta)
        e.Graphics.DrawString(cmb_EgyebSzoveg.Text, aBoritekFont, Brushes.Black, nLeft + nXO, nTop + nYO)

        If chk_DijHitelezveNyomtatasaBoritekon.CheckState = CheckState.Checked Then
            Dim sDij As String = ""

            ' Only the first six characters of Postázási ország are compared, upper-cased, with
            ' "MAGYAR"; any other country prints "Taxe percue".
            If UCase(pt.SLeft(dt.Rows(0)("Postázási ország"), 6)) = "MAGYAR" Then sDij = "Díj hitelezve" Else sDij = "Taxe percue"

            ' The padding of 10 goes around the text, and a further 20 is kept from the right
            ' edge. With nLmargo 50, width 1000 and text width 100, the box is 120 wide and starts
            ' at 1050 - 140 = 910.
            Dim nLebeges As Single = 10
            Dim nWidth As Single
            Dim nHeight As Single

            sizeF = e.Graphics.MeasureString(sDij, cls.fntAlapertelmezettNormalNagy)
            nWidth = nLebeges + sizeF.Width + nLebeges
            nHeight = nLebeges + sizeF.Height + nLebeges

            nTop = cls.Cm(0.5)
            nLeft = (cls.nLmargo + cls.nNyomtatasSzelesseg) - (nWidth + (nLebeges * 2))
            e.Graphics.DrawRectangle(Pens.Black, nLeft + nXO, nTop + nYO, nWidth, nHeight)

            e.Graphics.DrawString(sDij, cls.fntAlapertelmezettNormalNagy, Brushes.Black, nLeft + nLebeges + nXO, nTop + nLebeges + nYO)
        End If
    End Sub

    ''' <summary>
    ''' Runs every time the form becomes visible, so each showing reloads the record and overwrites
    ''' txt_Cim, the options and the font from stored values.
    ''' </summary>
    Private Sub frm_X_BoritekNyomtatasa_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            dt = pt.SQL.Sql2DataTable("SELECT * FROM pt_t_ugyfel WHERE id=" & nPt_t_ugyfel_id, False, Nothing)
            Dim sKapcsolattartoneve As String = ""
            Dim nBoritekFontSize As Int32
            Dim eBoritekFontStyle As FontStyle
            ' ha van "id"-ja akkor keresse ki dt-be a pt_t_ugyfel sorát

            'kiirja dt-bl a postázási[név] pt_t_ugyfel te, a dt-bl a postázási[cime] pt_t_ugyfel te, a dt-bl a postázási[irsz] pt_t_ugyfel te, az "Ország-ot + dt-bl a postázási[nev] pt_t_ugyfel te



            If dt.Rows.Count > 0 AndAlso pt.Strim(dt.Rows(0)("Postázási név"), "", False) <> pt.Strim(dt.Rows(0)("Kapcsolattartó neve"), "", False) Then 'ha a Postázási név és a kapcsolattartó név nem egyezik
                ' The contact name gets its own line only when it differs from Postázási név and
                ' the stored preference (default 1) is true. The stored key is read because the
                ' checkbox itself is only loaded further down.
                If pt.BVal(pt.RegRead_AB(Me.Name & "_" & chk_CimzettKapcsolattartoNevenekNyomtatasa.Name, 1, False, 0)) Then sKapcsolattartoneve = pt.Strim(dt.Rows(0)("Kapcsolattartó neve"), "", False) & vbCrLf
            End If

            nud_EltolasX.Value = pt.RegRead_AB("Boríték nyomtatás korrekció X", 0, False, 0)
            nud_EltolasY.Value = pt.RegRead_AB("Boríték nyomtatás korrekció Y", 0, False, 0)
            chk_LogoNyomtatasBoritekon.CheckState = pt.RegRead_AB("Boríték nyomtatás logó", 0, False, 0)
            chk_DijHitelezveNyomtatasaBoritekon.CheckState = pt.RegRead_AB("Boríték nyomtatás díj hitelezve", 0, False, 0)

            ' With any row count other than one, txt_Cim keeps its previous text. Addresses for
            ' which pt.MagyarOrszag is false get a blank line and the upper-cased country
            ' appended.
            If dt.Rows.Count = 1 Then
                If pt.MagyarOrszag(pt.Strim(dt.Rows(0)("Postázási ország"), "", False)) Then : txt_Cim.Text = pt.Strim(dt.Rows(0)("Postázási név"), "", False) & vbCrLf & sKapcsolattartoneve & pt.Strim(dt.Rows(0)("Postázási település"), "", False) & vbCrLf & pt.Strim(dt.Rows(0)("Postázási cím"), "", False) & vbCrLf & pt.Strim(dt.Rows(0)("Postázási irányítószám"), "", False)
                Else : txt_Cim.Text = pt.Strim(dt.Rows(0)("Postázási név"), "", False) & vbCrLf & sKapcsolattartoneve & pt.Strim(dt.Rows(0)("Postázási település"), "", False) & vbCrLf & pt.Strim(dt.Rows(0)("Postázási cím"), "", False) & vbCrLf & pt.Strim(dt.Rows(0)("Postázási irányítószám"), "", False) & vbCrLf & vbCrLf & UCase(pt.Strim(dt.Rows(0)("Postázási ország"), "", False))
                End If
            End If

            ' Three keys are applied to grp_Felado in turn; only the last of them is written back
            ' by the save link.
            pt.SelectedValue2Radio(pt.RegRead_AB("Alapértelmezett boríték", -1, False, 0), grp_Boritekmerete)
            pt.SelectedValue2Radio(pt.RegRead_AB("Feladó nyomtatása borítékon", -1, False, 0), grp_Felado)
            pt.SelectedValue2Radio(pt.RegRead_AB("Feladó címe borítékon", -1, False, 0), grp_Felado)
            pt.SelectedValue2Radio(pt.RegRead_AB("Feladó nevének nyomtatása borítékon", -1, True, 0), grp_Felado)

            pt.EgyBeallitasVisszaolvasasaVezerloAlapjan(set_sql_txt_feladoEgyediCimeBoritekon, 0)
            chk_CimzettKapcsolattartoNevenekNyomtatasa.CheckState = pt.RegRead_AB(Me.Name & "_" & chk_CimzettKapcsolattartoNevenekNyomtatasa.Name, 1, False, 0)
            ' Needs at least one item in cmb_EgyebSzoveg.
            cmb_EgyebSzoveg.SelectedIndex = 0

            nBoritekFontSize = pt.RegRead_AB("boritek_font_size", 11, True, 0)
            eBoritekFontStyle = pt.RegRead_AB("boritek_font_style", 0, True, 0)

            ' Rebuilding the font here discards any unsaved font dialog choice from an earlier
            ' showing.
            txt_Cim.Font = New Font(pt.RegRead_AB("boritek_font_name", "Arial", True, 0), nBoritekFontSize, eBoritekFontStyle)
        End If
    End Sub

    ''' <summary>
    ''' Clearing AcceptButton lets Enter in the address box be typed instead of firing cmd_Rendben;
    ''' the Leave handler restores it.
    ''' </summary>
    Private Sub txt_Cim_GotFocus(sender As Object, e As EventArgs) Handles txt_Cim.GotFocus
        Me.AcceptButton = Nothing
    End Sub

    Private Sub txt_Cim_Leave(sender As Object, e As EventArgs) Handles txt_Cim.Leave
        Me.AcceptButton = cmd_Rendben
    End Sub

    Private Sub txt_Cim_TextChanged(sender As Object, e As EventArgs) Handles txt_Cim.TextChanged
    End Sub

    ''' <summary>
    ''' The size pictures select their matching radio, which Nyomtat reads.
    ''' </summary>
    Private Sub pct_C6_Click(sender As Object, e As EventArgs) Handles pct_C6.Click
        rdo_C6_1.Checked = True
    End Sub

    Private Sub pct_C5_Click(sender As Object, e As EventArgs) Handles pct_C5.Click
        rdo_C5_2.Checked = True
    End Sub

    Private Sub pct_LA4_Click(sender As Object, e As EventArgs) Handles pct_LA4.Click
        rdo_LA4_3.Checked = True
    End Sub

    Private Sub lnk_BoritekAlapertelmezettnek_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_BoritekAlapertelmezettnek.LinkClicked
        ' Stores the size radio under the key the show handler restores into grp_Boritekmerete.
        pt.RegWrite_AB("Alapértelmezett boríték", pt.Radio2SelectedValue(grp_Boritekmerete), False, 0)
    End Sub

    Private Sub rdo_FeladoEgyebSzoveg_CheckedChanged(sender As Object, e As EventArgs) Handles rdo_FeladoEgyebSzoveg_3.CheckedChanged
        ' The custom sender box is editable only while option 3 is selected, matching Nyomtat's
        ' rule that it is required only then.
        set_sql_txt_feladoEgyediCimeBoritekon.ReadOnly = Not rdo_FeladoEgyebSzoveg_3.Checked
    End Sub

    Private Sub grp_Felado_Enter(sender As Object, e As EventArgs) Handles grp_Felado.Enter

    End Sub

    Private Sub txt_feladoEgyediCimeBoritekon_GotFocus(sender As Object, e As EventArgs) Handles set_sql_txt_feladoEgyediCimeBoritekon.GotFocus
        Me.AcceptButton = Nothing
    End Sub

    Private Sub txt_feladoEgyediCimeBoritekon_Leave(sender As Object, e As EventArgs) Handles set_sql_txt_feladoEgyediCimeBoritekon.Leave
        Me.AcceptButton = cmd_Rendben
    End Sub

    Private Sub lnk_FeladobeallitasainakRogzitese_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_FeladobeallitasainakRogzitese.LinkClicked
        ' Saves the sender options, offsets, checkboxes and contact preference under the keys the
        ' show handler and Nyomtat read back. Saved offsets take effect on the next Nyomtat.
        pt.EgyBeallitasMenteseVezerloAlapjan(set_sql_txt_feladoEgyediCimeBoritekon, True, "", 0)

        pt.RegWrite_AB("Feladó nevének nyomtatása borítékon", pt.Radio2SelectedValue(grp_Felado), True, 0)

        pt.RegWrite_AB("Boríték nyomtatás korrekció X", nud_EltolasX.Value, False, 0)
        pt.RegWrite_AB("Boríték nyomtatás korrekció Y", nud_EltolasY.Value, False, 0)
        pt.RegWrite_AB("Boríték nyomtatás logó", chk_LogoNyomtatasBoritekon.CheckState, False, 0)
        pt.RegWrite_AB("Boríték nyomtatás díj hitelezve", chk_DijHitelezveNyomtatasaBoritekon.CheckState, False, 0)

        pt.RegWrite_AB(Me.Name & "_" & chk_CimzettKapcsolattartoNevenekNyomtatasa.Name, chk_CimzettKapcsolattartoNevenekNyomtatasa.CheckState, False, 0)

        ' The font keys are written only after a font dialog OK, so otherwise the stored font is
        ' left untouched.
        If lFontotValtoztatott Then
            pt.RegWrite_AB("boritek_font_size", txt_Cim.Font.Size, True, 0)
            pt.RegWrite_AB("boritek_font_style", txt_Cim.Font.Style, True, 0)
            pt.RegWrite_AB("boritek_font_name", txt_Cim.Font.Name, True, 0)
        End If

        Dim oAlapertelmezettRadioButton = rdo_FeladoFelhasznaloCime_1
        If rdo_FeladoFelhasznaloCime_1.Checked Then
            oAlapertelmezettRadioButton = rdo_FeladoFelhasznaloCime_1
        Else
            If rdo_FeladoFelhasznaloCimetNeNyomtassa_2.Checked Then
                oAlapertelmezettRadioButton = rdo_FeladoFelhasznaloCimetNeNyomtassa_2
            Else
                If rdo_FeladoEgyebSzoveg_3.Checked Then
                    oAlapertelmezettRadioButton = rdo_FeladoEgyebSzoveg_3
                End If
            End If
        End If

        pt.BuborekTipp(lnk_FeladobeallitasainakRogzitese, "A beállítások rögzítve.", "Súgó", ToolTipIcon.Info)
    End Sub

    Private Sub lnk_BoritekNyomtatoKivalasztasa_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_BoritekNyomtatoKivalasztasa.LinkClicked
        pt.FajlBeallitasokForm(0)
    End Sub

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        ' Cancel closes without printing or saving anything.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub lnk_Elonezet_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_Elonezet.LinkClicked
        ' The link stays disabled for the whole preview run, so it cannot start a second run until
        ' Nyomtat returns.
        lnk_Elonezet.Enabled = False : Nyomtat(True) : lnk_Elonezet.Enabled = True
    End Sub

    Private Sub cmd_Font_Click(sender As Object, e As EventArgs) Handles cmd_Font.Click
        ' Seeded with the current address font; the chosen font only changes txt_Cim and raises
        ' the save flag.
        Dim lFontDialog = New FontDialog With {.ShowEffects = False, .ShowColor = False, .ShowApply = False, .Font = txt_Cim.Font}
        If lFontDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            txt_Cim.Font = lFontDialog.Font

            lFontotValtoztatott = True
        End If
    End Sub

    Private Sub frm_X_BoritekNyomtatasa_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

#End Region

End Class
