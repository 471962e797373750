' Edits the company master data: after the form becomes visible, a timer loads the newest
' pt_t_cegadatok row into the controls, and OK validates the fields, inserts a new row and stores
' the logo under that new row's id. cEredetiAdoszam is captured during the load and checked on
' save, so the timer tick must run before OK is pressed. pct_Logo.Tag carries the logo file path
' from loading or choosing to the save. Several handlers keep pairs of fields exclusive: EV number
' against company registry number, and small-taxpayer against private person with a tax number.
Imports System.IO

Public Class frm_F_Cegadatok
    ''' <summary>
    ''' Path of the logo file that GetFile2Database returns for the loaded row. It is empty when the
    ''' row has no stored logo.
    ''' </summary>
    Dim cLogoFileName As String
    ''' <summary>
    ''' Tax number as loaded from the database. It stays "" until the timer tick runs, and then any
    ''' non-empty input fails the length check on save.
    ''' </summary>
    Dim cEredetiAdoszam As String = ""

    Private Sub RectangleShape1_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub frm_F_Cegadatok_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TabControl1.TabPages(0).Text = Me.Text
    End Sub

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        ' Old markers are cleared first, so only the field that fails in this run is flagged. Each
        ' check exits on its first failure, so at most one field is marked.
        ErrorProvider1.Clear()
        If pt.TextBoxUres(txt_VallalkozasNeve, ErrorProvider1, Nothing) Then Exit Sub
        If pt.TextBoxUres(txt_Adoszam, ErrorProvider1, Nothing) Then Exit Sub
        ' cId is passed to Sql2Execute together with the "id" column name. The logo save then uses
        ' it as the row key.
        Dim cId As Integer
        ' Only the first eight characters and the total length must match the stored number. For
        ' example, with "12345678-1-42" stored, "12345678-2-42" passes, "12345679-1-42" fails on
        ' the prefix, and "12345678-1-4" fails on the length.
        If Mid(txt_Adoszam.Text, 1, 8) <> Mid(cEredetiAdoszam, 1, 8) _
            Or Len(txt_Adoszam.Text) <> Len(cEredetiAdoszam) Then
            pt.SetError(txt_Adoszam, ErrorProvider1, "Az adószám első nyolc karaktere nem módosítható!")
            Exit Sub
        End If
        If pt.TextBoxUres(txt_Orszag, ErrorProvider1, Nothing) Then Exit Sub
        If pt.TextBoxUres(txt_Helyseg, ErrorProvider1, Nothing) Then Exit Sub
        If pt.TextBoxUres(txt_Irszam, ErrorProvider1, Nothing) Then Exit Sub
        If pt.TextBoxUres(txt_Cim, ErrorProvider1, Nothing) Then Exit Sub
        ' The confirmation prompt is built from the OK button's tooltip text. Answering No skips
        ' the save, but the cache refresh below still runs.
        If pt_MsgBox.MsgBox(pt.K(ToolTip1.GetToolTip(cmd_Rendben)), MsgBoxStyle.Question + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
            ' Each save inserts a new row rather than updating an existing one, and the load
            ' always reads the row with the highest id. The three check boxes become TRUE/FALSE
            ' literals, and every text value passes through pt.SqlT. The logo save that follows
            ' receives whatever pct_Logo.Tag holds: a file path, "" after a failed load, or
            ' Nothing after the logo was removed.
            pt.SQL.Sql2Execute("INSERT INTO pt_t_cegadatok " & _
                            "SET [Név]='" & pt.SqlT(txt_VallalkozasNeve.Text, -1, -1) & "',[Adószám]='" & pt.SqlT(txt_Adoszam.Text, -1, -1) & "',[Adószám közösségi]='" & pt.SqlT(txt_AdoszamKozossegi.Text, -1, -1) & "'," &
                            "[Könyvvezetés pénznem]='" & pt.SqlT(cmb_KonyvvezetesPenznem.Text, -1, -1) & "'," &
                            "[EDI kód]='" & pt.SqlT(txt_EDIkod.Text, -1, -1) & "'," &
                            "[Székhely helység]='" & pt.SqlT(txt_Helyseg.Text, -1, -1) & "',[Székhely irányítószám]='" & pt.SqlT(txt_Irszam.Text, -1, -1) & "',[Székhely cím]='" & pt.SqlT(txt_Cim.Text, -1, -1) & "',[Székhely ország]='" & pt.SqlT(txt_Orszag.Text, -1, -1) & "'," &
                            "[EV nyilvántartási szám]='" & pt.SqlT(txt_EVszam.Text, -1, -1) & "'," &
                            "[Email]='" & pt.SqlT(txt_Email.Text, -1, -1) & "'," &
                            "[Weboldal]='" & pt.SqlT(txt_Weboldal.Text, -1, -1) & "'," &
                            "[Telefon]='" & pt.SqlT(txt_Telefon.Text, -1, -1) & "'," &
                            "[Kisadózó]=" & IIf(chk_Kisadozo.CheckState = CheckState.Checked, "TRUE", "FALSE") & "," &
                            "[Adószámmal rendelkező magánszemély]=" & IIf(chk_AdoszammalRendelkezoMaganszemely.CheckState = CheckState.Checked, "TRUE", "FALSE") & "," &
                            "[Pénzforgalmi elszámolás]=" & IIf(chk_PenzforgalmiElszamolas.CheckState = CheckState.Checked, "TRUE", "FALSE") & "," &
                            "[Csoportazonosító szám]='" & pt.SqlT(txt_CsoportazonositoSzam.Text, -1, -1) & "'," &
                            "[Fax]='" & pt.SqlT(txt_Fax.Text, -1, -1) & "'," &
                            "[Cégjegyzék szám]='" & pt.SqlT(txt_CegjegyzekSzama.Text, -1, -1) & "' " &
                            "", False, cId, True, 60, -1, "", "id")
            'Logó karbantartása...
            pt.SaveFile2Database(pct_Logo.Tag, cId, "", "pt_t_cegadatok", 0, 0, "Fájl tartalma", "Fájl mérete (bájt)", "Fájl neve", "")

            DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If
        ' Runs whether or not the user confirmed, and after Close has been called. It drops the
        ' cached company row and reads it again, so other forms see the new data.
        pt.drPt_t_cegadatok = Nothing
        pt.Pt_t_cegadatok_Felolvas()
    End Sub


    Private Sub frm_F_Cegadatok_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
        ' The load is deferred to a timer so the form is drawn first. Each time the form becomes
        ' visible again, the timer restarts and the load runs again.
        If Me.Visible Then tmr_Load.Enabled = True
    End Sub

    Private Sub txt_EVszam_TextChanged(sender As Object, e As EventArgs) Handles txt_EVszam.TextChanged
        If Trim(txt_EVszam.Text) <> "" Then
            txt_CegjegyzekSzama.Enabled = False
        Else
            txt_CegjegyzekSzama.Enabled = True
        End If
    End Sub

    Private Sub txt_CegjegyzekSzama_TextChanged(sender As Object, e As EventArgs) Handles txt_CegjegyzekSzama.TextChanged
        If Trim(txt_CegjegyzekSzama.Text) <> "" Then
            txt_EVszam.Enabled = False
        Else
            txt_EVszam.Enabled = True
        End If
    End Sub

    Private Sub lnk_LogoKivalasztasa_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_LogoKivalasztasa.LinkClicked
        Logovalasztas()
    End Sub

    Private Sub lnk_NelegyenLogo_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_NelegyenLogo.LinkClicked
        If pt_MsgBox.MsgBox(pt.K(ToolTip1.GetToolTip(lnk_NelegyenLogo)), MsgBoxStyle.Question + MsgBoxStyle.YesNo, lnk_NelegyenLogo.Text) = MsgBoxResult.Yes Then
            pct_Logo.Image = Nothing
            pct_Logo.Tag = Nothing
        End If
    End Sub

    Private Sub tmr_Load_Tick(sender As Object, e As EventArgs) Handles tmr_Load.Tick
        ' The timer is switched off at once, so each show loads the data only once.
        tmr_Load.Enabled = False
        pt.FormForm(Me, ErrorProvider1, ToolTip1)
        Dim oTable As DataTable = pt.SQL.Sql2DataTable("SELECT * FROM pt_t_cegadatok ORDER BY id desc limit 1", False, Nothing)
        ' At least one row must exist, because Rows(0) throws on an empty table.
        Dim oRow As DataRow = oTable.Rows(0)
        pt.Penznem2Cmb(cmb_KonyvvezetesPenznem, False, "Összes")
        ' The currency combo is editable when CegHobor returns true or in demo mode. Otherwise it
        ' is locked and preset to HUF, and the stored currency is still selected later in this
        ' method.
        If pt.CegHobor() Then
            cmb_KonyvvezetesPenznem.Enabled = True
        Else
            If pt.lDemo Then
                cmb_KonyvvezetesPenznem.Enabled = True
            Else
                cmb_KonyvvezetesPenznem.Enabled = False
                pt.CmbSelect(cmb_KonyvvezetesPenznem, "HUF", True, False)
            End If
        End If

        cLogoFileName = pt.GetFile2Database(oRow("id"), "", "pt_t_cegadatok", "Fájl tartalma", "Fájl mérete (bájt)")
        If cLogoFileName <> "" Then

            Try
                ' Image.FromFile keeps the file locked while the image lives. If the file cannot
                ' be loaded, the catch clears Tag to "" and flags the picture box.
                pct_Logo.Image = Image.FromFile(cLogoFileName)
                pct_Logo.Tag = cLogoFileName
            Catch ex As Exception
                pct_Logo.Tag = ""
                pt.SetError(pct_Logo, ErrorProvider1, pt_dic.x("Hibás logo, válasszon másikat."))
            End Try
        End If
        txt_VallalkozasNeve.Text = pt.Strim(oRow("Név"), "", False)
        txt_Adoszam.Text = pt.Strim(oRow("Adószám"), "", False)
        ' Snapshot used by the tax number prefix check in the OK handler.
        cEredetiAdoszam = pt.Strim(oRow("Adószám"), "", False)
        txt_AdoszamKozossegi.Text = pt.Strim(oRow("Adószám közösségi"), "", False)
        pt.CmbSelect(cmb_KonyvvezetesPenznem, pt.Strim(oRow("Könyvvezetés pénznem"), "", False), False, False)
        txt_EDIkod.Text = pt.Strim(oRow("EDI kód"), "", False)
        ' The EDI code can be edited only when VanIlyenModul(100, False) returns true.
        If Not pt.VanIlyenModul(100, False) Then
            txt_EDIkod.ReadOnly = True
        End If
        txt_Orszag.Text = pt.Strim(oRow("Székhely ország"), "", False)
        txt_Helyseg.Text = pt.Strim(oRow("Székhely helység"), "", False)
        txt_Irszam.Text = pt.Strim(oRow("Székhely irányítószám"), "", False)
        txt_Cim.Text = pt.Strim(oRow("Székhely cím"), "", False)
        ' Setting these two texts fires their TextChanged handlers. If both stored values are
        ' non-empty, each disables the other and both boxes end up disabled.
        txt_EVszam.Text = pt.Strim(oRow("EV nyilvántartási szám"), "", False)
        txt_CegjegyzekSzama.Text = pt.Strim(oRow("Cégjegyzék szám"), "", False)
        txt_Email.Text = pt.Strim(oRow("Email"), "", False)
        txt_Weboldal.Text = pt.Strim(oRow("Weboldal"), "", False)
        txt_Telefon.Text = pt.Strim(oRow("Telefon"), "", False)
        txt_Fax.Text = pt.Strim(oRow("Fax"), "", False)
#Disable Warning BC42016 ' Megengedés implicit konverzió közötti 'Integer' és 'CheckState'.
        ' Checking Kisadózó here fires its handler, which clears the private-person box; the next
        ' line then sets that box again from the row. Its own handler acts only when focused, so
        ' no prompt appears, and both boxes can end up checked. A DBNull value would fail the
        ' Boolean conversion.
        chk_Kisadozo.CheckState = IIf(oRow("Kisadózó"), CheckState.Checked, CheckState.Unchecked)
        chk_AdoszammalRendelkezoMaganszemely.CheckState = IIf(oRow("Adószámmal rendelkező magánszemély"), CheckState.Checked, CheckState.Unchecked)
        chk_PenzforgalmiElszamolas.CheckState = IIf(oRow("Pénzforgalmi elszámolás"), CheckState.Checked, CheckState.Unchecked)
#Enable Warning BC42016 ' Megengedés implicit konverzió közötti 'Integer' és 'CheckState'.
        txt_CsoportazonositoSzam.Text = pt.Strim(oRow("Csoportazonosító szám"), "", False)
        oTable.Dispose()


        ' Demo mode locks only the identity and address fields. E-mail, web, phone, fax, EDI and
        ' group number stay editable.
        If pt.lDemo Then
            txt_VallalkozasNeve.ReadOnly = True
            txt_Adoszam.ReadOnly = True
            txt_AdoszamKozossegi.ReadOnly = True
            txt_Orszag.ReadOnly = True
            txt_Helyseg.ReadOnly = True
            txt_Irszam.ReadOnly = True
            txt_Cim.ReadOnly = True
            txt_EVszam.ReadOnly = True
            txt_CegjegyzekSzama.ReadOnly = True

            lbl_DemoInfo.Visible = True
        Else
            lbl_DemoInfo.Visible = False
        End If
        txt_VallalkozasNeve.Focus()


    End Sub

    Private Sub pct_Logo_Click(sender As Object, e As EventArgs) Handles pct_Logo.Click
        Logovalasztas()
    End Sub
    ''' <summary>
    ''' The Tag is set only after Image.FromStream succeeds. A file that fails to load leaves the
    ''' previous logo and Tag in place.
    ''' </summary>
    Private Sub Logovalasztas()
        Dim ofd As New OpenFileDialog
        ofd.Filter = "Képek|*.BMP;*.JPG;*.GIF;*.PNG;*.WMF"
        If ofd.ShowDialog() = DialogResult.OK Then
            Try
                Dim oRegiKep As Image = pct_Logo.Image
                ' The bytes are read into a MemoryStream, so the chosen file is not locked. The
                ' stream must stay open for as long as the image is used.
                pct_Logo.Image = Image.FromStream(New MemoryStream(File.ReadAllBytes(ofd.FileName)))
                pct_Logo.Tag = ofd.FileName
                ' The previous image is disposed only after the new one loaded, so a failed load
                ' leaves it intact.
                If oRegiKep IsNot Nothing Then oRegiKep.Dispose()
            Catch ex As Exception
                pt_MsgBox.MsgBox("A kiválasztott fájlt beolvasása közben hiba történt:" & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, Me.Text)
            End Try
        End If
    End Sub

    Private Sub lnk_EdiKodMiEz_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_EdiKodMiEz.LinkClicked
        Process.Start("http://help.vendor.example/edi_elektronikus_adatcsere_modul")
    End Sub

    Private Sub lbl_LogoMentese_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lbl_LogoMentese.LinkClicked
        ' The logo is fetched for the cached row, not for the row shown on the form. An empty
        ' result means there is no logo to save.
        Dim cFile As Object = pt.GetFile2Database(pt.drPt_t_cegadatok("id"), "", "pt_t_cegadatok", "Fájl tartalma", "Fájl mérete (bájt)")
        If cFile <> "" Then
            Dim sfd As New SaveFileDialog

            sfd.FileName = IO.Path.GetFileName(cFile)
            If sfd.ShowDialog = DialogResult.OK Then
                ' Overwrites the target if it exists; the SaveFileDialog has already asked the
                ' user.
                File.Copy(cFile, sfd.FileName, True)
            End If
        End If
    End Sub

    Private Sub chk_AdoszammalRendelkezoMaganszemely_CheckedChanged(sender As Object, e As EventArgs) Handles chk_AdoszammalRendelkezoMaganszemely.CheckedChanged
        ' The Focused check limits the prompt to user clicks. Changes made during loading or by
        ' the Kisadózó handler pass silently.
        If chk_AdoszammalRendelkezoMaganszemely.Focused Then
            If chk_AdoszammalRendelkezoMaganszemely.CheckState = CheckState.Checked Then
                ' Yes clears Kisadózó, keeping the two options exclusive. No reverts this box, and
                ' that second change fires this handler again but does nothing, because the box is
                ' now unchecked.
                If pt_MsgBox.MsgBox("Ezzel a beállítással a program NEM küld számla adatokat a NAV Online Számla rendszerébe." & vbCrLf & ToolTip1.GetToolTip(chk_AdoszammalRendelkezoMaganszemely) & vbCrLf & vbCrLf & "Biztosan ezt szeretné?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                    chk_Kisadozo.CheckState = CheckState.Unchecked
                Else
                    chk_AdoszammalRendelkezoMaganszemely.CheckState = CheckState.Unchecked
                End If
            End If
        End If
    End Sub

    Private Sub chk_Kisadozo_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Kisadozo.CheckedChanged
        ' The other half of the exclusivity rule. Clearing the other box here raises no prompt,
        ' because that handler acts only on a focused, checked box.
        If chk_Kisadozo.CheckState = CheckState.Checked Then
            chk_AdoszammalRendelkezoMaganszemely.CheckState = CheckState.Unchecked
        End If
    End Sub

End Class
