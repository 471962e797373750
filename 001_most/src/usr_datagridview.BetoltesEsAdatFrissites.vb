' Reloads and redisplays a grid-based user control's data while keeping the user's position, sort
' and filter, and saves its column settings. AdatFrissites is the central path: it shows a loading
' panel through AdatfeltoltesFolyamatban, raises AdatFrissites_Elott, reloads from cEredetiSql,
' reapplies the filter and sort, restores the current cell, then raises AdatFrissites_Utan. Grid
' layout is suspended in AdatFrissites and resumed only by AdatfeltoltesFolyamatban(False), so
' those two must stay paired. The Load handler sets lLoaded last, and OszlopbeallitasokMentese
' does nothing until then. Ctrl shortcuts are routed to toolbar buttons.
#Region "Imports"
Imports System.ComponentModel
Imports System.Net.Mail
Imports System.Threading.Thread
Imports DocumentFormat.OpenXml
Imports Newtonsoft.Json
Imports ICSharpCode.SharpZipLib.Zip
Imports Devart.Data.PostgreSql

#End Region


Partial Public Class usr_datagridview
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Setting the flag also shows or hides the row-delete button, so the button's visibility
    ''' always follows the property.
    ''' </summary>
    Public Property TorlesMegengedett As Boolean
        Get
            Return _TorlesMegengedett
        End Get

        Set(value As Boolean)
            _TorlesMegengedett = value
            cmd_SorTorlese.Visible = _TorlesMegengedett
        End Set
    End Property

    ''' <summary>
    ''' Select compares the whole keyData, so only the exact Ctrl+K, Ctrl+U, Ctrl+T and Ctrl+B
    ''' combinations match; Ctrl+Shift+K and the like fall through to the base handler.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As System.Windows.Forms.Keys) As Boolean

        If (keyData And Keys.Control) = Keys.Control Then

            Select Case keyData
                Case Keys.Control Or Keys.K
                    If cmd_TetelKeszletMutat.Enabled Then
                        cmd_TetelKeszletMutat.PerformClick()
                    End If
                    ' True is returned even when the button is disabled, so the shortcut is
                    ' consumed and never reaches the grid.
                    Return True


                Case Keys.Control Or Keys.U
                    If cmd_UgyfelAdatlap.Enabled Then
                        cmd_UgyfelAdatlap.PerformClick()
                    End If
                    Return True


                Case Keys.Control Or Keys.T
                    If cmd_TetelAdatlap.Enabled Then
                        cmd_TetelAdatlap.PerformClick()
                    End If
                    Return True

                Case Keys.Control Or Keys.B
                    If cmd_TetelVonalkodNyomtatas.Enabled Then
                        cmd_TetelVonalkodNyomtatas.PerformClick()
                    End If
                    Return True

                Case Else
            End Select
        End If

        Return MyBase.ProcessCmdKey(msg, keyData)


    End Function

    Private Sub usr_datagridview_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        If DesignMode Then
            Exit Sub
        End If


        cmd_SqlFejlesztesben.Visible = fejlesztes()

        If Not IsNothing(dtPt_v_t_felhasznalo) Then
            ' Only the first row of the user table is read; a true flag there disables the save
            ' button.
            If BVal(dtPt_v_t_felhasznalo.Rows(0).Item("Adatexport fájlba nem megengedett")) Then
                cmd_Save.Enabled = False
            Else
                cmd_Save.Enabled = True
            End If
        End If

        Dim f As Font
        Dim fs As System.Drawing.FontStyle

        Try

            ' The font is applied only with an open PostgreSQL connection and a non-empty stored
            ' name; otherwise, or on any exception, the grid keeps its designer font.
            If Not IsNothing(SQL.PGcon) Then
                If SQL.PGcon.State = ConnectionState.Open Then
                    fs = New FontStyle   ' Regular


                    Dim cfontname As String
                    cfontname = RegRead_AB("DATAGRIDVIEW_FONT_NAME", "", False, 0)
                    If cfontname <> "" Then
                        f = New Drawing.Font(cfontname, RegRead_AB("DATAGRIDVIEW_FONT_SIZE", 0, False, 0))
                        ' Size and style are stored separately, so the style is applied on top of
                        ' the font built from name and size.
                        f = New Font(f, RegRead_AB("DATAGRIDVIEW_FONT_STYLE", 0, False, 0))
                        DataGridView1.Font = f

                    End If


                End If
            End If

        Catch ex As Exception

        End Try


        DataGridView1.DataSource = BindingSource1

        Dim dataGridViewCellStyle5 As New System.Windows.Forms.DataGridViewCellStyle()
        With dataGridViewCellStyle5

            .BackColor = cAlternateColorForGrid
        End With
        DataGridView1.AlternatingRowsDefaultCellStyle = dataGridViewCellStyle5
        txt_Szures.Text = cSzuresText

        ' The filter box's normal text color is captured here, after its text is set.
        cForecolor = txt_Szures.ForeColor
        txt_Kereses.ForeColor = txt_Kereses.ForeColor

        ' Set last, so OszlopbeallitasokMentese ignores calls made while the control is still
        ' loading.
        lLoaded = True

    End Sub
    Private Sub UsrHiba(ByVal cHol As String, ByVal cMi As String)
        MsgBox("Hiba itt: " & Me.Name & "." & cHol & vbCrLf & "Hiba: " & cMi, vbExclamation, Nothing)

    End Sub
    Private Sub OszlopbeallitasokMentese()
        On Error GoTo hiba

        If Not lLoaded Then

            Exit Sub
        End If

        Dim i As Integer



        For i = 0 To CheckedListBox1.Items.Count - 1
            ' Each column is stored under "form:control:column text", with its check state and,
            ' under the "_sorrend" suffix, its position in the list.
            RegWrite_AB(FindFormName() & ":" & Me.Name & ":" & CheckedListBox1.Items(i).ToString, CheckedListBox1.GetItemCheckState(i), False, 0)
            RegWrite_AB(FindFormName() & ":" & Me.Name & ":" & CheckedListBox1.Items(i).ToString & "_sorrend", i, False, 0)
        Next

        OszlopBeKiKapcsolasa(True)

        pnl_OszlopBeallitasok.Visible = False
        Exit Sub
hiba:
        UsrHiba("OszlopbeallitasokMentese", Err.Description)
    End Sub

    Public Sub AdatFrissites(Optional lForce As Boolean = False)
        ' The error trap is installed only outside development mode; during development, errors
        ' reach the caller.
        If Not fejlesztes() Then On Error GoTo hiba
        If lForce Then
            cESQL = ""
        End If


        AdatfeltoltesFolyamatban(True)
        Application.DoEvents()


        RaiseEvent AdatFrissites_Elott()

        ' This suspension is resumed by AdatfeltoltesFolyamatban(False) on success and by the
        ' error path below.
        DataGridView1.SuspendLayout()

        Dim i As Integer
        Dim j As Integer


        i = 0
        j = 0

        If Not IsNothing(DataGridView1.CurrentCell) Then
            i = DataGridView1.CurrentCell.RowIndex
            j = DataGridView1.CurrentCell.ColumnIndex
        End If


        Dim oSortedColumn As DataGridViewColumn

        oSortedColumn = DataGridView1.SortedColumn



        ' The reload always starts from cEredetiSql, and the current filter text is then applied
        ' again.
        Adatfeltoltes(cEredetiSql, Nothing, "", Nothing, Nothing, "", "", "", "", False)
        Szures(CType(txt_Szures, ToolStripControlHost).Text)


        _SzuresMegvaltozott()
        Dim oListSortDirection = System.ComponentModel.ListSortDirection.Descending

        Dim nSortedColumnIndex = -1
        ' A negative stored index means no sort; otherwise the stored column and direction are
        ' reapplied after the reload.
        If nSorrendezettGridOszlopIndex >= 0 Then
            nSortedColumnIndex = DataGridView1.Columns(nSorrendezettGridOszlopIndex).Index
            DataGridView1.Sort(DataGridView1.Columns(nSorrendezettGridOszlopIndex), oSorrendezettGridOszlopAscDesc)
        End If

        ' The old position is clamped to the new data: if row 50 was current and only 20 rows come
        ' back, row 19 becomes current.
        If DataGridView1.Rows.Count > 0 AndAlso DataGridView1.Columns.Count > 0 Then
            If i < 0 Then
                i = 0
            End If
            If j < 0 Then
                j = 0
            End If
            If i > DataGridView1.Rows.Count - 1 Then
                i = DataGridView1.Rows.Count - 1
            End If

            If j > DataGridView1.Columns.Count - 1 Then
                j = DataGridView1.Columns.Count - 1
            End If

            Dim r As DataGridViewRow = DataGridView1.Rows(i)

            ' The cell is made current only if its row is a real, visible row and the cell itself
            ' is visible.
            If Not r.IsNewRow AndAlso r.Visible Then
                Dim c As DataGridViewCell = r.Cells(j)
                If c.Visible Then
                    DataGridView1.CurrentCell = c
                End If
            End If

        End If

        SumSorSzamol(True)
        AdatfeltoltesFolyamatban(False)


        RaiseEvent AdatFrissites_Utan()
        Exit Sub
' On error AdatFrissites_Utan is not raised; only the loading state, layout and wait cursor are
' reset.
hiba:
        AdatfeltoltesFolyamatban(False)
        DataGridView1.ResumeLayout()
        Application.UseWaitCursor = False
        Application.DoEvents()
    End Sub

    Private Sub AdatfeltoltesFolyamatban(ByVal lFolyamatban As Boolean)

        ' Without the row-count combo visible, this returns at once: no panel is shown, and only
        ' the grid layout is resumed when the load ends.
        If Not cmb_MegjelenitettSorokSzama.Visible Then
            If Not lFolyamatban Then DataGridView1.ResumeLayout()
            Exit Sub
        End If

        If lFolyamatban Then

            ' Centers the panel: an 800-wide control with a 300-wide panel puts its left edge at
            ' 250.
            pnl_AdatfeltoltesFolyamatban.Left = (Me.Width - pnl_AdatfeltoltesFolyamatban.Width) / 2
            pnl_AdatfeltoltesFolyamatban.Top = (Me.Height - pnl_AdatfeltoltesFolyamatban.Height) / 2

            pnl_AdatfeltoltesFolyamatban.Visible = True
            pnl_AdatfeltoltesFolyamatban.BringToFront()
            ' Repeated refreshes and DoEvents calls let the panel and wait cursor paint before the
            ' load blocks the UI thread.
            pnl_AdatfeltoltesFolyamatban.Refresh()
            Me.UseWaitCursor = True
            DataGridView1.UseWaitCursor = True
            Me.Refresh()
            Application.DoEvents()
            Me.Refresh()
            DataGridView1.Refresh()
            Application.DoEvents()
        Else
            Me.UseWaitCursor = False

            DataGridView1.ResumeLayout()
            DataGridView1.Refresh()
            DataGridView1.UseWaitCursor = False
            pnl_AdatfeltoltesFolyamatban.Visible = False
        End If
    End Sub


End Class
