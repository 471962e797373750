''' <summary>
''' Imports image files from one folder into pt_fajltarolo, attaching each one to the items whose
''' barcode, id or article number equals the file name without extension. OK validates the folder,
''' collects the image files and remembers the folder. It then looks up and saves each file while a
''' progress bar advances. Finally it reports the saved count and the unmatched file names.
''' </summary>
Public Class frm_t_torzskarbantarto_kepekbeolvasasafilebol
    ''' <summary>
    ''' A mappa képfájljai a fájlnév (kiterjesztés nélkül) alapján talált tételekhez kerülnek, a
    ''' Képek ablak elnevezésével: "TETEL_" + nyolcjegyű tétel ID + "_" + képhely.
    ''' </summary>
    Private ReadOnly aKepKiterjesztesek() As String = {".jpg", ".jpeg", ".png", ".gif", ".bmp"}

    Private Sub frm_t_torzskarbantarto_kepekbeolvasasafilebol_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The last folder used is offered again; it is written back only after it has proved to
        ' hold images.
        txt_Mappa.Text = pt.RegRead("TETEL_KEPEK_IMPORT_MAPPA", "")
    End Sub

    Private Sub cmd_Tallozas_Click(sender As Object, e As EventArgs) Handles cmd_Tallozas.Click
        Dim fbd As New FolderBrowserDialog
        fbd.Description = Me.Text
        fbd.SelectedPath = txt_Mappa.Text
        If fbd.ShowDialog() = DialogResult.OK Then txt_Mappa.Text = fbd.SelectedPath
    End Sub

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        ErrorProvider1.Clear()
        If pt.TextBoxUres(txt_Mappa, ErrorProvider1) Then Exit Sub
        If Not IO.Directory.Exists(txt_Mappa.Text) Then
            pt.SetError(txt_Mappa, ErrorProvider1, pt_dic.x("A mappa nem található."))
            Exit Sub
        End If

        Dim aFajlok As New List(Of String)
        For Each cFajl As String In IO.Directory.GetFiles(txt_Mappa.Text)
            ' Only the top level of the folder is scanned, and extensions are compared in lower
            ' case, so PHOTO.JPG is accepted.
            If Array.IndexOf(aKepKiterjesztesek, LCase(IO.Path.GetExtension(cFajl))) >= 0 Then aFajlok.Add(cFajl)
        Next
        If aFajlok.Count = 0 Then
            pt.SetError(txt_Mappa, ErrorProvider1, pt_dic.x("A mappában nincs képfájl (jpg, jpeg, png, gif, bmp)."))
            Exit Sub
        End If
        pt.RegWrite("TETEL_KEPEK_IMPORT_MAPPA", txt_Mappa.Text)

        ' Article number is used when neither the barcode nor the id option is checked.
        Dim cMezo As String = IIf(rdo_Vonalkod.Checked, "Vonalkód", IIf(rdo_TetelID.Checked, "id", "Cikkszám"))
        Dim nBeolvasott As Integer = 0
        Dim aNemTalalt As New List(Of String)
        pt.Dolgozom(Me, True)
        pt.frm_Main_ref.ProgressBarStart(aFajlok.Count, Me.Text, False)
        For Each cFajl As String In aFajlok
            pt.frm_Main_ref.ProgressBarLepj()
            Dim cNev As String = IO.Path.GetFileNameWithoutExtension(cFajl)
            Dim cFeltetel As String
            Dim oErtek As Object
            If cMezo = "id" Then
                cFeltetel = "[id]=?" : oErtek = pt.Sval(cNev)
            Else
                ' An item whose field is empty never matches, so a file whose trimmed name is
                ' empty finds nothing.
                cFeltetel = "[" & cMezo & "]=? AND [" & cMezo & "]<>''" : oErtek = pt.Strim(cNev)
            End If
            Dim dt As DataTable = pt.SQL.Sql2DataTableP("SELECT [id] FROM pt_t_tetel WHERE " & cFeltetel, {oErtek}, False)
            If dt.Rows.Count = 0 Then aNemTalalt.Add(IO.Path.GetFileName(cFajl))
            ' One file can match several items, and it is saved and counted once for each of them.
            For i As Integer = 0 To dt.Rows.Count - 1
                Dim nTetelId As Integer = dt.Rows(i)("id")
                ' For example, item 42 with image slot 3 gives TETEL_00000042_3; only a return
                ' value of 1 counts as saved.
                If pt.SaveFile2Database(cFajl, -1, "TETEL_" & Format(nTetelId, "00000000") & "_" & nud_Kephely.Value, "pt_fajltarolo", nTetelId, 0, "Fájl tartalma", "Fájl mérete (bájt)", "Fájl neve", "") = 1 Then
                    nBeolvasott += 1
                End If
            Next
            dt.Dispose()
        Next
        pt.frm_Main_ref.ProgressBarStop("", False)
        pt.Dolgozom(Me, False)

        Dim cUzenet As String = "Kész: " & Me.Text & vbCrLf & pt_dic.x("Beolvasott képek száma") & ": " & nBeolvasott
        If aNemTalalt.Count > 0 Then
            ' At most 30 unmatched names are listed, while the count in brackets gives the full
            ' number, so 45 unmatched files show 45 but list 30.
            cUzenet &= vbCrLf & pt_dic.x("Tétel nem található ezekhez a fájlokhoz") & " (" & aNemTalalt.Count & "):" & vbCrLf & String.Join(vbCrLf, aNemTalalt.Take(30))
        End If
        pt_MsgBox.MsgBox(cUzenet, MsgBoxStyle.Information, Me.Text)
        ' OK is returned only when at least one image was saved.
        Me.DialogResult = IIf(nBeolvasott > 0, Windows.Forms.DialogResult.OK, Windows.Forms.DialogResult.Cancel)
        Me.Close()
    End Sub
End Class
