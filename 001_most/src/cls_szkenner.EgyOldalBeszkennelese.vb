Partial Public Class cls_szkenner

    ''' <summary>
    ''' Egy oldal beszkennelése a beállított felbontással és színmóddal (nColor: 1 = színes,
    ''' 2 = szürkeárnyalatos, 4 = fekete-fehér) egy ideiglenes JPEG fájlba; a fájl nevét adja vissza.
    ''' A szkennert a SANE "scanimage" programja kezeli. Ha az nincs telepítve, vagy a szkennelés nem
    ''' sikerül, hibát dob, amelyet a Szkennelj jelez és "" eredménnyel zár.
    ''' </summary>
    Public Shared Function EgyOldalBeszkennelese() As String
        Dim cKepFile As String = System.IO.Path.GetTempPath() & "pt_most_scan_" & Format(Now, "yyyyMMddHHmmssfff") & ".jpg"
        Dim cMod As String = If(nColor = 1, "Color", If(nColor = 4, "Lineart", "Gray"))
        Dim ci As Globalization.CultureInfo = Globalization.CultureInfo.InvariantCulture
        ' A beolvasási terület hüvelykben adott (8.2 x 11.6), a scanimage milliméterben várja.
        Dim psi As New ProcessStartInfo("scanimage", "--format=jpeg --resolution " & dpi & " --mode " & cMod &
                                        " -x " & (CDbl(horizextent) / dpi * 25.4).ToString("0.00", ci) &
                                        " -y " & (CDbl(vertextent) / dpi * 25.4).ToString("0.00", ci))
        psi.UseShellExecute = False
        psi.RedirectStandardOutput = True
        psi.RedirectStandardError = True
        psi.CreateNoWindow = True
        Dim pr As Process
        Try
            pr = Process.Start(psi)
        Catch ex As System.ComponentModel.Win32Exception
            Throw New Exception("Nem érhető el szkenner: a szkenner kezelő program (SANE scanimage) nincs telepítve.", ex)
        End Try
        Using pr
            Dim tHiba As Task(Of String) = pr.StandardError.ReadToEndAsync()
            Using fs As New IO.FileStream(cKepFile, IO.FileMode.Create)
                pr.StandardOutput.BaseStream.CopyTo(fs)
            End Using
            pr.WaitForExit()
            If pr.ExitCode <> 0 OrElse New IO.FileInfo(cKepFile).Length = 0 Then
                FileDelete(cKepFile)
                Throw New Exception("A szkennelés nem sikerült: " & Trim(tHiba.Result))
            End If
        End Using
        Return cKepFile
    End Function

End Class
