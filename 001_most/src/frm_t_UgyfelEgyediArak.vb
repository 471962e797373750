' Lists customer-specific item prices from the view pt_v_t_tetel_ugyfel_egyediarak, filtered by
' the chosen customer, the chosen item and whether expired rows are shown, and lets the user add,
' edit, delete, print and import them. Loading is deferred: a visibility change starts tmr_Load,
' whose tick fills both selector combos, sets lLoaded and only then lets Fillgrid query. Every
' write is queued with pt.SQL.BeginTransaction / Add2Transaction / EndTransaction and is followed
' by a grid refresh. The filter text Fillgrid builds is kept in cW and reused by printing. Import
' reads a tab-separated file and writes one price row per customer and item pair inside a single
' transaction.
Imports Devart.Data.PostgreSql

Public Class frm_t_UgyfelEgyediArak
    ''' <summary>
    ''' Gate for Fillgrid; it stays False until tmr_Load_Tick has filled the combos, so selection
    ''' events raised while the combos are filled run no query.
    ''' </summary>
    Private lLoaded As Boolean = False
    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.Close()
    End Sub
    Private Sub cmd_Felvitel_Click(sender As Object, e As EventArgs) Handles cmd_Felvitel.Click
        Dim fAdd As frm_t_UgyfelEgyediArak_Adatlap
        ErrorProvider1.Clear()
        ' A new price row needs pt_t_ugyfel_id, so without a selected customer the data sheet is
        ' not opened.
        If Usrcmb_Ugyfel.NincsKivalasztva Then
            Exit Sub
        End If


        fAdd = New frm_t_UgyfelEgyediArak_Adatlap
        fAdd.nPt_t_ugyfel_id = Usrcmb_Ugyfel.SelectedValue
        fAdd.StartPosition = FormStartPosition.CenterParent
        If pt.ShowForm(fAdd, fAdd.ToolTip1, Me, sender, True, True) = Windows.Forms.DialogResult.OK Then
            pt.Dolgozom(Me, True)
            Dim t As String
            pt.SQL.BeginTransaction(ToolTip1.GetToolTip(cmd_Felvitel), IsolationLevel.ReadCommitted, Nothing)
            ' Before inserting, rows for the same item and customer whose last day is later than
            ' the day before the new start are cut back to end on that day. Example: new start on
            ' day 10 gives a cut-off of day 9, so a row ending on day 30 now ends on day 9 and
            ' does not overlap the new one. Both statements share one transaction, so the cut and
            ' the insert commit together.
            pt.SQL.Add2Transaction("UPDATE pt_t_tetel_ugyfel_egyediarak SET [Érvényesség utolsó napja]='" & pt.SQL.SqlDatum(fAdd.dtp_Tol.Value.AddDays(-1), True, False) & "' WHERE [pt_t_tetel_id]=" & fAdd.Usrcmb_Tetel.SelectedValue & " AND [pt_t_ugyfel_id]=" & Usrcmb_Ugyfel.SelectedValue & " AND [Érvényesség utolsó napja]>'" & pt.SQL.SqlDatum(fAdd.dtp_Tol.Value.AddDays(-1), True, False) & "'", -1, -1, False, "id")
            t = "INSERT INTO pt_t_tetel_ugyfel_egyediarak SET "
            t &= "[Pénznem]='" & pt.SqlT(fAdd.cmb_Penznem.Text, -1, -1) & "'"
            t &= ",[pt_t_tetel_id]=" & fAdd.Usrcmb_Tetel.SelectedValue
            t &= ",[pt_t_ugyfel_id]=" & Usrcmb_Ugyfel.SelectedValue
            t &= ",[Eladási nettó egységár]=" & pt.SqlSzam(fAdd.nud_NettoEgysegar.Value, False)
            t &= ",[Eladási bruttó egységár]=" & pt.SqlSzam(fAdd.nud_BruttoEgysegar.Value, False)
            t &= ",[Érvényesség első napja]='" & pt.SQL.SqlDatum(fAdd.dtp_Tol.Value, False, False) & "'"
            t &= ",[Érvényesség utolsó napja]='" & pt.SQL.SqlDatum(fAdd.dtp_Ig.Value, True, False) & "'"
            pt.SQL.Add2Transaction(t, -1, -1, False, "id")
            pt.SQL.EndTransaction()

            ' Reloads the grid so the new row shows, then ends the busy state opened by
            ' Dolgozom(Me, True) above.
            Usr_datagridview1.AdatFrissites(False)
            pt.Dolgozom(Me, False)
        End If
    End Sub
    Private Sub cmb_Ugyfel_SelectedIndexChanged(sender As Object, e As EventArgs)
        ErrorProvider1.Clear()
        Fillgrid()
    End Sub
    Private Sub cmb_Tetel_SelectedIndexChanged(sender As Object, e As EventArgs)
        ErrorProvider1.Clear()
        Fillgrid()
    End Sub
    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles chk_LejartakIs.CheckedChanged
        Fillgrid()
    End Sub
    ''' <summary>
    ''' Builds the SELECT from the current combos and checkbox and reloads the grid only when the
    ''' SQL text differs from the previous call's, which the Static cLast remembers across calls.
    ''' lForce clears cLast so an identical query still reloads, which import needs because its data
    ''' changes while the filter stays the same.
    ''' </summary>
    Public Sub Fillgrid(Optional lForce As Boolean = False)
        Static cLast As String = ""
        Dim t As String
        If Not lLoaded Then Exit Sub
        If lForce Then cLast = ""
        t = "SELECT [Számlázási név],[Ügyfélkód],[Adószám],[Megnevezés],[Cikkszám],[Beszerzési nettó egységár],[Beszerzési bruttó egységár],[Ügyfél egyedi nettó egységár],[Ügyfél egyedi bruttó egységár],[Ügyfél egyedi ár pénznem],[Tétel pénzneme],[Pénznem],[Érvényesség első napja],[Érvényesség utolsó napja],[Tétel ID],[Ügyfél ID],[id] FROM pt_v_t_tetel_ugyfel_egyediarak "
        ' cW is a form field and is rebuilt from scratch here; cmd_Nyomtatas_Click reads it later,
        ' so the printout follows the last filter Fillgrid built.
        cW = ""

        ' A selected value of 0 or less adds no condition. Example: customer 5, item 12, expired
        ' hidden gives "[pt_t_ugyfel_id]=5 AND [pt_t_tetel_id]=12 AND [Érvényesség utolsó
        ' napja]>NOW() ".
        If Usrcmb_Ugyfel.SelectedValue > 0 Then
            cW += IIf(cW = "", "", "AND ") & "[pt_t_ugyfel_id]=" & Usrcmb_Ugyfel.SelectedValue & " "
        End If
        If Usrcmb_Tetel.SelectedValue > 0 Then
            cW += IIf(cW = "", "", "AND ") & "[pt_t_tetel_id]=" & Usrcmb_Tetel.SelectedValue & " "
        End If

        ' Only the Unchecked state hides rows whose last valid day is not after the current time;
        ' Checked and Indeterminate both show all rows.
        If chk_LejartakIs.CheckState = CheckState.Unchecked Then
            cW += IIf(cW = "", "", "AND ") & "[Érvényesség utolsó napja]>NOW() "
        End If
        If cW <> "" Then
            t &= "WHERE " & cW
        End If
        t &= "ORDER BY [Számlázási név],[Megnevezés],[Cikkszám] "
        ' The busy state is still cleared when the reload is skipped, because callers may have
        ' switched it on before calling.
        If cLast = t Then
            pt.Dolgozom(Me, False)
            Exit Sub
        End If
        cLast = t
        Usr_datagridview1.Adatfeltoltes(t, Nothing, "", Nothing, Nothing, "", "", "", "", False)
        pt.Dolgozom(Me, False)
    End Sub
    Dim cW As String = ""
    Private Sub frm_t_UgyfelEgyediArak_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    End Sub
    Private Sub frm_t_UgyfelEgyediArak_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' Each visibility change, hiding included, re-arms the timer; the tick disables it again,
        ' so the combo fill runs once per change.
        tmr_Load.Enabled = True
    End Sub

    Private Sub cmd_Torles_Click(sender As Object, e As EventArgs) Handles cmd_Torles.Click
        Dim nMaxCol As Integer
        ' A non-positive id means there is no current grid row to act on.
        If Usr_datagridview1.GetID("id") <= 0 Then Exit Sub

        ' With no whole row selected, the current row is selected so the confirmation count and
        ' the delete loop cover it.
        If Usr_datagridview1.DataGridView1.SelectedRows.Count = 0 Then
            Usr_datagridview1.DataGridView1.CurrentRow.Selected = True
        End If

        If Not pt_MsgBox.MsgBox(ToolTip1.GetToolTip(sender) & vbCrLf & pt_dic.x("Sorok száma:") & " " & Usr_datagridview1.DataGridView1.SelectedRows.Count, vbQuestion + vbYesNo, Me.Text) = vbYes Then
            Exit Sub
        End If
        pt.Dolgozom(Me, True)
        ' The id is read from the last cell of each selected row, matching Fillgrid's SELECT,
        ' where [id] is the last column.
        nMaxCol = Usr_datagridview1.DataGridView1.SelectedRows(0).Cells.Count - 1
        'Sajátok törlése
        pt.SQL.BeginTransaction(ToolTip1.GetToolTip(sender), IsolationLevel.ReadCommitted, Nothing)
        ' Every selected row gets its own DELETE limited to one row, all inside the transaction
        ' opened above, so they commit or fail together.
        For j As Integer = 0 To Usr_datagridview1.DataGridView1.SelectedRows.Count - 1
            pt.SQL.Add2Transaction("DELETE FROM pt_t_tetel_ugyfel_egyediarak WHERE [id]=" & Usr_datagridview1.DataGridView1.SelectedRows(j).Cells(nMaxCol).Value & " " & "LIMIT 1", -1, -1, False, "id")
        Next
        pt.SQL.EndTransaction()
        Usr_datagridview1.AdatFrissites(False)
        pt.Dolgozom(Me, False)
    End Sub

    Private Sub cmd_Modositas_Click(sender As Object, e As EventArgs) Handles cmd_Modositas.Click
        Dim fMod As frm_t_UgyfelEgyediArak_Adatlap
        If Usr_datagridview1.GetID("id") <= 0 Then
            Exit Sub
        End If


        Dim x As DataTable
        fMod = New frm_t_UgyfelEgyediArak_Adatlap
        ' The data sheet needs the customer id, which is read from the table by the row id;
        ' Rows(0) expects that row to exist.
        x = pt.SQL.Sql2DataTable("SELECT pt_t_ugyfel_id FROM pt_t_tetel_ugyfel_egyediarak WHERE [id]=" & Usr_datagridview1.GetID("id") & " LIMIT 1", False, Nothing)
        fMod.nPt_t_ugyfel_id = x.Rows(0).Item("pt_t_ugyfel_id")
        x.Dispose()

        fMod.nPt_t_tetel_ugyfel_egyediarak_id = Usr_datagridview1.GetID("id")
        If pt.ShowForm(fMod, fMod.ToolTip1, Me, sender, True, True) = Windows.Forms.DialogResult.OK Then
            ' Only item, prices and the two dates are written; customer and currency keep their
            ' stored values, and unlike insertion no other row's validity range is adjusted.
            pt.SQL.BeginTransaction(ToolTip1.GetToolTip(cmd_Modositas), IsolationLevel.ReadCommitted, Nothing)
            Dim t As String
            t = "UPDATE pt_t_tetel_ugyfel_egyediarak SET "
            t &= "[pt_t_tetel_id]=" & fMod.Usrcmb_Tetel.SelectedValue
            t &= ",[Eladási nettó egységár]=" & pt.SqlSzam(fMod.nud_NettoEgysegar.Value, False)
            t &= ",[Eladási bruttó egységár]=" & pt.SqlSzam(fMod.nud_BruttoEgysegar.Value, False)
            t &= ",[Érvényesség első napja]='" & pt.SQL.SqlDatum(fMod.dtp_Tol.Value, False, False) & "'"
            t &= ",[Érvényesség utolsó napja]='" & pt.SQL.SqlDatum(fMod.dtp_Ig.Value, True, False) & "'"
            t &= "WHERE [id]=" & Usr_datagridview1.GetID("id") & " LIMIT 1"
            pt.SQL.Add2Transaction(t, -1, -1, False, "id")
            pt.SQL.EndTransaction()
            Usr_datagridview1.AdatFrissites(False)
        End If
    End Sub

    Private Sub cmd_Nyomtatas_Click(sender As Object, e As EventArgs) Handles cmd_Nyomtatas.Click
        Dim cSQL As String
        ' Uses cW from the last Fillgrid, so the printed rows match the grid's last loaded filter,
        ' with fewer columns and ordering.
        cSQL = "SELECT [Számlázási név],[Megnevezés],[Eladási nettó egységár],[Pénznem],[Érvényesség első napja],[Érvényesség utolsó napja] FROM pt_v_t_tetel_ugyfel_egyediarak "

        If cW <> "" Then
            cSQL &= "WHERE " & cW
        End If
        cSQL &= "ORDER BY [Számlázási név],[Megnevezés] "

        ' Three label/value pairs (indices 0 to 2) describe the active filters on the printout,
        ' read from the controls' current text.
        Dim cFeltetelek(2) As cls_printing.str_CimkeAdattal
        cFeltetelek(0).cCimke = Usrcmb_Ugyfel.lbl_Kivalaszt.Text
        cFeltetelek(0).cErtek = Usrcmb_Ugyfel.cmb_Kivalaszt.Text
        cFeltetelek(1).cCimke = Usrcmb_Tetel.lbl_Kivalaszt.Text
        cFeltetelek(1).cErtek = Usrcmb_Tetel.cmb_Kivalaszt.Text
        cFeltetelek(2).cCimke = chk_LejartakIs.Text & ":"
        cFeltetelek(2).cErtek = IIf(chk_LejartakIs.CheckState = CheckState.Checked, pt_dic.x("Igen"), pt_dic.x("Nem"))

        pt_print.Sql2Print(cSQL, Me.Text, cFeltetelek, "", Nothing, False, Nothing, Nothing, False, Nothing, 0, False, Nothing, "", Nothing, False, "")
    End Sub

    Private Sub tmr_Load_Tick(sender As Object, e As EventArgs) Handles tmr_Load.Tick
        tmr_Load.Enabled = False
        pt.FillUgyfelCombo(Usrcmb_Ugyfel, True, "", "")
        pt.TetelKivalasztoIni(Usrcmb_Tetel, True, 0, False, False, 0, 1.0, False, False, 0)
        lLoaded = True
        ' Import both inserts and updates rows, so it is enabled only when the add, delete and
        ' modify buttons are all enabled.
        If cmd_Felvitel.Enabled And cmd_Torles.Enabled And cmd_Modositas.Enabled Then
            cmd_Import.Enabled = True
        Else
            cmd_Import.Enabled = False
        End If

        Fillgrid()
    End Sub

    Private Sub cmd_Import_Click(sender As Object, e As EventArgs) Handles cmd_Import.Click
        Dim cHeader() As String
        Dim cSor() As String
        Dim fsr As IO.StreamReader = Nothing
        Dim cKeresettElementOsszehasonlitas As String
        Dim T10 As DataTable, dt_ugyfel As DataTable, dt_tetel As DataTable
        Dim c_SQl As String
        Dim i_Count As Integer
        Dim n_AzonositoOszlop As Integer = -1, n_AdatOszlop As Integer = -1
        Dim n_UfKodOszlop As Integer = -1

        ' The item-matching column comes from a setting, defaulting to "Megnevezés"; the same name
        ' is the required file header and the column of pt_v_t_tetel searched for each line.
        cKeresettElementOsszehasonlitas = pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_cmb_TetelKivalasztasaUjBizonylatKeszitesekor", "")
        If cKeresettElementOsszehasonlitas = "" Then
            cKeresettElementOsszehasonlitas = "Megnevezés"
        End If

        ' The Then branch is empty: any answer but Yes ends the handler without opening a file.
        If pt_MsgBox.MsgBox(ToolTip1.GetToolTip(cmd_Import) & vbCrLf & "A fájl kötelező tartalma: 'Ügyfélkód', '" & cKeresettElementOsszehasonlitas & "', 'Eladási nettó egységár'. Fájl formátuma tabulátorral tagolt szöveges, UTF8." & vbCrLf & vbCrLf & "Továbba fájl nyitásához?", vbYesNo + vbQuestion, cmd_Import.Text) <> vbYes Then
        Else
            Dim dialog As New OpenFileDialog()
            If dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                pt.Dolgozom(Me, True)
                fsr = My.Computer.FileSystem.OpenTextFileReader(dialog.FileName)
                ' The first line is the header. Each header is compared after pt.UA, the customer
                ' code against an uppercase literal and the other two against pt.UA of their
                ' names; with duplicate headers the last match wins.
                cHeader = Split(fsr.ReadLine(), Chr(9))
                For i = 0 To UBound(cHeader)
                    If pt.UA(cHeader(i), -1) = "ÜGYFÉLKÓD" Then n_UfKodOszlop = i
                    If pt.UA(cHeader(i), -1) = pt.UA(cKeresettElementOsszehasonlitas, -1) Then n_AzonositoOszlop = i
                    If pt.UA(cHeader(i), -1) = pt.UA("Eladási nettó egységár", -1) Then n_AdatOszlop = i
                Next
                If n_UfKodOszlop = -1 Or n_AzonositoOszlop = -1 Or n_AdatOszlop = -1 Then
                    Call pt.HibaUz("Egy vagy több kötelező adat oszlop hiányzik!", Nothing, False, False, False, "")
                    GoTo Track_Exit2
                End If

                ' The transaction starts only after the header is valid. Every later failure jumps
                ' to Track_Exit2, which cancels it, so one bad line discards all lines before it.
                pt.SQL.BeginTransaction(cmd_Import.Text, IsolationLevel.ReadCommitted, Nothing)
                i_Count = 0
                Dim nSorIndex As Integer = 0
                'A hátralévő sorok
                Do Until fsr.EndOfStream
                    nSorIndex += 1
                    cSor = Split(fsr.ReadLine(), Chr(9))
                    ' Each line must split into as many fields as the header. An empty trailing
                    ' line yields a single field and aborts the import unless the header has one
                    ' column.
                    If UBound(cSor) <> UBound(cHeader) Then
                        Call pt.HibaUz("A sor eltérő számú oszlopot tartalmaz mint a fejléc." & " Sor: " & nSorIndex, Nothing, False, False, False, "")
                        GoTo Track_Exit2
                    End If
                    If pt.Strim(cSor(n_AzonositoOszlop), "", False) <> "" Then
                        ' An item that is not found aborts and rolls back the whole import without
                        ' a message.
                        T10 = pt.SQL.Sql2DataTable("SELECT [id],[ÁFA kulcs],[Pénznem] FROM pt_v_t_tetel WHERE [" & cKeresettElementOsszehasonlitas & "]='" & pt.SqlT(cSor(n_AzonositoOszlop), -1, -1) & "'" & "LIMIT 1", False, Nothing)
                        If T10.Rows.Count = 0 Then GoTo Track_Exit2
                    Else
                        Call pt.HibaUz("Hiányzó tétel." & " Sor: " & nSorIndex, Nothing, False, False, False, "")
                        GoTo Track_Exit2
                    End If

                    If pt.Strim(cSor(n_UfKodOszlop), "", False) <> "" Then
                        dt_ugyfel = pt.SQL.Sql2DataTable("SELECT [id] FROM pt_t_ugyfel WHERE [Ügyfélkód]='" & pt.SqlT(cSor(n_UfKodOszlop), -1, -1) & "' LIMIT 1", False, Nothing)
                        ' This branch is empty: an unknown customer code does not abort, and the
                        ' count check below skips the line.
                        If dt_ugyfel.Rows.Count = 0 Then
                        End If
                    Else
                        Call pt.HibaUz("Hiányzó ügyfélkód." & " Sor: " & nSorIndex, Nothing, False, False, False, "")
                        GoTo Track_Exit2
                    End If

                    If dt_ugyfel.Rows.Count = 1 And T10.Rows.Count = 1 Then
                        ' The pair's existing row is looked up through the transaction call; none
                        ' found builds an INSERT starting today, else an UPDATE of that single
                        ' row.
                        dt_tetel = pt.SQL.Sql2DataTableTranzakcioban("SELECT * FROM pt_t_tetel_ugyfel_egyediarak WHERE [pt_t_tetel_id]=" & T10.Rows(0)("id") & " " & "AND [pt_t_ugyfel_id]=" & dt_ugyfel.Rows(0)("id") & " " & "LIMIT 1")

                        c_SQl = ""
                        If dt_tetel.Rows.Count = 0 Then
                            c_SQl &= "INSERT INTO pt_t_tetel_ugyfel_egyediarak SET "
                            c_SQl &= "[pt_t_tetel_id]=" & T10.Rows(0)("id") & ","
                            c_SQl &= "[pt_t_ugyfel_id]=" & dt_ugyfel.Rows(0)("id") & ","
                            c_SQl &= "[Érvényesség első napja]=NOW(),"
                        Else
                            c_SQl &= "UPDATE pt_t_tetel_ugyfel_egyediarak SET "
                        End If
                        c_SQl &= "[Eladási nettó egységár]=" & pt.SqlSzam(pt.Sval(cSor(n_AdatOszlop)), False) & ","
                        ' Gross is derived from the file's net price with the item's VAT rate via
                        ' pt.Brutto; currency comes from the item, and the last day is set to the
                        ' far-future constant so the price stays open-ended.
                        c_SQl &= "[Eladási bruttó egységár]=" & pt.SqlSzam(pt.Brutto(pt.Sval(cSor(n_AdatOszlop)), T10.Rows(0)("ÁFA kulcs")), False) & ","
                        c_SQl &= "[Érvényesség utolsó napja]='" & pt.SQL.SqlDatum(New Date(9999, 12, 31), True, False) & "',"
                        c_SQl &= "[Pénznem]='" & pt.SqlT(T10.Rows(0)("Pénznem"), -1, -1) & "' "

                        ' Only the UPDATE gets a WHERE clause; the INSERT form uses SET alone.
                        If dt_tetel.Rows.Count = 1 Then
                            c_SQl &= "WHERE [id]=" & dt_tetel.Rows(0)("id") & " "
                        End If
                        ' i_Count counts queued statements and is reported only after a successful
                        ' commit.
                        i_Count += 1
                        pt.SQL.Add2Transaction(c_SQl, -1, -1, False, "id")
                    End If
                Loop
                ' The grid reload is forced because the filter text is unchanged even though the
                ' data changed.
                If pt.SQL.EndTransaction Then
                    Fillgrid(True)
                    pt_MsgBox.MsgBox("Kész: " & ToolTip1.GetToolTip(cmd_Import) & vbCrLf & "Felvitt / módosított sorok száma: " & i_Count, vbInformation + vbOKOnly, Me.Text)
                End If

                pt.Dolgozom(Me, False)
                ' The reader is closed here on the normal path; failure paths close it at
                ' Track_Exit2.
                fsr.Close()
            End If
        End If
        Exit Sub
