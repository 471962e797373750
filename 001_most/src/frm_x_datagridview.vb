Public Class frm_x_datagridview
    ''' <summary>
    ''' Base query text. The form loads nothing while it is empty. Fillgrid removes a trailing
    ''' semicolon from it and inserts the filter conditions into it.
    ''' </summary>
    Public cSQL As String = ""
    ''' <summary>
    ''' Passed unchanged to Adatfeltoltes as its count-table argument on each reload.
    ''' </summary>
    Public cTablaNeveCounthoz As String = ""
    ''' <summary>
    ''' Name of the column used for the date range. When it is empty, no date condition is built,
    ''' and Shown hides the filter group.
    ''' </summary>
    Public cDatumSzureshezHasznaltMezoNeve As String = ""

    ''' <summary>
    ''' Called by the print button with the selected row's "id" value. While it is Nothing, the
    ''' button does nothing.
    ''' </summary>
    Public NyomtatasFuggveny As System.Action(Of Integer) = Nothing

    Private Sub frm_x_datagridview_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = 27 Then Me.Close() 'ESC : Bezárás"    

    End Sub

    Private Sub frm_x_datagridview_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Applies only while the border is FixedSingle, so calling NormalFormlegyen before Load
        ' skips this sizing. For example, a 1920x1040 working area gives a 1280x693 form at (320,
        ' 174), centred; 173.5 rounds to the even 174.
        If Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle Then
            Dim nWidth As Integer = Screen.PrimaryScreen.WorkingArea.Width
            Dim nHeight As Integer = Screen.PrimaryScreen.WorkingArea.Height

            Dim nFormWidth As Integer = CType(nWidth * 2 / 3, Integer)
            Dim nFormHeight As Integer = CType(nHeight * 2 / 3, Integer)
            Me.Size = New System.Drawing.Size(nFormWidth, nFormHeight)

            Dim nFormX As Integer = CType((nWidth - nFormWidth) / 2, Integer)
            Dim nFormY As Integer = CType((nHeight - nFormHeight) / 2, Integer)
            Me.Location = New System.Drawing.Point(nFormX, nFormY)

            Me.MaximizeBox = False
            Me.MinimizeBox = True
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the whole query on every call: date range plus logical filter, spliced into cSQL,
    ''' then reloaded into the grid. The Finally block resets Dolgozom even when the load throws.
    ''' </summary>
    Private Sub Fillgrid()
        Dolgozom(Me, True)
        Try

            Dim DatumszuresSzoveg As String = ""
            ' The date condition is added only when a column name is set and the "no date filter"
            ' box is unchecked.
            If cDatumSzureshezHasznaltMezoNeve <> "" AndAlso Not Usr_DatumTolIg1.chk_NeLegyenDatumSzures.Checked Then
                Dim dtpFromDateTime As System.DateTime
                Dim dtpToDateTime As System.DateTime
                If Usr_DatumTolIg1.DatumotIdovelKezelje Then
                    dtpFromDateTime = Usr_DatumTolIg1.dtp_UsrTol.Value
                    dtpToDateTime = Usr_DatumTolIg1.dtp_UsrIg.Value
                Else
                    ' Without time handling, the range covers whole days, from midnight of the
                    ' start day to the last tick of the end day.
                    dtpFromDateTime = Usr_DatumTolIg1.dtp_UsrTol.Value.Date
                    dtpToDateTime = Usr_DatumTolIg1.dtp_UsrIg.Value.Date.AddDays(1).AddTicks(-1)
                End If
                Dim Mezonev As String = "[" & cDatumSzureshezHasznaltMezoNeve & "]"
                DatumszuresSzoveg = Mezonev & " >= '" & pt.SQL.SqlDatum(dtpFromDateTime, False, True) & "' AND " & Mezonev & " <= '" & pt.SQL.SqlDatum(dtpToDateTime, False, True) & "'"
            End If
            ' An empty result or "1=1" is treated as no logical condition, so nothing is appended
            ' for it.
            Dim LogikaiSzures As String = Usr_LogikaiMezokSzureseGridben1.SqlWhere(pt.SQL.TablaNeve(Me.cSQL))
            If LogikaiSzures <> "" AndAlso LogikaiSzures <> "1=1" Then
                If DatumszuresSzoveg <> "" Then DatumszuresSzoveg &= " AND "
                DatumszuresSzoveg &= LogikaiSzures
            End If
            Dim cSQL As String = Trim(Me.cSQL)
            ' Dropping the semicolon lets conditions be inserted before the end of the statement.
            If cSQL.EndsWith(";") Then cSQL = SLeft(cSQL, cSQL.Length - 1)
            If DatumszuresSzoveg <> "" Then
                ' nLen starts one past the end and drops to the earliest trailing clause found.
                ' The match is on the uppercased text, so a keyword counts only when a single
                ' space stands on each side of it.
                Dim nLen As Integer = cSQL.Length + 1
                For Each part In {" GROUP BY ", " HAVING ", " ORDER BY ", " LIMIT ", " OFFSET "}
                    Dim nPos As Integer = InStr(1, UCase(cSQL), CType(part, String), CompareMethod.Binary)
                    If nPos > 0 AndAlso nPos < nLen Then
                        nLen = nPos
                    End If
                Next
                Dim cSQL2 As String
                Dim cRest As String
                ' For example, in "SELECT * FROM t ORDER BY x", ORDER BY is found at position 16,
                ' so cSQL2 becomes "SELECT * FROM t" and cRest becomes " ORDER BY x". The WHERE
                ' condition then goes between them.
                If nLen <= cSQL.Length Then
                    cSQL2 = RTrim(SLeft(cSQL, nLen - 1))
                    cRest = " " & LTrim(Mid(cSQL, nLen))
                Else
                    cSQL2 = cSQL
                    cRest = ""
                End If
                ' When a WHERE already exists, the existing and the new conditions are each put
                ' inside parentheses and joined with AND.
                Dim nWhere As Integer = InStr(1, cSQL2, " WHERE ", CompareMethod.Text)
                If nWhere > 0 Then
                    ' nWhere + 6 keeps the text through "WHERE " with its trailing space, so the
                    ' parenthesis starts right after the keyword.
                    cSQL2 = SLeft(cSQL2, nWhere + 6) & "(" & Mid(cSQL2, nWhere + 7) & ") AND (" & DatumszuresSzoveg & ")"
                Else
                    cSQL2 &= " WHERE " & DatumszuresSzoveg
                End If
                cSQL = cSQL2 & cRest
            End If
            Usr_datagridview1.Adatfeltoltes(cSQL, Nothing, cTablaNeveCounthoz, Nothing, Nothing, "", "", "", "", True)

            ' Re-initialised against the grid after each reload, so the logical filter matches the
            ' freshly loaded columns.
            Usr_LogikaiMezokSzureseGridben1.Ini(Usr_datagridview1.DataGridView1)
        Finally
            Dolgozom(Me, False)
        End Try

    End Sub

    ''' <summary>
    ''' Alternative path that queries the database only once, when no data source exists yet. After
    ''' that it filters on the client through BindingSource.Filter instead of rewriting the SQL.
    ''' </summary>
    Private Sub Fillgrid_20260826ig()
        Dolgozom(Me, True)

        If IsNothing(Usr_datagridview1.BindingSource1.DataSource) Then
            Usr_datagridview1.Adatfeltoltes(cSQL, Nothing, cTablaNeveCounthoz, Nothing, Nothing, "", "", "", "", False)
        End If

        Usr_LogikaiMezokSzureseGridben1.Ini(Usr_datagridview1.DataGridView1)

        ' There is no Try here, so Dolgozom is reset by hand before each early exit.
        If cDatumSzureshezHasznaltMezoNeve = "" OrElse Usr_DatumTolIg1.chk_NeLegyenDatumSzures.Checked Then
            Usr_datagridview1.BindingSource1.RemoveFilter()
            Dolgozom(Me, False)
            Exit Sub
        End If

        Dim dt As System.Data.DataTable = TryCast(Usr_datagridview1.BindingSource1.DataSource, System.Data.DataTable)
        ' The filter needs the column to exist in the loaded DataTable; otherwise an error message
        ' is shown and the current rows are left unfiltered.
        If IsNothing(dt) OrElse Not dt.Columns.Contains(cDatumSzureshezHasznaltMezoNeve) Then
            Dolgozom(Me, False)
            HibaUz("A dátumszűréshez megadott mező nem szerepel a lekérdezés eredményében: " & cDatumSzureshezHasznaltMezoNeve, Nothing, False, False, False, "")
            Exit Sub
        End If

        Dim dtpFromDateTime As System.DateTime
        Dim dtpToDateTime As System.DateTime
        If Usr_DatumTolIg1.DatumotIdovelKezelje Then
            dtpFromDateTime = Usr_DatumTolIg1.dtp_UsrTol.Value
            dtpToDateTime = Usr_DatumTolIg1.dtp_UsrIg.Value
        Else
            dtpFromDateTime = Usr_DatumTolIg1.dtp_UsrTol.Value.Date
            dtpToDateTime = Usr_DatumTolIg1.dtp_UsrIg.Value.Date.AddDays(1).AddTicks(-1)
        End If
        ' DataColumn expression syntax: a "]" inside a bracketed name is escaped with a backslash,
        ' and dates go between # signs in invariant MM/dd/yyyy form.
        Dim Oszlopnev As String = "[" & Replace(cDatumSzureshezHasznaltMezoNeve, "]", "\]") & "]"
        Dim cFilter As String = ""
        cFilter &= Oszlopnev & " >= #" & dtpFromDateTime.ToString("MM/dd/yyyy HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "# AND " & Oszlopnev & " <= #" & dtpToDateTime.ToString("MM/dd/yyyy HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "# "
        cFilter += IIf(cFilter = "", "", "AND ") & Usr_LogikaiMezokSzureseGridben1.SqlWhere(pt.SQL.TablaNeve(Me.cSQL))
        ' Rewrites the SQL "IS" form produced by SqlWhere into "=" for the filter expression.
        cFilter = Replace(cFilter, "] IS ", "] = ")
        Usr_datagridview1.BindingSource1.Filter = cFilter

        Dolgozom(Me, False)
    End Sub

    ''' <summary>
    ''' Turns the window into an ordinary resizable one shown in the taskbar. This also disables the
    ''' FixedSingle sizing done in Load.
    ''' </summary>
    Public Sub NormalFormlegyen()
        Me.MinimizeBox = True
        Me.MaximizeBox = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
        Me.ShowInTaskbar = True
    End Sub

    Private Sub cmd_Megsem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Megsem.Click
        Me.Close()
    End Sub

    Private Sub Usr_DatumTolIg1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Usr_DatumTolIg1.Load
    End Sub

    Private Sub Usr_DatumTolIg1_Valtoztatva() Handles Usr_DatumTolIg1.Valtoztatva
        Fillgrid()
    End Sub

    Private Sub cmd_Nyomtat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Nyomtat.Click
        ' Printing needs both a print delegate and a selected row whose "id" is positive.
        If IsNothing(NyomtatasFuggveny) Then Exit Sub

        Dim nID As Integer = Usr_datagridview1.GetID("id")
        If nID <= 0 Then Exit Sub
        NyomtatasFuggveny(nID)
    End Sub

    Private Sub frm_x_datagridview_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' With an empty query, the form stays blank and the filter controls are left in place.
        If cSQL <> "" Then

            Dim bVanSzures As Boolean = False
            'Ha van datumszűrésnek megadott oszlop, akkor a vezérlők maradhatnak
            If cDatumSzureshezHasznaltMezoNeve <> "" Then bVanSzures = True

            ' The filter group's space is given to the grid, which moves up to the group's top and
            ' grows by its height.
            If Not bVanSzures Then
                'Nem maradt szűrési lehetőség, akkor ne foglaljon helyet a képernyőn
                Me.grp_Szures.Visible = False
                Me.Usr_datagridview1.Top = Me.grp_Szures.Top
                Me.Usr_datagridview1.Height += Me.grp_Szures.Height
            End If
            Fillgrid()
        End If
    End Sub
    Private Sub Usr_datagridview1_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles Usr_datagridview1.CellFormatting
        On Error GoTo Hiba

        ' Negative row indexes (header cells) are skipped.
        If e.RowIndex < 0 Then Exit Sub

        'Ha van 'Érvényes' oszlop, és érvénytelen a rekord, akkor tegyük pirosra!
        Dim DataGridView As DataGridView = DirectCast(sender, DataGridView)
        If Not DataGridView.Columns.Contains("Érvényes") Then Exit Sub
        Dim Row As DataGridViewRow = DataGridView.Rows(e.RowIndex)
        ' Any failure while reading or converting the value jumps to Hiba and is silently cleared,
        ' leaving the row's formatting unchanged.
        Dim bErvenyes As Boolean = BVal(Row.Cells("Érvényes").Value)
        If Not bErvenyes Then
            Row.DefaultCellStyle.BackColor = Color.MistyRose
        End If

        Exit Sub
Hiba:
        Err.Clear()
    End Sub
    Private Sub Usr_LogikaiMezokSzureseGridben1_Load(sender As Object, e As EventArgs) Handles Usr_LogikaiMezokSzureseGridben1.Load

    End Sub

    Private Sub Usr_LogikaiMezokSzureseGridben1_Valtoztatva() Handles Usr_LogikaiMezokSzureseGridben1.Valtoztatva
        ' Each change to the logical filter reruns the full query through Fillgrid.
        Fillgrid()
    End Sub
End Class
