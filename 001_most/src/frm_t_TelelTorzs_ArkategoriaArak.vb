''' <summary>
''' Shows every active item with one extra price column per active price category, and imports
''' category prices from a file. Showing the form starts a one-shot timer. The timer fills the
''' item-group combo, checks that at least one active price category exists, and calls FillGrid.
''' FillGrid builds one SQL query with a LEFT JOIN per category, and it skips the reload when the
''' query text matches the last one stored in cESQL. The import reads a tab-separated file inside
''' one transaction and writes each price through ArkategoriaRogzitese. The edit and multiply
''' buttons open dialogs and then refresh the grid.
''' </summary>
Public Class frm_t_TelelTorzs_ArkategoriaArak

    Private Sub cmd_Megsem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Megsem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Filled by the timer tick as the bracketed, comma-separated list of active category names, in
    ''' display-weight order; for example, categories A and B give "[A],[B]".
    ''' </summary>
    Private cArkategoriaMezokSql As String
    Private Sub frm_t_TelelTorzs_ArkategoriaArak_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub


    Private Sub frm_t_TelelTorzs_ArkategoriaArak_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        If Me.Visible Then
            ' Loading is deferred to the timer, so it starts each time the form becomes visible
            ' rather than in Load.
            tmr_Load.Enabled = True
        End If

    End Sub

    Private Sub tmr_Load_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmr_Load.Tick
        ' The timer is switched off first so that the loading runs only once per showing.
        tmr_Load.Enabled = False

        Dim dt As DataTable

        FillTetelCsoportCombo(cmb_TetelCsoport, True)

        dt = SQL.Sql2DataTable("SELECT [Árkategória] FROM pt_t_arkategoria_csoport WHERE [Aktív]=TRUE ORDER BY [Súly a megjelenítéshez]")

        ' With no active category there are no price columns to show, so the form closes and only
        ' then shows the warning.
        If dt.Rows.Count = 0 Then
            Me.Close()
            MsgBox("Nincs aktív megjeleníthető árkategória csoport.", vbExclamation)
            Exit Sub
        End If

        cArkategoriaMezokSql = ""

        For i As Integer = 0 To dt.Rows.Count - 1
            cArkategoriaMezokSql += "[" & Strim(dt.Rows(i).Item("Árkategória"), "", False) & "]"
            If Not i = dt.Rows.Count - 1 Then
                cArkategoriaMezokSql += ","
            End If
        Next

        FillGrid()

    End Sub

    Public Sub FillGrid()


        Dim cSqk As String
        Dim dt As DataTable =
        SQL.Sql2DataTable("SELECT * FROM pt_t_arkategoria_csoport WHERE [Aktív]=TRUE ORDER BY [Súly a megjelenítéshez]")
        Dim cJoin As String = ""
        Dim SelectMezok As String = ""

        ' Each active category i gets the join alias kategoria{i} and a column named "category
        ' currency". For example, row 0 with category Retail, currency HUF and id 5 yields [Retail
        ' HUF] and joins on kategoria0.pt_t_arkategoria_csoport_id=5. A LEFT JOIN is used, so
        ' items without a price in that category still appear, with an empty cell.
        For i As Integer = 0 To dt.Rows.Count - 1
            SelectMezok += "kategoria" & i & ".[Eladási nettó egységár] AS [" & Strim(dt.Rows(i).Item("Árkategória"), "", False) & " " & Strim(dt.Rows(i).Item("Pénznem"), "", False) & "], "
            cJoin += "LEFT JOIN pt_t_tetel_arkategoria_csoport AS kategoria" & i & " ON kategoria" & i & ".pt_t_tetel_id=pt_v_t_tetel.id AND  kategoria" & i & ".pt_t_arkategoria_csoport_id=" & dt.Rows(i).Item("id") & " "

            ' The number mask gets as many decimal zeros as nEgységárTizedesekSzáma; a value of 2
            ' gives "### ### ### ##0.00".
            Usr_datagridview1.OszlopFormazasaEgyedi(Strim(dt.Rows(i).Item("Árkategória"), "", False) & " " & Strim(dt.Rows(i).Item("Pénznem"), "", False), "### ### ### ##0." & Repeat("0", nEgységárTizedesekSzáma))

        Next

        Dim cWhere As String = ""

        ' cWhere starts empty, so the first condition gets no AND. Because the active-item filter
        ' is always added, the WHERE keyword is always present as well.
        cWhere = cWhere & IIf(cWhere <> "", "AND ", "") & "pt_v_t_tetel.[Aktív]=TRUE "
        ' The group filter is added only when the combo value converts to a positive number; an
        ' empty or zero selection lists all groups.
        If (Sval(cmb_TetelCsoport.SelectedValue) > 0) Then
            cWhere = cWhere & IIf(cWhere <> "", "AND ", "") & "[pt_t_tetel_csoport_id]=" & cmb_TetelCsoport.SelectedValue & " "
        End If

        If cWhere <> "" Then
            cWhere = "WHERE " & cWhere
        End If

        ' SelectMezok ends with ", ", which is why the final pt_v_t_tetel.id column follows it
        ' directly to close the select list.
        cSqk = "SELECT [Megnevezés],[Tétel csoport]," & OpcionalisTetelMezok() & " pt_v_t_tetel.[Eladási nettó egységár],pt_v_t_tetel.[Eladási bruttó egységár],pt_v_t_tetel.id AS [Tétel ID],[ÁFA kulcs], pt_v_t_tetel.id AS pt_t_tetel_id," & SelectMezok & "pt_v_t_tetel.id FROM pt_v_t_tetel " & cJoin & " " & cWhere


        ' cESQL holds the last loaded query, so an unchanged query does not reload the grid. The
        ' import clears cESQL before calling FillGrid to force a reload after the prices change.
        If cESQL = cSqk Then Exit Sub
        cESQL = cSqk
        Usr_datagridview1.Adatfeltoltes(cSqk, , , , , , , , , False)

    End Sub

    Private Sub cmd_Modositas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Modositas.Click
        Dim nId As Integer = Usr_datagridview1.GetID("id")

        ' Nothing is selected or the row has no id, so no dialog opens.
        If nId <= 0 Then Exit Sub

        Dim frm As New frm_t_TelelTorzs_ArkategoriaArak_Adatlap
        frm.nPt_t_tetel_id = nId
        frm.Text = ToolTip1.GetToolTip(sender)

        Dim ret As System.Windows.Forms.DialogResult

        ret = ShowForm(frm, ToolTip1, Me, , True)

        ' The grid is refreshed only when the dialog returns OK.
        If ret = Windows.Forms.DialogResult.OK Then
            Usr_datagridview1.AdatFrissites(False)
        End If
    End Sub

    Private cESQL As String = ""

    Private Sub cmd_Import_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Import.Click
        ' When Fejlesztes() returns False, runtime errors and the Err.Raise calls below jump to
        ' hiba. Otherwise they propagate out of the handler.
        If Not Fejlesztes() Then
            On Error GoTo hiba
        End If

        Dim cMsg As String

        Dim nSorSzam As Integer = 0

        Dim objReader As System.IO.StreamReader = Nothing

        Dim cTetelAzonosito As String

        ' The item is matched on a column chosen by a stored setting, with Megnevezés as the
        ' default. The same name is shown to the user and used as the lookup column.
        cTetelAzonosito = EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_cmb_TetelKivalasztasaUjBizonylatKeszitesekor")

        If cTetelAzonosito = "" Then cTetelAzonosito = "Megnevezés"

        cMsg = "Az adatoknak tabulátorral tagolt UTF8 kódolású fejléces szöveges állományban kell lenniük. A mezők sorrendje a következő (mind kötelező): " & cTetelAzonosito & ", Árkategória megnevezése, Pénznem, Nettó eladási ár."

        If MsgBox(ToolTip1.GetToolTip(sender) & cMsg, vbQuestion + vbYesNo, R(cmd_Import.Text)) = vbYes Then

            Dim ofd As New OpenFileDialog

            If ofd.ShowDialog() = DialogResult.OK Then

                Dolgozom(Me, True)

                Dim dt, dtArkategoria As DataTable

                dtArkategoria = SQL.Sql2DataTable("SELECT * FROM pt_t_arkategoria_csoport WHERE [Aktív]=TRUE")

                objReader = My.Computer.FileSystem.OpenTextFileReader(ofd.FileName(), System.Text.Encoding.UTF8)
                Dim ln As String

                ' The first line is the header and is skipped.
                If Not objReader.EndOfStream Then
                    objReader.ReadLine()
                End If

                Dim oSor As Array
                Dim nSor As Integer
                Dim nArkategoriaSorszam As Integer

                ' All rows are written in one transaction, so an error on any line leads to hiba,
                ' which cancels the whole import.
                SQL.BeginTransaction("Árak rögzítése")

                nSorSzam = 0

                While Not objReader.EndOfStream

                    nSorSzam += 1
                    ln = objReader.ReadLine()

                    oSor = Split(ln, vbTab)

                    ' At least four tab-separated fields (indexes 0 to 3) are required; any extra
                    ' fields are ignored.
                    If UBound(oSor) < 3 Then
                        Err.Raise(1, , "Ez a sor nem tartalmaz elég oszlopot: " & vbNewLine & ln)
                    End If

                    If Strim(oSor(0), "", False) = "" Then
                        Err.Raise(1, , "Ebben a sorban " & cTetelAzonosito & " hiányzik: " & vbNewLine & ln)
                    End If

                    nArkategoriaSorszam = -1

                    ' Both the category name and the currency must match after UA conversion, and
                    ' the first matching category row wins.
                    For nSor = 0 To dtArkategoria.Rows.Count - 1
                        If UA(dtArkategoria.Rows(nSor).Item("Árkategória"), -1) = UA(oSor(1), -1) And UA(dtArkategoria.Rows(nSor).Item("Pénznem"), -1) = UA(oSor(2), -1) Then
                            nArkategoriaSorszam = nSor

                            Exit For
                        End If
                    Next nSor

                    If nArkategoriaSorszam = -1 Then
                        Err.Raise(1, , "Ismeretlen árkategória/pénznem ebben a sorban: " & vbNewLine & ln)
                    End If


                    ' The item is looked up by the configured identifier column, and only the
                    ' first match is used.
                    dt = SQL.Sql2DataTable("SELECT [id] FROM pt_t_tetel WHERE [" & cTetelAzonosito & "]='" & SqlT(oSor(0)) & "' LIMIT 1")

                    If dt.Rows.Count = 0 Then
                        ' Answering Yes skips this line and keeps the transaction going; No aborts
                        ' the import through the error handler. nSorSzam has already been
                        ' incremented, so skipped lines are included in the final count.
                        If MsgBox("Ismeretlen tétel ebben a sorban: " & vbNewLine & ln & vbNewLine & vbNewLine & "Folytatás?", vbYesNo + vbQuestion, "Hiba") = vbYes Then
                            'folytatódik
                        Else
                            Err.Raise(1, , "Ismeretlen tétel ebben a sorban: " & vbNewLine & ln)
                        End If
                    Else
                        ' The fourth field is converted with Sval; a value of 0 makes
                        ' ArkategoriaRogzitese delete the stored price.
                        ArkategoriaRogzitese(dt.Rows(0).Item("id"), dtArkategoria.Rows(nArkategoriaSorszam).Item("id"), Sval(oSor(3)))
                    End If

                End While

                objReader.Close()

                ' The grid reload and the summary message happen only if committing the
                ' transaction succeeds.
                If SQL.EndTransaction() Then
                    cESQL = ""
                    FillGrid()
                    pt_MsgBox.MsgBox("A fájl feldolgozása kész, összesen " & nSorSzam & " ár került feldolgozásra.", MsgBoxStyle.Information, Me.Text)
                End If

                Dolgozom(Me, False)

            End If
        End If

        Exit Sub
hiba:
        ' The handler closes the file if it was opened, rolls back the queued statements, and
        ' clears the busy state. It then reports nSorSzam, which is the data line number counted
        ' from 1 after the header.
        If objReader IsNot Nothing Then objReader.Close()
        SQL.CancelTransaction()
        Dolgozom(Me, False)
        HibaUz("A fájl feldolgozása nem sikerült. Sor: " & nSorSzam, Err.GetException(), False)
    End Sub

    ''' <summary>
    ''' The statements are only queued into the open transaction with Add2Transaction. A price of 0
    ''' removes the item/category pair. Any other price first checks with a direct query whether the
    ''' pair exists, then inserts or updates it with the current time and the id from the first row
    ''' of pt.dtPt_v_t_felhasznalo.
    ''' </summary>
    Public Sub ArkategoriaRogzitese(nPt_t_tetel_id As Integer, nPt_t_arkategoria_csoport_id As Integer, nNettoAr As Double)
        Dim dt As DataTable

        If nNettoAr = 0 Then
            SQL.Add2Transaction("DELETE FROM pt_t_tetel_arkategoria_csoport WHERE [pt_t_tetel_id]=" & nPt_t_tetel_id & " AND pt_t_arkategoria_csoport_id=" & nPt_t_arkategoria_csoport_id & " LIMIT 1", , , False, "id")
        Else
            dt = SQL.Sql2DataTable("SELECT [id] FROM pt_t_tetel_arkategoria_csoport WHERE [pt_t_tetel_id]=" & nPt_t_tetel_id & " AND pt_t_arkategoria_csoport_id=" & nPt_t_arkategoria_csoport_id & " LIMIT 1")

            If dt.Rows.Count = 0 Then
                SQL.Add2Transaction("INSERT INTO pt_t_tetel_arkategoria_csoport SET [pt_t_tetel_id]=" & nPt_t_tetel_id & ",[pt_t_arkategoria_csoport_id]=" & nPt_t_arkategoria_csoport_id & ",[Eladási nettó egységár]=" & SqlSzam(nNettoAr) & ",[Dátum]=NOW(),[pt_t_felhasznalo_id]=" & pt.dtPt_v_t_felhasznalo.Rows(0).Item("id"), , , False, "id")
            Else
                SQL.Add2Transaction("UPDATE pt_t_tetel_arkategoria_csoport SET [pt_t_tetel_id]=" & nPt_t_tetel_id & ",[pt_t_arkategoria_csoport_id]=" & nPt_t_arkategoria_csoport_id & ",[Eladási nettó egységár]=" & SqlSzam(nNettoAr) & ",[Dátum]=NOW(),[pt_t_felhasznalo_id]=" & pt.dtPt_v_t_felhasznalo.Rows(0).Item("id") & " " &
                                    "WHERE [id]=" & dt.Rows(0).Item("id") & " " &
                                    "LIMIT 1", , , False, "id")
            End If

        End If

    End Sub


    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        ErrorProvider1.Clear()

        ' If no row is selected but the grid has exactly one row, that row is selected so that the
        ' check below can pass.
        Usr_datagridview1.HaNincsKijelolveSorDeVanEgySoraAkkorJeloljeKiAzAktualist()

        If Usr_datagridview1.DataGridView1.SelectedRows.Count = 0 Then
            SetError(Usr_datagridview1, ErrorProvider1, pt_dic.x("Nincs kijelölve egyetlen sor sem."))
        Else
            Dim frm As New frm_t_TelelTorzs_ArkategoriaArak_SzorzasAdatlap
            frm.grd = Usr_datagridview1
            Dim ret As DialogResult = ShowForm(frm, ToolTip1, Me, sender)

            ' ret is tested as a number, so any dialog result other than None triggers the
            ' refresh.
            If ret Then
                Dolgozom(Me, True)
                Usr_datagridview1.AdatFrissites(False)
                Dolgozom(Me, False)
            End If

        End If
    End Sub

    Private Sub cmb_TetelCsoport_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_TetelCsoport.SelectedIndexChanged
        ' Changing the group rebuilds the query; the cESQL check in FillGrid avoids a reload when
        ' the resulting SQL is the same.
        Me.FillGrid()
    End Sub

End Class
