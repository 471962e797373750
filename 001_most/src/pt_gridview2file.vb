''' <summary>
''' Writes the visible columns and every row of a grid to a file, either as tab-separated text
''' (format 1) or as a tagged XML-style document (format 3), or passes format 2 to cls_xlsx for an
''' Excel export of the user grid. Export stores the format, the stream and the writer in
''' module-level fields, and MezoKiir reads these to write each value, so MezoKiir can only run
''' while Export has a file open. nXS and nXO are reset and advanced as rows and fields are written.
''' The grid is disabled during writing and re-enabled in the Finally block.
''' </summary>
Module pt_gridview2file

    Dim nFormat As Integer
    Dim cFileName As String
    Dim outFile As System.IO.FileStream
    Dim fileWriter As System.IO.StreamWriter

    Dim nXS As Integer  'Soron beli index
    Dim nXO As Integer  'Oszlopon belüli index (kiírt mezők száma)


    ''' <summary>
    ''' Returns True when the export finishes. An unknown format code raises an error before any
    ''' file is opened. oPrg is moved from 0 up to the last row index.
    ''' </summary>
    Public Function Export(ByRef grd As DataGridView, cPFilename As String, nPFormat As Integer, ByRef oPrg As ToolStripProgressBar, cSql As String, Optional ByRef usrgrd As usr_datagridview = Nothing) As Boolean

        Dim i As Integer
        Dim j As Integer
        Dim nUtSorOsz As Integer

        grd.Enabled = False

        nFormat = nPFormat
        cFileName = cPFilename

        ' The busy form is skipped for format 2, which returns early and never reaches the code
        ' that clears the busy form.
        If nFormat <> 2 Then
            DolgozomForm("Adatok mentése " & cPFilename & " fájlba, kérem várjon...", False)
        End If

        Select Case nFormat
            Case 1
                outFile = New System.IO.FileStream(cFileName, System.IO.FileMode.Create, System.IO.FileAccess.Write)
                fileWriter = New System.IO.StreamWriter(outFile)
            Case 2
                usrgrd.DataGridView1.Enabled = False
                Dim o As New cls_xlsx
                ' Format 2 works only from usrgrd, so usrgrd must be passed for this format, and
                ' grd's rows are not read.
                o.ExportUsrGrid2Excel(usrgrd, cFileName)
                usrgrd.DataGridView1.Enabled = True
                Return True

            Case 3
                outFile = New System.IO.FileStream(cFileName, System.IO.FileMode.Create, System.IO.FileAccess.Write)
                fileWriter = New System.IO.StreamWriter(outFile)
                ' Format 3 starts with a comment line before the root element.
                fileWriter.Write("<!--  Created by ZaldaVik MOST " & Verzio3() & " -->" & vbCrLf)
            Case Else
                Err.Raise(vbObjectError + 513, , "Ismeretlen fájl formátum kérése.")
        End Select

        Try

        ' nUtSorOsz ends as the index of the last visible column, so tabs go only between fields.
        ' For example, with columns 0 to 3 and column 3 hidden, it is 2, and tabs follow columns 0
        ' and 1 only.
        nUtSorOsz = 0
        For i = 0 To grd.ColumnCount - 1
            If grd.Columns(i).Visible Then
                nUtSorOsz = i
            End If
        Next i

        nXS = 1
        nXO = 0

        ' Format 3 has no header row, because each value carries its column name as its own tag.
        If nFormat = 3 Then
            fileWriter.Write("<tablazat>" & vbCrLf)
        Else
            If nFormat = 2 Then
                fileWriter.Write("<tr>")
            End If
            For i = 0 To grd.ColumnCount - 1
                If Not grd.Columns(i).Visible Then Continue For
                nXO += 1
                Select Case nFormat
                    Case 1 : Call MezoKiir(grd.Columns(i).HeaderText) : If i < nUtSorOsz Then fileWriter.Write(vbTab)
                    Case 2 : fileWriter.Write("<th>") : Call MezoKiir(grd.Columns(i).HeaderText)
                End Select
            Next i

            Select Case nFormat
                Case 1 : fileWriter.Write(vbCrLf)
                Case 2 : fileWriter.WriteLine("</tr>")
            End Select
        End If

        oPrg.Value = 0
        ' Math.Max keeps Maximum at 0 for an empty grid. Otherwise it would be -1, below the Value
        ' of 0 set just above.
        oPrg.Maximum = Math.Max(grd.RowCount - 1, 0)

        For j = 0 To grd.RowCount - 1
            oPrg.Value = j
            nXS = nXS + 1
            nXO = 0

            ' On row 0 and on every 1000th row after it, text output is flushed and UI messages
            ' are processed so the progress bar repaints.
            If nFormat = 1 And j Mod 1000 = 0 Then
                fileWriter.Flush()
                Application.DoEvents()
            End If

            Select Case nFormat
                Case 3 : fileWriter.Write("<sor>" & vbCrLf)
                Case 2 : fileWriter.Write("<tr>" & vbCrLf)
            End Select
            If j Mod 1000 = 0 Then
                System.GC.Collect()
            End If

            For i = 0 To grd.ColumnCount - 1

                If Not grd.Columns(i).Visible Then Continue For
                nXO += 1
                If nFormat = 2 Then fileWriter.Write("<td>")
                ' Cells is indexed by the column's header text, so that text must match the
                ' column's Name. In format 3 the same text also becomes the element tag.
                Call MezoKiir(grd.Rows(j).Cells(grd.Columns(i).HeaderText).Value, grd.Columns(i).HeaderText)

                If i < nUtSorOsz Then
                    Select Case nFormat
                        Case 1 : fileWriter.Write(vbTab)
                        Case 2
                    End Select
                End If
            Next i

            Select Case nFormat
                Case 1 : fileWriter.Write(vbCrLf)
                Case 2 : fileWriter.WriteLine("</tr>")
                Case 3 : fileWriter.Write("</sor>" & vbCrLf)
            End Select

        Next j

        If nFormat = 2 Then
            fileWriter.WriteLine("</table>")
            fileWriter.WriteLine("</body>")
            fileWriter.WriteLine("</html>")
        End If

        ' The root element is closed only for format 3, before the writer is flushed.
        Select Case nFormat
            Case 1 To 2
                fileWriter.Flush()
                fileWriter.Close()
                outFile.Close()

            Case 3
                fileWriter.Write("</tablazat>" & vbCrLf)
                fileWriter.Flush()
                fileWriter.Close()
                outFile.Close()

            Case Else
                Err.Raise(vbObjectError + 513, , "Ismeretlen fájl formátum kérése.")
        End Select

        Finally
            ' The grid and the busy form are restored first, because Close may throw again
            ' after a disk error.
            grd.Enabled = True
            DolgozomForm("", False)
            If fileWriter IsNot Nothing Then fileWriter.Close()
            If outFile IsNot Nothing Then outFile.Close()
        End Try

        ' This runs only after a successful export. It resets the progress bar and offers to open
        ' the folder that contains the file.
        oPrg.Value = 0
        grd.Enabled = True

        DolgozomForm("", False)

        If MsgBox("Az adatok exportálása elkészült. A fájl neve:" & vbCrLf & cFileName & vbCrLf & vbCrLf & "Fájlt tartalmazó mappa nyitása?", vbYesNo + vbInformation, Nothing) = vbYes Then
            FajltTartalmazoMappaNyitasa(cFileName)
        End If

        Return True

    End Function

    ''' <summary>
    ''' Normalises each value to one line: DBNull and Nothing become an empty string, tabs and line
    ''' feeds become spaces, and carriage returns are dropped. For example,
    ''' "a&lt;tab&gt;b&lt;CR&gt;&lt;LF&gt;c" becomes "a b c", which keeps tab-separated rows and
    ''' columns aligned.
    ''' </summary>
    Private Sub MezoKiir(ByVal xErtek As Object, Optional cMezoNeve As String = "")

        If xErtek Is DBNull.Value Then xErtek = ""
        If IsNothing(xErtek) Then xErtek = ""

        xErtek = Replace(CStr(xErtek), vbTab, " ")
        xErtek = Replace(CStr(xErtek), vbLf, " ")
        xErtek = Replace(CStr(xErtek), vbCr, "")

        Select Case nFormat
            Case 1 : fileWriter.Write(xErtek)
            Case 2 : fileWriter.Write(xErtek)
            Case 3
                ' Builds the tag name from the header: spaces become underscores, and parentheses
                ' and commas are removed, so "Net price (HUF)" becomes "Net_price_HUF". The value
                ' goes through XmlStr before it is wrapped.
                cMezoNeve = Replace(cMezoNeve, " ", "_")
                cMezoNeve = Replace(cMezoNeve, "(", "")
                cMezoNeve = Replace(cMezoNeve, ")", "")
                cMezoNeve = Replace(cMezoNeve, ",", "")
                xErtek = XmlStr(CStr(xErtek), False)
                fileWriter.Write("<" & cMezoNeve & ">" & xErtek & "</" & cMezoNeve & ">" & vbCrLf)
        End Select

    End Sub

End Module
