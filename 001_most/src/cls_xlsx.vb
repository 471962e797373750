' Exports tabular data to an .xlsx file. Each public entry point reduces its source to a list of
' header strings and a list of per-row value arrays, then hands both to XlsxIras. XlsxIras renders
' the header as row 1 and each data row below it through SorIras, which uses OszlopBetu to build
' cell references. It then writes the fixed package parts and the finished sheet XML into a new
' zip file. The class holds no state, so calls are independent, and failures inside XlsxIras go to
' pt.HibaUz instead of being thrown to the caller.
Imports DocumentFormat.OpenXml.Packaging
Imports DocumentFormat.OpenXml.Spreadsheet
Imports TDataGridView = System.Windows.Forms.DataGridView
Imports DocumentFormat.OpenXml

''' <summary>
''' Excel munkafüzet (.xlsx) írása: az .xlsx XML részek zip csomagja, System.IO.Compression-nel
''' készül (az importált OpenXml névterekből semmi nem használt). Egy munkalap, első sor a fejléc.
''' </summary>
Public Class cls_xlsx

    ''' <summary>
    ''' Header names come from ColumnName and each row from ItemArray, which lists values in the
    ''' same column order, so headers and cells line up by index.
    ''' </summary>
    Public Sub ExportDataTable2Excel(dt As DataTable, cFileName As String)
        Dim aFejlec As New List(Of String)
        For Each oszlop As DataColumn In dt.Columns
            aFejlec.Add(oszlop.ColumnName)
        Next
        Dim aSorok As New List(Of Object())
        For Each dr As DataRow In dt.Rows
            aSorok.Add(dr.ItemArray)
        Next
        XlsxIras(cFileName, aFejlec, aSorok)
    End Sub

    ''' <summary>
    ''' A rács látható oszlopai kerülnek ki, fejlécként az oszlopok fejszövegével (mint pt_gridview2file.Export).
    ''' </summary>
    Public Sub ExportUsrGrid2Excel(usrgrd As usr_datagridview, cFileName As String)
        Dim grd As DataGridView = usrgrd.DataGridView1
        Dim aOszlopok As New List(Of DataGridViewColumn)
        For Each oszlop As DataGridViewColumn In grd.Columns
            ' Only visible columns are kept. This list fixes the order of both the header and the
            ' cells, following the Columns collection order rather than any on-screen reordering.
            If oszlop.Visible Then aOszlopok.Add(oszlop)
        Next
        Dim aSorok As New List(Of Object())
        For Each sor As DataGridViewRow In grd.Rows
            ' Skips the empty placeholder row the grid shows for adding new rows.
            If sor.IsNewRow Then Continue For
            ' Cells are read through each kept column's Index, so every row array has exactly one
            ' value per visible column, matching the header list.
            aSorok.Add(aOszlopok.Select(Function(o) sor.Cells(o.Index).Value).ToArray())
        Next
        XlsxIras(cFileName, aOszlopok.Select(Function(o) o.HeaderText).ToList(), aSorok)
    End Sub

    Private Sub XlsxIras(cFileName As String, aFejlec As List(Of String), aSorok As List(Of Object()))
        Try
            Dim sb As New System.Text.StringBuilder
            sb.Append("<?xml version=""1.0"" encoding=""UTF-8"" standalone=""yes""?><worksheet xmlns=""http://schemas.openxmlformats.org/spreadsheetml/2006/main""><sheetData>")
            ' Header strings go through the same row writer as data rows; being strings, they take
            ' the inline text branch.
            SorIras(sb, 1, aFejlec.Cast(Of Object).ToArray())
            For i As Integer = 0 To aSorok.Count - 1
                ' Data row i (0-based) becomes sheet row i + 2, so the first data row is row 2,
                ' directly under the header.
                SorIras(sb, i + 2, aSorok(i))
            Next
            sb.Append("</sheetData></worksheet>")

            ' FileMode.CreateNew fails when the file already exists, so any existing file is
            ' deleted first.
            If IO.File.Exists(cFileName) Then IO.File.Delete(cFileName)
            ' The ZipArchive takes ownership of the FileStream and closes it on disposal. The
            ' central directory is written at that point, so the file is complete only after End
            ' Using.
            Using zip As New System.IO.Compression.ZipArchive(New IO.FileStream(cFileName, IO.FileMode.CreateNew), System.IO.Compression.ZipArchiveMode.Create)
                ReszIras(zip, "[Content_Types].xml", "<Types xmlns=""http://schemas.openxmlformats.org/package/2006/content-types""><Default Extension=""rels"" ContentType=""application/vnd.openxmlformats-package.relationships+xml""/><Default Extension=""xml"" ContentType=""application/xml""/>" &
                         "<Override PartName=""/xl/workbook.xml"" ContentType=""application/vnd.openxmlformats-officedocument.spreadsheetml.sheet.main+xml""/><Override PartName=""/xl/worksheets/sheet1.xml"" ContentType=""application/vnd.openxmlformats-officedocument.spreadsheetml.worksheet+xml""/>" &
                         "<Override PartName=""/xl/styles.xml"" ContentType=""application/vnd.openxmlformats-officedocument.spreadsheetml.styles+xml""/></Types>")
                ReszIras(zip, "_rels/.rels", "<Relationships xmlns=""http://schemas.openxmlformats.org/package/2006/relationships""><Relationship Id=""rId1"" Type=""http://schemas.openxmlformats.org/officeDocument/2006/relationships/officeDocument"" Target=""xl/workbook.xml""/></Relationships>")
                ' The sheet's r:id rId1 must match the worksheet relationship in
                ' workbook.xml.rels, and each part name must match an Override in
                ' [Content_Types].xml.
                ReszIras(zip, "xl/workbook.xml", "<workbook xmlns=""http://schemas.openxmlformats.org/spreadsheetml/2006/main"" xmlns:r=""http://schemas.openxmlformats.org/officeDocument/2006/relationships""><sheets><sheet name=""Munka1"" sheetId=""1"" r:id=""rId1""/></sheets></workbook>")
                ReszIras(zip, "xl/_rels/workbook.xml.rels", "<Relationships xmlns=""http://schemas.openxmlformats.org/package/2006/relationships""><Relationship Id=""rId1"" Type=""http://schemas.openxmlformats.org/officeDocument/2006/relationships/worksheet"" Target=""worksheets/sheet1.xml""/>" &
                         "<Relationship Id=""rId2"" Type=""http://schemas.openxmlformats.org/officeDocument/2006/relationships/styles"" Target=""styles.xml""/></Relationships>")
                ' Cellastílusok: 0 = alap, 1 = dátum-idő (a beépített 22-es számformátum).
                ReszIras(zip, "xl/styles.xml", "<styleSheet xmlns=""http://schemas.openxmlformats.org/spreadsheetml/2006/main""><fonts count=""1""><font><sz val=""11""/><name val=""Calibri""/></font></fonts><fills count=""2""><fill><patternFill patternType=""none""/></fill><fill><patternFill patternType=""gray125""/></fill></fills>" &
                         "<borders count=""1""><border><left/><right/><top/><bottom/><diagonal/></border></borders><cellStyleXfs count=""1""><xf numFmtId=""0"" fontId=""0"" fillId=""0"" borderId=""0""/></cellStyleXfs>" &
                         "<cellXfs count=""2""><xf numFmtId=""0"" fontId=""0"" fillId=""0"" borderId=""0"" xfId=""0""/><xf numFmtId=""22"" fontId=""0"" fillId=""0"" borderId=""0"" xfId=""0"" applyNumberFormat=""1""/></cellXfs></styleSheet>")
                ReszIras(zip, "xl/worksheets/sheet1.xml", sb.ToString())
            End Using
        Catch ex As Exception
            pt.HibaUz("Az Excel fájl (" & cFileName & ") írása nem sikerült.", ex)
        End Try
    End Sub

    Private Sub ReszIras(zip As System.IO.Compression.ZipArchive, cNev As String, cTartalom As String)
        ' In Create mode only one entry may be open for writing, so the writer is disposed,
        ' closing the entry stream, before the next part is created. UTF8Encoding(False) writes no
        ' byte-order mark.
        Using w As New IO.StreamWriter(zip.CreateEntry(cNev).Open(), New System.Text.UTF8Encoding(False))
            w.Write(cTartalom)
        End Using
    End Sub

    ''' <summary>
    ''' Szám, logikai és dátum érték típusos cellába kerül, minden más szövegként; üres érték nem kap cellát.
    ''' </summary>
    Private Sub SorIras(sb As System.Text.StringBuilder, nSor As Integer, aErtekek As Object())
        sb.Append("<row r=""" & nSor & """>")
        For i As Integer = 0 To aErtekek.Length - 1
            Dim o As Object = aErtekek(i)
            ' Empty values produce no cell, but i still advances, so later cells keep their true
            ' column letters. A row with no values still gets an empty row element.
            If IsNothing(o) OrElse IsDBNull(o) Then Continue For
            Dim cHely As String = OszlopBetu(i) & nSor
            Select Case Type.GetTypeCode(o.GetType)
                Case TypeCode.Byte, TypeCode.SByte, TypeCode.Int16, TypeCode.UInt16, TypeCode.Int32, TypeCode.UInt32, TypeCode.Int64, TypeCode.UInt64, TypeCode.Single, TypeCode.Double, TypeCode.Decimal
                    ' Invariant culture makes the decimal separator a dot, giving 1234.5 rather
                    ' than a culture-specific 1234,5, as the XML value requires.
                    sb.Append("<c r=""" & cHely & """><v>" & Convert.ToString(o, Globalization.CultureInfo.InvariantCulture) & "</v></c>")
                Case TypeCode.Boolean
                    sb.Append("<c r=""" & cHely & """ t=""b""><v>" & If(CBool(o), "1", "0") & "</v></c>")
                Case TypeCode.DateTime
                    ' Dates are stored as OLE Automation serial numbers, and s="1" selects the
                    ' second cellXfs entry in styles.xml so they display as date-time.
                    sb.Append("<c r=""" & cHely & """ s=""1""><v>" & CDate(o).ToOADate.ToString(Globalization.CultureInfo.InvariantCulture) & "</v></c>")
                Case Else
                    ' Az XML-ben tiltott vezérlőkarakterek kimaradnak.
                    Dim cSzoveg As String = New String(o.ToString.Where(Function(ch) ch >= " "c OrElse ch = vbTab OrElse ch = vbCr OrElse ch = vbLf).ToArray())
                    ' Escape replaces XML special characters such as < and &, and
                    ' xml:space="preserve" keeps leading and trailing spaces of the text.
                    sb.Append("<c r=""" & cHely & """ t=""inlineStr""><is><t xml:space=""preserve"">" & System.Security.SecurityElement.Escape(cSzoveg) & "</t></is></c>")
            End Select
        Next
        sb.Append("</row>")
    End Sub

    ''' <summary>
    ''' Oszlop betűjele a 0-tól számolt indexből: 0 → A, 25 → Z, 26 → AA.
    ''' </summary>
    Private Function OszlopBetu(nIndex As Integer) As String
        Dim cBetu As String = ""
        ' Shifting to 1-based makes the loop bijective base 26, which has no zero digit, and
        ' letters are prepended so the last one computed is leftmost. For index 27: nIndex 28
        ' gives Chr(65 + 27 Mod 26) = B and nIndex 1, which gives A, so the result is AB.
        nIndex += 1
        Do While nIndex > 0
            cBetu = Chr(65 + (nIndex - 1) Mod 26) & cBetu
            nIndex = (nIndex - 1) \ 26
        Loop
        Return cBetu
    End Function

End Class
