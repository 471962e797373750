' Lists the files stored in pt_fajltarolo for a set of document ids, and lets the user open them,
' save them to disk, delete them or attach new ones. FillTreeView builds the list from
' aPt_doku_iktatas_id and tags each row with a CsatoltFileLeiro, which every button handler reads
' back to find the document and stored file. Opening or saving a file first calls
' MegtekintesNaplozasa, which records the view and marks the document as seen by the current user.
' The caller sets the public fields before showing the form, because the Shown handler applies the
' permission flags and then loads the list.
Imports System.IO

Public Class frm_D_Kereses_CsatoltFileok
    ''' <summary>
    ''' Document ids whose files are listed; it must hold at least one element before the form is
    ''' shown, since FillTreeView walks it with UBound.
    ''' </summary>
    Public aPt_doku_iktatas_id() As Int32 = Nothing
    Public lTorlesMegengedett As Boolean = False
    Public lFelvitelMegengedett As Boolean = False
    ''' <summary>
    ''' Document id that new files are attached to; 0 makes cmd_Felvitel refuse to attach.
    ''' </summary>
    Public nPt_doku_iktatas_id As Int32 = 0
    ''' <summary>
    ''' Kept in each ListViewItem.Tag so handlers can recover both ids for a row without querying
    ''' again.
    ''' </summary>
    Structure CsatoltFileLeiro
        Dim nPt_doku_iktatas_id As Int32
        Dim nPt_fajltarolo_id As Int32
    End Structure
    Private Sub ListView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView1.KeyDown
        ' Ctrl+A selects every row, so multi-file save and delete can cover the whole list.
        If e.Control AndAlso e.KeyCode = Keys.A Then
            For Each Item As ListViewItem In ListView1.Items
                Item.Selected = True
            Next
        End If
    End Sub
    Private Sub FillTreeView()
        ' The WHERE clause is completed by the loop below with one LIKE per id, joined by OR.
        Dim Sql As String = "SELECT [Fájl neve],[Fájl mérete (bájt)] / 1024 AS [KB],[Megnevezés],[id] FROM pt_fajltarolo WHERE "
        Dim dt As DataTable
        For i As Integer = 0 To UBound(aPt_doku_iktatas_id)
            ' Each id is padded to 8 digits, so id 42 gives LIKE 'D_00000042_%', matching the
            ' names that cmd_Felvitel writes.
            Sql += "[Megnevezés] LIKE 'D_" + Format(aPt_doku_iktatas_id(i), "00000000") + "_%' "
            If i <> UBound(aPt_doku_iktatas_id) Then Sql += "OR "
        Next
        Sql += "ORDER BY [id] "
        dt = pt.SQL.Sql2DataTable(Sql)
        ListView1.Items.Clear()
        ' Icons are rebuilt together with the rows, so each reload starts from an empty image
        ' list.
        ImageList1.Images.Clear()


        Dim ext As String
        For i As Integer = 0 To dt.Rows.Count - 1
            ' GetExtension keeps the dot, for example ".pdf", and that string is the image key.
            ext = Path.GetExtension(dt.Rows(i)("Fájl neve"))
            ' One icon is stored per extension; the first file with a given extension supplies it,
            ' and later files reuse that key.
            If IsNothing(ImageList1.Images.Item(ext)) Then
                ImageList1.Images.Add(ext, pt_fajlikon.Ikon(dt.Rows(i)("Fájl neve")))
            End If
            Dim Item As New ListViewItem
            Item.Text = dt.Rows(i)("Fájl neve")
            Dim leiro As New CsatoltFileLeiro
            ' The stored name, such as D_00000042_006, is passed through pt.CsakszamMaradhat with
            ' 10, and the result is kept as the row's document id.
            leiro.nPt_doku_iktatas_id = pt.CsakszamMaradhat(dt.Rows(i)("Megnevezés"), 10)
            leiro.nPt_fajltarolo_id = dt.Rows(i)("id")
            Item.Tag = leiro
            Item.ImageKey = ext
            ListView1.Items.Add(Item)
        Next
        ListView1.Focus()
        ' Selecting the first row lets a save or view work at once without a click.
        If ListView1.Items.Count > 0 Then
            ListView1.Items(0).Selected = True
        End If
        tsl_FajlokSzama.Text = "Fájlok száma: " + ListView1.Items.Count.ToString
    End Sub
    Public Sub MegtekintesNaplozasa(ByVal nPt_doku_iktatas_id As Int32, ByVal nPt_fajltarolo_id As Int32)
        ' The insert and both updates go into one transaction, so the three changes are applied
        ' together.
        pt.SQL.BeginTransaction("Látta esemény nalózása...")
        pt.SQL.Add2Transaction("INSERT INTO pt_doku_iktatas_megtekintes SET " +
                                                 "[pt_doku_iktatas_id]=" + nPt_doku_iktatas_id.ToString + "," +
                                                 "[pt_fajltarolo_id]=" + nPt_fajltarolo_id.ToString + "," +
                                                 "[pt_t_felhasznalo_id]=" & pt.dtPt_v_t_felhasznalo.Rows(0)("id") & "," &
                                                 "[Dátum és idő]=NOW()")
        ' Only the current user's recipient row that is still unseen is changed, and LIMIT 1
        ' touches at most one row.
        pt.SQL.Add2Transaction("UPDATE pt_doku_iktatas_kaptak SET [Látta]=TRUE WHERE " +
                                                  "[pt_doku_iktatas_id]=" + nPt_doku_iktatas_id.ToString + " " +
                                                  "AND [pt_t_felhasznalo_id]=" & pt.dtPt_v_t_felhasznalo.Rows(0)("id") & " " &
                                                  "AND [Látta]=FALSE " &
                                                  "LIMIT 1")
        ' The document is marked as seen by its addressee only when the current user is that
        ' addressee.
        pt.SQL.Add2Transaction("UPDATE pt_doku_iktatas SET [Látta a címzett]=TRUE WHERE " +
                                                 "[id]=" + nPt_doku_iktatas_id.ToString + " " +
                                                 "AND [Címzett pt_t_felhasznalo_id]=" & pt.dtPt_v_t_felhasznalo.Rows(0)("id") & " " &
                                                 "AND [Látta a címzett]=FALSE " &
                                                 "LIMIT 1")
        pt.SQL.EndTransaction()
    End Sub
    Private Sub cmd_Mentes_Click(sender As Object, e As EventArgs) Handles cmd_Mentes.Click
        ErrorProvider1.Clear()
        If ListView1.SelectedItems.Count = 0 Then Return
        ' A single file goes through a save-file dialog, while several files are saved into one
        ' chosen folder.
        If ListView1.SelectedItems.Count = 1 Then
            '---------------------------------------------------------------------------
            '---- Egy kiválasztott fájl mentése ----------------------------------
            '---------------------------------------------------------------------------
            Dim Item As ListViewItem = ListView1.SelectedItems(0)
            Dim leiro As CsatoltFileLeiro = Item.Tag
            ' The view is logged before the dialog opens, so it is recorded even if the user
            ' cancels.
            MegtekintesNaplozasa(leiro.nPt_doku_iktatas_id, leiro.nPt_fajltarolo_id)

            ' When pt.Fejlesztes is set, no handler is installed and the error reaches the caller
            ' instead of the message below.
            If Not pt.Fejlesztes Then On Error GoTo hiba
            Dim d As New System.Windows.Forms.SaveFileDialog()
            ' The returned path's file name is offered as the default name in the dialog.
            Dim FullPath As String = pt.GetFile2Database(leiro.nPt_fajltarolo_id)
            d.FileName = IO.Path.GetFileName(FullPath)
            If d.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' An existing target is deleted first because File.Move without an overwrite flag
                ' throws when the destination exists; the move then takes the file away from
                ' FullPath.
                If IO.File.Exists(d.FileName) Then IO.File.Delete(d.FileName)
                IO.File.Move(FullPath, d.FileName)
                pt.FajltTartalmazoMappaNyitasa(d.FileName)
            End If
        Else
            '---------------------------------------------------------------------------
            '---- Több fájl egy mappába mentése ----------------------------------
            '---------------------------------------------------------------------------
            Dim d As New FolderBrowserDialog
            d.Description = pt.K("Könyvtár kiválasztása ahová a fájlok kerülnek.")
            ' The last folder is read back under the form's name plus "_SelectedPath", the same
            ' key written after a successful choice.
            d.SelectedPath = pt.RegRead(Me.Name + "_SelectedPath", d.SelectedPath)
            Dim DestDirectory As String
            If d.ShowDialog = Windows.Forms.DialogResult.OK Then
                pt.Dolgozom(Me)
                pt.RegWrite(Me.Name + "_SelectedPath", d.SelectedPath)
                cmd_Mentes.Enabled = False
                ToolStripProgressBar1.Value = 0
                ' The maximum equals the number of selected files, and the loop adds 1 per file,
                ' so the bar is full when the loop ends.
                ToolStripProgressBar1.Maximum = ListView1.SelectedItems.Count
                DestDirectory = d.SelectedPath
                For Each Item As ListViewItem In ListView1.SelectedItems
                    ToolStripProgressBar1.Increment(1)
                    Dim leiro As CsatoltFileLeiro = Item.Tag
                    MegtekintesNaplozasa(leiro.nPt_doku_iktatas_id, leiro.nPt_fajltarolo_id)

                    ' This handler jumps to hiba, which ends the whole loop, so files after a
                    ' failing one are not saved.
                    If Not pt.Fejlesztes Then On Error GoTo hiba
                    Dim FullPath As String = pt.GetFile2Database(leiro.nPt_fajltarolo_id)
                    Dim DestFileName As String = IO.Path.Combine(DestDirectory, IO.Path.GetFileName(FullPath))
                    If IO.File.Exists(DestFileName) Then IO.File.Delete(DestFileName)
                    IO.File.Move(FullPath, DestFileName)
                    ' Lets the form repaint the progress bar between files.
                    Application.DoEvents()
                Next
                ' Opens the destination folder in Explorer once every file has been moved.
                Process.Start("explorer.exe", DestDirectory)
                ToolStripProgressBar1.Value = 0
                pt.Dolgozom(Me, False)
                cmd_Mentes.Enabled = True
            End If
        End If
        Return
hiba:
        pt.HibaUz("Fájl mentése nem sikerült.", Err.GetException)
    End Sub

    Private Sub cmd_Megtekintes_Click(sender As Object, e As EventArgs) Handles cmd_Megtekintes.Click
        ErrorProvider1.Clear()
        If ListView1.SelectedItems.Count = 0 Then
            Return
        End If
        ' Only the first selected file is opened, even when several are selected.
        Dim Item As ListViewItem = ListView1.SelectedItems(0)
        Dim leiro As CsatoltFileLeiro = Item.Tag
        MegtekintesNaplozasa(leiro.nPt_doku_iktatas_id, leiro.nPt_fajltarolo_id)

        If Not pt.Fejlesztes Then On Error GoTo hiba
        Dim d As New System.Windows.Forms.SaveFileDialog()
        Dim FullPath As String = pt.GetFile2Database(leiro.nPt_fajltarolo_id)
        ' Process.Start on a file path opens it with the program associated with its extension.
        Process.Start(FullPath)
        Return
hiba:
        pt.HibaUz("Fájl megtekintése nem sikerült.", Err.GetException)
    End Sub

    Private Sub ListView1_DoubleClick(sender As Object, e As EventArgs) Handles ListView1.DoubleClick
        ' A double-click behaves exactly like the view button, including the view logging.
        cmd_Megtekintes.PerformClick()
    End Sub

    Private Sub ListView1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListView1.SelectedIndexChanged
        ErrorProvider1.Clear()
    End Sub

    Private Sub cmb_Csatol_Click(sender As Object, e As EventArgs)
        Dim dlg As New OpenFileDialog
        ErrorProvider1.Clear()
        dlg.Multiselect = False
        If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim fi As IO.FileInfo = New IO.FileInfo(dlg.FileName)
            ' The limit is at least 16 MB: a setting of 10 gives 16, and a 20 MB file (20,971,520
            ' bytes) is then rejected because 20 > 16.
            Dim kiextMaxMeret As Int32 = Math.Max(16, pt.Sval(pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_cmb_IktatasMaximalisFileMeretMb")))
            If (fi.Length / 1024 / 1024 > kiextMaxMeret) Then
                pt.SetError(sender, ErrorProvider1, pt_dic.x("A kiválasztott fájl mérete túl nagy! Maximális méret: " + kiextMaxMeret.ToString + " MB"))
                Return
            Else

            End If

        Else

        End If

    End Sub

    Private Sub cmd_Torles_Click(sender As Object, e As EventArgs)
        ErrorProvider1.Clear()
    End Sub

    Private Sub cmd_Torles_Click_1(sender As Object, e As EventArgs) Handles cmd_Torles.Click
        On Error GoTo hiba
        ErrorProvider1.Clear()
        If ListView1.SelectedItems.Count = 0 Then
            pt.SetError(lbl_Fajlok, ErrorProvider1, pt.K("Nincs kijelölve egy fájl sem."))
            Return
        End If
        ' The confirmation text combines the button's tooltip with the selected count, and No
        ' leaves everything unchanged.
        If pt_MsgBox.MsgBox(pt.K(ToolTip1.GetToolTip(cmd_Torles)) + vbCrLf +
                        pt.K("Kijelölt fájlok száma") + " :" + ListView1.SelectedItems.Count.ToString,
                         MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.Question,
                          pt.R(cmd_Torles.Text)) =
            MsgBoxResult.No Then Return
        pt.Dolgozom(Me)
        pt.SQL.BeginTransaction()
        Dim leiro As CsatoltFileLeiro
        ' All deletes share one transaction, and the list is only reloaded after it ends, so
        ' SelectedItems stays stable during the loop.
        For i As Integer = 0 To ListView1.SelectedItems.Count - 1
            Dim Item As ListViewItem = ListView1.SelectedItems(i)
            leiro = Item.Tag
            pt.SQL.Add2Transaction("DELETE FROM pt_fajltarolo WHERE [id]=" + leiro.nPt_fajltarolo_id.ToString)
        Next
        pt.SQL.EndTransaction()
        ' Reloading from the database drops the deleted rows from the view.
        FillTreeView()
        pt.Dolgozom(Me, False)
        Return
hiba:
        pt.HibaUz("Fájl(ok) törlése nem sikerült.", Err.GetException)
    End Sub

    Private Sub cmd_Felvitel_Click(sender As Object, e As EventArgs) Handles cmd_Felvitel.Click
        If nPt_doku_iktatas_id = 0 Then
            pt_MsgBox.MsgBox("Új fájl csatolása nem lehetséges mert nincs iktatási előzmény.", MsgBoxStyle.Exclamation, cmd_Felvitel.Text)
            Return
        End If
        Dim frm As New frm_x_FajlCsatolasaVagySzkennelese
        ' Negative ids pass the check above but skip the register lookup, so the form opens
        ' without nPt_t_doku_iktatokonyv_id set.
        If nPt_doku_iktatas_id > 0 Then
            Dim dt As DataTable = pt.SQL.Sql2DataTable("SELECT [pt_t_doku_iktatokonyv_id] FROM pt_doku_iktatas WHERE [id]=" + nPt_doku_iktatas_id.ToString + " LIMIT 1")
            If dt.Rows.Count = 1 Then
                frm.nPt_t_doku_iktatokonyv_id = dt.Rows(0)("pt_t_doku_iktatokonyv_id")
            End If
        End If

        If pt.ShowForm(frm, ToolTip1, Me, sender) <> Windows.Forms.DialogResult.OK Then Return

        pt.Dolgozom(Me)
        Dim i As Int32 = 0
        ' Finds the highest 3-digit suffix already stored for this document; with D_00000042_000
        ' and D_00000042_001, the maximum is 1 and numbering continues at 2.
        Dim dtMax As DataTable = pt.SQL.Sql2DataTable("SELECT MAX(RIGHT([Megnevezés],3)::bigint) AS max_numerikus FROM public.pt_fajltarolo WHERE [Megnevezés] ILIKE '%0" + nPt_doku_iktatas_id.ToString + "_%' ")
        ' The new sequence starts one past the highest existing suffix, so new files do not reuse
        ' an existing name.
        If dtMax.Rows.Count = 1 Then i = pt.Sval(dtMax.Rows(0)(0)) + 1

        For j As Integer = 0 To frm.Usr_FileSzkennelVagyCsatol1.lst_Fileok.Items.Count - 1
            ' The stored name is "D_", the document id padded to 8 digits, "_", and a 3-digit
            ' sequence. For example, id 42 with i = 5 and j = 1 gives D_00000042_006. The LIKE
            ' filter in FillTreeView depends on this format, so the two must change together.
            pt.SaveFile2Database(frm.Usr_FileSzkennelVagyCsatol1.lst_Fileok.Items(j), -1, "D_" + Format(nPt_doku_iktatas_id, "00000000") + "_" + Format((i + j), "000"))
        Next
        FillTreeView()
        pt.Dolgozom(Me, False)
    End Sub

    Private Sub frm_D_Kereses_CsatoltFileok_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' The permission flags must be set before the form is shown, because they are applied only
        ' here, before the first load.
        cmd_Felvitel.Enabled = lFelvitelMegengedett
        cmd_Torles.Enabled = lTorlesMegengedett
        FillTreeView()
    End Sub
End Class
