''' <summary>
''' Csatolandó fájlok listája: fájl tallózással vagy szkenneléssel (cls_szkenner, PDF) vehető fel. A
''' lst_Fileok elemei a fájlok teljes elérési útjai, ezeket menti a hívó (pt.SaveFile2Database).
''' </summary>
Public Class usr_FileSzkennelVagyCsatol

    Private Sub cmd_Csatolas_Click(sender As Object, e As EventArgs) Handles cmd_Csatolas.Click
        OpenFileDialog1.Title = cmd_Csatolas.Text
        OpenFileDialog1.Multiselect = True
        OpenFileDialog1.FileName = ""
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            For Each cFajl As String In OpenFileDialog1.FileNames
                FajlHozzaadasa(cFajl)
            Next
        End If
    End Sub

    Private Sub cmd_Szkenneles_Click(sender As Object, e As EventArgs) Handles cmd_Szkenneles.Click
        ' Üres név: a szkennelés megszakadt vagy sikertelen volt (a hibát cls_szkenner jelzi).
        Dim cFajl As String = cls_szkenner.Szkennelj()
        If cFajl <> "" Then FajlHozzaadasa(cFajl)
    End Sub

    Private Sub cmd_Eltavolitas_Click(sender As Object, e As EventArgs) Handles cmd_Eltavolitas.Click
        For i As Integer = lst_Fileok.SelectedIndices.Count - 1 To 0 Step -1
            lst_Fileok.Items.RemoveAt(lst_Fileok.SelectedIndices(i))
        Next
    End Sub

    Friend Sub FajlHozzaadasa(cFajl As String)
        ' Ugyanaz a fájl csak egyszer kerül a listába.
        If Not lst_Fileok.Items.Contains(cFajl) Then lst_Fileok.Items.Add(cFajl)
    End Sub

End Class
