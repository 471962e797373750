''' <summary>
''' Shows a grid of active main processes and their sub-processes, rebuilt each time the form
''' becomes visible, along with the user-group, user and client filter combos. Each cell shows a
''' sub-process name and its count of open case items, coloured by the earliest open deadline. The
''' grid has one column for every sub-process position, sized from the largest number of active
''' sub-processes under any one main process. The previous cells are disposed before each rebuild,
''' so every rebuild starts from an empty table. Double-clicking a non-zero count opens a list form
''' for that sub-process.
''' </summary>
Public Class frm_crm_AktualisIntezo
    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.Close()
    End Sub

    Private Sub frm_crm_AktualisIntezo_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Largest number of active sub-processes under a single main process, set by TablazatEpitese;
    ''' the grid gets this many columns plus one for the row headers.
    ''' </summary>
    Private nMaxAlfolyamatokSzama As Integer = 0

    ''' <summary>
    ''' Disposes a control tree depth-first. The loop runs backwards so that controls leaving the
    ''' collection during disposal do not shift the indexes still to be visited.
    ''' </summary>
    Private Sub VezerlokFelszabaditasa(ByVal vezerlok As Control.ControlCollection)
        For i As Integer = vezerlok.Count - 1 To 0 Step -1
            Dim c As Control = vezerlok(i)
            VezerlokFelszabaditasa(c.Controls)
            Dim sajatFont As Font = Nothing
            ' Only a font that differs by reference from the parent's is disposed, such as the
            ' bold font made for overdue counts; inherited fonts are shared with the parent and
            ' left alone. The font is captured before Dispose, while Parent is still set.
            If c.Parent IsNot Nothing AndAlso Not Object.ReferenceEquals(c.Font, c.Parent.Font) Then sajatFont = c.Font
            ' Clears the tooltip first so ToolTip1 keeps no entry for a disposed control.
            ToolTip1.SetToolTip(c, Nothing)
            c.Dispose()
            If sajatFont IsNot Nothing Then sajatFont.Dispose()
        Next
    End Sub

    Private Sub TablazatEpitese()
        Dim dt As DataTable
        ' Counts active sub-processes per main process in descending order, so row 0 holds the
        ' maximum. For example, counts of 4, 2 and 1 give nMaxAlfolyamatokSzama = 4 and five grid
        ' columns.
        dt = SQL.Sql2DataTable("SELECT COUNT(*),[pt_crm_fofolyamat_id] FROM pt_crm_alfolyamat WHERE [Aktív]=TRUE GROUP BY [pt_crm_fofolyamat_id] ORDER BY COUNT(*) DESC", False, Nothing)
        ' With no active sub-process at all, the form warns and closes instead of building an
        ' empty grid.
        If dt.Rows.Count = 0 Then
            pt_MsgBox.MsgBox(pt_dic.x("Nincs létrehozva egyetlen alfolyamat sem a főfolyamat alatt."), MsgBoxStyle.Exclamation, Me.Text)
            Me.Close()
        Else
            ' Second guard: a zero top count also means there is nothing to lay out.
            If Sval(dt.Rows(0)(0)) = 0 Then
                pt_MsgBox.MsgBox(pt_dic.x("Nincs létrehozva egyetlen alfolyamat sem a főfolyamat alatt."), MsgBoxStyle.Exclamation, Me.Text)
                Me.Close()
            Else
                nMaxAlfolyamatokSzama = CInt(dt.Rows(0)(0))
                dt.Dispose()

                VezerlokFelszabaditasa(tlp_Adatok.Controls)
                tlp_Adatok.Controls.Clear()
                tlp_Adatok.ColumnStyles.Clear()
                tlp_Adatok.RowStyles.Clear()
                tlp_Adatok.ColumnCount = nMaxAlfolyamatokSzama + 1
                tlp_Adatok.Dock = DockStyle.Fill
                For i As Integer = 0 To nMaxAlfolyamatokSzama
                    ' By operator precedence this evaluates as (100 / n) + 1. For n = 4, each of
                    ' the five columns gets a 26 percent style.
                    tlp_Adatok.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, CSng(100 / nMaxAlfolyamatokSzama + 1)))
                    If i = 0 Then
                        Dim lbl As New Label
                        lbl.BackColor = Color.Azure
                        lbl.Text = "Főfolyamatok / Alfolyamatok"
                        lbl.Dock = DockStyle.Fill
                        lbl.TextAlign = ContentAlignment.MiddleCenter
                        tlp_Adatok.Controls.Add(lbl, i, 0)
                    Else
                        Dim lbl As New Label
                        lbl.BackColor = Color.Azure
                        ' Column headers are letters from Chr(64 + i): column 1 is A, column 2 is
                        ' B, and so on.
                        lbl.Text = Chr(64 + i)
                        lbl.Dock = DockStyle.Top
                        lbl.TextAlign = ContentAlignment.MiddleCenter
                        tlp_Adatok.Controls.Add(lbl, i, 0)
                    End If
                Next
                '----------------Fejlécek kész---------------------------
                tlp_Adatok.ColumnCount = nMaxAlfolyamatokSzama + 1
                ' Main processes are taken alphabetically; main process fo goes in grid row fo +
                ' 1, below the header row.
                dt = SQL.Sql2DataTable("SELECT * FROM pt_crm_fofolyamat WHERE [Aktív]=TRUE ORDER BY [Főfolyamat elnevezése]", False, Nothing)
                For fo As Integer = 0 To dt.Rows.Count - 1
                    Dim lbl As New Label
                    lbl.TextAlign = ContentAlignment.MiddleCenter
                    lbl.BackColor = Color.Aquamarine
                    lbl.Text = Strim(dt.Rows(fo)("Főfolyamat elnevezése"), "", False)
                    lbl.Dock = DockStyle.Fill
                    tlp_Adatok.Controls.Add(lbl, 0, 1 + fo)
                    ' Sub-processes are ordered by Sorrend, and the al-th one goes in column al +
                    ' 1. No main process has more than the maximum counted above, so every cell
                    ' has a column.
                    Dim qalf As String = "SELECT [Alfolyamat elnevezése],[Alfolyamat leírása],[id] FROM pt_crm_alfolyamat WHERE [Aktív]=TRUE AND " &
                        "[pt_crm_fofolyamat_id]=" & dt.Rows(fo)("id") & " " &
                        "ORDER BY [Sorrend]"
                    Dim dt_alfolyamatok As DataTable
                    dt_alfolyamatok = SQL.Sql2DataTable(qalf, False, Nothing)
                    For al As Integer = 0 To dt_alfolyamatok.Rows.Count - 1
                        Dim p As New Panel
                        p.Dock = DockStyle.Top
                        p.AutoSize = True
                        Dim lbl_nyito_dab As New Label
                        lbl_nyito_dab.TextAlign = ContentAlignment.MiddleCenter
                        lbl_nyito_dab.BackColor = Color.LightGray
                        Dim dtsub As DataTable
                        ' Counts the open (not closed) case items of the sub-process and finds
                        ' their earliest deadline.
                        dtsub = SQL.Sql2DataTable("SELECT COUNT(*),MIN([Határidő]) AS [MIN:Határidő] FROM pt_crm_ugy_alfolyamat WHERE [pt_crm_alfolyamat_id]=" & dt_alfolyamatok.Rows(al)("id") & " " &
                                                  "AND [Lezárva]=FALSE ", False, Nothing)
                        lbl_nyito_dab.Text = Sval(dtsub.Rows(0)(0))
                        lbl_nyito_dab.ForeColor = Color.Green
                        lbl_nyito_dab.Tag = dt_alfolyamatok.Rows(al)("id")
                        ' The double-click handler is attached only when there is at least one
                        ' open item, so an empty count opens nothing.
                        If Sval(dtsub.Rows(0)(0)) > 0 Then
                            AddHandler lbl_nyito_dab.DoubleClick, AddressOf lblDb_DoubleClick
                        End If
                        If Not IsDBNull(dtsub.Rows(0)("MIN:Határidő")) Then
                            ' Colouring by earliest deadline: one already past turns the count red
                            ' and bold; one within the next three days turns it orange; later
                            ' deadlines, or none, leave it green. For example, a deadline two days
                            ' ahead gives orange and one five days ahead stays green.
                            Select Case dtsub.Rows(0)("MIN:Határidő")
                                Case Is < Now
                                    lbl_nyito_dab.ForeColor = Color.Red
                                    lbl_nyito_dab.Font = New Font(lbl_nyito_dab.Font.FontFamily.Name, lbl_nyito_dab.Font.Size, FontStyle.Bold)
                                Case Is < Now.AddDays(3)
                                    lbl_nyito_dab.ForeColor = Color.Orange
                            End Select
                        End If
                        lbl_nyito_dab.Dock = DockStyle.Top
                        p.Controls.Add(lbl_nyito_dab)

                        Dim lbl_alfolyamat_nev As New Label
                        lbl_alfolyamat_nev.TextAlign = ContentAlignment.MiddleCenter
                        lbl_alfolyamat_nev.BackColor = Color.Bisque
                        lbl_alfolyamat_nev.Text = Strim(dt_alfolyamatok.Rows(al)("Alfolyamat elnevezése"), "", False)
                        If Strim(dt_alfolyamatok.Rows(al)("Alfolyamat leírása"), "", False) <> "" Then
                            ToolTip1.SetToolTip(lbl_alfolyamat_nev, Strim(dt_alfolyamatok.Rows(al)("Alfolyamat leírása"), "", False))
                        End If
                        lbl_alfolyamat_nev.Dock = DockStyle.Top
                        p.Controls.Add(lbl_alfolyamat_nev)
                        tlp_Adatok.Controls.Add(p, 1 + al, fo + 1)
                    Next
                Next
                ' A blank footer row goes at index dt.Rows.Count + 1, just below the last
                ' main-process row.
                For i As Integer = 0 To nMaxAlfolyamatokSzama
                    Dim lbl As New Label
                    lbl.BackColor = Color.CadetBlue
                    lbl.Text = ""
                    lbl.Dock = DockStyle.Fill
                    lbl.TextAlign = ContentAlignment.MiddleCenter
                    tlp_Adatok.Controls.Add(lbl, i, dt.Rows.Count + 1)
                Next

            End If
        End If
    End Sub

    ''' <summary>
    ''' The combos and the grid are reloaded on every show, so data changed elsewhere appears
    ''' without reopening the form.
    ''' </summary>
    Private Sub frm_crm_AktualisIntezo_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            SQL.Sql2ComboBox("SELECT [Felhasználó csoport elnevezése],[id] FROM pt_t_felhasznalocsoportok WHERE [Aktív]=TRUE", Me.cmb_FelFelhasznaloCsoport, Nothing, True, "", "Összes")
            ' Index 0 is treated by the group handler as "no group filter".
            Me.cmb_FelFelhasznaloCsoport.SelectedIndex = 0
            FillUgyfelCombo(Me.Usr_ComboKeresovel1, True, "", "")
            TablazatEpitese()
        End If
    End Sub

    ''' <summary>
    ''' The label's Tag holds the sub-process id set while the grid was built, and it is passed to
    ''' the list form.
    ''' </summary>
    Private Sub lblDb_DoubleClick(sender As Object, e As EventArgs)
        Dim sender_lbl As Label = CType(sender, Label)
        Dim f As New frm_crm_AktualisIntezo_AlfolyamatLista
        f.nPt_v_crm_alfolyamat_id = sender_lbl.Tag
        ShowForm(f, ToolTip1, Me, Nothing, True, True)
    End Sub

    ''' <summary>
    ''' Index 0 lists all active users; any other selection limits the user combo to the chosen
    ''' group's id.
    ''' </summary>
    Private Sub cmb_FelFelhasznaloCsoport_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_FelFelhasznaloCsoport.SelectedIndexChanged
        SQL.Sql2ComboBox("SELECT [Név],[id] FROM pt_t_felhasznalo WHERE [Aktív]=TRUE " &
                         IIf(Me.cmb_FelFelhasznaloCsoport.SelectedIndex = 0, "", "AND [pt_t_felhasznalocsoportok_id]=" & Sval(Me.cmb_FelFelhasznaloCsoport.SelectedValue)),
                         Me.cmb_FelFelhasznalo,
                         Nothing, True, "", "Mindegy")
    End Sub
End Class
