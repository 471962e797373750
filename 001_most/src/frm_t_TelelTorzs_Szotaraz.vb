''' <summary>
''' Tételek megnevezéseinek tömeges fordítása: a pt_t_tetel [ENG],[GER],[ITA],[ROM],[SLK] mezői egy
''' szerkeszthető táblázatban. Az üres fordítások a szótárból (pt_x_szotar, HUN = megnevezés)
''' kitölthetők; mentéskor a módosított tételek fordításai a szótárba is bekerülnek (pt.SzotarUpdate).
''' </summary>
Public Class frm_t_TelelTorzs_Szotaraz

    ''' <summary>
    ''' The item the cursor starts on. It is loaded even when inactive because of the OR [id]=?
    ''' condition.
    ''' </summary>
    Public nPt_t_tetel_id As Integer = 0

    ''' <summary>
    ''' Column names, paired by index with aNyelvNevek for the headers.
    ''' </summary>
    Private ReadOnly aNyelvek() As String = {"ENG", "GER", "ITA", "ROM", "SLK"}
    Private ReadOnly aNyelvNevek() As String = {"Angol", "Német", "Olasz", "Román", "Szlovák"}
    ''' <summary>
    ''' Holds every loaded row. Grid edits and dictionary filling land here, and its change tracking
    ''' decides what is saved.
    ''' </summary>
    Private dt As DataTable

    Private Sub frm_t_TelelTorzs_Szotaraz_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TabPage1.Text = Me.Text
        dt = pt.SQL.Sql2DataTableP("SELECT [id],[Megnevezés],[ENG],[GER],[ITA],[ROM],[SLK] FROM pt_t_tetel WHERE [Aktív]=TRUE OR [id]=? ORDER BY [Megnevezés],[id]", {nPt_t_tetel_id}, False)
        For Each c As DataColumn In dt.Columns
            ' Every column is made writable in the table. The name column is then locked at grid
            ' level only.
            c.ReadOnly = False
        Next
        ' A NULL fordítás üres szövegként szerkeszthető és szűrhető.
        For Each r As DataRow In dt.Rows
            For Each cNyelv As String In aNyelvek
                If IsDBNull(r(cNyelv)) Then r(cNyelv) = ""
            Next
        Next
        ' Accepting changes here means the NULL-to-empty conversions are not counted as
        ' modifications. Only user edits and dictionary filling appear in GetChanges.
        dt.AcceptChanges()
        DataGridView1.DataSource = dt
        ' The id column is hidden but still used to find the starting row and as the UPDATE key.
        DataGridView1.Columns("id").Visible = False
        DataGridView1.Columns("Megnevezés").ReadOnly = True
        DataGridView1.Columns("Megnevezés").DefaultCellStyle.BackColor = SystemColors.Control
        For i As Integer = 0 To UBound(aNyelvek)
            With CType(DataGridView1.Columns(aNyelvek(i)), DataGridViewTextBoxColumn)
                .HeaderText = pt_dic.x(aNyelvNevek(i)) & " (" & aNyelvek(i) & ")"
                ' The 255-character input limit matches the SLeft cut applied on saving.
                .MaxInputLength = 255
            End With
        Next
        For Each r As DataGridViewRow In DataGridView1.Rows
            ' Places the cursor on the English cell of the requested item, if it is among the
            ' loaded rows.
            If CInt(r.Cells("id").Value) = nPt_t_tetel_id Then
                DataGridView1.CurrentCell = r.Cells("ENG")
                Exit For
            End If
        Next
    End Sub

    Private Sub chk_CsakHianyos_CheckedChanged(sender As Object, e As EventArgs) Handles chk_CsakHianyos.CheckedChanged
        ' Commits a pending cell edit first, so the filter sees the latest values.
        DataGridView1.EndEdit()
        If chk_CsakHianyos.Checked Then
            ' The filter relies on NULLs having been turned into "" at load. A row shows when any
            ' of the five translations is empty.
            dt.DefaultView.RowFilter = "[ENG]='' OR [GER]='' OR [ITA]='' OR [ROM]='' OR [SLK]=''"
        Else
            dt.DefaultView.RowFilter = ""
        End If
    End Sub

    Private Sub cmd_SzotarbolKitolt_Click(sender As Object, e As EventArgs) Handles cmd_SzotarbolKitolt.Click
        DataGridView1.EndEdit()
        pt.Dolgozom(Me, True)
        Dim dSzotar As New Dictionary(Of String, DataRow)
        For Each r As DataRow In pt.SQL.Sql2DataTable("SELECT [HUN],[ENG],[GER],[ITA],[ROM],[SLK] FROM pt_x_szotar", False, Nothing).Rows
            ' Keyed by the UA form of the Hungarian text. A later duplicate overwrites an earlier
            ' one, so the last row read wins.
            dSzotar(pt.UA(r("HUN"))) = r
        Next
        Dim nDb As Integer = 0
        For Each r As DataRow In dt.Rows
            Dim rSz As DataRow = Nothing
            ' Items whose name has no dictionary entry are skipped.
            If Not dSzotar.TryGetValue(pt.UA(r("Megnevezés")), rSz) Then Continue For
            For Each cNyelv As String In aNyelvek
                ' Only empty cells are filled, so existing translations are never overwritten. nDb
                ' counts cells, so an item given ENG and GER counts 2.
                If pt.Strim(r(cNyelv)) = "" And pt.Strim(rSz(cNyelv)) <> "" Then
                    r(cNyelv) = pt.Strim(rSz(cNyelv))
                    nDb += 1
                End If
            Next
        Next
        pt.Dolgozom(Me, False)
        pt_MsgBox.MsgBox(pt_dic.x("Szótárból kitöltött fordítások száma:") & " " & nDb, MsgBoxStyle.Information, Me.Text)
    End Sub

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        DataGridView1.EndEdit()
        ' Only modified rows are saved. With no changes the form closes with Cancel and the
        ' database is not touched.
        Dim dtValtozott As DataTable = dt.GetChanges(DataRowState.Modified)
        If IsNothing(dtValtozott) Then
            Me.DialogResult = DialogResult.Cancel
            Me.Close()
            Exit Sub
        End If
        pt.Dolgozom(Me, True)
        pt.SQL.BeginTransaction(Me.Text, IsolationLevel.ReadCommitted, Nothing)
        For Each r As DataRow In dtValtozott.Rows
            Dim cSet As String = ""
            Dim aErtekek As New List(Of Object)
            For Each cNyelv As String In aNyelvek
                ' Builds "[ENG]=?,[GER]=?,[ITA]=?,[ROM]=?,[SLK]=?", and the row id follows as the
                ' last value.
                cSet &= IIf(cSet = "", "", ",") & "[" & cNyelv & "]=?"
                aErtekek.Add(pt.SLeft(pt.Strim(r(cNyelv)), 255))
            Next
            aErtekek.Add(CInt(r("id")))
            ' The first statement that cannot be added stops the loop. EndTransaction then decides
            ' the outcome.
            If Not pt.SQL.Add2TransactionP("UPDATE pt_t_tetel SET " & cSet & " WHERE [id]=?", aErtekek.ToArray, -1, -1, False, "id") Then Exit For
        Next
        Dim lOk As Boolean = pt.SQL.EndTransaction()
        ' The dictionary is updated only after a successful commit, once per changed row with all
        ' five translations.
        If lOk Then
            ' A szótár a következő tételeknél már felajánlja ezeket a fordításokat.
            For Each r As DataRow In dtValtozott.Rows
                pt.SzotarUpdate(pt.Strim(r("Megnevezés")), pt.Strim(r("ENG")), pt.Strim(r("GER")), pt.Strim(r("ITA")), pt.Strim(r("ROM")), pt.Strim(r("SLK")))
            Next
        End If
        pt.Dolgozom(Me, False)
        If lOk Then
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

End Class
