''' <summary>
''' Lets an operator pick a recent, not yet finished document in a combo box and then check scanned
''' item barcodes against that document's lines, storing every scan as a row in
''' pt_m_bizonylat_tetel_csomagolas. VisibleChanged starts tmr_Load, whose single tick fills the
''' counter and the combo and then sets lLoaded. Choosing a number runs BizonylatKivalasztva, which
''' loads dtPt_v_m_bizonylat_tetel and enables the barcode box. Each Enter in that box is checked,
''' written through Naploz and followed by FillGrid, which closes the form once the summed packed
''' quantity equals the summed document quantity. FillGrid and Naploz read row 0 of
''' dtPt_v_m_bizonylat_tetel, so a document must be loaded first.
''' </summary>
Public Class frm_m_CsomagOsszeallitas
    ''' <summary>
    ''' Zero means no packing number has been allocated yet; Naploz sets it on the first logged
    ''' scan, and the count query in the KeyUp handler and the completion UPDATE in FillGrid both
    ''' filter on it.
    ''' </summary>
    Dim nCsomagolasSorszama As Integer = 0
    Private Sub tmr_Load_Tick(sender As Object, e As EventArgs) Handles tmr_Load.Tick
        ' Switching the timer off first makes the tick run once per showing; VisibleChanged turns
        ' it on again each time the form becomes visible.
        tmr_Load.Enabled = False

        VarakozoBizonylatokSzamanakKijelzese()
        lbl_ValasszonKiEgyBizonylatot.BackColor = Color.AntiqueWhite
        txt_TetelVonalkod.Enabled = False
        cmb_BizonylatSorszam.Focus()
        ' Set last so that SelectedIndexChanged events raised while the combo is filled do not
        ' start a document lookup.
        lLoaded = True
    End Sub

    ''' <summary>
    ''' Holds the lines of the chosen document ordered by Sorrend, with one pt_m_bizonylat_fej_id on
    ''' every row; the scan handler, Naploz and FillGrid all rely on it being filled and non-empty.
    ''' </summary>
    Dim dtPt_v_m_bizonylat_tetel As DataTable
    Private Sub frm_m_CsomagOsszeallitas_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Nothing in the class sets this back to False, so it stays True after the first tick.
    ''' </summary>
    Dim lLoaded As Boolean = False
    Private Sub frm_m_CsomagOsszeallitas_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            tmr_Load.Enabled = True
            ' Shows the overlay again; Resize keeps it over the grid until a document is accepted.
            lbl_ValasszonKiEgyBizonylatot.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Both queries use the same filter: Kelt within the last 30 days, no joined row in the
    ''' keszbizonylat view (the coalesce turns a missing join into 0), tmp and Érvénytelen false, no
    ''' invalidating header and at least one package, so the counter matches the list.
    ''' </summary>
    Sub VarakozoBizonylatokSzamanakKijelzese()
        Dim dt As DataTable = pt.SQL.Sql2DataTable("SELECT COUNT(*) AS [Darab] FROM pt_m_bizonylat_fej LEFT JOIN pt_v_m_bizonylat_tetel_csomagolas_keszbizonylat ON pt_v_m_bizonylat_tetel_csomagolas_keszbizonylat.pt_m_bizonylat_fej_id=pt_m_bizonylat_fej.id WHERE [Kelt]>='" & pt.SQL.SqlDatum(Now().AddDays(-30), False, True) & "' AND coalesce(pt_v_m_bizonylat_tetel_csomagolas_keszbizonylat.pt_m_bizonylat_fej_id,0) = 0 AND [tmp]=FALSE AND [Érvénytelen]=FALSE AND [Érvénytelenített számla pt_m_bizonylat_fej_id]=0 AND [Csomagolás csomagok száma] > 0", False, Nothing)
        ' The count is capped for display, so 120 shows "99+" and 42 shows "42".
        If pt.Sval(dt.Rows(0)("Darab")) > 99 Then
            lbl_VarakozoBizonylatokSzama.Text = "99+"
        Else
            lbl_VarakozoBizonylatokSzama.Text = pt.Sval(dt.Rows(0)("Darab"))
        End If
        ' Colour thresholds: above 3 is red, 1 to 3 is yellow and 0 is green; a count of 2
        ' therefore shows yellow.
        If dt.Rows(0)("Darab") > 3 Then
            lbl_VarakozoBizonylatokSzama.ForeColor = Color.Red
        ElseIf dt.Rows(0)("Darab") <> 0 Then
            lbl_VarakozoBizonylatokSzama.ForeColor = Color.Yellow
        Else
            lbl_VarakozoBizonylatokSzama.ForeColor = Color.Green
        End If
        pt.SQL.Sql2ComboBox("SELECT [Bizonylat sorszám],[id] FROM pt_m_bizonylat_fej LEFT JOIN pt_v_m_bizonylat_tetel_csomagolas_keszbizonylat ON pt_v_m_bizonylat_tetel_csomagolas_keszbizonylat.pt_m_bizonylat_fej_id=pt_m_bizonylat_fej.id WHERE [Kelt]>='" & pt.SQL.SqlDatum(Now().AddDays(-30), False, True) & "' AND coalesce(pt_v_m_bizonylat_tetel_csomagolas_keszbizonylat.pt_m_bizonylat_fej_id,0) = 0 AND [Csomagolás csomagok száma] > 0 AND [tmp]=FALSE AND [Érvénytelen]=FALSE AND [Érvénytelenített számla pt_m_bizonylat_fej_id]=0 ORDER BY [Bizonylat sorszám]", cmb_BizonylatSorszam, Nothing, False, "", "Összes")
    End Sub

    Private Sub Usr_datagridview1_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles Usr_datagridview1.CellFormatting
        ' Any error while reading the row's cells is cleared, and that row is left in its current
        ' colour.
        On Error GoTo L0
        Dim dataGridView = DirectCast(sender, DataGridView)

        Dim row = dataGridView.Rows(e.RowIndex)
        ' Rows with nothing packed are red, partly or over-packed rows are orange and matching
        ' rows are green; with 5 on the document and 3 packed the row turns orange.
        If pt.Sval(row.Cells("Csomagolt mennyiség").Value) = 0 Then
            row.DefaultCellStyle.ForeColor = Color.Red
        ElseIf pt.Sval(row.Cells("Csomagolt mennyiség").Value) <> pt.Sval(row.Cells("Bizonylaton mennyiség").Value) Then
            row.DefaultCellStyle.ForeColor = Color.Orange
        Else
            row.DefaultCellStyle.ForeColor = Color.Green
        End If

        Exit Sub
L0:     Err.Clear()
    End Sub
    Private Sub Usr_datagridview1_Load(sender As Object, e As EventArgs) Handles Usr_datagridview1.Load

    End Sub

    Private Sub Usr_datagridview1_Resize(sender As Object, e As EventArgs) Handles Usr_datagridview1.Resize
        ' Giving the label the grid's size and position makes it cover the grid completely while
        ' it is visible.
        lbl_ValasszonKiEgyBizonylatot.Size = Usr_datagridview1.Size
        lbl_ValasszonKiEgyBizonylatot.Location = Usr_datagridview1.Location
    End Sub

    Private Sub Usr_datagridview1_RightToLeftChanged(sender As Object, e As EventArgs) Handles Usr_datagridview1.RightToLeftChanged

    End Sub

    Private Sub txt_BizonylatSorszam_EnabledChanged(sender As Object, e As EventArgs)
        lbl_BizonylatSorszama.Enabled = cmb_BizonylatSorszam.Enabled
        pct_BizonylatSorszama.Enabled = cmb_BizonylatSorszam.Enabled
    End Sub
    ''' <summary>
    ''' Looks the lines up by the combo's text rather than its selected value, and leaves the combo
    ''' disabled after a success, so one form instance handles one document. A failed lookup marks
    ''' the error and re-enables the combo for another try.
    ''' </summary>
    Private Sub BizonylatKivalasztva()
        ErrorProvider1.Clear()
        cmb_BizonylatSorszam.Enabled = False
        pt.Dolgozom(Me, True)
        dtPt_v_m_bizonylat_tetel = pt.SQL.Sql2DataTable("SELECT * FROM pt_v_m_bizonylat_tetel WHERE [Bizonylat sorszám]='" & pt.SqlT(cmb_BizonylatSorszam.Text, -1, -1) & "' ORDER BY [Sorrend]", False, Nothing)
        If dtPt_v_m_bizonylat_tetel.Rows.Count > 0 Then
            cmb_BizonylatSorszam.BackColor = Color.LightGreen
            ' Ellenőrizzük, hogy ez a bizonylat ne legyen korábban már csomagolva.
            Dim dtPt_m_bizonylat_tetel_csomagolas As DataTable
            ' The header id comes from the first line; ordering the earlier scan rows by id lets
            ' the message quote the first and last row's Időpont as the time window.
            dtPt_m_bizonylat_tetel_csomagolas = pt.SQL.Sql2DataTable("SELECT * FROM pt_m_bizonylat_tetel_csomagolas WHERE [pt_m_bizonylat_fej_id]=" & dtPt_v_m_bizonylat_tetel.Rows(0).Item("pt_m_bizonylat_fej_id") & " " & "ORDER BY [id]", False, Nothing)
            If dtPt_m_bizonylat_tetel_csomagolas.Rows.Count > 0 Then
                ' Earlier scan rows not marked Csomagolás befejezve kész are flagged before any
                ' new scan is written, so the new run starts afresh.
                pt.SQL.Sql2Execute("UPDATE pt_m_bizonylat_tetel_csomagolas SET [Csomagolás befejezve nem kész]=TRUE WHERE [pt_m_bizonylat_fej_id]=" & dtPt_v_m_bizonylat_tetel.Rows(0).Item("pt_m_bizonylat_fej_id") & " " & "AND [Csomagolás befejezve kész]=FALSE", False, -1, True, 60, -1, "", "id")
                Dim UzenetAz As String = ""
                UzenetAz += pt_dic.x("Ez a bizonylat korábban már csomagolva volt!") & vbCrLf
                UzenetAz += pt_dic.x("Idő ablak") & ": " & dtPt_m_bizonylat_tetel_csomagolas.Rows(0).Item("Időpont") & " és " & dtPt_m_bizonylat_tetel_csomagolas.Rows(dtPt_m_bizonylat_tetel_csomagolas.Rows.Count - 1).Item("Időpont") & vbCrLf
                UzenetAz += vbCrLf
                UzenetAz += pt_dic.x("A csomagolást a körülmények kiemelt figyelembevételével kell ÚJRAKEZDENI!")
                pt_MsgBox.MsgBox(UzenetAz, vbExclamation, Text)
            End If
            pt.Dolgozom(Me, False)
            lbl_ValasszonKiEgyBizonylatot.Visible = False
            ' FillGrid may close the form straight away if the document is already fully packed or
            ' has no non-service lines.
            FillGrid()
            txt_TetelVonalkod.Enabled = True
            txt_TetelVonalkod.Focus()
        Else
            cmb_BizonylatSorszam.BackColor = Color.MistyRose
            pt.SetError(lbl_BizonylatSorszama, ErrorProvider1, pt_dic.x("A megadott sorszámot nem találta."))
            pt.Dolgozom(Me, False)
            Beep()
            cmb_BizonylatSorszam.Enabled = True
            cmb_BizonylatSorszam.Focus()
            ' Selecting the whole text lets the operator type over the number that was not found.
            cmb_BizonylatSorszam.Select(0, 999)
        End If

    End Sub
    Private Sub txt_BizonylatSorszam_TextChanged(sender As Object, e As EventArgs)
    End Sub

    Private Sub txt_TetelVonalkod_EnabledChanged(sender As Object, e As EventArgs) Handles txt_TetelVonalkod.EnabledChanged
        lbl_TetelVonalkod.Enabled = txt_TetelVonalkod.Enabled
        pct_TetelVonalkod.Enabled = txt_TetelVonalkod.Enabled
    End Sub

    Private Sub txt_TetelVonalkod_KeyUp(sender As Object, e As KeyEventArgs) Handles txt_TetelVonalkod.KeyUp
        ' Only Enter with non-blank text is handled; other keys just edit the box.
        If pt.Strim(txt_TetelVonalkod.Text, "", False) <> "" And e.KeyCode = Keys.Return Then
            Dim EgyedTeljesVonalkod As String = txt_TetelVonalkod.Text
            ' A result of zero or less is treated as an unknown item and logged with item id 0.
            Dim nPt_t_tetel_id As Integer = pt.Vonalkod2tetelId(EgyedTeljesVonalkod, False, False, 1)
            Dim cTetelAllapot As Single = 0
            If nPt_t_tetel_id > 0 Then
                Dim lVanIlyen As Boolean = False
                ' Mennyiség is summed over every document line carrying this item, so an item on
                ' two lines with 2 and 3 needs 5 accepted scans.
                For i = 0 To dtPt_v_m_bizonylat_tetel.Rows.Count - 1
                    If dtPt_v_m_bizonylat_tetel.Rows(i).Item("pt_t_tetel_id") = nPt_t_tetel_id Then
                        cTetelAllapot += dtPt_v_m_bizonylat_tetel.Rows(i).Item("Mennyiség")
                        lVanIlyen = True
                    End If
                Next
                If Not lVanIlyen Then
                    Naploz("Nem szerepel a bizonylaton.", False, nPt_t_tetel_id)
                Else
                    ' Counts the accepted scan rows of this item under the current packing number;
                    ' with 5 needed and 5 already accepted, the sixth scan is rejected as surplus.
                    Dim dtPt_m_bizonylat_tetel_csomagolas As DataTable = pt.SQL.Sql2DataTable("SELECT COUNT(*) FROM pt_m_bizonylat_tetel_csomagolas WHERE [Csomagolás sorszáma]=" & nCsomagolasSorszama & " AND [pt_t_tetel_id]=" & nPt_t_tetel_id & " AND [Tétel elfogadva]=TRUE", False, Nothing)
                    If CSng(pt.Sval(dtPt_m_bizonylat_tetel_csomagolas.Rows(0).Item(0))) >= cTetelAllapot Then
                        Naploz("A szükségesnél több mennyiség.", False, nPt_t_tetel_id)
                    Else
                        Naploz("Rendben", True, nPt_t_tetel_id)
                        ' Only accepted scans clear the box; a rejected code stays selected for
                        ' correction.
                        txt_TetelVonalkod.Text = ""
                    End If
                End If
            Else
                Naploz("Ismeretlen tétel", False, 0)
            End If

            ' The grid is refreshed after every scan, accepted or not, and this refresh is where
            ' completion is detected.
            FillGrid()
            pt.Dolgozom(Me, False)
            txt_TetelVonalkod.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Writes one row per scan inside a transaction, recording the packing number, current user id,
    ''' header id, computer name, trimmed barcode, acceptance flag and the given message as Tétel
    ''' állapot. A rejected scan's message is also shown on the barcode label.
    ''' </summary>
    Private Sub Naploz(cTetelAllapot As String, Optional ByVal lTetelElfogadva As Boolean = False, Optional ByVal nPt_t_tetel_id As Integer = 0)
        ErrorProvider1.Clear()
        pt.SQL.BeginTransaction("", IsolationLevel.ReadCommitted, Nothing)
        ' The packing number is allocated on the first logged scan and reused for every later scan
        ' of this form. For example, if the stored maximum is 41, this run gets 42.
        ' The lock holds other workstations' first scans until this row is committed, so two
        ' runs cannot read the same maximum.
        If nCsomagolasSorszama = 0 Then
            pt.SQL.Add2Transaction("LOCK TABLE pt_m_bizonylat_tetel_csomagolas IN SHARE ROW EXCLUSIVE MODE", -1, -1, False, "id")
            nCsomagolasSorszama = KovetkezoCsomagolasSorszama()
        End If
        ' The barcode box is read here, before the caller clears it on success, so the scanned
        ' code is kept in the row.
        Dim lsql As String = "INSERT INTO pt_m_bizonylat_tetel_csomagolas SET [Csomagolás sorszáma]=" & pt.SqlSzam(nCsomagolasSorszama, False) & ",[pt_t_felhasznalo_id]=" & pt.drPt_v_t_felhasznalo_akt.Item("id") & "," &
             "[pt_m_bizonylat_fej_id]=" & dtPt_v_m_bizonylat_tetel.Rows(0).Item("pt_m_bizonylat_fej_id") & "," &
             "[pt_t_tetel_id]=" & nPt_t_tetel_id & "," &
             "[Számítógép neve]='" & pt.SqlT(Environ("COMPUTERNAME"), -1, -1) & "'," &
             "[Beolvasott vonalkód]='" & pt.SqlT(pt.Strim(txt_TetelVonalkod.Text, "", False), -1, -1) & "'," &
             "[Tétel elfogadva]=" & IIf(lTetelElfogadva, "TRUE", "FALSE") & "," &
             "[Tétel állapot]='" & pt.SqlT(cTetelAllapot, -1, -1) & "'"
        pt.SQL.Add2Transaction(lsql, -1, -1, False, "id")
        pt.SQL.EndTransaction()

        If lTetelElfogadva Then
            txt_TetelVonalkod.BackColor = Color.LightGreen
        Else
            pt.SetError(lbl_TetelVonalkod, ErrorProvider1, cTetelAllapot)
            txt_TetelVonalkod.BackColor = Color.MistyRose
            txt_TetelVonalkod.SelectAll()
            txt_TetelVonalkod.Focus()
            Beep()
        End If

    End Sub
    ''' <summary>
    ''' Loads the non-service (Szolgáltatás false) lines of the header into the grid, then sums
    ''' document and packed quantities grouped by the email flag and reads only the first group row.
    ''' </summary>
    Private Sub FillGrid()
        Dim lsql As String
        lsql = ""
        lsql += "SELECT [Megnevezés],[Tétel ID],[Vonalkód],[Mértékegység],[Bizonylaton mennyiség],[Csomagolt mennyiség] "
        lsql += "FROM pt_v_m_bizonylat_es_csomagolt_sum "
        lsql += "WHERE [pt_m_bizonylat_fej_id]=" & dtPt_v_m_bizonylat_tetel.Rows(0).Item("pt_m_bizonylat_fej_id") & " "
        lsql += "AND [Szolgáltatás]=FALSE "
        Usr_datagridview1.Adatfeltoltes(lsql, Nothing, "", Nothing, Nothing, "", "", "", "", False)
        Dim dt As DataTable
        dt = pt.SQL.Sql2DataTable("SELECT SUM([Bizonylaton mennyiség]) AS [Bizonylaton mennyiség],SUM([Csomagolt mennyiség]) AS [Csomagolt mennyiség],[Csomagolás végén összefoglaló email üzenet] FROM pt_v_m_bizonylat_es_csomagolt_sum WHERE [pt_m_bizonylat_fej_id]=" & dtPt_v_m_bizonylat_tetel.Rows(0).Item("pt_m_bizonylat_fej_id") & " " &
                              "AND [Szolgáltatás]=FALSE " &
                              "GROUP BY [Csomagolás végén összefoglaló email üzenet] ", False, Nothing)
        ' With 10 on the document and 10 packed the run completes; with 7 packed nothing happens
        ' and scanning continues. A missing row or a zero document sum closes the form with a
        ' warning.
        If dt.Rows.Count > 0 AndAlso pt.Sval(dt.Rows(0).Item("Bizonylaton mennyiség")) > 0 Then
            If pt.Sval(dt.Rows(0).Item("Bizonylaton mennyiség")) = pt.Sval(dt.Rows(0).Item("Csomagolt mennyiség")) Then
                pt.Dolgozom(Me, True)
                StatusStrip("Minden tétel beolvasva, bizonylat bejelölése csomagoltra...")
                ' Only rows of the current packing number are marked finished, so rows of earlier
                ' runs for the same document keep their flags.
                pt.SQL.Sql2Execute("UPDATE pt_m_bizonylat_tetel_csomagolas SET [Csomagolás befejezve kész]=TRUE WHERE [Csomagolás sorszáma]=" & nCsomagolasSorszama, False, -1, True, 60, -1, "", "id")
                ' The email flag of the first group decides between sending the summary email and
                ' showing the packing number in a message box.
                If CBool(dt.Rows(0).Item("Csomagolás végén összefoglaló email üzenet")) Then
                    StatusStrip("Összesítő email létrehozása...")
                    pt.CsomagolasOsszesitoEmailben(CInt(dtPt_v_m_bizonylat_tetel.Rows(0).Item("pt_m_bizonylat_fej_id")))
                Else
                    pt_MsgBox.MsgBox("A csomag kész!" & vbCrLf & "Csomag sorszáma: " & nCsomagolasSorszama, MsgBoxStyle.Information, Me.Text)
                End If
                pt.Dolgozom(Me, False)
                Me.Close()
            End If
        Else
            pt_MsgBox.MsgBox("Ez a bizonylat nem csomagolható mert nincs rajta nem szolgáltatás tétel vagy a tételek törölve lettek a törzsadatokból.", MsgBoxStyle.Exclamation, Me.Text)
            Me.Close()
        End If

    End Sub
    ''' <summary>
    ''' Refresh and DoEvents let the new text paint before the slow calls that follow it.
    ''' </summary>
    Private Sub StatusStrip(cSzoveg)
        StatusStrip1.Text = cSzoveg
        StatusStrip1.Refresh()
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Returns the stored maximum plus one; Naploz calls it only inside its transaction, after the
    ''' table lock.
    ''' </summary>
    Private Function KovetkezoCsomagolasSorszama() As Integer
        Dim dt As DataTable = pt.SQL.Sql2DataTable("SELECT MAX([Csomagolás sorszáma]) FROM pt_m_bizonylat_tetel_csomagolas", False, Nothing)
        Return pt.Sval(dt.Rows(0).Item(0)) + 1
    End Function

    Private Sub txt_TetelVonalkod_TextChanged(sender As Object, e As EventArgs) Handles txt_TetelVonalkod.TextChanged

    End Sub

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs)
        VarakozoBizonylatokSzamanakKijelzese()
    End Sub

    Private Sub cmb_BizonylatSorszam_KeyDown(sender As Object, e As KeyEventArgs) Handles cmb_BizonylatSorszam.KeyDown
        If e.KeyCode = Keys.Return Then
            BizonylatKivalasztva()
        End If
    End Sub

    Private Sub cmb_BizonylatSorszam_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmb_BizonylatSorszam.KeyPress

    End Sub

    Private Sub cmb_BizonylatSorszam_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_BizonylatSorszam.SelectedIndexChanged
        ' Ignores index changes before the first timer tick finishes, such as those raised while
        ' the combo is filled.
        If Not lLoaded Then Exit Sub
        ' Only entries with a positive selected value start a lookup; typed numbers are handled by
        ' Enter in the KeyDown handler.
        If pt.Sval(cmb_BizonylatSorszam.SelectedValue) > 0 Then
            BizonylatKivalasztva()
        End If
    End Sub
End Class
