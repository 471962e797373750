''' <summary>
''' Converts a tab-separated file chosen by the user into a tab-separated file in the temp folder.
''' It returns that file's path, or an empty string on cancel or error. Only lines with at least 26
''' columns and non-blank columns 4, 9 and 25 are converted; column 17 gives the quantity and column
''' 25 the total price. A message reports the number of converted lines and the sum of the totals,
''' and the chosen folder is remembered for the next dialog.
''' </summary>
Module pt_lordazo

  Public Function FajlBeolvasas() As String

    ' Any error jumps to hiba, which clears the busy state and reports how many lines had been
    ' read, skipped lines included.
    On Error GoTo hiba

    Dim counter As Integer = 0
    Dim nOsszertek As Double = 0

    Dim ofd = New OpenFileDialog()
    ofd.InitialDirectory = pt.RegRead("pt_lordazo_import_dir")

    If ofd.ShowDialog() = DialogResult.OK Then

      pt.Dolgozom(frm_Main_ref, True)
      pt.RegWrite("pt_lordazo_import_dir", System.IO.Path.GetDirectoryName(ofd.FileName))

      Dim outputFile As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "lordazo_kimenet.txt")
      Dim nDb2 = 0
      ' The output file is overwritten on every run.
      Using writer As New System.IO.StreamWriter(outputFile, False, System.Text.Encoding.UTF8)
        writer.WriteLine("Tétel megnevezés" & vbTab &
                        "Cikkszám" & vbTab &
                        "Tétel megjegyzés" & vbTab &
                        "Mennyiség" & vbTab &
                        "Tétel nettó egységár" & vbTab &
                        "ÁFA neve")

        Using reader As New System.IO.StreamReader(ofd.FileName, System.Text.Encoding.UTF8)

          While Not reader.EndOfStream

            counter += 1
            Dim line As String = reader.ReadLine()
            Dim columns() As String = line.Split(vbTab)
            If columns.Length >= 26 AndAlso
               pt.Strim(columns(4), "") <> "" AndAlso
               pt.Strim(columns(9), "") <> "" AndAlso
               pt.Strim(columns(25), "") <> "" Then

              ' Beolvasom az összes tételt

              Dim cikkszam As String = columns(4)
              Dim megnevezes As String = columns(9)
              Dim mennyiseg As Double = 0
              ' An unparsable quantity stays 0.
              Double.TryParse(columns(17), mennyiseg)
              ' US$ and commas are stripped before conversion, so US$1,250.00 becomes 1250.00.
              Dim sOsszar As String = Replace(columns(25), "US$", "")
              sOsszar = Replace(sOsszar, ",", "")
              Dim nOsszar As Double = CDbl(pt.Sval(sOsszar))
              Dim nBrutto As Double = nOsszar
              Dim nNetto As Double = nBrutto
              ' Unit price is the total divided by the quantity, rounded to four places: 1250 for
              ' 10 pieces gives 125. With zero quantity the total itself is written.
              If mennyiseg <> 0 Then
                nNetto = Math.Round(nBrutto / mennyiseg, 4)
              End If


              nDb2 += 1
              nOsszertek += nOsszar
              ' Itt dolgozzuk fel az adatokat
              ' Például kiírjuk az értékeket
              Console.WriteLine($"Cikkszám: {cikkszam}, Megnevezés: {megnevezes}, Mennyiség: {mennyiseg}, Nettó: {nNetto}")

              ' The third column, the item comment, is left empty, and every line gets the VAT
              ' name EAM.
              writer.WriteLine(megnevezes & vbTab &
                                cikkszam & vbTab & vbTab &
                                mennyiseg & vbTab &
                                nNetto & vbTab &
                                "EAM")

            End If

          End While
        End Using
      End Using

      pt_MsgBox.MsgBox("Összesen " & nDb2 & " tételsor lett feldolgozva, totál érték: " & nOsszertek & " USD.", MsgBoxStyle.Information)
      pt.Dolgozom(frm_Main_ref)
      Return outputFile
    End If

    pt.Dolgozom(frm_Main_ref)
    Return ""

hiba:

    pt.Dolgozom(frm_Main_ref)
    pt.HibaUz("Fájl beolvasása közben hiba történt. A feldolgozás eddig a sorig jutott: " & counter, Err.GetException)
    Return ""

  End Function


End Module
