''' <summary>
''' Egy pénztárgép beállításai (név, raktár, árkategória, POS nyomtatás, logó). nID > 0 esetén a
''' pt_t_penztargep sorát tölti be; a mentést a hívó (frm_F_Beallitasok) végzi a vezérlőkből.
''' A pct_Logo.Tag a logó fájl útvonala (üres: nincs logó), módosításkor a tárolt logó ideiglenes
''' fájlba kerül, hogy a mentés ne törölje.
''' </summary>
Public Class frm_F_Beallitasok_PenztargepAdatlap
    ''' <summary>
    ''' Set by the caller before the form is shown. Zero or less opens the form empty for a new
    ''' till.
    ''' </summary>
    Public nID As Integer = 0

    Private Sub frm_F_Beallitasok_PenztargepAdatlap_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        pt.SQL.Sql2ComboBox("SELECT [Raktár elnevezése],[id] FROM pt_t_raktarak ORDER BY [Raktár elnevezése]", cmb_Raktar)
        pt.SQL.Sql2ComboBox("SELECT [Árkategória],[id] FROM pt_t_arkategoria_csoport ORDER BY [Árkategória]", cmb_Arkategoria, Nothing, True, "", "Nincs")
        ' Tag is reset before the early exits, so a new till or a missing row counts as having no
        ' logo.
        pct_Logo.Tag = ""
        If nID <= 0 Then Exit Sub
        Dim dt As DataTable = pt.SQL.Sql2DataTableP("SELECT * FROM pt_t_penztargep WHERE [id]=? LIMIT 1", {nID})
        ' If the id no longer exists, the fields stay blank as for a new till.
        If dt.Rows.Count = 0 Then Exit Sub
        With dt.Rows(0)
            txt_PenztargepNeve.Text = pt.Strim(.Item("Pénztárgép elnevezése"))
            ' Both combos are filled at the start of Load, so the stored values can be selected
            ' here.
            pt.CmbSelectByValue(cmb_Raktar, pt.Sval(.Item("pt_t_raktarak_id")))
            pt.CmbSelectByValue(cmb_Arkategoria, pt.Sval(.Item("pt_t_arkategoria_csoport_id")))
            chk_PosNyomtato_AzonostetelekOsszevonasa.Checked = pt.BVal(.Item("Azonos sorok összevonása"))
            chk_NeNyomtassonVonalkodotAzOsszesitoVegere.Checked = pt.BVal(.Item("Ne nyomtasson vonalkódot a végére"))
            chk_NeNyomtassonSemmilyenLogot.Checked = pt.BVal(.Item("Ne nyomtasson semmilyen logót"))
            chk_CsakIgenyEsetenNyomtasson.Checked = pt.BVal(.Item("Csak igény esetén nyomtasson"))
            txt_PosNyomtato_Zaroszoveg.Text = pt.Strim(.Item("Összesítő zárószövege"))
        End With
        ' The path returned here goes to LogoBetoltese; an empty string clears the picture.
        LogoBetoltese(pt.SelectFile2DatabaseField("pt_t_penztargep", "Logo fájl tartalma", nID))
    End Sub

    ''' <summary>
    ''' Tag is set before the image is read, so a file that fails to load still leaves its path in
    ''' Tag.
    ''' </summary>
    Private Sub LogoBetoltese(cFajl As String)
        pct_Logo.Tag = cFajl
        If cFajl = "" Then
            pct_Logo.Image = Nothing
        Else
            ' A kép másolata kerül a vezérlőbe, így a fájl nem marad zárolva.
            Using img As Image = Image.FromFile(cFajl)
                pct_Logo.Image = New Bitmap(img)
            End Using
        End If
    End Sub

    Private Sub lnk_LogoTallozas_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_LogoTallozas.LinkClicked
        Dim ofd As New OpenFileDialog
        ofd.Filter = "Képek|*.bmp;*.jpg;*.jpeg;*.png;*.gif"
        If ofd.ShowDialog() = DialogResult.OK Then
            Try
                LogoBetoltese(ofd.FileName)
            Catch ex As Exception
                pt.SetError(pct_Logo, ErrorProvider1, pt_dic.x("A fájl nem kép, vagy nem olvasható."))
                ' The path was already stored in Tag by LogoBetoltese before the load failed, so
                ' it is cleared here.
                pct_Logo.Tag = ""
            End Try
        End If
    End Sub

    Private Sub lnk_LogoTorles_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_LogoTorles.LinkClicked
        LogoBetoltese("")
    End Sub

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        ErrorProvider1.Clear()
        ' Only the name and the warehouse are required. The first failing check marks its control
        ' and keeps the dialog open.
        If pt.TextBoxUres(txt_PenztargepNeve, ErrorProvider1) Then Exit Sub
        If pt.ComboBoxUres(cmb_Raktar, ErrorProvider1, False, Nothing) Then Exit Sub
        ' OK tells the caller to read the controls and save.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
