' Runs MySQL statements on a caller-supplied connection. One function fills a DataTable from a
' query, and the other builds and executes a parameterized INSERT from a column-to-value
' dictionary. Both open the connection only when it is closed and do not close it afterwards, so
' it stays open for the caller.
Imports MySql.Data.MySqlClient
Module pt_mysql

    Public Function MySql2DataTable(cSQL As String, conMySql As MySqlConnection) As DataTable
        Dim dt As New DataTable()

        If conMySql.State = ConnectionState.Closed Then
            conMySql.Open()
        End If

        Using cmd As New MySqlCommand(cSQL, conMySql)
            Using da As New MySqlDataAdapter(cmd)
                da.Fill(dt)
            End Using
        End Using

        Return dt
    End Function

    Public Sub InsertIntoTable(tableName As String, columnValues As Dictionary(Of String, Object), conMySql As MySqlConnection)

        Try
            ' Generate column names and value placeholders
            Dim columns As String = String.Join(", ", columnValues.Keys.Select(Function(col) "`" & col.Replace("`", "``") & "`"))
            ' Placeholders are numbered by position, @p0 to @pN-1, and the loop below binds values
            ' in that same order. For the keys name and age, this gives (`name`, `age`) VALUES
            ' (@p0, @p1).
            Dim values As String = String.Join(", ", columnValues.Keys.Select(Function(col, i) "@p" & i.ToString()))

            ' Construct the SQL statement
            Dim sql As String = $"INSERT INTO {tableName} ({columns}) VALUES ({values})"

            ' Debug: Output the generated SQL
            Console.WriteLine("Generált SQL: " & sql)

            ' Prepare and execute the SQL command
            Using cmd As New MySqlCommand(sql, conMySql)
                Dim idx As Integer = 0
                For Each val As Object In columnValues.Values
                    ' Nothing values are sent as DBNull so they are stored as SQL NULL.
                    cmd.Parameters.AddWithValue("@p" & idx.ToString(), If(val, DBNull.Value))
                    idx += 1
                Next
                If conMySql.State = ConnectionState.Closed Then
                    conMySql.Open()
                End If
                cmd.ExecuteNonQuery()
            End Using
        Catch ex As Exception
            ' Handle exceptions and log errors
            Console.WriteLine("Hiba történt az adatok beszúrása során: " & ex.Message)
            ' Rethrows after logging, which keeps the original stack trace for the caller.
            Throw
        End Try
    End Sub

End Module
