' Removes selected line items from a document being entered, moves a single line one place up or
' down in its ordering, and pushes the chosen languages to the document header and every line; it
' also has a helper that looks up a customer's billing name. Line ids come from the grid, and each
' change is checked against the database before any SQL is queued in a transaction and the grid is
' redrawn with TeteleketMutat. A Sorrend value of 99999 marks a computed line, as the code's own
' messages say, and such a line is kept at the end of the document.
Option Strict Off
Option Explicit On

Imports System.Data.SqlTypes

Imports Devart.Data.PostgreSql

Partial Public Class frm_M_UjBizonylatRogzitese
    Inherits System.Windows.Forms.Form

#Region "Kijelölt tételek törlése"
    Private Sub cmd_Torles_Click(sender As Object, e As System.EventArgs) Handles cmd_Torles.Click
        Dim rownumber As Integer
        Dim rowid As Integer
        Dim sDest As String = ""

        ' The called routine may close this form, so IsDisposed is checked right after it and the
        ' handler stops before touching any disposed controls.
        HaMasbefejezteEztBizonylatotAkkorZarjaBeFormot()
        If Me.IsDisposed Then Exit Sub
        If ugrd_Tetelek.DataGridView1.RowCount = 0 Then
            pt_MsgBox.MsgBox("Az aktuális bizonylaton még nincs egyetlen tétel sem, ezért nem lehetséges tétel törlése.", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If

        ' If nothing is selected, the current row is selected so that the loops below always have
        ' at least one row to work on.
        If ugrd_Tetelek.DataGridView1.SelectedRows.Count = 0 Then ugrd_Tetelek.DataGridView1.CurrentRow.Selected = True

        ' Despite its name, rownumber holds the index of the last cell, and every line id below is
        ' read from that last column of the selected rows.
        rownumber = ugrd_Tetelek.DataGridView1.SelectedRows(0).Cells.Count - 1
        ' tomb gets one slot per selected row and collects their ids for the IN (...) filter built
        ' further down.
        Dim tomb(ugrd_Tetelek.DataGridView1.SelectedRows.Count - 1) As Integer

        Dim dt As DataTable
        For i As Integer = 0 To ugrd_Tetelek.DataGridView1.SelectedRows.Count - 1
            tomb(i) = ugrd_Tetelek.DataGridView1.SelectedRows(i).Cells(rownumber).Value
        Next

        If cmb_ElolegVagyVegszamla.SelectedIndex = 2 Then '//Ebben az esetben a tétel csak akkor törölhető, ha az alapján nincs készülő bizonylat arra az ügyfélre.
            ' The handler leaves on the first selected line for which the check returns True, so
            ' nothing is deleted and no transaction is opened.
            For i As Integer = 0 To ugrd_Tetelek.DataGridView1.SelectedRows.Count - 1
                If VegszamlaTetelAmiElolegszamlaraHivatkozik(ugrd_Tetelek.DataGridView1.SelectedRows(i).Cells(rownumber).Value) = True Then
                    Exit Sub
                End If
            Next
        End If

        ' When this setting is on, each selected id is looked up, and a single line with Sorrend
        ' 99999 blocks the whole deletion.
        If pt.BVal(pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_DRS_bekapcsolva", "")) = True Then
            For i As Integer = 0 To ugrd_Tetelek.DataGridView1.SelectedRows.Count - 1
                Dim dt3 As DataTable = pt.SQL.Sql2DataTable("SELECT [Sorrend] FROM pt_m_bizonylat_tetel WHERE [id]=" & pt.SqlSzam(ugrd_Tetelek.DataGridView1.SelectedRows(i).Cells(rownumber).Value, False) & " LIMIT 1", False, Nothing)
                If dt3.Rows(0)("Sorrend") = 99999 Then
                    pt_MsgBox.MsgBox("Nem törölhető, mert legalább egy számított tételsor is ki van jelölve. Próbálja nem kiejlölni a számított tételsorokat.", MsgBoxStyle.Exclamation, pt.R(Me.cmd_Modositas.Text))
                    Exit Sub
                End If
            Next
        End If

        ' Lines with a positive source line id were taken over from an earlier document, so a
        ' warning is added in front of the confirmation question, followed by an empty line.
        dt = pt.SQL.Sql2DataTable("SELECT * FROM pt_m_bizonylat_tetel WHERE [id] IN " & pt.SQL.Array2WhereInhez(tomb) & " AND [Forrás pt_m_bizonylat_tetel_id]>0", False, Nothing)
        If dt.Rows.Count > 0 Then sDest = sDest & "A tételek között található olyan, amely előzmény bizonylatról lett átvéve, ezért ennél a tételnél az előzményre való hivatkozás megszűnik." & vbCrLf
        If sDest <> "" Then sDest = sDest & vbCrLf
        If pt_MsgBox.MsgBox(sDest & "Valóban eltávolít " & ugrd_Tetelek.DataGridView1.SelectedRows.Count & " tételt a bizonylatról?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, Me.ToolTip1.GetToolTip(sender)) = MsgBoxResult.Yes Then
            ' Inside one transaction, each selected line has its reservation released and is
            ' deleted, along with any discount link it has.
            pt.SQL.BeginTransaction("Tétel vagy tételek törlése készülő bizonylatról.", IsolationLevel.ReadCommitted, Nothing)
            For i As Integer = 0 To ugrd_Tetelek.DataGridView1.SelectedRows.Count - 1

                rowid = ugrd_Tetelek.DataGridView1.SelectedRows(i).Cells(rownumber).Value

                pt_raktar.ToroltBizonylattetel2Foglalas(rowid)
                pt.SQL.Add2Transaction("DELETE FROM pt_m_bizonylat_tetel " _
                                        & "WHERE [id]=" & ugrd_Tetelek.DataGridView1.SelectedRows(i).Cells(rownumber).Value & " " _
                                        & "AND [pt_m_bizonylat_fej_id]=" & nPt_m_bizonylat_fej_id & " " _
                                        & "LIMIT 1", -1, -1, False, "id")

                '[pt_m_bizonylat_tetel_id kedvezménye]
                Dim dt2 As DataTable = pt.SQL.Sql2DataTableTranzakcioban("SELECT [pt_m_bizonylat_tetel_id kedvezménye] FROM pt_m_bizonylat_tetel " _
                                        & "WHERE [id]=" & ugrd_Tetelek.DataGridView1.SelectedRows(i).Cells(rownumber).Value & " " _
                                        & "AND [pt_m_bizonylat_fej_id]=" & nPt_m_bizonylat_fej_id & " " _
                                        & "AND [pt_m_bizonylat_tetel_id kedvezménye]<>0 " _
                                        & "LIMIT 1")
                If dt2.Rows.Count = 1 Then
                    pt.SQL.Add2Transaction("UPDATE pt_m_bizonylat_tetel SET [Kedvezmény százalék]=0 WHERE [id]=" & dt2.Rows(0)("pt_m_bizonylat_tetel_id kedvezménye") & " " _
                                        & "AND [pt_m_bizonylat_fej_id]=" & nPt_m_bizonylat_fej_id, -1, -1, False, "id")
                End If

                ' This also removes at most one line whose discount column points at the line
                ' being deleted, within the same header.
                pt.SQL.Add2Transaction("DELETE FROM pt_m_bizonylat_tetel " _
                                        & "WHERE [pt_m_bizonylat_tetel_id kedvezménye]=" & ugrd_Tetelek.DataGridView1.SelectedRows(i).Cells(rownumber).Value & " " _
                                        & "AND [pt_m_bizonylat_fej_id]=" & nPt_m_bizonylat_fej_id & " " _
                                        & "LIMIT 1", -1, -1, False, "id")
            Next
            ' The grid is reloaded only when EndTransaction reports success.
            If pt.SQL.EndTransaction = True Then
                TeteleketMutat(True)
            End If
        End If
    End Sub
#End Region
    Private Sub cmd_TetelEgyelfel_Click(sender As Object, e As System.EventArgs) Handles cmd_TetelEgyelfel.Click
        If ugrd_Tetelek.DataGridView1.RowCount = 0 Then Exit Sub
        ' The first row cannot move up.
        If ugrd_Tetelek.DataGridView1.CurrentRow.Index = 0 Then Exit Sub
        Dim x As Integer = ugrd_Tetelek.DataGridView1.CurrentRow.Index
        Dim dt As DataTable

        Dim nPt_m_bizonylat_tetel_id As Integer = pt.GridId(ugrd_Tetelek.DataGridView1)

        dt = pt.SQL.Sql2DataTable("SELECT [Sorrend] FROM pt_m_bizonylat_tetel WHERE id=" & nPt_m_bizonylat_tetel_id, False, Nothing)
        Dim nSorrend As Integer = dt.Rows(0)("Sorrend")
        ' A computed line stays where it is.
        If nSorrend = 99999 Then
            pt_MsgBox.MsgBox("Ez a tétel nem mozdítható el mert számított tételt tartalmaz, aminek a bizonylat végén kell lennie.", MsgBoxStyle.Information, Me.ToolTip1.GetToolTip(sender))
            Exit Sub
        End If
        pt.SQL.BeginTransaction("Tétel egyel feljebb mozgatása új bizonylaton.", IsolationLevel.ReadCommitted, Nothing)
        ' This swaps the two values. With nSorrend=5, the line at 4 first becomes 5, then this
        ' line, found by id, becomes 4. The order matters: if this line were updated first, two
        ' rows would have Sorrend 4 and the neighbour update could hit the wrong one.
        pt.SQL.Add2Transaction("UPDATE pt_m_bizonylat_tetel SET [Sorrend]=" & nSorrend & " WHERE pt_m_bizonylat_fej_id=" & nPt_m_bizonylat_fej_id _
                               & " AND [Sorrend]=" & nSorrend - 1 & " LIMIT 1", -1, -1, False, "id")
        pt.SQL.Add2Transaction("UPDATE pt_m_bizonylat_tetel SET [Sorrend]=" & nSorrend - 1 & " WHERE pt_m_bizonylat_fej_id=" & nPt_m_bizonylat_fej_id _
                               & " AND [id]=" & nPt_m_bizonylat_tetel_id & " LIMIT 1", -1, -1, False, "id")
        pt.SQL.EndTransaction()
        TeteleketMutat(False)

        ' After the refresh, the cursor follows the moved line to the row above its old position.
        ugrd_Tetelek.DataGridView1.CurrentCell = ugrd_Tetelek.DataGridView1.Rows(x - 1).Cells(0)
    End Sub

    Private Sub cmd_TetelEgyelLe_Click(sender As Object, e As System.EventArgs) Handles cmd_TetelEgyelLe.Click
        If ugrd_Tetelek.DataGridView1.RowCount = 0 Then Exit Sub
        ' The last row cannot move down.
        If ugrd_Tetelek.DataGridView1.CurrentRow.Index = ugrd_Tetelek.DataGridView1.RowCount - 1 Then Exit Sub
        Dim x As Integer = ugrd_Tetelek.DataGridView1.CurrentRow.Index
        Dim dt As DataTable

        Dim nPt_m_bizonylat_tetel_id As Integer = pt.GridId(ugrd_Tetelek.DataGridView1)

        dt = pt.SQL.Sql2DataTable("SELECT [Sorrend] FROM pt_m_bizonylat_tetel WHERE id=" & nPt_m_bizonylat_tetel_id, False, Nothing)
        Dim nSorrend As Integer = dt.Rows(0)("Sorrend")
        ' This finds the highest ordinary Sorrend on the document. If the current line already has
        ' it, moving down would put it below the computed line.
        Dim dt2 As DataTable = pt.SQL.Sql2DataTable("SELECT MAX([Sorrend]) FROM pt_m_bizonylat_tetel WHERE [pt_m_bizonylat_fej_id]=" & nPt_m_bizonylat_fej_id _
        & " AND [Sorrend]<" & 99999, False, Nothing)
        If dt2.Rows(0)(0) = nSorrend Then
            pt_MsgBox.MsgBox("Ez a tétel nem mozgatható lejjebb, mert akkor a számított tételsor alá kerülne.", MsgBoxStyle.Information, Me.ToolTip1.GetToolTip(sender))
            Exit Sub
        End If
        pt.SQL.BeginTransaction("Tétel egyel lejjebb mozgatása új bizonylaton.", IsolationLevel.ReadCommitted, Nothing)
        ' This is the mirror of moving up. With nSorrend=3, the line at 4 first becomes 3, then
        ' this line, found by id, becomes 4; again the neighbour is updated by Sorrend before this
        ' line is changed by id.
        pt.SQL.Add2Transaction("UPDATE pt_m_bizonylat_tetel SET [Sorrend]=" & nSorrend & " WHERE pt_m_bizonylat_fej_id=" & nPt_m_bizonylat_fej_id _
                               & " AND [Sorrend]=" & nSorrend + 1 & " LIMIT 1", -1, -1, False, "id")
        pt.SQL.Add2Transaction("UPDATE pt_m_bizonylat_tetel SET [Sorrend]=" & nSorrend + 1 & " WHERE pt_m_bizonylat_fej_id=" & nPt_m_bizonylat_fej_id _
                               & " AND [id]=" & nPt_m_bizonylat_tetel_id & " LIMIT 1", -1, -1, False, "id")
        pt.SQL.EndTransaction()
        TeteleketMutat(False)

        ' The cursor moves to the row below, where the moved line now appears.
        ugrd_Tetelek.DataGridView1.CurrentCell = ugrd_Tetelek.DataGridView1.Rows(x + 1).Cells(0)
    End Sub
    Private Sub cmb_NyelvElsodleges_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_NyelvElsodleges.SelectedIndexChanged
        MindenTetelNyelvenekbeallitasa()
    End Sub
    Public Sub MindenTetelNyelvenekbeallitasa()
        ' This does nothing while the form is still loading or before a header record with a
        ' positive id exists.
        If Me.lLoaded = False Then Exit Sub
        If nPt_m_bizonylat_fej_id <= 0 Then Exit Sub
        ' The line ids are read before the header is updated; each one is then processed in turn.
        Dim dt As DataTable = pt.SQL.Sql2DataTable("SELECT id FROM pt_m_bizonylat_tetel WHERE pt_m_bizonylat_fej_id=" & nPt_m_bizonylat_fej_id, False, Nothing)
        ' Single quotes are doubled for the SQL literal. Nyelv2 is stored empty when the secondary
        ' combo has index 0 or nothing selected.
        pt.SQL.Sql2Execute("UPDATE pt_m_bizonylat_fej SET [Nyelv1]='" &
                           Replace(cmb_NyelvElsodleges.Text, "'", "''") & "',[Nyelv2]='" & IIf(cmb_NyelvMasodlagos.SelectedIndex <= 0, "", Replace(cmb_NyelvMasodlagos.Text, "'", "''")) & "' " _
                           & "WHERE [id]=" & nPt_m_bizonylat_fej_id & " " _
                           & "LIMIT 1", False, -1, True, 60, -1, "", "id")
        ' The loop counter i is passed along with each line id. DoEvents lets the window keep
        ' handling messages between lines.
        For i As Integer = 0 To dt.Rows.Count - 1
            pt.NyelvmezokbeallitasaBizonylaton(nPt_m_bizonylat_fej_id, dt.Rows(i)("id"), i)
            Application.DoEvents()
        Next
    End Sub

    Private Sub cmb_NyelvMasodlagos_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_NyelvMasodlagos.SelectedIndexChanged
        MindenTetelNyelvenekbeallitasa()
    End Sub

    Private Function UgyfelID2UgyfelSzamlazasiNev(nPt_t_ugyfel_id As Integer) As String
        ' This returns the trimmed billing name, or an empty string when the id matches no
        ' customer.
        Dim dt As DataTable = pt.SQL.Sql2DataTable("SELECT [Számlázási név] FROM pt_t_ugyfel WHERE id=" & pt.Sval(nPt_t_ugyfel_id) & " " _
        & "LIMIT 1", False, Nothing)
        If dt.Rows.Count = 1 Then
            Return pt.Strim(dt.Rows(0)(0), "", False)
        Else
            Return ""
        End If
    End Function

End Class
