''' <summary>
''' Lists bank payment records from the pt_v_b_bankibefizetes view in a grid, filtered by a date
''' range and by the sign of the amount, and deletes selected records. Loading is deferred: showing
''' the form starts tmr_Load, whose single tick sets the direction filter, marks the form loaded and
''' runs the first query. After that, every date or direction change rebuilds the query through
''' Fillgrid.
''' </summary>
Public Class frm_bank_befizeteseknaplo
    ''' <summary>
    ''' Gates Fillgrid so that change events raised during setup run no query before the first tick.
    ''' </summary>
    Dim lLoaded As Boolean = False


    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click

        Me.Close()
    End Sub

    Private Sub Fillgrid()
        If lLoaded = False Then Exit Sub

        Dim ssql As String = ""
        ssql += "SELECT * FROM pt_v_b_bankibefizetes "
        ssql += "WHERE " & Usr_DatumTolIg1.SqlBetween("Tranzakció időpontja", "")
        ' Index 0 adds no condition, 1 keeps negative amounts and 2 positive ones, so zero amounts
        ' show only under index 0.
        Select Case cmb_Irany.SelectedIndex
            Case 0 'mindegy
            Case 1 'terhelés
                ssql += "AND [Összeg]<0 "
            Case 2 'Jóváírás
                ssql += "AND [Összeg]>0 "
        End Select

        Usr_datagridview1.Adatfeltoltes(ssql, Nothing, "", Nothing, Nothing, "", "", "", "", False)
    End Sub

    Private Sub frm_bank_befizeteseknaplo_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub

    Private Sub frm_bank_befizeteseknaplo_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible = True Then
            tmr_Load.Enabled = True
        End If
    End Sub

    Private Sub tmr_Load_Tick(sender As Object, e As EventArgs) Handles tmr_Load.Tick
        ' Disabled first so the setup runs once each time the form becomes visible.
        tmr_Load.Enabled = False
        ' Its change event returns early here because lLoaded is still False, and the explicit
        ' call below does the load.
        cmb_Irany.SelectedIndex = 0
        lLoaded = True
        Call Fillgrid()
    End Sub

    Private Sub cmd_Torles_Click(sender As Object, e As EventArgs) Handles cmd_Torles.Click
        'Ha nincs kijelölve és van egy sora, akkor jelöli ki az aktuálist
        Usr_datagridview1.HaNincsKijelolveSorDeVanEgySoraAkkorJeloljeKiAzAktualist()
        ' With no selection the confirmation and delete are skipped entirely.
        If Usr_datagridview1.DataGridView1.SelectedRows.Count < 1 Then GoTo emergency_exit

        If pt_MsgBox.MsgBox(pt.K(ToolTip1.GetToolTip(cmd_Torles)) & vbNewLine & "Kijelölt sorok száma: " & Usr_datagridview1.DataGridView1.SelectedRows.Count, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, cmd_Torles.Text) = MsgBoxResult.Yes Then
            pt.Dolgozom(Me, True)
            pt.SQL.BeginTransaction(cmd_Torles.Text, IsolationLevel.ReadCommitted, Nothing)

            ' Each selected row's id gets its own DELETE on the base table, and all of them run in
            ' one transaction before the grid is refreshed.
            For i = 0 To Usr_datagridview1.DataGridView1.SelectedRows.Count - 1
                pt.SQL.Add2Transaction("DELETE FROM pt_b_bankibefizetes WHERE [id]=" & Usr_datagridview1.GetIDFromSelectedRows(i, "id"), -1, -1, False, "id")
            Next

            pt.SQL.EndTransaction()
            pt.Dolgozom(Me, False)
            Usr_datagridview1.AdatFrissites(False)
        End If
emergency_exit:
    End Sub

    Private Sub Usr_DatumTolIg1_Load(sender As Object, e As EventArgs) Handles Usr_DatumTolIg1.Load

    End Sub

    Private Sub Usr_DatumTolIg1_Valtoztatva() Handles Usr_DatumTolIg1.Valtoztatva
        Call Fillgrid()
    End Sub

    Private Sub cmb_DatumMezo_SelectedIndexChanged(sender As Object, e As EventArgs)
        Call Fillgrid()
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_Irany.SelectedIndexChanged
        Call Fillgrid()
    End Sub
End Class
