' Event handlers of a stock-list form that act either on the row selected in Usr_datagridview1 or
' on the list's current filter. Per-row handlers take the selected id from GetID("id") and re-read
' that row from pt_v_raktar_keszlet to check its flag columns. When the check passes they open a
' dialog, and the serial-number editor writes its result back in a single transaction. List-wide
' handlers build SQL text from cW plus extra conditions and either print it through
' pt_print.Sql2Print or stream the result to tab-separated files. Each handler that calls
' Dolgozom(Me, True) also calls Dolgozom(Me, False) before returning, including on its early-exit
' branches.
Partial Public Class frm_R_Keszlet
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the serial-number dialog for the selected stock row, prefilled from
    ''' pt_raktar_keszlet_gyariszam, and on OK replaces every stored serial number of that row.
    ''' </summary>
    Private Sub lnk_gyariszamSzerkeszt_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_gyariszamSzerkeszt.LinkClicked
        ErrorProvider1.Clear()

        ' Only a positive id is acted on; otherwise the click does nothing.
        If Usr_datagridview1.GetID("id") > 0 Then
            Dolgozom(Me, True)

            Dim adat As DataTable

            ' The row is read again by id so the flag and quantity come from the database rather
            ' than the grid; Rows(0) below relies on this query returning the row.
            adat = SQL.Sql2DataTable("SELECT [Gyári szám használata],[Mennyiség],[pt_t_tetel_id],[id] FROM pt_v_raktar_keszlet WHERE [id]=" & CStr(Usr_datagridview1.GetID("id")), False, Nothing)

            ' Items without the serial-number flag get an error on the clicked link, and the busy
            ' state is cleared before leaving.
            If Not adat.Rows(0)("Gyári szám használata") Then
                SetError(sender, ErrorProvider1, x("Ez a tétel nem használ gyári számot."))
                Dolgozom(Me, False)
                Exit Sub
            End If

            Dim frm As New frm_x_GyariszamokFelsorolasaTetelhez
            frm.nMennyiseg = adat.Rows(0)("Mennyiség")
            frm.nPt_t_tetel_id = adat.Rows(0)("pt_t_tetel_id")


            Dim adat2 As DataTable
            adat2 = SQL.Sql2DataTable("SELECT * FROM pt_raktar_keszlet_gyariszam WHERE pt_raktar_keszlet_id=" & adat.Rows(0)("id"), False, Nothing)
            ' ReDim takes an upper bound, so Mennyiség 3 gives indexes 0 to 3; CInt rounds a
            ' fractional quantity first.
            ReDim frm.aGyariszamok(CInt(adat.Rows(0)("Mennyiség")))

            ' Stored serial numbers fill the slots in query order and the remaining slots get
            ' empty strings: quantity 3 with one stored value gives {value, "", ""}. Stored rows
            ' beyond the quantity are not loaded.
            For i As Integer = 0 To adat.Rows(0)("Mennyiség") - 1
                If i + 1 <= adat2.Rows.Count Then
                    frm.aGyariszamok(i) = adat2.Rows(i)("Gyári szám")
                Else
                    frm.aGyariszamok(i) = ""
                End If
            Next

            ' The busy state is cleared before the modal dialog opens.
            Dolgozom(Me, False)
            If ShowForm(frm, ToolTip1, Me, sender, True, True) = System.Windows.Forms.DialogResult.OK Then
                ' The delete and every insert are queued into one transaction that EndTransaction
                ' completes, so the row's serial-number set is replaced as a whole instead of
                ' being edited entry by entry.
                SQL.BeginTransaction(ToolTip1.GetToolTip(lnk_gyariszamSzerkeszt), IsolationLevel.ReadCommitted, Nothing)
                SQL.Add2Transaction("DELETE FROM pt_raktar_keszlet_gyariszam WHERE pt_raktar_keszlet_id=" & adat.Rows(0)("id"), -1, -1, False, "id")

                ' Iterates every slot up to UBound, including the one past the quantity that the
                ' ReDim above created.
                For i As Integer = 0 To UBound(frm.aGyariszamok)
                    SQL.Add2Transaction("INSERT INTO pt_raktar_keszlet_gyariszam SET [Gyári szám]='" & pt.SqlT(frm.aGyariszamok(i), -1, -1) & "',[pt_raktar_keszlet_id]=" & adat.Rows(0)("id"), -1, -1, False, "id")
                Next

                SQL.EndTransaction()
            End If
            Dolgozom(Me, False)
        End If
    End Sub

    ''' <summary>
    ''' Prints a price list of distinct items matching the current filter, priced either with the
    ''' selected customer's own net price or with the stored sale prices.
    ''' </summary>
    Private Sub ÁrlistaNyomtatásaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ÁrlistaNyomtatásaToolStripMenuItem.Click
        ErrorProvider1.Clear()

        ' An empty grid stops here, and the error is placed on cmd_Nyomtatása rather than on the
        ' menu item.
        If Usr_datagridview1.DataGridView1.Rows.Count = 0 Then
            SetError(cmd_Nyomtatása, ErrorProvider1, x("Üres listáról nem nyomtatható árlista."))
            Exit Sub
        End If

        Dim cSQL As String = ""
        cSQL &= "SELECT DISTINCT [Megnevezés], "

        ' The Cikkszám column is listed only when the set_sql_chk_CikkszamHasznalata setting is
        ' on.
        If pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_CikkszamHasznalata", "") Then
            cSQL &= "[Cikkszám],"
        End If

        Dim cMezok As String = ""
        Dim nUgyfelID As Integer = 0
        If UsrCmb_Ugyfel.SelectedValue > 0 Then
            nUgyfelID = UsrCmb_Ugyfel.SelectedValue
        End If

        ' Customer prices apply only when a customer is selected and chk_AlapertelmezettAr is
        ' unchecked. Gross is net times (1 + rate/100), so a net of 1000 with ÁFA kulcs 27 gives
        ' 1270.
        If UsrCmb_Ugyfel.SelectedValue > 0 And chk_AlapertelmezettAr.CheckState = CheckState.Unchecked Then
            cMezok &= "UgyfelEgyediNettoAra(" & nUgyfelID & ",[pt_t_tetel_id],'HUF') AS [Nettó egységár],"
            cMezok &= "[ÁFA neve] AS [ÁFA],"
            cMezok &= "UgyfelEgyediNettoAra(" & nUgyfelID & ",[pt_t_tetel_id],'HUF') * (1+( [ÁFA kulcs]::decimal(8,2) /100)) AS [Bruttó egységár], "
        Else
            cMezok &= "[Eladási nettó egységár] AS [Nettó egységár],"
            cMezok &= "[ÁFA neve] AS [ÁFA],"
            cMezok &= "[Eladási bruttó egységár] AS [Bruttó egységár],"
        End If
        cSQL &= cMezok

        ' Both branches leave a trailing comma. This strips it so FROM follows a valid column
        ' list: "...[Bruttó egységár], " becomes "...[Bruttó egységár] ".
        If SRight(Trim(cSQL), 1) = "," Then
            cSQL = Trim(cSQL)
            cSQL = SLeft(cSQL, cSQL.Length - 1) & " "
        End If

        cSQL &= "FROM pt_v_raktar_keszlet "
        ' The AND clauses appended below assume this text already opens a WHERE clause.
        cSQL &= cW

        If Trim(Usr_datagridview1.cWHERE_BELSO) <> "" Then
            cSQL &= " AND " & Usr_datagridview1.cWHERE_BELSO
        End If

        ' When the setting equals 1 no price condition is added; otherwise only rows with a
        ' positive net sale price are printed.
        If pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_rdo_BeszerzesiArbolSzamoljonEladasiArat", "") = 1 Then
        Else
            cSQL &= " AND [Eladási nettó egységár]>0 "
        End If

        cSQL &= "ORDER BY [Megnevezés]"

        ' Header label/value pairs grow one slot at a time with ReDim Preserve, and UBound always
        ' points at the pair just added.
        Dim cCimkeAdatok(0) As cls_printing.str_CimkeAdattal
        cCimkeAdatok(UBound(cCimkeAdatok)).cCimke = "Dátum:"
        cCimkeAdatok(UBound(cCimkeAdatok)).cErtek = Format(Now, "yyyy.MM.dd")

        ReDim Preserve cCimkeAdatok(UBound(cCimkeAdatok) + 1)
        cCimkeAdatok(UBound(cCimkeAdatok)).cCimke = "Pénznem:"
        cCimkeAdatok(UBound(cCimkeAdatok)).cErtek = "HUF"

        ' The customer line depends only on the checkbox, not on whether a customer is selected.
        If chk_AlapertelmezettAr.CheckState = CheckState.Unchecked Then
            ReDim Preserve cCimkeAdatok(UBound(cCimkeAdatok) + 1)
            cCimkeAdatok(UBound(cCimkeAdatok)).cCimke = "Ügyfél:"
            cCimkeAdatok(UBound(cCimkeAdatok)).cErtek = UsrCmb_Ugyfel.Text
        End If

        pt_print.Sql2Print(cSQL, x("Árlista"), cCimkeAdatok, x("Az árlista visszavonásig érvényes és nem minősül ajánlatnak."), Nothing, False, Nothing, Nothing, False, Nothing, 0, False, Nothing, "", Nothing, False, "")
    End Sub

    Private Sub RendeToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Shows the expiry and LOT entries of the selected stock row, sorted by Lejárati dátum.
    ''' </summary>
    Private Sub cmd_LejaratiDatumokMegtekintese_Click(sender As Object, e As EventArgs) Handles cmd_LejaratiDatumokMegtekintese.Click
        ErrorProvider1.Clear()

        If Usr_datagridview1.GetID("id") > 0 Then
            Dolgozom(Me, True)

            Dim adat As DataTable

            adat = SQL.Sql2DataTable("SELECT [Lejárati dátum kezelése],[LOT kezelése] FROM pt_v_raktar_keszlet WHERE [id]=" & CStr(Usr_datagridview1.GetID("id")), False, Nothing)

            ' The row is refused only when both flags are off; either flag alone is enough to
            ' continue.
            If Not adat.Rows(0)("Lejárati dátum kezelése") And Not adat.Rows(0)("LOT kezelése") Then
                SetError(sender, ErrorProvider1, x("Ez a tétel nem használ lejárati dátumot és LOT számot sem."))
                Dolgozom(Me, False)
                Exit Sub
            End If


            adat.Dispose()

            SqlMutat("SELECT [Mennyiség],[Mértékegység],[Lejárati dátum],[LOT szám] FROM pt_v_raktar_keszlet_lejaratidatum WHERE [pt_raktar_keszlet_id]=" & CStr(Usr_datagridview1.GetID("id")) & " ORDER BY [Lejárati dátum]", ToolTip1.GetToolTip(sender), False, False, "pt_raktar_keszlet_lejaratidatum", "", Nothing)
            Dolgozom(Me, False)
        End If
    End Sub

    ''' <summary>
    ''' Shared by the edit link. sender is only the control the error is attached to, and the editor
    ''' receives just the stock row id.
    ''' </summary>
    Private Sub LejaratiDatumSzerkeszt(sender As Object)
        ErrorProvider1.Clear()

        If Usr_datagridview1.GetID("id") > 0 Then
            Dolgozom(Me, True)

            Dim adat As DataTable

            adat = SQL.Sql2DataTable("SELECT [Lejárati dátum kezelése],[LOT kezelése],[Mennyiség],[pt_t_tetel_id],[id] FROM pt_v_raktar_keszlet WHERE [id]=" & CStr(Usr_datagridview1.GetID("id")), False, Nothing)

            ' Same rule as the viewer: only an item with both expiry and LOT handling off is
            ' refused.
            If Not adat.Rows(0)("Lejárati dátum kezelése") And Not adat.Rows(0)("LOT kezelése") Then
                SetError(sender, ErrorProvider1, x("Ez a tétel nem használ lejárati dátumot és/vagy LOT számot."))
                Dolgozom(Me, False)
                Exit Sub
            End If


            Dim frm As New frm_R_Keszlet_LejaratiDatumokSzerkesztese
            frm.nPt_raktar_keszlet_id = Usr_datagridview1.GetID("id")
            Dolgozom(Me, False)
            ShowForm(frm, ToolTip1, Me, sender, True, True)

        End If
    End Sub

    ''' <summary>
    ''' The grid is refreshed after the helper returns, on both the refused and the edited path.
    ''' </summary>
    Private Sub lnk_LejaratiDatumSzerkeszt_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_LejaratiDatumSzerkeszt.LinkClicked
        LejaratiDatumSzerkeszt(sender)
        Usr_datagridview1.AdatFrissites(False)
    End Sub

    Private Sub ÁrcímkeNyomtatásaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ÁrcímkeNyomtatásaToolStripMenuItem.Click

        Usr_datagridview1.HaNincsKijelolveSorDeVanEgySoraAkkorJeloljeKiAzAktualist()

        ' With no selected row after the call above, the handler exits silently.
        If Usr_datagridview1.DataGridView1.SelectedRows.Count = 0 Then
            Exit Sub
        End If

        Dim cKerdesSzoveg As String = ""
        Dim nDarab As Integer = 0

        cKerdesSzoveg &= x("Kijelölt tételek száma") & ": " & Usr_datagridview1.DataGridView1.SelectedRows.Count & vbCrLf
        cKerdesSzoveg &= vbCrLf
        cKerdesSzoveg &= pt.K(ÁrcímkeNyomtatásaToolStripMenuItem.Text) & vbCrLf
        cKerdesSzoveg &= vbCrLf
        cKerdesSzoveg &= "Darab:"
        ' The count defaults to "1" in the input box, and only a positive value reaches the label
        ' section.
        nDarab = Sval(InputBox(cKerdesSzoveg, pt.R(ÁrcímkeNyomtatásaToolStripMenuItem.Text), "1"))

        If nDarab > 0 Then
            Dim o As New cls_VonalkodCimkeNyomtato

            For i As Integer = 0 To Usr_datagridview1.DataGridView1.SelectedRows.Count - 1

            Next


        End If

        ' The summary appears only for multi-row selections, and its total is count times rows: 3
        ' labels for 4 rows reports 12.
        If Usr_datagridview1.DataGridView1.SelectedRows.Count > 1 Then
            MsgBox(x("Kész") & ": " & pt.R(ÁrcímkeNyomtatásaToolStripMenuItem.Text) & vbCrLf &
            x("Összesen cimkék száma:") & nDarab * Usr_datagridview1.DataGridView1.SelectedRows.Count, vbInformation, Me.Text)

        End If
    End Sub

    Private Sub cmd_WebaruhazFrissit_Click(sender As Object, e As EventArgs) Handles cmd_Zennotor.Click
        ' Shows the ctm_Zennotor menu for the clicked button.
        GombhozTartozoMenuMegjelenitese(sender, ctm_Zennotor, True)
    End Sub

    Private Sub chk_HIbasLejaratiDatumok_CheckedChanged(sender As Object, e As EventArgs) Handles chk_HIbasLejaratiDatumok.CheckedChanged
        ' Changing this filter checkbox reloads the grid.
        FillGrid()
    End Sub

    Private Sub CheckBox1_CheckedChanged_1(sender As Object, e As EventArgs) Handles chk_TeteltorzsbenEladasiArBeirva.CheckedChanged
        FillGrid()
    End Sub

    Private Sub cmd_LejaratiDatumokMegtekintese_EnabledChanged(sender As Object, e As EventArgs) Handles cmd_LejaratiDatumokMegtekintese.EnabledChanged
        ' Keeps the edit link enabled exactly when the view button is enabled.
        lnk_LejaratiDatumSzerkeszt.Enabled = cmd_LejaratiDatumokMegtekintese.Enabled
    End Sub

    ''' <summary>
    ''' Prints expiry and LOT quantities per item, optionally narrowed by the warehouse and
    ''' item-group combos.
    ''' </summary>
    Private Sub LejáratiLOTMennyiségekTételenkéntToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LejáratiLOTMennyiségekTételenkéntToolStripMenuItem.Click
        Dolgozom(Me, True)

        Dim cimke1 As cls_printing.str_CimkeAdattal = Nothing
        Dim cimke2 As cls_printing.str_CimkeAdattal = Nothing
        Dim cimke3 As cls_printing.str_CimkeAdattal = Nothing

        cimke1.cCimke = "Raktár neve:"
        cimke1.cErtek = cmb_Raktar.Text

        cimke2.cCimke = "Dátum:"
        cimke2.cErtek = Format(Snow(False, False), "yyyy/MM/dd HH:mm")

        cimke3.cCimke = "Tételcsoport:"
        cimke3.cErtek = cmb_TetelCsoport.Text

        Dim cMezok As String = "SELECT "
        cMezok &= "[Raktár elnevezése],"
        cMezok &= "[Tétel csoport],"
        cMezok &= "[Megnevezés]," & OpcionalisTetelMezok("", "", "", "", True)
        cMezok &= "[Lejárati dátum],"
        cMezok &= "[LOT szám],"
        ' A null quantity prints as 0.
        cMezok &= "coalesce([Mennyiség],0) AS [Mennyiség],"
        cMezok &= "[Mértékegység] "

        cMezok &= "FROM pt_v_raktar_keszlet_lejaratidatum "

        Dim cWHERE As String = ""

        ' Index 0 of each combo means no filter, so only a later entry adds a condition.
        If cmb_Raktar.SelectedIndex > 0 Then
            ' The first condition gets no AND prefix and later ones do: with both combos set the
            ' clause reads "[pt_t_raktarak_id]=2 AND [pt_t_tetel_csoport_id]=5 ".
            cWHERE += IIf(cWHERE = "", "", "AND ") & "[pt_t_raktarak_id]=" & cmb_Raktar.SelectedValue & " "
        End If

        If cmb_TetelCsoport.SelectedIndex > 0 Then
            cWHERE += IIf(cWHERE = "", "", "AND ") & "[pt_t_tetel_csoport_id]=" & cmb_TetelCsoport.SelectedValue & " "
        End If

        If cWHERE <> "" Then
            cMezok &= "WHERE " & cWHERE
        End If

        cMezok &= "ORDER BY [Raktár elnevezése],[Tétel csoport],[Megnevezés] "


        pt_print.Sql2Print(cMezok, LejáratiLOTMennyiségekTételenkéntToolStripMenuItem.Text, {cimke1, cimke2, cimke3}, "", Nothing, True, Nothing, Nothing, False, Nothing, 0, False, Nothing, "", Nothing, False, "")
        Dolgozom(Me, False)
    End Sub

    Private Sub KészletAdatokÉsÁrakFrissítéseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KészletAdatokÉsÁrakFrissítéseToolStripMenuItem.Click
        pt_zennotor.WebaruhazTeljesKeszletFrissites(Me)
    End Sub

    ''' <summary>
    ''' Writes the stock of the current filter, grouped per item, to a tab-separated file with a
    ''' header line; quantities are clamped and prices converted to HUF.
    ''' </summary>
    Private Sub TerméktörzsMentéseFájlbaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TerméktörzsMentéseFájlbaToolStripMenuItem.Click
        Dim frm As New SaveFileDialog

        frm.Filter = "*.csv|*.csv"

        If frm.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Dolgozom(Me, True)

            FillGrid()

            Dim adat As DataTable
            ' Grouping by the item attributes and price sums Szabad mennyiség across all stock
            ' rows of the same item.
            adat = SQL.Sql2DataTable("SELECT [Megnevezés],[pt_t_tetel_id],[Növény méret],[Növény csomagolás],[Tétel megjegyzés],[Növény formára vágott],[Növény szaporító],SUM([Szabad mennyiség]) AS [Szabad mennyiség],[Eladási nettó egységár],[Pénznem],[Maximum megjeleníthető mennyiség],[Minimum megjeleníthető mennyiség] FROM pt_v_raktar_keszlet " & cW & "GROUP BY [Megnevezés],[pt_t_tetel_id],[Növény méret],[Növény csomagolás],[Tétel megjegyzés],[Növény formára vágott],[Növény szaporító],[Eladási nettó egységár],[Pénznem],[Maximum megjeleníthető mennyiség],[Minimum megjeleníthető mennyiség] ", False, Nothing)

            Using sw As New System.IO.StreamWriter(frm.FileName)

            sw.Write("Növény cikkszám" & vbTab & "Megnevezés" & vbTab & "Növény méret" & vbTab & "Növény csomagolás" & vbTab & "Tétel megjegyzés" & vbTab & "Növény formára vágott" & vbTab & "Növény szaporító" & vbTab & "Szabad mennyiség" & vbTab & "Eladási nettó egységár HUF" & vbCrLf)

            For i As Integer = 0 To adat.Rows.Count - 1

                If i Mod 100 <> 0 Then
                    Me.Refresh()
                    Application.DoEvents()
                End If

                ' pt_t_tetel_id goes into the first column, under the "Növény cikkszám" header.
                sw.Write(adat.Rows(i)("pt_t_tetel_id") & vbTab)
                sw.Write(adat.Rows(i)("Megnevezés") & vbTab)
                sw.Write(adat.Rows(i)("Növény méret") & vbTab)
                sw.Write(adat.Rows(i)("Növény csomagolás") & vbTab)
                sw.Write(adat.Rows(i)("Tétel megjegyzés") & vbTab)

                ' Flags are written as "1" when set and as an empty field otherwise, so every line
                ' keeps the same column count.
                If BVal(adat.Rows(i)("Növény formára vágott")) Then
                    sw.Write("1" & vbTab)
                Else
                    sw.Write(vbTab)
                End If

                If BVal(adat.Rows(i)("Növény szaporító")) Then
                    sw.Write("1" & vbTab)
                Else
                    sw.Write(vbTab)
                End If

                ' The quantity is capped at the maximum and zeroed below the minimum. With max 200
                ' and min 10, a free quantity of 500 becomes 200 and 5 becomes 0.
                Dim nSzmMennyiseg As Double = Sval(adat.Rows(i)("Szabad mennyiség"))
                nSzmMennyiseg = Math.Min(nSzmMennyiseg, CDbl(adat.Rows(i)("Maximum megjeleníthető mennyiség")))
                If nSzmMennyiseg < adat.Rows(i)("Minimum megjeleníthető mennyiség") Then
                    nSzmMennyiseg = 0
                End If

                sw.Write(nSzmMennyiseg.ToString & vbTab)

                ' The net price is converted from the row's currency to HUF at the current time,
                ' then rounded to a whole number. Math.Round on a Double rounds halves to even, so
                ' 2.5 becomes 2.
                Dim nar As Integer = Math.Round(AratszamolArfolyamon(adat.Rows(i)("Eladási nettó egységár"), adat.Rows(i)("Pénznem"), "HUF", Now, False, -1), 0)

                Dim cNar As String = CStr(nar)

                sw.Write(cNar & vbTab)
                sw.Write(vbCrLf)
            Next

            End Using
            Dolgozom(Me, False)

            ' Once the file is closed, the user can open the folder containing it.
            If MsgBox("Kész: " & TerméktörzsMentéseFájlbaToolStripMenuItem.Text & vbCrLf & "Fájlt tartalmazó mappa nyitása?", vbYesNo + vbInformation, Me.Text) = vbYes Then
                FajltTartalmazoMappaNyitasa(frm.FileName)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Exports every row of the current filter to tetel.csv in a chosen folder and writes a
    ''' kep_&lt;Tétel ID&gt; file for each row that has a stored file.
    ''' </summary>
    Private Sub TerméktörzsMentéseFájlbaVonalkódnyomtatóhozToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TerméktörzsMentéseFájlbaVonalkódnyomtatóhozToolStripMenuItem.Click
        Dim frm As New FolderBrowserDialog

        frm.Description = "Válassza ki a mappát ahová az adatok és a képek kerüljenek. Az ott lévő fájlok felül lesznek írva!"

        If frm.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Dolgozom(Me, True)

            Dim adat As DataTable
            ' Unlike the other export, no header line is written, and rows are not grouped.
            adat = SQL.Sql2DataTable("SELECT * FROM pt_v_raktar_keszlet " & cW, False, Nothing)

            Using sw As New System.IO.StreamWriter(frm.SelectedPath & "/tetel.csv")
            Dim cFajlNev As String

            For i As Integer = 0 To adat.Rows.Count - 1
                sw.Write(adat.Rows(i)("Megnevezés") & vbTab)
                sw.Write(adat.Rows(i)("Vonalkód") & vbTab)
                sw.Write(adat.Rows(i)("Eladási nettó egységár") & vbTab)
                sw.Write(adat.Rows(i)("Eladási bruttó egységár") & vbTab)
                sw.Write(adat.Rows(i)("Pénznem") & vbTab)

                ' The key is "TETEL_" plus the Tétel ID padded to eight digits plus "_1", so ID 42
                ' looks up TETEL_00000042_1.
                cFajlNev = GetFile2Database(-1, "TETEL_" & Format(adat.Rows(i)("Tétel ID"), "00000000") & "_1", "pt_fajltarolo", "Fájl tartalma", "Fájl mérete (bájt)")
                ' An empty result leaves the last field of the line empty.
                If cFajlNev = "" Then
                    sw.Write("")
                Else

                    If IO.File.Exists(frm.SelectedPath & "/kep_" & adat.Rows(i)("Tétel ID")) Then
                        IO.File.Delete(frm.SelectedPath & "/kep_" & adat.Rows(i)("Tétel ID"))
                    End If


                    ' The returned text is written to kep_<Tétel ID> in the chosen folder, and
                    ' that path becomes the line's last field.
                    IO.File.WriteAllText(frm.SelectedPath & "/kep_" & adat.Rows(i)("Tétel ID"), cFajlNev)
                    sw.Write(frm.SelectedPath & "/kep_" & adat.Rows(i)("Tétel ID"))
                End If

                sw.Write(vbCrLf)
            Next

            End Using

            Dolgozom(Me, False)
            MsgBox("Kész: " & TerméktörzsMentéseFájlbaVonalkódnyomtatóhozToolStripMenuItem.Text & ", ide: " & frm.SelectedPath, vbInformation, Me.Text)
        End If
    End Sub

    Private Sub chk_Webes_CheckStateChanged(sender As Object, e As EventArgs)
        FillGrid()
    End Sub

    Private Sub ctm_Zennotor_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctm_Zennotor.Opening

    End Sub
End Class
