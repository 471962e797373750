' A Windows form that lists variable items from the pt_v_cssz_valtozotetelek view, optionally
' filtered by the customer group picked in cmb_UgyfelCsoport. It also lets the user add, edit,
' delete, clear the invoiced flag on, or bulk-import those items. Load fills the group combo
' first, then sets lLoaded, and only then calls FillGrid. Every later change of the combo refills
' the grid and the customer count. Each bulk change is sent as one transaction, and the grid is
' refreshed only when EndTransaction reports success.
Option Explicit On

Public Class frm_cssz_Valtozotetelek
    ''' <summary>
    ''' Stays False until the combo has been filled, so a SelectedIndexChanged raised while
    ''' Sql2ComboBox populates the list does not run FillGrid's queries early.
    ''' </summary>
    Private lLoaded As Boolean = False

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.Close()
    End Sub

    Private Sub frm_cssz_Valtozotetelek_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The rest of the form treats a SelectedValue of zero or less as "no group chosen". In
        ' that case the grid and the count are not filtered, and the add, edit and import actions
        ' are refused.
        pt.SQL.Sql2ComboBox("SELECT DISTINCT [Ügyfél csoport elnevezése],[id] FROM pt_cssz_ugyfelcsoport ORDER BY [Ügyfél csoport elnevezése]", cmb_UgyfelCsoport, Nothing, True, "", "Összes")
        lLoaded = True

        FillGrid()
    End Sub

    Private Sub FillGrid()
        ' Returns at once until Load has finished filling the combo.
        If lLoaded = False Then Exit Sub

        pt.Dolgozom(Me, True)

        ' With group 7 selected this counts only the rows of pt_cssz_ugyfelcsoport_ugyfel where
        ' pt_cssz_ugyfelcsoport_id=7. With no group selected it counts every membership row in the
        ' table.
        Dim dt As DataTable = pt.SQL.Sql2DataTable("SELECT COUNT(*) FROM pt_cssz_ugyfelcsoport_ugyfel " & IIf(cmb_UgyfelCsoport.SelectedValue > 0, "WHERE pt_cssz_ugyfelcsoport_id=" & cmb_UgyfelCsoport.SelectedValue, ""), False, Nothing)
        lbl_KivalasztottCsoportUgyfelSzamai.Text = "Kiválasztott ügyfélcsoport ügyfeleinek száma: " & pt.Sval(dt.Rows(0)(0))

        Dim sSQL As String = ""
        sSQL &= "SELECT * FROM pt_v_cssz_valtozotetelek "
        ' "1=1" lets the optional group filter below be added with a plain "AND", whether or not
        ' it is present.
        sSQL &= "WHERE 1=1 "
        If pt.Sval(cmb_UgyfelCsoport.SelectedValue) > 0 Then sSQL &= "AND [pt_cssz_ugyfelcsoport_id]=" & pt.Sval(cmb_UgyfelCsoport.SelectedValue) & " "

        Usr_datagridview1.Adatfeltoltes(sSQL, Nothing, "", Nothing, Nothing, "", "", "", "", False)

        pt.Dolgozom(Me, False)
    End Sub

    ''' <summary>
    ''' Sets [Számlázva] to FALSE on every selected row, asking once for confirmation first.
    ''' </summary>
    Private Sub cmd_Szamlazandorajelol_Click(sender As Object, e As EventArgs) Handles cmd_Szamlazandorajelol.Click
        Usr_datagridview1.HaNincsKijelolveSorDeVanEgySoraAkkorJeloljeKiAzAktualist()
        ' The selection count is read only after the call above, so any row that call selects is
        ' included.
        If Usr_datagridview1.DataGridView1.SelectedRows.Count = 0 Then Exit Sub

        If pt_MsgBox.MsgBox(ToolTip1.GetToolTip(sender) & vbNewLine & pt.K(cmd_Szamlazandorajelol.Text), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, Me.Text) <> vbYes Then Exit Sub

        pt.Dolgozom(Me, True)

        ' All updates go into one transaction, so either every selected row changes or none does.
        pt.SQL.BeginTransaction(cmd_Szamlazandorajelol.Text, IsolationLevel.ReadCommitted, Nothing)
        For I As Integer = 0 To Usr_datagridview1.DataGridView1.SelectedRows.Count - 1
            pt.SQL.Add2Transaction("UPDATE pt_cssz_valtozotetelek SET [Számlázva]=FALSE WHERE [id]=" & Usr_datagridview1.GetIDFromSelectedRows(I, "id"), -1, -1, False, "id")
        Next
        If pt.SQL.EndTransaction() Then Usr_datagridview1.AdatFrissites(False)

        pt.Dolgozom(Me, False)
    End Sub

    Private Sub cmb_UgyfelCsoport_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_UgyfelCsoport.SelectedIndexChanged
        FillGrid()
    End Sub

    Private Sub cmd_Felvitel_Click(sender As Object, e As EventArgs) Handles cmd_Felvitel.Click
        ErrorProvider1.Clear()
        ' A new item needs a group, because the detail form receives the group id and has no other
        ' source for it.
        If cmb_UgyfelCsoport.SelectedValue <= 0 Then
            ErrorProvider1.SetError(cmb_UgyfelCsoport, "Ki kell választani egy csoportot.")
            Exit Sub
        End If

        Dim F As New frm_cssz_Valtozotetelek_Adatlap
        ' An nID of 0 tells the detail form to create a record rather than load one.
        F.nID = 0
        F.nPt_cssz_ugyfelcsoport_id = cmb_UgyfelCsoport.SelectedValue

        If pt.ShowForm(F, ToolTip1, Me, sender, True, False) = Windows.Forms.DialogResult.OK Then
            Usr_datagridview1.AdatFrissites(False)
        End If
    End Sub

    Private Sub cmd_Modositas_Click(sender As Object, e As EventArgs) Handles cmd_Modositas.Click
        ' Editing needs both a current row with a positive id and a chosen group, which is passed
        ' on to the detail form.
        If Usr_datagridview1.GetID("id") <= 0 Then Exit Sub

        If cmb_UgyfelCsoport.SelectedValue <= 0 Then
            ErrorProvider1.SetError(cmb_UgyfelCsoport, "Ki kell választani egy csoportot.")
            Exit Sub
        End If

        Dim F As New frm_cssz_Valtozotetelek_Adatlap
        F.nID = Usr_datagridview1.GetID("id")
        F.nPt_cssz_ugyfelcsoport_id = cmb_UgyfelCsoport.SelectedValue

        If pt.ShowForm(F, ToolTip1, Me, sender, True, False) = Windows.Forms.DialogResult.OK Then
            Usr_datagridview1.AdatFrissites(False)
        End If
    End Sub

    ''' <summary>
    ''' Imports a tab-separated UTF-8 file whose first line names the columns. Columns are found by
    ''' header text, so their order is free. Each later line becomes one INSERT, and all of them go
    ''' into one transaction.
    ''' </summary>
    Private Sub cmd_Import_Click(sender As Object, e As EventArgs) Handles cmd_Import.Click
        ErrorProvider1.Clear()
        If cmb_UgyfelCsoport.SelectedValue <= 0 Then
            pt.SetError(cmb_UgyfelCsoport, ErrorProvider1, "Nincs kiválasztva!")
            Exit Sub
        End If

        Dim sDescription As String = ""
        ' From here, any runtime error jumps to HIBA. That includes the Err.Raise calls for
        ' customers, items or VAT names that cannot be matched.
        On Error GoTo HIBA
        sDescription &= "Az adatok importálása tabulátorral tagolt szöveges, UTF8 kdolású fájlból lehetséges. "
        sDescription &= "A következő oszlopok szükségesek, a sorrend mindegy:" & vbNewLine
        sDescription &= vbNewLine
        sDescription &= "Számlázási név" & vbNewLine
        sDescription &= "Megnevezés" & vbNewLine
        sDescription &= "Megjegyzés" & vbNewLine
        sDescription &= "Mennyiség" & vbNewLine
        sDescription &= "Nettó egységár" & vbNewLine
        sDescription &= "ÁFA neve" & vbNewLine
        sDescription &= vbNewLine
        sDescription &= "Folytatás a fájl kiválasztásával?"

        Dim oFile As System.IO.StreamReader = Nothing
        ' Counts file lines, header included, so the error message reports the file line number. A
        ' failure on the third data line reports Sor=4.
        Dim lSor As Integer = 0
        If pt_MsgBox.MsgBox(sDescription, MsgBoxStyle.Question + MsgBoxStyle.YesNo, Me.Text) = vbYes Then
            Dim o As New OpenFileDialog
            If o.ShowDialog = DialogResult.OK Then
                oFile = New System.IO.StreamReader(o.FileName, System.Text.Encoding.UTF8)

                ' Column indexes stay -1 until the header line has been read.
                Dim cSzamlazasiNev As Integer = -1
                Dim cMegjegyzes As Integer = -1
                Dim cMegnevezes As Integer = -1
                Dim cMennyiseg As Integer = -1
                Dim cNettoEgysegar As Integer = -1
                Dim cAfaNeve As Integer = -1

                pt.SQL.BeginTransaction(cmd_Import.Text, IsolationLevel.ReadCommitted, Nothing)
                Do Until oFile.EndOfStream
                    lSor += 1
                    Dim sorok As String() = Split(oFile.ReadLine, vbTab)
                    ' The first line only maps header names to column positions and inserts
                    ' nothing.
                    If lSor = 1 Then
                        'Fejléc
                        cSzamlazasiNev = pt.TombenKeres(sorok, "Számlázási név", True)
                        cMegjegyzes = pt.TombenKeres(sorok, "Megjegyzés", True)
                        cMegnevezes = pt.TombenKeres(sorok, "Megnevezés", True)
                        cMennyiseg = pt.TombenKeres(sorok, "Mennyiség", True)
                        cNettoEgysegar = pt.TombenKeres(sorok, "Nettó egységár", True)
                        cAfaNeve = pt.TombenKeres(sorok, "ÁFA neve", True)
                    Else
                        Dim sSQL As String = ""
                        sSQL &= "INSERT INTO pt_cssz_valtozotetelek SET "

                        ' Only active customers are matched, by exact billing name. LIMIT 1 takes
                        ' a single row when several match.
                        Dim dt As DataTable = pt.SQL.Sql2DataTableTranzakcioban("SELECT [id] FROM pt_t_ugyfel WHERE [Számlázási név]='" & pt.SqlT(sorok(cSzamlazasiNev), -1, -1) & "' AND [Aktív]=TRUE LIMIT 1")
                        If dt.Rows.Count = 0 Then Err.Raise(1, , "Ügyfél számlázási név nem található a törzsben: " & sorok(cSzamlazasiNev))
                        sSQL += "[pt_t_ugyfel_id]=" & dt.Rows(0)("id") & ","
                        sSQL &= "[Megjegyzés]='" & pt.SqlT(sorok(cMegjegyzes), -1, -1) & "',"
                        ' ILIKE matches the item name case-insensitively. An unknown name stops
                        ' the whole import.
                        Dim dt2 As DataTable = pt.SQL.Sql2DataTableTranzakcioban("SELECT [id] FROM pt_t_tetel WHERE [Megnevezés] ILIKE '" & pt.SqlT(sorok(cMegnevezes), -1, -1) & "' LIMIT 1")
                        If dt2.Rows.Count = 0 Then Err.Raise(1, , "Tétel megnevezés nem található a törzsben: " & sorok(cMegnevezes))
                        sSQL += "[pt_t_tetel_id]=" & dt2.Rows(0)("id") & ","

                        sSQL &= "[Mennyiség]=" & pt.SqlSzam(sorok(cMennyiseg), False) & ","
                        sSQL &= "[Nettó egységár]=" & pt.SqlSzam(sorok(cNettoEgysegar), False) & ","
                        ' Both the VAT id and its rate are read, because the rate is needed to
                        ' derive the gross price.
                        Dim dt3 As DataTable = pt.SQL.Sql2DataTableTranzakcioban("SELECT [id],[ÁFA kulcs] FROM pt_t_afakulcs WHERE [ÁFA neve] ILIKE '" & pt.SqlT(sorok(cAfaNeve), -1, -1) & "' LIMIT 1")
                        If dt3.Rows.Count = 0 Then Err.Raise(1, , "ÁFA neve nem található a törzsben: " & sorok(cAfaNeve))
                        sSQL += "[pt_t_afakulcs_id]=" & dt3.Rows(0)("id") & ","
                        ' The gross unit price is computed here from the file's net price and the
                        ' stored VAT rate, rather than read from the file.
                        Dim dBrutto As Double = pt.Brutto(CDbl(pt.Sval(sorok(cNettoEgysegar))), CDbl(dt3.Rows(0)("ÁFA kulcs")))
                        sSQL &= "[Bruttó egységár]=" & pt.SqlSzam(dBrutto, False) & ","

                        ' This is the last SET assignment, so it ends with a space instead of a
                        ' comma.
                        sSQL += "[pt_cssz_ugyfelcsoport_id]=" & cmb_UgyfelCsoport.SelectedValue & " "

                        pt.SQL.Add2Transaction(sSQL, -1, -1, False, "id")
                    End If
                Loop
                ' Setting oFile to Nothing after closing stops the HIBA handler from closing it a
                ' second time.
                oFile.Close() : oFile = Nothing

                ' The grid refresh and the completion message happen only when the commit
                ' succeeds.
                If pt.SQL.EndTransaction() Then
                    Usr_datagridview1.AdatFrissites(False)
                    pt_MsgBox.MsgBox("Kész: " & ToolTip1.GetToolTip(sender), MsgBoxStyle.Information, Me.Text)
                End If

                pt.Dolgozom(Me, False)
            End If
        End If

        ' Keeps the normal path from falling into the error handler below.
        Exit Sub