' Shared exit for every import failure: cancels the transaction, clears the busy state and closes
' the reader if it was opened.
Track_Exit2:
        pt.SQL.CancelTransaction()
        pt.Dolgozom(Me, False)
        If Not IsNothing(fsr) Then fsr.Close()
    End Sub

    Private Sub Usrcmb_Ugyfel_Load(sender As Object, e As EventArgs) Handles Usrcmb_Ugyfel.Load
    End Sub

    Private Sub Usrcmb_Ugyfel_SelectedValueChanged(sender As Object, e As EventArgs) Handles Usrcmb_Ugyfel.SelectedValueChanged
        Dim x As DataTable
        ' Cleared first so choosing no customer, or one without a usable default, leaves the box
        ' empty.
        txt_UfPenznem.Text = ""
        If pt.Sval(Usrcmb_Ugyfel.SelectedValue) > 0 Then
            x = pt.SQL.Sql2DataTable("SELECT [Alapértelmezett pénznem] FROM pt_v_t_ugyfel WHERE [id]=" & pt.Sval(Usrcmb_Ugyfel.SelectedValue) & " LIMIT 1", False, Nothing)
            If x.Rows.Count = 1 Then
                ' The default currency is shown only when its trimmed text is exactly three
                ' characters long.
                If pt.Strim(x.Rows(0)("Alapértelmezett pénznem"), "", False).Length = 3 Then
                    txt_UfPenznem.Text = pt.Strim(x.Rows(0)("Alapértelmezett pénznem"), "", False)
                End If
            End If
        End If

    End Sub
End Class
