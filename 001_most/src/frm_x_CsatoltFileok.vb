' Lists, attaches, deletes, saves and opens files stored as rows of the pt_fajltarolo table,
' scoped by a name prefix and optional item and client ids that the caller sets in the public
' fields before showing the form. When the form becomes visible, a timer starts, and its tick
' fills the list, so the query runs after the form is shown. Each list item keeps its row id in
' Tag, which the delete, save and view handlers use to fetch or remove the stored file. Attaching
' and a successful delete both refill the list.
Imports System.IO
Imports System.Data.OleDb
Imports most.myPT
Imports most.pt_fajltarolo
Imports System.Data

Public Class frm_x_CsatoltFileok
    ''' <summary>
    ''' A value of zero or less drops the matching filter from the list query; both ids are also
    ''' stored with every attached file.
    ''' </summary>
    Public nPt_t_tetel_id As Integer = 0
    Public nPt_t_ugyfel_id As Integer = 0
    ''' <summary>
    ''' Every attached file is named prefix, underscore, timestamp, and the list and delete queries
    ''' find rows by this prefix with LIKE, with single quotes doubled.
    ''' </summary>
    Public cMegnevezesPrefix As String = ""

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.Close()

    End Sub


    Private Sub cmd_Csatolas_Click(sender As Object, e As EventArgs) Handles cmd_Csatolas.Click
        Dim OpenFileDialog1 As New OpenFileDialog()

        OpenFileDialog1.Multiselect = True

        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

            ' All chosen files are size-checked before any is saved, so one rejected file cancels
            ' the whole batch.
            For i As Integer = 0 To OpenFileDialog1.FileNames.Count - 1
                If Not FajlMereteIktathato(OpenFileDialog1.FileNames(i)) Then
                    Exit Sub
                End If
            Next

            For i As Integer = 0 To OpenFileDialog1.FileNames.Count - 1
                ' The yyMMddHHmmfff stamp has minutes and milliseconds but no seconds; the 100 ms
                ' delay spaces out the stamps of files saved in one batch.
                Call pt.SaveFile2Database(OpenFileDialog1.FileNames(i), -1, cMegnevezesPrefix & "_" & Format(Now, "yyMMddHHmmfff"), "pt_fajltarolo", nPt_t_tetel_id, nPt_t_ugyfel_id, "Fájl tartalma", "Fájl mérete (bájt)", "Fájl neve", "")
                Call Delay(100)
            Next

            Call FillListView()
        End If
    End Sub

    Public Sub FillListView()
        Dim SQL As String = ""
        Dim DT As DataTable
        ListView1.Items.Clear()

        ' KB is selected but not shown; only the name and the id in Tag are used.
        SQL = "SELECT [Fájl neve],[Fájl mérete (bájt)] / 1024 AS [KB],id FROM pt_fajltarolo WHERE "
        SQL = SQL & "[Megnevezés] LIKE '" & Replace(cMegnevezesPrefix, "'", "''") & "_%' "

        If nPt_t_tetel_id > 0 Then
            SQL = SQL & "AND [pt_t_tetel_id]=" & nPt_t_tetel_id & " "
        End If
        If nPt_t_ugyfel_id > 0 Then
            SQL = SQL & "AND [pt_t_ugyfel_id]=" & nPt_t_ugyfel_id & " "
        End If

        SQL = SQL & "ORDER BY [Fájl neve] "

        DT = pt.SQL.Sql2DataTable(SQL)
        Dim cPict_kit As String = ""
        Dim ImgX As Bitmap
        For i As Integer = 0 To DT.Rows.Count - 1
            ' Icons are cached in ImageList1 by extension, so pt_fajlikon.Ikon runs once per new
            ' extension.
            cPict_kit = Path.GetExtension(CStr(DT.Rows(i)("Fájl neve")))
            If IsNothing(ImageList1.Images(cPict_kit)) Then
                ImgX = pt_fajlikon.Ikon(CStr(DT.Rows(i)("Fájl neve"))).ToBitmap
                ImageList1.Images.Add(cPict_kit, ImgX)
            End If
            Dim Item As New ListViewItem
            Item.Text = CStr(DT.Rows(i)("Fájl neve"))
            Item.Tag = DT.Rows(i)("id")
            Item.ImageKey = cPict_kit
            Item.ToolTipText = CStr(DT.Rows(i)("Fájl neve"))
            ListView1.Items.Add(Item)
        Next

        ListView1.Focus()
        ' Preselecting the first item lets save and view act without a click.
        If ListView1.Items.Count > 0 Then
            ListView1.Items(0).Selected = True

        End If
    End Sub

    Private Sub frm_x_CsatoltFileok_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub frm_x_CsatoltFileok_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' The list is filled on the timer tick rather than here, so the form is shown before the
        ' query runs.
        If Me.Visible Then tmr_Load.Enabled = True
    End Sub

    Private Sub tmr_Load_Tick(sender As Object, e As EventArgs) Handles tmr_Load.Tick
        tmr_Load.Enabled = False
        FillListView()
    End Sub

    Private Sub cmd_Torles_Click(sender As Object, e As EventArgs) Handles cmd_Torles.Click
        ' The confirmation reuses the delete button's tooltip text and adds the number of selected
        ' files.
        Dim mzs As String = pt.K(ToolTip1.GetToolTip(cmd_Torles)) & vbCrLf
        mzs = mzs & pt_dic.x("Kijelölt fájlok száma") & ": " & ListView1.SelectedItems.Count
        If pt_MsgBox.MsgBox(mzs, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, Me.Text) <> MsgBoxResult.Yes Then Exit Sub
        Dolgozom(Me, True)
        ' All deletes share one transaction; the list is refilled only when EndTransaction returns
        ' True.
        pt.SQL.BeginTransaction(ToolTip1.GetToolTip(cmd_Torles))
        For i As Integer = 0 To ListView1.SelectedItems.Count - 1
            ' The prefix condition limits deletion to rows of this form's prefix even if an id
            ' points elsewhere.
            pt.SQL.Add2Transaction("DELETE FROM pt_fajltarolo WHERE [id]=" & ListView1.SelectedItems(i).Tag &
                                    " " &
                                    "AND [Megnevezés] LIKE '" & Replace(cMegnevezesPrefix, "'", "''") & "%'")
        Next
        If pt.SQL.EndTransaction Then
            FillListView()
        End If
        Dolgozom(Me, False)
    End Sub

    Private Sub cmd_Mentes_Click(sender As Object, e As EventArgs) Handles cmd_Mentes.Click
        ' One selected file gets a save dialog; zero or several go to the folder picker.
        If ListView1.SelectedItems.Count = 1 Then
            EgyFileMentese()
        Else
            TobbFileMentese()
        End If
    End Sub

    Private Sub TobbFileMentese()
        Dim Folderdlg As New FolderBrowserDialog
        Dim cFN As String

        ' Any error jumps to Hiba, which clears the busy state and shows the message.
        On Error GoTo Hiba
        Folderdlg.ShowNewFolderButton = True
        If Folderdlg.ShowDialog = Windows.Forms.DialogResult.OK Then

            Dolgozom(Me, True)
            For i As Integer = 0 To ListView1.SelectedItems.Count - 1
                cFN = pt.GetFile2Database(Sval(ListView1.SelectedItems(i).Tag))
                ' A same-named file in the target folder is deleted first, so the move replaces
                ' it.
                If File.Exists(Folderdlg.SelectedPath & "\" & Path.GetFileName(cFN)) Then
                    File.Delete(Folderdlg.SelectedPath & "\" & Path.GetFileName(cFN))
                End If
                File.Move(cFN, Folderdlg.SelectedPath & "\" & Path.GetFileName(cFN))
            Next
            Dolgozom(Me, False)
        End If
        Exit Sub
Hiba:
        pt.Dolgozom(Me, False)
        pt.HibaUz("Fájlok mentése nem sikerült.", Err.GetException)
    End Sub

    Private Sub EgyFileMentese()
        Dim cFN As String

        ErrorProvider1.Clear()
        If ListView1.SelectedItems.Count = 0 Then Exit Sub
        Dim Item As ListViewItem = ListView1.SelectedItems(0)

        ' When pt.Fejlesztes is set, no handler is installed and errors surface unhandled.
        If Not pt.Fejlesztes Then
            On Error GoTo Hiba
        End If

        Dim fd As New SaveFileDialog

        cFN = pt.GetFile2Database(Sval(Item.Tag))

        ' The dialog proposes the stored file's name; the retrieved file is then moved, not
        ' copied.
        fd.FileName = Path.GetFileName(cFN)

        If fd.ShowDialog = Windows.Forms.DialogResult.OK Then
            If File.Exists(fd.FileName) Then
                File.Delete(fd.FileName)
            End If
            File.Move(cFN, fd.FileName)
        End If
        Exit Sub

Hiba:
        pt.HibaUz("Fájl mentése nem sikerült.", Err.GetException, False, True)


    End Sub

    Private Sub cmd_Megtekintes_Click(sender As Object, e As EventArgs) Handles cmd_Megtekintes.Click
        Dim cFN As String

        ErrorProvider1.Clear()
        If ListView1.SelectedItems.Count = 0 Then
            Exit Sub
        End If
        Dolgozom(Me, True)

        On Error GoTo Hiba
        Dim Item As ListViewItem = ListView1.SelectedItems(0)
        Dim fd As New SaveFileDialog
        cFN = pt.GetFile2Database(Sval(Item.Tag))

        ' Opens the retrieved file with the program associated with its extension.
        Diagnostics.Process.Start(cFN)

        Dolgozom(Me, False)
        Exit Sub
Hiba:
        pt.Dolgozom(Me, False)
        pt.HibaUz("Fájl megtekintése nem sikerült.", Err.GetException)
    End Sub


End Class