HIBA:
        ' Cancels the open transaction, so a failure part-way through leaves none of the file's
        ' rows inserted.
        If pt.SQL.lTransactionActive Then pt.SQL.CancelTransaction()
        If Not IsNothing(oFile) Then oFile.Close()
        pt.HibaUz("Az importálás nem sikerült. Sor=" & lSor, Err.GetException, False, True, False, "")
    End Sub

    ''' <summary>
    ''' Deletes all selected rows inside one transaction after a single confirmation, then refreshes
    ''' the grid only if the commit succeeds.
    ''' </summary>
    Private Sub cmd_Torles_Click(sender As Object, e As EventArgs) Handles cmd_Torles.Click
        Usr_datagridview1.HaNincsKijelolveSorDeVanEgySoraAkkorJeloljeKiAzAktualist()
        If Usr_datagridview1.DataGridView1.SelectedRows.Count = 0 Then Exit Sub

        If pt_MsgBox.MsgBox(ToolTip1.GetToolTip(sender), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, Me.Text) <> vbYes Then Exit Sub

        pt.Dolgozom(Me, True)
        pt.SQL.BeginTransaction(cmd_Torles.Text, IsolationLevel.ReadCommitted, Nothing)
        For I As Integer = 0 To Usr_datagridview1.DataGridView1.SelectedRows.Count - 1
            pt.SQL.Add2Transaction("DELETE FROM pt_cssz_valtozotetelek WHERE [id]=" & Usr_datagridview1.GetIDFromSelectedRows(I, "id"), -1, -1, False, "id")
        Next
        If pt.SQL.EndTransaction() Then Usr_datagridview1.AdatFrissites(False)
        pt.Dolgozom(Me, False)
    End Sub
End Class
