''' <summary>
''' Builds a column of three-state check boxes, one for each check box column of a DataGridView, and
''' turns their states into an SQL filter. Ini creates the boxes and restores each state from pt
''' storage, under a key made of the control name, the parent form's title and the column header.
''' Each change by the user writes that key back, refreshes the count in the group box caption and
''' raises Valtoztatva. SqlWhere reads the same keys later, so Ini must have run and ParentForm must
''' be set first.
''' </summary>
Public Class usr_LogikaiMezokSzureseGridben
    Public Event Valtoztatva()
    Private _grid As DataGridView = Nothing
    ''' <summary>
    ''' Stays True while Ini sets the restored states, so the CheckStateChanged handler does not
    ''' save them or raise Valtoztatva.
    ''' </summary>
    Private _toltesFolyamatban As Boolean = False
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Public Sub Ini(ByVal grid As DataGridView)

        ' Ha a vezérlő már inicializálva lett, akkor kész vagyunk
        If (pnl_jelolonegyzetlista.Controls.Count > 0) Then Exit Sub

        _toltesFolyamatban = True
        pnl_jelolonegyzetlista.Controls.Clear()

        Dim lista = New List(Of String)

        ' Oszlopok feltöltése
        For Each o As DataGridViewColumn In grid.Columns

            If Not (TypeOf o Is DataGridViewCheckBoxColumn) Then Continue For

            Dim cH As String = o.HeaderText
            lista.Add(cH)

        Next
        ' Sorting by header text sets the order from top to bottom, and each box sits 2 pixels
        ' below the one before it.
        lista.Sort()


        'Jelölő négyzetek hozzáadása a listához
        ' logikai mezők felírása rá a jelölőnégyzetre

        Dim y As Integer = 0
        For Each v In lista
            Dim c As String = v.ToString
            Dim q = New CheckBox
            q.Text = c
            q.Name = "chk_" & c
            q.Tag = c
            q.AutoSize = True
            q.ThreeState = True
            q.Left = 0
            q.Top = y
            ' The default 2 equals CheckState.Indeterminate, so a column with no saved value
            ' starts as "don't care".
            q.CheckState = CInt(pt.RegRead(Me.Name & "/" & ParentForm.Text & "/" & q.Text, 2))

            AddHandler q.CheckStateChanged, AddressOf chk_CheckStateChanged
            pnl_jelolonegyzetlista.Controls.Add(q)
            y = y + (q.Height + 2)
        Next

        ' Ha nincs lehetőség, akkor a csoportdoboz rejtve marad
        Me.Visible = (lista.Count > 0)
        _toltesFolyamatban = False
        SzurtMezokSzamanakKijelzese()

    End Sub


    Private Sub chk_CheckStateChanged(sender As Object, e As EventArgs)
        If (_toltesFolyamatban) Then Exit Sub

        SzurtMezokSzamanakKijelzese()

        Dim c = ""
        Dim cb As CheckBox = CType(sender, CheckBox)
        Select Case cb.CheckState
            Case CheckState.Indeterminate
                c = "Mindegy"
            Case CheckState.Checked
                c = "Igen"
            Case CheckState.Unchecked
                c = "Nem"
        End Select
        c = c & ": " & cb.Text

        Dim q As Point = cb.PointToClient(Control.MousePosition)
        ToolTip1.Show(c, cb, q.X + 32, q.Y + 16, 1500)

        pt.RegWrite(Me.Name & "/" & ParentForm.Text & "/" & cb.Text, CStr(cb.CheckState))
        RaiseEvent Valtoztatva()
    End Sub

    Private Sub SzurtMezokSzamanakKijelzese()
        ' Static keeps the original caption from the first call, so later calls replace the count
        ' instead of adding another one.
        Static mezoNev As String = ""
        Dim n As Integer = 0

        If (mezoNev = "") Then
            mezoNev = GroupBox1.Text
        End If

        ' Megszámoljuk a szűrő bejelölt mezőit
        ' Azokat, amelyek bejelöltek vagy bejelölés nélkül vannak

        For Each q As Control In pnl_jelolonegyzetlista.Controls
            If (TypeOf (q) Is CheckBox) Then
                Dim z As CheckBox = q
                ' Only Checked and Unchecked boxes count as active filters: three boxes with one
                ' Checked and one Unchecked give "caption (2)".
                If z.CheckState <> CheckState.Indeterminate Then
                    n = n + 1
                End If
            End If
        Next

        GroupBox1.Text = mezoNev & " (" & n & ")"

    End Sub

    Public Function SqlWhere(ByVal cTablaVagyNezetNeve As String) As String


        ' Only boolean columns of the named table in the public schema are candidates, and single
        ' quotes in the name are doubled.
        Dim dt As DataTable = SQL.Sql2DataTable("SELECT column_name FROM information_schema.columns WHERE table_schema = 'public' " &
                                                " AND table_name = '" & Replace(cTablaVagyNezetNeve, "'", "''") & "' " &
                                                " AND data_type = 'boolean' ORDER BY ordinal_position;", False, Nothing)

        Dim s As String = ""
        Dim h = pt.RegReadAll(Me.Name & "/" & ParentForm.Text & "/")

        Dim cNev As String = ""
        For Each kvp As KeyValuePair(Of String, String) In h
            ' The part after the last slash is the header text saved by Ini, and it must equal a
            ' column name to match.
            cNev = kvp.Key.Substring(kvp.Key.LastIndexOf("/"c) + 1)

            ' 2 means Indeterminate, which adds no condition.
            If kvp.Value = 2 Then Continue For ' Nem érdekes

            For i = 0 To dt.Rows.Count - 1
                If dt.Rows(i).Item("column_name") = cNev Then
                    Dim n = pt.Sval(kvp.Value)
                    If n = 1 Then
                        s = s & "[" & cNev & "] IS TRUE AND "
                    ElseIf n = 0 Then
                        s = s & "[" & cNev & "] IS FALSE AND "
                    End If
                End If
            Next i

        Next


        If s = "" Then
            SqlWhere = "1=1"
        Else
            ' Every condition ends in "AND ", so cutting four characters leaves, for example, "[a]
            ' IS TRUE AND [b] IS FALSE ". With no active filter the result is "1=1", which matches
            ' all rows.
            SqlWhere = SLeft(s, s.Length - 4)
        End If


    End Function

    Private Sub GroupBox1_Enter(sender As Object, e As EventArgs) Handles GroupBox1.Enter

    End Sub

    Private Sub pnl_jelolonegyzetlista_Paint(sender As Object, e As PaintEventArgs) Handles pnl_jelolonegyzetlista.Paint

    End Sub
End Class
