' Handles the edit and delete commands of a master-data maintenance form whose grid shows the
' table or view named in cSqlTableName. Editing opens a detail form for the current row's id, or a
' group edit when several rows are selected and the field settings allow it, then reloads the grid
' and puts the cursor back. Deleting first runs table-specific checks and a confirmation. It then
' either queues per-row DELETE statements in one transaction, run through a progress form's
' Dolgozz event, or issues a single bulk DELETE. The KapcsolodokTorlese helpers only add
' statements to the open transaction, so they belong between BeginTransaction and EndTransaction.
Partial Public Class frm_t_Torzskarbantarto
    Inherits System.Windows.Forms.Form



    Private Sub cmd_Modositas_Click(sender As Object, e As EventArgs) Handles cmd_Modositas.Click
        ' A non-positive id from the grid's id column means there is no row to edit, so the click
        ' does nothing.
        If Usr_datagridview1.GetID("id") <= 0 Then Exit Sub
        If cSqlTableName = "pt_uh_szolgaltatas_kategoria" Then
            ' The service category table uses its own structure form instead of the generic detail
            ' form, and the grid is reloaded only when that form returns OK.
            Dim fKategoria As New frm_uh_szolgaltatas_struktura_adatlap With {.nPt_uh_szolgaltatas_id = Usr_datagridview1.GetID("id")}
            If pt.ShowForm(fKategoria, ToolTip1, Me, sender, True, True) = DialogResult.OK Then Usr_datagridview1.AdatFrissites(False)
            Exit Sub
        End If

        Dim f = New frm_t_Torzskarbantarto_Adatlap
        Dim row As Integer
        Dim col As Integer

        ' With more than one selected row, group edit is switched on only when the first field
        ' setting allows it; otherwise the form edits just the current row's id.
        If Usr_datagridview1.DataGridView1.SelectedRows.Count > 1 Then
            'Csoportos módosítás
            If k_mind(0).lEzenFormonCsoportosModositasMegengedett Then
                ' When the fields include the VAT key and a net price, the selected ids are
                ' checked with a DISTINCT query. If two selected rows carry different VAT keys,
                ' the query returns 2 rows, the message reports 2 and no form is opened.
                If K_Mind_Text2Index("ÁFA kulcs") > -1 AndAlso (K_Mind_Text2Index("Eladási nettó egységár") > -1 Or K_Mind_Text2Index("Akciós ár nettó") > -1) Then
                    'Lekérdezem, hogy a kijelölt sorokban csak 1 féle ÁFA kulcs található-e
                    Dim dt As DataTable = pt.SQL.Sql2DataTable("SELECT DISTINCT [ÁFA kulcs] FROM " & cSqlTableName & " WHERE [id] IN " & pt.SQL.Array2WhereInhez(Usr_datagridview1.GetIDFromAllSelectedRows("id")), False, Nothing)
                    If dt.Rows.Count > 1 Then
                        pt_MsgBox.MsgBox("Csoportos módosítás nem lehetséges mert a kijelölésben " & dt.Rows.Count & " féle ÁFA kulcs szerepel.", MsgBoxStyle.Exclamation, Text)
                        Exit Sub
                    End If
                End If

                f.lCsoportosModositas = True
            Else
                'Ha Usr_datagridview1.DataGridView1.SelectedRows.Count >0 , de nem csoportos módosítás, akkor az első sor lesz a módosítani kívánt sor
                f.lCsoportosModositas = False
            End If
        End If


        ' Even in group edit, the form receives the current row's id; it is also kept in the
        ' form-level nID.
        f.nID = Usr_datagridview1.GetID("id")
        nID = f.nID

        Formepites_Fules(f)

        'FORM FORMÁZÁSA I
        pt.AdatatlapFormaz(Me, f, "Módosítás")
        ' The id is appended after AdatatlapFormaz has built the caption, and the first tab page
        ' repeats the whole caption including the id.
        f.Text &= " - ID=" & f.nID
        f.TabControl1.TabPages(0).Text = f.Text

        'Fókusz átírása 2.jelek: AZUAN A FORMNÁL ANNYIBÓL LEHET ÁTÍRNI, HOGY A CEL CONTROL AZONOS SORRENDBEN ÉS PONTOSAN UGYANAZ; MINT AHOL A KURZOR VAN a kiindulási DataGridView-ba.
        row = Usr_datagridview1.DataGridView1.CurrentCell.RowIndex
        ' The current cell is remembered before the dialog so it can be restored after the reload.
        ' The column's header text tells the detail form which field to focus, so this works only
        ' where field labels match grid headers.
        col = Usr_datagridview1.DataGridView1.CurrentCell.ColumnIndex
        f.cFocustTegyeErreMezore = Usr_datagridview1.DataGridView1.Columns(col).HeaderText

        'FORM MEGJELENÍTŐ ÉS RÉGIÓNKÉNTI MÉRETEZŐ SZUBRUTIN
        Dim re As DialogResult = pt.ShowForm(f, ToolTip1, Me, sender, True, True)

        If re = Windows.Forms.DialogResult.OK Then
            'Adatfeltöltés a DataGridView-ba
            Usr_datagridview1.AdatFrissites(False)

            'Kurzor focus visszaállítása
            Try
                ' After the reload the grid may have fewer rows, so the saved indices can be out
                ' of range; the exception is swallowed and the cursor stays where the reload left
                ' it.
                Usr_datagridview1.DataGridView1.CurrentCell = Usr_datagridview1.DataGridView1.Rows(row).Cells(col)
            Catch ex As Exception
            End Try

            pt.Dolgozom(Me, False)
        End If

        ' The grid gets focus back whether the dialog was confirmed or cancelled.
        Usr_datagridview1.DataGridView1.Focus()
    End Sub

    ''' <summary>
    ''' Runs as the progress form's Dolgozz handler. For each selected row it queues the dependent
    ''' deletes and the row's own delete into one transaction, then commits. The commit result
    ''' becomes the progress form's DialogResult (OK or Abort), and closing the form returns control
    ''' to ShowDialog in cmd_Torles_Click.
    ''' </summary>
    Public Sub RekordokTorlese(ByRef f As frm_X_Dolgozom)
        Dim row As Integer, nID As Integer
        ' n is the last selected index; with no selection the loop body never runs and an empty
        ' transaction is committed.
        Dim n As Integer = Usr_datagridview1.DataGridView1.SelectedRows.Count - 1

        'Tranzakció indítása
        pt.SQL.BeginTransaction("Törzsadat törlés: " & Text, System.Data.IsolationLevel.ReadCommitted, Nothing)

        For row = 0 To n
            f.ProgressBarIncrement()
            nID = Usr_datagridview1.DataGridView1.SelectedRows(row).Cells("id").Value
            ' When the settings protect id 1, finding that row anywhere in the selection cancels
            ' the whole transaction, so rows queued earlier are not deleted either.
            If k_mind(0).lNemModosithatoMezoHaIdEgyenloEgy Then
                If nID = 1 Then
                    f.Close()
                    pt_MsgBox.MsgBox("A kijelölt sor nem törölhető!", MsgBoxStyle.Information, Text)
                    pt.SQL.CancelTransaction()
                    Exit Sub
                End If
            End If

            ' Replacing "_v_" maps a view name to its base table name, both for choosing the case
            ' and in the final DELETE, so pt_v_x is handled as pt_x.
            Select Case Replace(cSqlTableName, "_v_", "_")
                Case "pt_t_afakulcs"
                    ' LIMIT 1 only tests whether any invoice line uses this VAT key; one hit
                    ' cancels everything queued so far.
                    Dim dtA = pt.SQL.Sql2DataTable("SELECT [id] FROM pt_m_bizonylat_tetel WHERE [pt_t_afakulcs_id]=" & Usr_datagridview1.DataGridView1.SelectedRows(row).Cells("id").Value & " LIMIT 1", False, Nothing)
                    If dtA.Rows.Count > 0 Then
                        'Nem "mehet el" törölni az ÁFA kulcsot van hozzá számla.
                        f.Close()
                        pt.SQL.CancelTransaction()
                        pt_MsgBox.MsgBox(pt_dic.x("Az ÁFA kulcs nem törölhető mert tartozik hozzá számla! Törlés helyett az Atív pipát kellene kivenni."), MsgBoxStyle.Exclamation, Text)
                        Exit Sub
                    End If
                ' The helper queues the document header deletes and the block delete by eid. This
                ' case then queues the same eid delete again through the form-level nEID before
                ' the generic id delete.
                Case "pt_t_bizonylat_tombok" : KapcsolodokTorlese_pt_t_bizonylat_tombok(Usr_datagridview1.DataGridView1.SelectedRows(row).Cells("id").Value)
                    nEID = pt.ID2EID("pt_t_bizonylat_tombok", nID)
                    pt.SQL.Add2Transaction("DELETE FROM " & Replace(cSqlTableName, "_v_", "_") & " WHERE eid=" & nEID, -1, -1, False, "id")
                Case "pt_t_doku_iktatokonyv" : KapcsolodokTorlese_pt_t_doku_iktatokonyv(nID)
                Case "pt_t_hazipenztar_alapadatok" : KapcsolodokTorlese_Hazipenztar(nID)
                Case "pt_t_raktarak"
                    ' Stock movement headers are removed when the warehouse appears in any of the
                    ' three warehouse roles, together with its stock rows, before the warehouse
                    ' row itself.
                    pt.SQL.Add2Transaction("DELETE FROM pt_raktar_mozgas_fej WHERE [Alap pt_t_raktarak_id]=" & nID & " Or [Partner pt_t_raktarak_id]=" & nID & " Or [Bizonylat nélküli alap pt_t_raktarak_id]=" & nID, -1, -1, False, "id")
                    pt.SQL.Add2Transaction("DELETE FROM pt_raktar_keszlet WHERE [pt_t_raktarak_id]=" & nID, -1, -1, False, "id")
                Case "pt_t_vetelijegy_tomb"
                    ' The user was already asked about these purchase tickets in cmd_Torles_Click
                    ' before this runs.
                    pt.SQL.Add2Transaction("DELETE FROM pt_vetelijegy_fej WHERE [pt_t_vetelijegy_tomb_id]=" & nID, -1, -1, False, "id")
            End Select
            ' Every row, whatever its case, ends with its own delete by id, capped at one row by
            ' LIMIT 1.
            pt.SQL.Add2Transaction("DELETE FROM " & Replace(cSqlTableName, "_v_", "_") & " WHERE id=" & nID & " LIMIT 1", -1, -1, False, "id")
        Next row

        'Ha nincs hiba, akkor COMMIT, ki az ami van...
        If pt.SQL.EndTransaction Then f.DialogResult = System.Windows.Forms.DialogResult.OK Else f.DialogResult = System.Windows.Forms.DialogResult.Abort

        'Képernyő felfrissítése
        f.Close()

    End Sub

    ''' <summary>
    ''' Reads the cash voucher header ids of the given cash desk directly, outside the queue, then
    ''' queues the deletion of each header's lines followed by the headers. The line deletes
    ''' therefore run before their headers when the transaction executes.
    ''' </summary>
    Public Sub KapcsolodokTorlese_Hazipenztar(nPt_t_hazipenztar_alapadatok_id As Integer)
        'pt_penztarbizonylat_tetel
        'pt_penztarbizonylat_fejlec

        Dim row As Integer
        Dim dt = pt.SQL.Sql2DataTable("SELECT [id] FROM pt_penztarbizonylat_fejlec WHERE [pt_t_hazipenztar_alapadatok_id]=" & nPt_t_hazipenztar_alapadatok_id & " ORDER BY [id]", False, Nothing)

        For row = 0 To dt.Rows.Count - 1
            pt.SQL.Add2Transaction("DELETE FROM pt_penztarbizonylat_tetel WHERE [pt_penztarbizonylat_fejlec_id]=" & dt.Rows(row).Item("id"), -1, -1, False, "id")
        Next row

        pt.SQL.Add2Transaction("DELETE FROM pt_penztarbizonylat_fejlec WHERE [pt_t_hazipenztar_alapadatok_id]=" & nPt_t_hazipenztar_alapadatok_id, -1, -1, False, "id")
    End Sub


    ''' <summary>
    ''' Counts every row of the grid's source table with COUNT(*). The scalar goes through Sval
    ''' before conversion, and the caller compares it with the selection size.
    ''' </summary>
    Function SqlTablazatSorai(cTablaNeve As String) As String
        Dim n_Return As Integer = 0

        Dim dt As DataTable = pt.SQL.Sql2DataTable("SELECT COUNT(*) FROM " + cSqlTableName, False, Nothing)

        n_Return = CInt(pt.Sval(dt.Rows(0).Item(0)))

        dt.Dispose()

        Return n_Return
    End Function

    Private Sub cmd_Torles_Click(sender As System.Object, e As System.EventArgs) Handles cmd_Torles.Click

        ' An empty grid does nothing; with no selection the current row is selected so at least
        ' one row goes into the delete.
        If Usr_datagridview1.DataGridView1.RowCount = 0 Then Exit Sub
        If Usr_datagridview1.DataGridView1.SelectedRows.Count = 0 Then Usr_datagridview1.DataGridView1.CurrentRow.Selected = True

        ' Every selected purchase ticket block that still holds tickets gets its own Yes/No
        ' question (4 + 32 is Yes/No with a question icon); any answer other than Yes stops before
        ' anything is deleted.
        If cSqlTableName = "pt_t_vetelijegy_tomb" Then
            'Ha van vételi jegy, akkor azt is kérdezze meg, hogy azokat is törölje.
            For n = 0 To Usr_datagridview1.DataGridView1.SelectedRows.Count - 1
                Dim dt As DataTable = pt.SQL.Sql2DataTable("SELECT COUNT(*) FROM pt_vetelijegy_fej WHERE [pt_t_vetelijegy_tomb_id]=" & Usr_datagridview1.GetIDFromSelectedRows(n, "id"), False, Nothing)
                If pt.Sval(dt.Rows(0).Item(0)) > 0 Then
                    If pt_MsgBox.MsgBox("A törlésre jelölt tömbben " & dt.Rows(0).Item(0) & " vételi jegy található. A vételi jegy tömb törlésével ezek Is törlésre kerülnek." & vbCrLf & "Biztosan törli a vételi jegy tömböt?", 4 + 32, Text) <> MsgBoxResult.Yes Then
                        pt.Dolgozom(Me, False)
                        Exit Sub
                    End If
                End If
            Next n
        End If

        ' Bottle types that are already assigned to any item cannot be deleted; the first such
        ' selected row stops the whole delete.
        If cSqlTableName = "pt_x_drs_palacktipus" Then
            pt.Dolgozom(Me, True)
            'Ha a palack típus már be van állítva a tételtörzsben (és így hozzárendelve tartozik egy tételhez), akkor nem törölhető ki nehogy már egy másik és akkor ez is csak egy térfogati tartálykocsi lenne, amin kisebb tételeket kellene mérni.
            For n = 0 To Usr_datagridview1.DataGridView1.SelectedRows.Count - 1
                Dim dt As DataTable = pt.SQL.Sql2DataTable("SELECT COUNT(*) FROM pt_t_tetel WHERE [pt_x_drs_palacktipus_id]=" & Usr_datagridview1.GetIDFromSelectedRows(n, "id"), False, Nothing)
                If pt.Sval(dt.Rows(0).Item(0)) > 0 Then
                    pt_MsgBox.MsgBox("Az adat nem törölhető mert tartozik hozzá " & dt.Rows(0).Item(0) & " sor az tételtörzsben.", MsgBoxStyle.Exclamation, Text)
                    ' Each early exit switches the busy indicator back off that was switched on
                    ' before the loop.
                    pt.Dolgozom(Me, False)
                    Exit Sub
                End If
            Next n
            pt.Dolgozom(Me, False)
        End If

        ' Price category groups that are assigned to any client cannot be deleted.
        If cSqlTableName = "pt_t_arkategoria_csoport" Then
            pt.Dolgozom(Me, True)
            'Ha az árkategoria csoport, akkor ha van olyan ügyfél amelyikhez tartozik az árkategória csoport, akkor nem törölhető, csak úgy ki - és bekapcsolható.
            For n = 0 To Usr_datagridview1.DataGridView1.SelectedRows.Count - 1
                Dim dt As DataTable = pt.SQL.Sql2DataTable("SELECT COUNT(*) FROM pt_t_ugyfel WHERE [pt_t_arkategoria_csoport_id]=" & Usr_datagridview1.GetIDFromSelectedRows(n, "id"), False, Nothing)
                If pt.Sval(dt.Rows(0).Item(0)) > 0 Then
                    pt_MsgBox.MsgBox("Az adat nem törölhető mert tartozik hozzá " & dt.Rows(0).Item(0) & " sor az ügyféltörzsben.", MsgBoxStyle.Exclamation, Text)
                    pt.Dolgozom(Me, False)
                    Exit Sub
                End If
            Next n
            pt.Dolgozom(Me, False)
        End If

        ' The confirmation repeats the delete button's tooltip text and the number of selected
        ' rows.
        If pt_MsgBox.MsgBox(pt.K(ToolTip1.GetToolTip(cmd_Torles)) & vbCrLf & vbCrLf & "Összesen " & Usr_datagridview1.DataGridView1.SelectedRows.Count & " sor lesz törölve. Több sor kijelölése a Ctrl billentyű nyomva tartásával és egérrel a sor első (szürke) cellájára kattintva lehetséges.", vbQuestion + vbYesNo, cmd_Torles.Text) = vbYes Then

            ' The per-row transactional path runs when mass deletion is not allowed or the
            ' selection is smaller than the table. For example, 3 selected rows out of 10 take
            ' this path, while 10 out of 10 with mass deletion allowed take the bulk path. Because
            ' Or does not short-circuit, the table is counted in both cases.
            If TomegesTorlesNemMegengedett() Or Usr_datagridview1.DataGridView1.SelectedRows.Count < SqlTablazatSorai(cSqlTableName) Then

                Dim f = New frm_X_Dolgozom
                ' The progress bar is sized to the selection, and RekordokTorlese advances it once
                ' per row.
                f.ProgressBarIni(Usr_datagridview1.DataGridView1.SelectedRows.Count)
                AddHandler f.Dolgozz, AddressOf RekordokTorlese
                If Not f.Enabled Then f.Enabled = True

                ' The grid is refilled only when RekordokTorlese reports a successful commit.
                If f.ShowDialog() = Windows.Forms.DialogResult.OK Then Fillgrid()
            Else
                ' The bulk path issues a single statement against the base table and does not go
                ' through RekordokTorlese.
                pt.Dolgozom(Me, True)

                'Az adatok törlése a bejelölt mezőkben
                If Usr_datagridview1.cWHERE_FULL = "" Then
                    'Ha nincs WHERE sqlbe már tölteve, akkor úgy más
                    pt.SQL.Sql2Execute("DELETE FROM " & pt.View2TableName(cSqlTableName) & " WHERE " & "1=1", True, -1, True, 60, -1, "", "id")
                Else

                    ' With a grid filter, only ids matching that filter in the source view are
                    ' deleted from the base table.
                    Dim cSql As String = "SELECT [id] FROM " & cSqlTableName & " WHERE " & Usr_datagridview1.cWHERE_FULL
                    pt.SQL.Sql2Execute("DELETE FROM " & pt.View2TableName(cSqlTableName) & " WHERE [id] IN (" & cSql & ")", True, -1, True, 60, -1, "", "id")

                End If

                Fillgrid()
                pt.Dolgozom(Me, False)
            End If
        End If

        Usr_datagridview1.DataGridView1.Focus()
    End Sub

    Private Sub DataGridView1_KeyDown(sender As Object, e As KeyEventArgs)
        'Új sor rögzítése....
        If e.KeyCode = Keys.Enter Then
            ' Enter is swallowed so the key does not move the grid to the next row.
            e.Handled = True
            Exit Sub
        End If
    End Sub

    Private Sub pct_Frissites_Click(sender As Object, e As EventArgs)
        Fillgrid()
    End Sub

    ''' <summary>
    ''' When a printer is chosen in a combo named input_N, the trays of that printer fill the combo
    ''' named input_N+1. For example, input_4 gives Mid from character 7 = "4", so input_5 is the
    ''' target. Busy state is shown on the main form meanwhile.
    ''' </summary>
    Private Sub NyomtatoValasztva_TalcakatFeltolteni(sender As Object, e As EventArgs)
        pt.Dolgozom(pt.frm_Main_ref, True)

        Dim pt_t_ItemMasterInput As ComboBox = sender
        Dim pt_a_ItemGroup As String = "input_" & Val(Mid(pt_t_ItemMasterInput.Name, 7)) + 1
        Dim pt_a_ItemMasterInput As ComboBox = Nothing

        ' The combo must sit exactly three container levels below the detail form; otherwise this
        ' cast fails.
        Dim fo As frm_t_Torzskarbantarto_Adatlap = pt_t_ItemMasterInput.Parent.Parent.Parent
        For Each lap As TabPage In fo.TabControl1.TabPages
            ' Find searches nested controls. When nothing is found, FirstOrDefault gives Nothing,
            ' the TypeOf test is False and the tab is skipped. Only the first matching combo is
            ' filled.
            Dim tCa As Control = lap.Controls.Find(pt_a_ItemGroup, True).FirstOrDefault 'Csak az "első" és az első is lesz
            If TypeOf tCa Is ComboBox Then
                pt_a_ItemMasterInput = tCa

                pt.PrinterTalcaList2Combo(pt_t_ItemMasterInput.Text, pt_a_ItemMasterInput)
                Exit For
            End If
        Next lap

        pt.Dolgozom(pt.frm_Main_ref, False)
    End Sub

    ''' <summary>
    ''' Queues the deletion of the block's document headers, linked both by id and by the block's
    ''' eid, then the block rows that share that eid. The eid is looked up before anything is
    ''' queued.
    ''' </summary>
    Private Sub KapcsolodokTorlese_pt_t_bizonylat_tombok(nPt_t_bizonylat_tombok_id As Integer)

        'Be kell gyűjteni a tömbhöz tartozó bizonylatfejek nPT_T_Bizonylat_tombok_id -t és kiírni a törlendő kódok közé, aztán ezek mehetnek vissza tömeges törlésnek.
        Dim nEId As Integer = pt.ID2EID("pt_t_bizonylat_tombok", nPt_t_bizonylat_tombok_id)

        pt.SQL.Add2Transaction("DELETE FROM pt_m_bizonylat_fej WHERE pt_t_bizonylat_tombok_id=" & nPt_t_bizonylat_tombok_id, -1, -1, False, "id")
        pt.SQL.Add2Transaction("DELETE FROM pt_m_bizonylat_fej WHERE pt_t_bizonylat_tombok_eid=" & nEId, -1, -1, False, "id")

        pt.SQL.Add2Transaction("DELETE FROM pt_t_bizonylat_tombok WHERE [eid]=" & nEId, -1, -1, False, "id")

    End Sub

    Private Sub frm_t_Torzskarbantarto_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

End Class
