''' <summary>
''' Moves table data between Excel 97-2003 workbooks and the application through the Jet OLE DB
''' provider. The constructor stores a grid and a workbook path, and only Save uses them. Xls2File
''' and Xls2Array__ take their own path argument instead. Xls2File copies sheet Munka1 into a
''' tab-separated temporary text file, Xls2Array__ walks sheet Munkafüzet1 through an ADO recordset,
''' and Save writes the grid's visible columns into a new sheet Munka1 of the stored workbook.
''' </summary>
Public Class cls_Xls
    ''' <summary>
    ''' Source grid for Save: its visible columns become the sheet's columns and each of its rows
    ''' becomes one inserted row.
    ''' </summary>
    Dim grd As DataGridView
    Dim cFileName As String
    Sub New(grd As DataGridView, cFileName As String)
        Me.grd = grd
        Me.cFileName = cFileName
    End Sub
    ''' <summary>
    ''' Returns the path of the written text file. Its first line holds the column captions and each
    ''' data row follows, with cells separated by tabs and lines ended by CR LF.
    ''' </summary>
    Function Xls2File(cXlsFileName As String) As String


        Dim cn As New OleDb.OleDbConnection("provider=Microsoft.Jet.OLEDB.4.0; data source=" & cXlsFileName & "; Extended Properties=Excel 8.0;")
        ' Reads the whole Munka1 sheet. Fill opens the closed connection itself and closes it
        ' again, and the rows land in ds.Tables(0).
        Dim da As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter("select * from [Munka1$]", cn)
        Dim ds As New DataSet()
        da.Fill(ds)
        Dim i As Integer
        Dim j As Integer
        Dim s As String


        ' The target sits in the folder named by the TMP environment variable, so
        ' C:\data\prices.xls becomes %TMP%\prices.tmp.
        Dim cTarget As String = Environ("TMP") & "\" & IO.Path.GetFileNameWithoutExtension(cXlsFileName) & ".tmp"
        ' An old file is deleted first because the writer below opens in append mode and would
        ' otherwise add to its content.
        If IO.File.Exists(cTarget) Then IO.File.Delete(cTarget)
        Dim outf As IO.StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(cTarget, True, System.Text.Encoding.Default)
        For j = 0 To ds.Tables(0).Columns.Count - 1
            outf.Write(ds.Tables(0).Columns(j).Caption)
            ' No tab follows the last column, so each line has one tab fewer than there are
            ' columns.
            If j <> ds.Tables(0).Columns.Count - 1 Then outf.Write(vbTab)
        Next
        outf.Write(vbCrLf)


        For i = 0 To ds.Tables(0).Rows.Count - 1
            For j = 0 To ds.Tables(0).Columns.Count - 1
                s = ds.Tables(0).Rows(i)(j).ToString()
                ' Only the column captioned ÁFA neve is rewritten. A value whose pt.Sval result is
                ' below 1 is scaled by 100 and gets a % suffix, so 0.5 becomes " 50%", because Str
                ' puts a leading space before non-negative numbers.
                If ds.Tables(0).Columns(j).Caption = "ÁFA neve" Then
                    If pt.Sval(s) < 1 Then s = Str(pt.Sval(s) * 100) + "%"
                End If

                outf.Write(s)
                If j <> ds.Tables(0).Columns.Count - 1 Then outf.Write(vbTab)
            Next
            outf.Write(vbCrLf)
        Next

        outf.Close()
        cn.Close()
        Return cTarget
    End Function

    ''' <summary>
    ''' Opens the workbook through ADO with a client-side static cursor and shows the second field
    ''' of each row of sheet Munkafüzet1 in a message box.
    ''' </summary>
    Function Xls2Array__(cXlsFileName As String) As Array
        ' Any runtime error, such as a missing sheet, jumps to L0, which passes the exception to
        ' pt.HibaUz.
        On Error GoTo L0
        Dim res As Array = Nothing

        Dim strconn As String
        strconn = "Provider= Microsoft.Jet.OLEDB.4.0; Data Source=" _
                    & cXlsFileName & ";Extended Properties=Excel 8.0;"

        Dim rs As ADODB.Recordset
        Dim conn As ADODB.Connection = New ADODB.Connection()

        With conn
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .Open(strconn)
        End With


        rs = New ADODB.Recordset()

        With rs
            .CursorType = ADODB.CursorTypeEnum.adOpenStatic
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .LockType = ADODB.LockTypeEnum.adLockPessimistic

            .Source = "SELECT * FROM [Munkafüzet1$]"
            .ActiveConnection = conn
            .Open()

            .MoveFirst()

            While Not rs.EOF()
                MsgBox(rs.Fields(1).Value)
                .MoveNext()
            End While
        End With
        rs.Close()


        ' res is never assigned, so both this exit and the L0 exit return Nothing.
        Return res

L0:
        pt.HibaUz("Az XLS fájl beolvasása nem sikerült. A fájlnak tartalmaznia kell egy Munkafüzet1 elnevezésű munkafüzetet.", Err.GetException(), False, True, False, "")
        Return res
    End Function


    ''' <summary>
    ''' Returns True when the table and every row were written. Any exception makes it return False
    ''' and shows its message together with the last SQL text set on cmd.
    ''' </summary>
    Public Function Save(prg As ProgressBar) As Boolean
        Dim cSql As String = ""
        Dim cOszlopok As String = ""
        Dim cTerites As String = ""
        Dim cmd As New OleDb.OleDbCommand

        Dim k As Integer
        Dim ertek As String
        Dim oszlopTipus As String = ""
        Dim i As Integer
        Try

            ' Data Source is quoted here, while the CREATE and INSERT statements name the same
            ' file again inside their bracketed Excel 8.0 prefix.
            Dim oleDbConnection1 As New OleDb.OleDbConnection("provider=Microsoft.Jet.OLEDB.4.0; Data Source='" & cFileName & "';Extended Properties=Excel 8.0;")
            oleDbConnection1.Open()

            cmd.Connection = oleDbConnection1
            ' cTerites collects the bracketed header texts for the INSERT column list, and
            ' cOszlopok collects the same names with their types for CREATE TABLE.
            cOszlopok = "("
            For i = 0 To grd.ColumnCount - 1
                If grd.Columns(i).Visible Then
                    cTerites &= "[" & grd.Columns(i).HeaderText & "],"


                    ' Number columns map to FLOAT, all others to VARCHAR(255) holding the value as
                    ' text.
                    Select Case grd.Columns(i).ValueType.Name
                        Case "Decimal", "UInt64", "Int32", "Int64", "Int16", "Double", "Single"
                            oszlopTipus = "FLOAT"
                        Case "String", "DateTime", "Boolean"
                            oszlopTipus = "VARCHAR(255)"
                        Case Else
                            MsgBox("Ismeretlen ValueType a grid-ben: " & grd.Columns(i).ValueType.Name)
                            oszlopTipus = "VARCHAR(255)"
                    End Select


                    cOszlopok &= "[" & grd.Columns(i).HeaderText & "] " & oszlopTipus & ","
                End If
            Next
            ' Trims the trailing comma from both lists. With no visible column, cTerites is empty,
            ' so Left gets a length of -1, which throws and ends in the Catch.
            cOszlopok = Left(cOszlopok, cOszlopok.Length - 1)
            cTerites = Left(cTerites, cTerites.Length - 1)
            cOszlopok &= ") "
            cSql = "CREATE TABLE [Excel 8.0;HDR=NO;Database=" & cFileName & ";].[Munka1] " & cOszlopok & ";"

            cmd.CommandText = cSql

            cmd.ExecuteNonQuery()


            prg.Value = 0
            ' There is one increment per grid row, so the bar reaches Maximum on the last row.
            prg.Maximum = grd.RowCount

            For i = 0 To grd.RowCount - 1
                prg.Increment(1)
                ' Each row is a separate INSERT. The column list and the value list both skip
                ' hidden columns in the same order, so their positions line up.
                cSql = "Insert into [Excel 8.0;Database=" & cFileName & "].[Munka1] (" & cTerites & ") values("
                cOszlopok = ""
                For k = 0 To grd.Columns.Count - 1
                    If grd.Columns(k).Visible Then
                        ' DBNull cells become NULL in a number column and an empty string in a
                        ' text column.
                        If grd.Rows(i).Cells(k).Value Is DBNull.Value Then
                            ertek = ""
                        Else
                            ertek = grd.Rows(i).Cells(k).Value
                        End If
                        ' Number columns are formatted from the raw cell value by pt.SqlSzam and
                        ' are not quoted. Other columns pass their text through pt.SqlT and are
                        ' wrapped in single quotes.
                        Select Case grd.Columns(k).ValueType.Name
                            Case "Decimal", "UInt64", "Int32", "Int64", "Int16", "Double", "Single"
                                cOszlopok &= pt.SqlSzam(grd.Rows(i).Cells(k).Value, True) & ","
                            Case Else
                                ertek = pt.SqlT(ertek, -1, -1)
                                cOszlopok &= "'" & ertek & "',"
                        End Select
                    End If
                Next

                cOszlopok = Left(cOszlopok, cOszlopok.Length - 1)

                cSql &= cOszlopok & ")"

                cmd.CommandText = cSql
                cmd.ExecuteNonQuery()
                ' Lets the form process pending messages, so the progress bar repaints during a
                ' long export.
                Application.DoEvents()
            Next


            oleDbConnection1.Close()
            Return True
        Catch ex As Exception
            MsgBox("cls_Xls.Save: " & ex.Message & vbCrLf & vbCrLf & cmd.CommandText)
            Return False
        End Try
    End Function
End Class
