''' <summary>
''' Egy tábla egyedi mezőinek (pt_x_egyedimezo) beviteli mezői egy rekordhoz. Az értékek a
''' [tábla]_egyedimezo táblában vannak, a rekordhoz az [egyedimezo_[tábla]_id] oszlop köti őket.
''' </summary>
Public Class usr_EgyediMezok

    ''' <summary>
    ''' The base table name with every "_v_" replaced by "_"; it forms both the value table name and
    ''' the link column name, so Ini must run before KiirasAdatbazisba.
    ''' </summary>
    Private cAlapTablaNeve As String = ""
    ''' <summary>
    ''' Definition rows from pt_x_egyedimezo, ordered by id; row n belongs to the control named
    ''' "input_n", which is how KotelezokRendben and KiirasAdatbazisba find each input again. It
    ''' stays Nothing until Ini runs.
    ''' </summary>
    Private dtMezok As DataTable = Nothing

    ''' <summary>
    ''' Felépíti a beviteli mezőket és nID>0 esetén betölti a rekord értékeit. A nézet neve is megadható
    ''' (pt_v_ -> pt_). cIdMezoNeve a hívó táblázatának azonosító oszlopa, amelyből nID származik; az
    ''' értékek mindig az [egyedimezo_[tábla]_id] kapcsolón keresztül érhetők el.
    ''' </summary>
    Public Sub Ini(cAlapTablaNeve_ As String, cIdMezoNeve As String, nID As Integer)
        ' Example: "pt_v_partner" becomes "pt_partner", so values are read from
        ' pt_partner_egyedimezo through the [egyedimezo_pt_partner_id] column.
        cAlapTablaNeve = Replace(cAlapTablaNeve_, "_v_", "_")
        Me.SuspendLayout()
        ' Disposing from the last index down means each removal leaves the indexes still to visit
        ' unchanged, so a repeated Ini call starts from an empty panel.
        For i As Integer = Me.Controls.Count - 1 To 0 Step -1
            Me.Controls(i).Dispose()
        Next

        dtMezok = pt.SQL.Sql2DataTableP("SELECT * FROM pt_x_egyedimezo WHERE [Tábla neve]=? ORDER BY [id]", {pt.Strim(cAlapTablaNeve)}, False)
        Dim drErtekek As DataRow = Nothing
        ' Values are loaded only for an existing record; with nID of zero or less every input
        ' keeps its empty default.
        If nID > 0 And dtMezok.Rows.Count > 0 Then
            Dim dt As DataTable = pt.SQL.Sql2DataTableP("SELECT * FROM " & cAlapTablaNeve & "_egyedimezo WHERE [egyedimezo_" & cAlapTablaNeve & "_id]=? LIMIT 1", {nID}, True)
            If dt.Rows.Count = 1 Then drErtekek = dt.Rows(0)
        End If

        Dim bo As New Font(Me.Font, FontStyle.Bold)
        Dim nY As Integer = 8
        For n As Integer = 0 To dtMezok.Rows.Count - 1
            Dim cMezo As String = pt.Strim(dtMezok.Rows(n)("Mező neve"))
            Dim oErtek As Object = DBNull.Value
            ' A definition whose column is missing from the value table shows as empty instead of
            ' failing.
            If Not IsNothing(drErtekek) AndAlso drErtekek.Table.Columns.Contains(cMezo) Then oErtek = drErtekek(cMezo)

            Dim cim As New Label
            cim.Text = cMezo & ":"
            cim.AutoSize = True
            cim.Left = 8
            cim.Top = nY
            ' Required fields get a bold label; all such labels share this one font object.
            If pt.BVal(dtMezok.Rows(n)("Kötelező")) Then cim.Font = bo
            Me.Controls.Add(cim)
            nY += 16

            Dim c As Control
            ' The type id picks the editor: 10 numeric, 30 date with a checkbox, 40 checkbox, 50
            ' drop-down list, and any other value a text box, multiline for 21.
            Select Case CInt(pt.Sval(dtMezok.Rows(n)("Mező típusa id")))
                Case 10 ' Egész szám
                    Dim nud As New NumericUpDown
                    nud.Minimum = -99999999
                    nud.Maximum = 99999999
                    nud.Value = pt.Sval(oErtek)
                    c = nud
                Case 30 ' Dátum
                    Dim dtp As New DateTimePicker
                    dtp.Format = DateTimePickerFormat.Short
                    dtp.ShowCheckBox = True
                    ' An unchecked date box stands for an empty value: the required check treats
                    ' it as missing and saving writes NULL.
                    If IsDBNull(oErtek) Then
                        dtp.Checked = False
                    Else
                        dtp.Value = oErtek
                        dtp.Checked = True
                    End If
                    c = dtp
                Case 40 ' Logikai
                    Dim chk As New CheckBox
                    chk.Text = ""
                    chk.CheckState = IIf(pt.BVal(oErtek), CheckState.Checked, CheckState.Unchecked)
                    c = chk
                Case 50 ' Felsorolás
                    Dim cmb As New ComboBox
                    cmb.DropDownStyle = ComboBoxStyle.DropDownList
                    ' The allowed values are the definition text split at CRLF, one option per
                    ' line.
                    cmb.Items.AddRange(Split(pt.Strim(dtMezok.Rows(n)("Felsorolás értékei")), vbCrLf))
                    ' FindStringExact gives -1 when the stored value is not among the options,
                    ' leaving nothing selected, which the required check counts as empty.
                    cmb.SelectedIndex = cmb.FindStringExact(pt.Strim(oErtek))
                    c = cmb
                Case Else ' 20 Rövid szöveg, 21 Hosszú szöveg
                    Dim txt As New TextBox
                    If CInt(pt.Sval(dtMezok.Rows(n)("Mező típusa id"))) = 21 Then
                        txt.Multiline = True
                        txt.ScrollBars = ScrollBars.Vertical
                        txt.Height = 80
                    Else
                        txt.MaxLength = 100
                    End If
                    txt.Text = pt.Strim(oErtek)
                    c = txt
            End Select
            ' The name ties the control to its definition row by index; the Tag keeps the column
            ' name that saving writes to.
            c.Name = "input_" & CStr(n)
            c.Tag = cMezo
            c.Left = 8
            c.Top = nY
            ' Two thirds of the client width, but at least 200 pixels: a 450-pixel panel gives
            ' 300, a 240-pixel one gives 200.
            c.Width = Math.Max(Me.ClientSize.Width * 2 / 3, 200)
            ToolTip1.SetToolTip(c, pt.Strim(dtMezok.Rows(n)("Mező megjegyzés")))
            Me.Controls.Add(c)
            ' The next label starts 8 pixels below this control, so an 80-pixel multiline box
            ' pushes the rest further down.
            nY += c.Height + 8
        Next
        Me.ResumeLayout()
    End Sub

    Private Function BeviteliMezo(n As Integer) As Control
        Dim a() As Control = Me.Controls.Find("input_" & CStr(n), False)
        If a.Length = 0 Then Return Nothing
        Return a(0)
    End Function

    ''' <summary>False és hibajelzés az első üresen hagyott kötelező mezőnél.</summary>
    Public Function KotelezokRendben() As Boolean
        ErrorProvider1.Clear()
        If IsNothing(dtMezok) Then Return True
        For n As Integer = 0 To dtMezok.Rows.Count - 1
            If pt.BVal(dtMezok.Rows(n)("Kötelező")) Then
                Dim c As Control = BeviteliMezo(n)
                Dim lUres As Boolean = False
                ' Only text boxes, drop-down lists and date pickers can count as empty; numeric
                ' and checkbox inputs always pass.
                If TypeOf c Is TextBox Then lUres = pt.Strim(c.Text) = ""
                If TypeOf c Is ComboBox Then lUres = CType(c, ComboBox).SelectedIndex < 0
                If TypeOf c Is DateTimePicker Then lUres = Not CType(c, DateTimePicker).Checked
                If lUres Then
                    pt.SetError(c, ErrorProvider1, pt_dic.x("Kötelező mező.") & " " & pt.Strim(dtMezok.Rows(n)("Mező neve")))
                    ' Checking stops at the first empty required field, which gets the error mark
                    ' and the focus.
                    c.Focus()
                    Return False
                End If
            End If
        Next
        Return True
    End Function

    ''' <summary>A mezők értékeinek mentése a nAlapRekordId rekordhoz; futó tranzakcióban annak része lesz.</summary>
    Public Sub KiirasAdatbazisba(nAlapRekordId As Integer)
        If IsNothing(dtMezok) OrElse dtMezok.Rows.Count = 0 Then Exit Sub
        Dim cTabla As String = cAlapTablaNeve & "_egyedimezo"
        Dim cKapcsolo As String = "[egyedimezo_" & cAlapTablaNeve & "_id]"
        ' An existing value row for the record decides between UPDATE and INSERT below.
        Dim d As DataTable = pt.SQL.Sql2DataTableP("SELECT [egyedimezo_id] FROM " & cTabla & " WHERE " & cKapcsolo & "=? LIMIT 1", {nAlapRekordId}, False)
        Dim cErtekek As String = ""
        Dim aErtekek As New List(Of Object)
        For n As Integer = 0 To dtMezok.Rows.Count - 1
            Dim c As Control = BeviteliMezo(n)
            If IsNothing(c) Then Continue For
            ' Each column name is bracketed with any "]" doubled, so it stays a single identifier;
            ' parameters are added in the same order as the placeholders.
            cErtekek &= "[" & Replace(c.Tag, "]", "]]") & "]=?,"
            If TypeOf c Is NumericUpDown Then
                aErtekek.Add(CType(c, NumericUpDown).Value)
            ElseIf TypeOf c Is DateTimePicker Then
                ' Only the date part is saved; an unchecked picker saves DBNull.
                aErtekek.Add(IIf(CType(c, DateTimePicker).Checked, CType(c, DateTimePicker).Value.Date, DBNull.Value))
            ElseIf TypeOf c Is CheckBox Then
                aErtekek.Add(CType(c, CheckBox).CheckState = CheckState.Checked)
            Else
                aErtekek.Add(pt.Strim(c.Text))
            End If
        Next
        ' Drops the trailing comma and adds a space: "[A]=?,[B]=?," becomes "[A]=?,[B]=? ", ready
        ' for "WHERE" to follow.
        cErtekek = pt.SLeft(cErtekek, cErtekek.Length - 1) & " "

        Dim cSql As String
        ' The parameter order must match the placeholders: for INSERT the record id goes first,
        ' before the field values; for UPDATE the value row id goes last.
        If d.Rows.Count = 0 Then
            cSql = "INSERT INTO " & cTabla & " SET " & cKapcsolo & "=?," & cErtekek
            aErtekek.Insert(0, nAlapRekordId)
        Else
            cSql = "UPDATE " & cTabla & " SET " & cErtekek & "WHERE [egyedimezo_id]=?"
            aErtekek.Add(d.Rows(0)("egyedimezo_id"))
        End If
        ' With a transaction running, the statement joins it; otherwise it runs at once.
        If pt.SQL.lTransactionActive Then
            pt.SQL.Add2TransactionP(cSql, aErtekek.ToArray, -1, -1, False, "egyedimezo_id")
        Else
            pt.SQL.Sql2ExecuteP(cSql, aErtekek.ToArray, False, -1, True, 60, -1, "", "egyedimezo_id")
        End If
    End Sub

End Class
