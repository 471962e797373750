' Edits the settings of one webshop at a time, chosen in cmb_Webaruhazak, which also has an entry
' for the default webshop. When the form becomes visible it arms tmr_Load. The tick fills the
' lookup combos and the item-group grid, selects the first webshop and loads its settings, and a
' later user choice reloads them. Settings, the logo file name and the list of web-visible item
' groups are all read and written under WebaruhazId(), so loading and saving both follow whichever
' webshop the combo shows. cLogoFileName and lChklst_WebenElerhetoTetelcsoport_Valtozott carry the
' logo choice and the grid's changed state from the editing handlers to BeallitasokAlkalmazasa,
' which both Button1 and OK call.
Partial Public Class frm_F_Webaruhaz_Beallitasok
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A kiválasztott webáruház azonosítója a beállítások csoportjaként (0: alapértelmezett webáruház).
    ''' </summary>
    Private Function WebaruhazId() As Integer
        ' This one number keys the settings group, the logo name and the item-group list, so all
        ' three follow the combo's current item.
        Return pt.Sval(cmb_Webaruhazak.SelectedValue)
    End Function

    Private Sub frm_F_Webaruhaz_Beallitasok_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' The timer is re-armed each time the form becomes visible, so the lists and the selected
        ' webshop's settings are reloaded on every showing.
        If Me.Visible Then tmr_Load.Enabled = True
    End Sub

    ''' <summary>
    ''' A választólisták (rendelés tömb, raktár, árkategória, pénznem, tételcsoportok) és a webáruházak
    ''' feltöltése; a webáruház választása tölti be a beállításait.
    ''' </summary>
    Private Sub tmr_Load_Tick(sender As Object, e As EventArgs) Handles tmr_Load.Tick
        ' The timer is disabled first so the tick runs once for each arming.
        tmr_Load.Enabled = False
        pt.Dolgozom(Me, True)
        pt.SQL.Sql2ComboBox("SELECT [Tömb elnevezése],[id] FROM pt_t_bizonylat_tombok WHERE [pt_x_bizonylattipus_id]=" & pt.Biztip.BejovoRendeles & " AND [Aktív]=TRUE AND [Módosítva]=FALSE ORDER BY 1", set_sql_cmb_W_WebaruhazrendelesTombje, Nothing, False, "", "Összes")
        pt.SQL.Sql2ComboBox("SELECT [Raktár elnevezése],[id] FROM pt_t_raktarak WHERE [Aktív]=TRUE ORDER BY 1", set_sql_cmb_W_WebaruhazRaktara, Nothing, False, "", "Összes")
        pt.SQL.Sql2ComboBox("SELECT [Árkategória],[id] FROM pt_t_arkategoria_csoport WHERE [Aktív]=TRUE ORDER BY 1", set_sql_cmb_WebesArkategoria, Nothing, False, "", "Összes")
        ' Every currency item carries the value 0, so only the item text tells the currencies
        ' apart.
        pt.SQL.Sql2ComboBox("SELECT DISTINCT [Pénznem],0 FROM pt_t_penznemekesbankszamlak WHERE [Aktív]=TRUE ORDER BY 1", set_sql_cmb_AruhazPenzneme, Nothing, False, "", "Összes")
        ' The constant TRUE only creates the checkbox column; the real state of each row is set
        ' from the stored list in WebaruhazBeallitasainakBetoltese.
        pt.Sql2Datagrid("SELECT TRUE AS [Weben elérhető],[Tétel csoport],[id] FROM pt_t_tetel_csoport WHERE [Aktív]=TRUE ORDER BY [Rendezési sorrend],[Tétel csoport]", grd_WebenElerhetoTetelcsoport)
        ' Csak a "Weben elérhető" jelölés szerkeszthető.
        grd_WebenElerhetoTetelcsoport.ReadOnly = False
        If grd_WebenElerhetoTetelcsoport.ColumnCount > 1 Then grd_WebenElerhetoTetelcsoport.Columns(1).ReadOnly = True
        pt.SQL.Sql2ComboBox("SELECT [Webáruház elnevezése],[id] FROM pt_t_webaruhaz ORDER BY 1", cmb_Webaruhazak, Nothing, True, "", "Alapértelmezett webáruház")
        ' Setting SelectedIndex in code does not raise SelectionChangeCommitted, so the settings
        ' are loaded explicitly on the next line.
        If cmb_Webaruhazak.Items.Count > 0 Then cmb_Webaruhazak.SelectedIndex = 0
        WebaruhazBeallitasainakBetoltese()
        pt.Dolgozom(Me, False)
    End Sub

    ''' <summary>
    ''' A webáruház beállításai, logója és webes tételcsoportjai (vesszővel elválasztott azonosítók).
    ''' </summary>
    Private Sub WebaruhazBeallitasainakBetoltese()
        pt.BeallitasokFelolvasasa(TabControl1, WebaruhazId())
        ' The key must match the one used by SaveFile2Database; for webshop id 3 both use
        ' "webaruhaz_logo_3".
        cLogoFileName = pt.GetFile2Database(-1, "webaruhaz_logo_" & WebaruhazId())
        ' If the stored name points to a file that no longer exists, the picture is left empty.
        If cLogoFileName <> "" AndAlso IO.File.Exists(cLogoFileName) Then pct_Logo.Image = Image.FromFile(cLogoFileName) Else pct_Logo.Image = Nothing
        ' The commas make InStr match whole ids only: a stored "3,12" becomes ",3,12," and ",1,"
        ' is not found in it. An empty stored value gives ",,", which checks every row.
        Dim cCsoportok As String = "," & pt.RegRead_AB("Beállítások_W_WebenElerhetoTetelcsoport", "", True, WebaruhazId()) & ","
        For Each r As DataGridViewRow In grd_WebenElerhetoTetelcsoport.Rows
            r.Cells(0).Value = cCsoportok = ",," OrElse InStr(cCsoportok, "," & r.Cells("id").Value & ",") > 0
        Next
        ' The flag is cleared last because the cell assignments above raise CellValueChanged,
        ' which sets it.
        lChklst_WebenElerhetoTetelcsoport_Valtozott = False
    End Sub

    ''' <summary>
    ''' Controls are overwritten with the newly chosen webshop's values, and edits not yet applied
    ''' to the previous one are not saved.
    ''' </summary>
    Private Sub cmb_Webaruhazak_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmb_Webaruhazak.SelectionChangeCommitted
        pt.Dolgozom(Me, True)
        WebaruhazBeallitasainakBetoltese()
        pt.Dolgozom(Me, False)
    End Sub

    ''' <summary>
    ''' Mentés a kiválasztott webáruházhoz: beállítások, logó (üres fájlnév törli), tételcsoportok.
    ''' </summary>
    Private Sub BeallitasokAlkalmazasa()
        pt.Dolgozom(Me, True)
        ' Values are saved under the webshop the combo shows now, so they land on the webshop
        ' whose settings were last loaded only if the user did not switch without applying.
        pt.BeallitasokMentese(TabControl1, WebaruhazId())
        pt.SaveFile2Database(cLogoFileName, -1, "webaruhaz_logo_" & WebaruhazId())
        If lChklst_WebenElerhetoTetelcsoport_Valtozott Then
            ' EndEdit commits a checkbox that is still in edit mode, so its value is read in the
            ' loop below.
            grd_WebenElerhetoTetelcsoport.EndEdit()
            Dim cCsoportok As String = ""
            For Each r As DataGridViewRow In grd_WebenElerhetoTetelcsoport.Rows
                ' For example, checked rows with ids 3 and 12 give "3,12".
                If pt.BVal(r.Cells(0).Value) Then cCsoportok &= IIf(cCsoportok = "", "", ",") & r.Cells("id").Value
            Next
            ' Az üres érték a betöltéskor "mind elérhető": egy sem kijelölt csoport nem létező azonosítóval (0) kerül be.
            If cCsoportok = "" Then cCsoportok = "0"
            ' The key and group are the same as the read at 142, so the next load shows exactly
            ' this selection.
            pt.RegWrite_AB("Beállítások_W_WebenElerhetoTetelcsoport", cCsoportok, True, WebaruhazId())
            lChklst_WebenElerhetoTetelcsoport_Valtozott = False
        End If
        pt.Dolgozom(Me, False)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        BeallitasokAlkalmazasa()
    End Sub

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        BeallitasokAlkalmazasa()
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Only closes the form; anything already applied with Button1 stays saved.
    ''' </summary>
    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub lnk_LogoKivalasztasa_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_LogoKivalasztasa.LinkClicked
        Dim ofd As New OpenFileDialog
        ofd.Filter = "Képek(*.BMP;*.JPG;*.GIF,*.PNG)|*.BMP;*.JPG;*.GIF;*.PNG"
        If ofd.ShowDialog() <> DialogResult.OK Then Exit Sub
        cLogoFileName = ofd.FileName
        Dim oRegiKep As Image = pct_Logo.Image
        ' Reading the bytes into a memory stream leaves the chosen file unlocked. The old image is
        ' disposed only after the new one is shown.
        pct_Logo.Image = Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(cLogoFileName)))
        If oRegiKep IsNot Nothing Then oRegiKep.Dispose()
    End Sub

    Private Sub lnk_NelegyenLogo_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_NelegyenLogo.LinkClicked
        ' This takes effect on the next save, when the empty name is passed to SaveFile2Database.
        cLogoFileName = ""
        pct_Logo.Image = Nothing
    End Sub

    Private Sub lnk_TetelcsoportokKijelFordit_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_TetelcsoportokKijelFordit.LinkClicked
        For Each r As DataGridViewRow In grd_WebenElerhetoTetelcsoport.Rows
            r.Cells(0).Value = Not pt.BVal(r.Cells(0).Value)
        Next
        lChklst_WebenElerhetoTetelcsoport_Valtozott = True
    End Sub

    ''' <summary>
    ''' Any cell change, including the assignments made while loading, sets the flag; the save
    ''' rewrites the item-group list only when the flag is set.
    ''' </summary>
    Private Sub grd_WebenElerhetoTetelcsoport_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles grd_WebenElerhetoTetelcsoport.CellValueChanged
        lChklst_WebenElerhetoTetelcsoport_Valtozott = True
    End Sub

    ''' <summary>
    ''' A készleten nem lévő termékek postázási határideje napban, tételcsoportonként (pt_w_keszlethiany_hatarido).
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Opens a generic table editor over pt_v_w_keszlethiany_hatarido, described by the input
        ' elements added below.
        Dim FrmTorzskarbantarto As New frm_t_Torzskarbantarto
        Dim InputElem As New frm_t_Torzskarbantarto.FormInputElem

        FrmTorzskarbantarto.Usr_lbl_leiras.Szoveg = "A készleten nem lévő termékek postázási határideje napban, tételcsoportonként."

        InputElem.cText = "Tétel csoport"
        InputElem.cKontroll = frm_t_Torzskarbantarto.kontroll_Combobox
        InputElem.cComboBox_ComboBoxStyle = ComboBoxStyle.DropDownList
        InputElem.cComboBox_SqlCommand = "SELECT [Tétel csoport],[id] FROM pt_t_tetel_csoport WHERE [Aktív]=TRUE ORDER BY 1"
        InputElem.cComboBox_SqlIdCel = "pt_t_tetel_csoport_id"
        InputElem.cTooltip = "A tételcsoport, amelynek készleten nem lévő termékeire a határidő vonatkozik."
        InputElem.lKotelezo = True
        InputElem.lEgyediErtek = True
        FrmTorzskarbantarto.AddFormInputElem(InputElem)

        InputElem.cText = "Postázás határideje napban"
        InputElem.cKontroll = frm_t_Torzskarbantarto.kontroll_NumericUpDown
        InputElem.nNumericUpDown_Max = 365
        InputElem.cTooltip = "A rendeléstől a postázásig ennyi nap telik el, ha a termék nincs készleten."
        FrmTorzskarbantarto.AddFormInputElem(InputElem)

        InputElem.cText = "id"
        FrmTorzskarbantarto.AddFormInputElem(InputElem)

        FrmTorzskarbantarto.cSqlTableName = "pt_v_w_keszlethiany_hatarido"
        pt.ShowForm(FrmTorzskarbantarto, FrmTorzskarbantarto.ToolTip1, Me, LinkLabel1, True, True)
    End Sub

    ''' <summary>
    ''' Legalább az egyik (nettó vagy bruttó) ár megjelenik a weben.
    ''' </summary>
    Private Sub set_sql_chk_W_BruttoEladasiArJelenjenMeg_CheckedChanged(sender As Object, e As EventArgs) Handles set_sql_chk_W_BruttoEladasiArJelenjenMeg.CheckedChanged
        ' Together with the netto handler, this re-checks the other box when the last checked one
        ' is cleared. Clearing brutto while netto is off re-checks netto; netto's handler then
        ' runs, finds netto checked and does nothing.
        If Not set_sql_chk_W_BruttoEladasiArJelenjenMeg.Checked And Not set_sql_chk_W_NettoEladasiArJelenjenMeg.Checked Then set_sql_chk_W_NettoEladasiArJelenjenMeg.Checked = True
    End Sub

    Private Sub set_sql_chk_W_NettoEladasiArJelenjenMeg_CheckedChanged(sender As Object, e As EventArgs) Handles set_sql_chk_W_NettoEladasiArJelenjenMeg.CheckedChanged
        If Not set_sql_chk_W_NettoEladasiArJelenjenMeg.Checked And Not set_sql_chk_W_BruttoEladasiArJelenjenMeg.Checked Then set_sql_chk_W_BruttoEladasiArJelenjenMeg.Checked = True
    End Sub

    Private Sub set_sql_txt_W_WebaruhazElnevezese_TextChanged(sender As Object, e As EventArgs) Handles set_sql_txt_W_WebaruhazElnevezese.TextChanged
        ' A név fordításai a nyelvi gombbal adhatók meg; a magyar alapszöveg a mező tartalma.
        Usr_NyelvGomb_WebaruhazElnevezese.SzovegHUN = set_sql_txt_W_WebaruhazElnevezese.Text
    End Sub

End Class
