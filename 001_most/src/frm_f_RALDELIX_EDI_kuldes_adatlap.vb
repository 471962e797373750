''' <summary>
''' Exports the data sets checked in the list to files in a local folder and can upload each file to
''' the configured FTP server. Each successful upload stores that day's date in the registry under a
''' key for its data set. In "changed since last upload" mode, that stored date becomes the start
''' date for the next export of the same data set. The form remembers its folder across runs and
''' takes its default start date from the shared export object on load. OK validates the input, sets
''' test mode, then runs export and upload per data set in the order the items are checked.
''' </summary>
Public Class frm_f_RALDELIX_EDI_kuldes_adatlap
    ''' <summary>
    ''' One export object is shared by Load, which reads its default start date, and by OK, which
    ''' sets its test flag before any export runs.
    ''' </summary>
    Dim clsMBEDI As New cls_MbEdi

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim fb As New FolderBrowserDialog
        ' The dialog starts in the current folder only if the text names a folder that exists.
        If txt_HelyiMunkaKonyvtar.Text <> "" Then If System.IO.Directory.Exists(txt_HelyiMunkaKonyvtar.Text) Then fb.SelectedPath = txt_HelyiMunkaKonyvtar.Text
        If fb.ShowDialog() = Windows.Forms.DialogResult.OK Then txt_HelyiMunkaKonyvtar.Text = fb.SelectedPath
    End Sub

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click

        ' Clears earlier error marks so that only the current validation failure is shown.
        ErrorProvider1.Clear()

        If chklst_Adatkorok.CheckedItems.Count = 0 Then
            pt.SetError(lbl_Adatkook, ErrorProvider1, "Legalább egy elemet ki kell választani.")
            Exit Sub
        End If

        If pt.Strim(txt_HelyiMunkaKonyvtar.Text, "", False) = "" Or Not System.IO.Directory.Exists(txt_HelyiMunkaKonyvtar.Text) Then
            pt.SetError(lbl_HelyiMunkaKonyvtar, ErrorProvider1, "Mappa nincs kiválasztva vagy nem elérhető.")
            Exit Sub
        End If

        ' Saves the folder only after it passes validation, under the form name and control name;
        ' Load reads it back with the same key.
        pt.RegWrite(Me.Name & "_" & txt_HelyiMunkaKonyvtar.Name, txt_HelyiMunkaKonyvtar.Text)

        pt.Dolgozom(Me, True)

        If chk_CsakTesztAdatokKuldese.CheckState = CheckState.Checked Then
            clsMBEDI.lTesztMod_CsakKevesRekodotKuld = True
        Else
            clsMBEDI.lTesztMod_CsakKevesRekodotKuld = False
        End If

        For I As Integer = 0 To chklst_Adatkorok.CheckedItems.Count - 1
            ' The start date is resolved separately for each data set, because each one has its
            ' own last-upload record.
            Dim datumtol As Date = DatumtolErteke(chklst_Adatkorok.CheckedItems.Item(I).ToString)

            StatuszKiir("File létrehozása: " & chklst_Adatkorok.CheckedItems.Item(I).ToString & "...")

            Dim cFileNev As String = ""

            ' Matches the item's exact text. Any other text leaves the file name empty, so that
            ' item is neither exported nor uploaded.
            Select Case chklst_Adatkorok.CheckedItems.Item(I).ToString
                Case "Accounts"
                    cFileNev = clsMBEDI.CustomerAndPartners_SaveToFile(txt_HelyiMunkaKonyvtar.Text, datumtol)

                Case "Vehicles"
                    cFileNev = clsMBEDI.Vehicles_SaveToFile(txt_HelyiMunkaKonyvtar.Text, datumtol)

                Case "Contact"
                    cFileNev = clsMBEDI.Contacts_SaveToFile(txt_HelyiMunkaKonyvtar.Text, datumtol)


                Case "Campaign"
                    cFileNev = clsMBEDI.Campaign_SaveToFile(txt_HelyiMunkaKonyvtar.Text, datumtol)

                Case "Service and Spare parts sales"
                    cFileNev = clsMBEDI.ServiceSparePartsSales_SaveToFile(txt_HelyiMunkaKonyvtar.Text, datumtol)

                Case "Service and Spare parts lines"
                    cFileNev = clsMBEDI.ServiceSparePartsLines_SaveToFile(txt_HelyiMunkaKonyvtar.Text, datumtol)

            End Select

            ' Uploads only when the export returned a file name, using SSL into the server's
            ' "upload" folder.
            If chk_ToltseFelFtpSzerverreIs.CheckState = CheckState.Checked And cFileNev <> "" Then
                StatuszKiir("File feltöltése FTP-re: " & chklst_Adatkorok.CheckedItems.Item(I).ToString & "...")
                Dim clsFtp As New cls_FtpClient
                clsFtp.lEnableSsl = True
                ' The date is stored as yyyy.MM.dd only when the upload succeeds. DatumtolErteke
                ' reads it back at 00:00, so the next run includes everything from the start of
                ' the upload day.
                If clsFtp.Upload(cFileNev, pt.cRALDELIX_FtpServer, "upload", pt.cRALDELIX_FtpUser, pt.cRALDELIX_FtpPasword, False, False, False) Then
                    'Nem fájlonként tároljuk az utolsó feltöltést, hanem adatkörönként
                    pt.RegWrite_AB("MB_EDI_UtolsoFeltoltes_" & chklst_Adatkorok.CheckedItems.Item(I).ToString, Format(Now, "yyyy.MM.dd"), True, 0)
                End If
            End If
        Next

        If pt.Fejlesztes Then System.Diagnostics.Process.Start(txt_HelyiMunkaKonyvtar.Text)

        pt.Dolgozom(Me, False)

        ' The refresh date is written only for a full run with upload enabled, whether or not each
        ' upload succeeded.
        If chk_CsakTesztAdatokKuldese.CheckState = CheckState.Unchecked And chk_ToltseFelFtpSzerverreIs.CheckState = CheckState.Checked Then
            pt.RegWrite("DMS_frissítés_datum", Format(Now, "yyyyMMdd"))
        End If

        ' The completion message uses the tooltip of the clicked button as its text.
        pt_MsgBox.MsgBox("Kész: " & ToolTip1.GetToolTip(sender), MsgBoxStyle.Information, Me.Text)
        Me.DialogResult = DialogResult.OK
        Me.Close()

    End Sub

    ''' <summary>
    ''' In "since last upload" mode, returns midnight of the stored last-upload day for the given
    ''' data set. If no upload was ever recorded, or in the other mode, it returns the picker's
    ''' date.
    ''' </summary>
    Public Function DatumtolErteke(ByVal cAdatkor As String) As Date
        If rdo_UtolsoFeltoltesOtaValtoott.Checked Then
            Dim tutol As String = pt.RegRead_AB("MB_EDI_UtolsoFeltoltes_" & cAdatkor, "", False, 0)
            If tutol = "" Then
                Return dtp_Datumtol.Value
            Else
                Return pt.Str2DateTime(tutol, "00:00")
            End If
        End If

        Return dtp_Datumtol.Value
    End Function

    Private Sub frm_f_RALDELIX_EDI_kuldes_adatlap_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txt_HelyiMunkaKonyvtar.Text = pt.RegRead(Me.Name & "_" & txt_HelyiMunkaKonyvtar.Name, "")

        dtp_Datumtol.Value = clsMBEDI.dAdatkuldesKezdoDatuma
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ErrorProvider1.Clear()

        If pt.Strim(txt_HelyiMunkaKonyvtar.Text, "", False) = "" Then
            pt.SetError(lbl_HelyiMunkaKonyvtar, ErrorProvider1, "Nincs még kiválasztva mappa.")
            Exit Sub
        End If

        System.Diagnostics.Process.Start(txt_HelyiMunkaKonyvtar.Text)
    End Sub

    Private Sub chklst_Adatkorok_SelectedIndexChanged(sender As Object, e As EventArgs) Handles chklst_Adatkorok.SelectedIndexChanged

        ' Shows "ismeretlen" when no upload has been recorded for the selected data set.
        Dim cTutol As String = pt.RegRead_AB("MB_EDI_UtolsoFeltoltes_" & chklst_Adatkorok.SelectedItem.ToString, "ismeretlen", False, 0)

        txt_UtolsoFltoltesDatuma.Text = chklst_Adatkorok.SelectedItem.ToString & " utolsó feltöltési dátuma " & cTutol & "."
    End Sub

    Private Sub rdo_MindenAdatMegadottDatumtol_CheckedChanged(sender As Object, e As EventArgs) Handles rdo_MindenAdatMegadottDatumtol.CheckedChanged
        ' The picker is editable only in "all data from date" mode, but DatumtolErteke still falls
        ' back to its value when a data set has no recorded upload.
        If rdo_MindenAdatMegadottDatumtol.Checked Then
            dtp_Datumtol.Enabled = True
        Else
            dtp_Datumtol.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' For every customer whose last-modified time is before 1901, copies in the Kelt date of that
    ''' customer's lowest-id document header. Customers with no document header keep their value.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs)
        'Kitöltöm azon ügyfeleknek az 'Utolsó módosítás időpontja' mezőjét, ahol nincs kitöltve.

        Dim cSql As String = "SELECT pt_t_ugyfel.[id] FROM pt_t_ugyfel WHERE pt_t_ugyfel.[Utolsó módosítás időpontja]<'1901.01.01 00:00:00' ORDER BY pt_t_ugyfel.[id]"
        Dim dt As DataTable = pt.SQL.Sql2DataTable(cSql, False, Nothing)

        For I As Integer = 0 To dt.Rows.Count - 1
            Application.DoEvents()
            cSql = "SELECT [Kelt] FROM pt_m_bizonylat_fej WHERE [pt_t_ugyfel_id]=" & dt.Rows(I).Item("id") & " " &
                    "ORDER BY [id] " &
                    "LIMIT 1"
            Dim dtbf As DataTable = pt.SQL.Sql2DataTable(cSql, False, Nothing)
            If dtbf.Rows.Count = 1 Then
                pt.SQL.Sql2Execute("UPDATE pt_t_ugyfel SET [Utolsó módosítás időpontja]='" & pt.SQL.SqlDatum(CType(dtbf.Rows(0).Item("Kelt"), Date), False, False) & "' WHERE [id]=" & dt.Rows(I).Item("id"), False, -1, True, 60, -1, "", "id")
            End If
        Next
    End Sub

    ''' <summary>
    ''' Repaints and pumps messages so that the status text appears while the synchronous export
    ''' loop is still running.
    ''' </summary>
    Private Sub StatuszKiir(ByVal cSzoveg As String)
        ToolStripStatusLabel1.Text = cSzoveg
        Me.Refresh()
        Application.DoEvents()
    End Sub
End Class
