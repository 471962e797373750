' Lists document items assigned to a delivery tour and, on request, starts the tour as stock
' movements. Fillgrid builds the filter string cWHERE from the date, tour warehouse, checkbox,
' client and document controls, and the three print handlers reuse that string. The start button
' runs inside one transaction. It books the unstarted items out of the source warehouse into the
' tour warehouse. It then creates the mirrored receiving document, clears the item reservations
' and stamps the start time on the headers. The delete button detaches the selected documents from
' the tour. Loading is deferred to a timer after the form becomes visible, and lLoaded keeps the
' change events from querying before the combos are filled.
Imports System.Drawing.Printing
Public Class frm_t_TuraRakodas
    ''' <summary>
    ''' Stays False until tmr_Load_Tick has filled every combo; Fillgrid exits while it is False, so
    ''' the change events raised during that setup run no query.
    ''' </summary>
    Dim lLoaded As Boolean = False
    ''' <summary>
    ''' Filter built by the last Fillgrid call; the three print handlers append it after WHERE, so
    ''' their output follows whatever the grid currently shows.
    ''' </summary>
    Dim cWHERE As String = ""
    Private Sub frm_t_TuraRakodas_Load(sender As Object, e As EventArgs) Handles Me.Load
    End Sub
    ''' <summary>
    ''' Builds cWHERE clause by clause, each ending in a space so the next "AND" joins cleanly.
    ''' Example: tour warehouse 5 with the checkbox unchecked gives "[Túra dátum]='…' AND [Túra
    ''' pt_t_raktarak_id]=5 AND [Túra elindítás időpontja] IS NULL ".
    ''' </summary>
    Sub Fillgrid()
        If lLoaded = False Then Exit Sub
        pt.Dolgozom(Me, True)
 
        ' The date clause is always present, so cWHERE is never empty after this statement and the
        ' query below always gets a WHERE. A tour warehouse value not above zero adds no warehouse
        ' clause.
        cWHERE = "[Túra dátum]='" & pt.SQL.SqlDatum(dtp_TuraDatum.Value) & "' " &
            IIf(cmb_TuraElnevezese.SelectedValue > 0, "AND [Túra pt_t_raktarak_id]=" & cmb_TuraElnevezese.SelectedValue & " ", "") &
            IIf(Me.chk_ElinditottTurakatIsMutassa.CheckState = CheckState.Unchecked, "AND [Túra elindítás időpontja] IS NULL ", "")
        If pt.Sval(cmb_Ugyfel.SelectedValue) > 0 Then
            cWHERE += "AND [pt_t_ugyfel_id]=" & cmb_Ugyfel.SelectedValue & " "
        End If
        ' Tests SelectedIndex rather than the value because the document combo's query gives every
        ' row the constant 0 as its value; index 0 adds no clause, any later entry filters on the
        ' displayed text.
        If pt.Sval(cmb_Bizonylat.SelectedIndex) > 0 Then
            cWHERE += "AND [Bizonylat sorszám]='" & pt.SqlT(cmb_Bizonylat.Text) & "' "
        End If
        ' pt_m_bizonylat_fej_id and id are selected so cmd_Torles can read the header id from the
        ' selected row's "pt_m_bizonylat_fej_id" cell.
        Dim SQLCommand As String = "SELECT [Tétel megnevezés], " & pt.OpcionalisTetelMezok("", "", "", "", True) & "[Mértékegység],[Mennyiség],[Egységsúly],[Tételcsoport rendezési sorrend],[Bizonylat sorszám],[Ügyfél neve],[Ügyfél címe],[Ügyfél település],[Ügyfél irányítószám],[Ügyfél ország],[Ügyfél adószám],[Ügyfélkód],[Túra elindítás időpontja],pt_m_bizonylat_fej_id,id FROM pt_v_m_bizonylat_tetel " & IIf(cWHERE <> "", "WHERE " & cWHERE, "")
        Usr_datagridview1.lDatumotIdovelIrjaKi = True
        Usr_datagridview1.Adatfeltoltes(SQLCommand, Nothing, "pt_m_bizonylat_tetel")
        pt.Dolgozom(Me, False)
    End Sub

    Private Sub frm_t_TuraRakodas_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' Re-arms the timer every time the form is shown, so each showing reloads the combos and
        ' the grid rather than only the first.
        If Me.Visible Then
            tmr_Load.Enabled = True
        End If
    End Sub

    Private Sub tmr_Load_Tick(sender As Object, e As EventArgs) Handles tmr_Load.Tick
        ' Disabled first so the tick runs once per showing. On a later showing lLoaded is already
        ' True, so the combo reloads and the date assignment below can each trigger Fillgrid.
        tmr_Load.Enabled = False
        pt.SQL.Sql2ComboBox("SELECT [Raktár elnevezése],[id] FROM pt_t_raktarak WHERE [Aktív]=TRUE AND [Túra gépkocsi készlete]=TRUE ORDER BY [Raktár elnevezése]", cmb_TuraElnevezese, Nothing, True, "", "Összes")
        ' On the first showing this raises ValueChanged while lLoaded is still False, so no query
        ' runs until the Fillgrid call at the end.
        dtp_TuraDatum.Value = Now

        ' Client and document lists include only headers that have a tour warehouse (non-zero),
        ' which is why headers detached by cmd_Torles drop out of them on the next load.
        pt.SQL.Sql2ComboBox("SELECT DISTINCT [Ügyfél neve],[pt_t_ugyfel_id] FROM pt_m_bizonylat_fej WHERE [Túra pt_t_raktarak_id]<>0",
            cmb_Ugyfel, Nothing, True, "", "Összes")
        pt.SQL.Sql2ComboBox("SELECT DISTINCT [Bizonylat sorszám],0 FROM pt_m_bizonylat_fej WHERE [Túra pt_t_raktarak_id]<>0",
            cmb_Bizonylat, Nothing, True, "", "Összes")
        lLoaded = True
        Fillgrid()
    End Sub

    Private Sub cmb_TuraElnevezese_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_TuraElnevezese.SelectedIndexChanged
        Fillgrid()
    End Sub

    Private Sub dtp_TuraDatum_ValueChanged(sender As Object, e As EventArgs) Handles dtp_TuraDatum.ValueChanged
        Fillgrid()
    End Sub

    Private Sub chk_ElinditottTurakatIsMutassa_CheckedChanged(sender As Object, e As EventArgs) Handles chk_ElinditottTurakatIsMutassa.CheckedChanged
        ' Showing started tours as well disables both start and delete, so neither acts on tours
        ' already started.
        cmd_Torles.Enabled = IIf(Me.chk_ElinditottTurakatIsMutassa.CheckState = CheckState.Checked, False, True)
        cmd_Felvitel.Enabled = IIf(Me.chk_ElinditottTurakatIsMutassa.CheckState = CheckState.Checked, False, True)
        Fillgrid()
    End Sub

    ''' <summary>
    ''' Starts the selected tour: outgoing movement from the source warehouse, mirrored incoming
    ''' movement into the tour warehouse, reservation removal and start stamp, all queued in one
    ''' transaction.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles cmd_Felvitel.Click
        Dim dt4 As DataTable ' Túra tételei
        Dim dt5 As DataTable ' A túra forrás raktára
        Dim dt6 As DataTable ' A túra célraktára
        Dim nSorszam As Integer = 0 ' Új bizonylatnál a sorszámot kérdezzük le.
        Dim i As Integer
        Dim s As String
        Dim Pt_raktar_mozgas_fej_ID As Integer
        ErrorProvider1.Clear()
        ' A concrete tour warehouse is required; with a value of zero or less the error is shown
        ' and nothing is opened or queued.
        If cmb_TuraElnevezese.SelectedValue <= 0 Then SetError(cmb_TuraElnevezese, ErrorProvider1, pt_dic.x("Nincs kiválasztva!")) : Exit Sub

        If MsgBox(K(Me.ToolTip1.GetToolTip(sender)), vbQuestion + vbYesNo, R(cmd_Felvitel.Text)) <> MsgBoxResult.Yes Then Exit Sub
        pt.Dolgozom(Me, True)

        ' From here every statement is queued with Add2Transaction and only takes effect through
        ' EndTransaction below.
        pt.SQL.BeginTransaction(Me.ToolTip1.GetToolTip(sender), IsolationLevel.ReadCommitted)

        ' Reads all unstarted items for this date and tour warehouse, ordered by id. The client
        ' and document combos that filter the grid are not applied here.
        dt4 = pt.SQL.Sql2DataTable("SELECT * FROM pt_v_m_bizonylat_tetel WHERE [Túra dátum]='" & pt.SQL.SqlDatum(dtp_TuraDatum.Value) & "' " &
                         "AND [Túra pt_t_raktarak_id]=" & Me.cmb_TuraElnevezese.SelectedValue & " " &
                         "AND [Túra elindítás időpontja] IS NULL " &
                         "ORDER BY [id]")
        ' With no items the transaction is closed and the busy state reset before leaving, so
        ' nothing stays open.
        If dt4.Rows.Count = 0 Then pt.SQL.EndTransaction() : pt.Dolgozom(Me, False) : Exit Sub
        ' The source warehouse, tour warehouse, currency, originating document id and document
        ' totals for the header all come from the first item row. With items from several
        ' documents, the header carries the first document's values.
        dt5 = pt.SQL.Sql2DataTable("SELECT * FROM pt_t_raktarak WHERE id=" & dt4.Rows(0)("Forrás pt_t_raktarak_id") & " LIMIT 1")
        dt6 = pt.SQL.Sql2DataTable("SELECT * FROM pt_t_raktarak WHERE id=" & dt4.Rows(0)("Túra pt_t_raktarak_id") & " LIMIT 1")
        ' Irány -1 marks the movement as outgoing from the source warehouse. VB evaluates the &
        ' operands left to right, so any value KovetkezoRaktarBizonylatSorszama writes into
        ' nSorszam is what lands in [Sorszám]. Pt_raktar_mozgas_fej_ID, passed last, is used
        ' afterwards as the header id of every item row.
        pt.SQL.Add2Transaction("INSERT INTO pt_raktar_mozgas_fej SET [tmp]=FALSE,[Kelt]=NOW()," &
                                                  "[Alap pt_t_raktarak_id]=" & dt4.Rows(0)("Forrás pt_t_raktarak_id") & "," &
                                                  "[Alap raktár címe]='" & SqlT(dt5.Rows(0)("Raktár címe")) & "'," &
                                                  "[Irány]=-1," &
                                                  "[Partner pt_t_raktarak_id]=" & dt4.Rows(0)("Túra pt_t_raktarak_id") & "," &
                                                  "[Partner raktár címe]='" & SqlT(dt6.Rows(0)("Raktár címe")) & "'," &
                                                  "[Bizonylat alapján forrás pt_raktar_mozgas_fej_id]=" & dt4.Rows(0)("pt_m_bizonylat_fej_id") & "," &
                                                  "[Pénznem]='" & SqlT(dt4.Rows(0)("Pénznem")) & "'," &
                                                  "[Bizonylat sorszáma]='" & SqlT(KovetkezoRaktarBizonylatSorszama(dt4.Rows(0)("Forrás pt_t_raktarak_id"), Now, nSorszam)) & "'," &
                                                  "[Sorszám]=" & nSorszam & "," &
                                                  "[pt_t_felhasznalo_id]=" & dtPt_v_t_felhasznalo.Rows(0)("id") & "," &
                                                  "[pt_t_cegadatok_id]=" & drPt_t_cegadatok("id") & "," &
                                                  "[Bizonylat nettó érték]=" & SqlSzam(dt4.Rows(0)("Bizonylat nettó érték"), False) & "," &
                                                  "[Bizonylat ÁFA érték]=" & SqlSzam(dt4.Rows(0)("Bizonylat ÁFA érték"), False) & "," &
                                                  "[Bizonylat bruttó érték]=" & SqlSzam(dt4.Rows(0)("Bizonylat bruttó érték"), False) & "," &
                                                  "[Célraktár bevételezte]=TRUE", Pt_raktar_mozgas_fej_ID)

        ' One movement item per document item. KeszletModosit is called for the source warehouse
        ' with the quantity negated (a quantity of 12 passes -12), and its result is written to
        ' [Új készlet].
        For i = 0 To dt4.Rows.Count - 1
            s = ""
            ' The expiry column is emitted only when the item has one; s ends with a comma so it
            ' slots between the neighbouring column assignments.
            If Not IsDBNull(dt4.Rows(i)("Lejárati dátum")) Then s = "[Lejárati dátum]='" & pt.SQL.SqlDatum(CDate(dt4.Rows(i)("Lejárati dátum")), False, True) & "',"
            pt.SQL.Add2Transaction("INSERT INTO pt_raktar_mozgas_tetel SET [pt_raktar_mozgas_fej_id]=" & Pt_raktar_mozgas_fej_ID & "," &
                                       "[Tétel megnevezés]='" & SqlT(dt4.Rows(i)("Tétel megnevezés")) & "'," &
                                       "[pt_t_tetel_id]=" & dt4.Rows(i)("pt_t_tetel_id") & "," &
                                       "[Mértékegység]='" & SqlT(dt4.Rows(i)("Mértékegység")) & "'," &
                                       "[Mennyiség]=" & SqlSzam(dt4.Rows(i)("Mennyiség"), False) & "," &
                                        "[Új készlet]=" & SqlSzam(pt_raktar.KeszletModosit(dt4.Rows(i)("Forrás pt_t_raktarak_id"), dt4.Rows(i)("pt_t_tetel_id"), dt4.Rows(i)("Mennyiség") * (-1), , DatumVagySemmi(dt4.Rows(i)("Lejárati dátum"))), False) & "," &
                                       "[Cikkszám]='" & SqlT(dt4.Rows(i)("Cikkszám")) & "'," &
                                       s &
                                       "[Tétel nettó egységár]=" & SqlSzam(dt4.Rows(i)("Tétel nettó egységár"), False) & "," &
                                       "[Tétel bruttó egységár]=" & SqlSzam(dt4.Rows(i)("Tétel bruttó egységár"), False) & "," &
                                       "[Tétel nettó érték]=" & SqlSzam(dt4.Rows(i)("Tétel nettó érték"), False) & "," &
                                       "[Tétel ÁFA érték]=" & SqlSzam(dt4.Rows(i)("Tétel ÁFA érték"), False) & "," &
                                       "[Tétel bruttó érték]=" & SqlSzam(dt4.Rows(i)("Tétel bruttó érték"), False) & "," &
                                       "[Tétel megjegyzés]='" & SqlT(dt4.Rows(i)("Megjegyzés")) & "'," &
                                       "[ÁFA kulcs]=" & SqlSzam(dt4.Rows(i)("ÁFA kulcs"), False) & "," &
                                       "[ÁFA neve]='" & SqlT(dt4.Rows(i)("ÁFA neve")) & "' " &
                                       "")
            ' Removes the reservation held for this document item, since the stock is now booked
            ' out by the movement above.
            pt.SQL.Add2Transaction("DELETE FROM pt_gy_keszlet_foglalas WHERE [pt_m_bizonylat_tetel_id]=" & dt4.Rows(i)("id"))
        Next
        ' Must run after the item inserts: it reads the header and items back inside the
        ' transaction and builds the receiving side from them.
        SajatCelraktarBizonylatLetrehozasaAlapBizonylatbol(Pt_raktar_mozgas_fej_ID)

        ' Stamps every header of this date and tour warehouse, which removes their items from the
        ' IS NULL filter of both this handler and the grid.
        pt.SQL.Add2Transaction("UPDATE pt_m_bizonylat_fej SET [Túra elindítás időpontja]=NOW() WHERE [Túra dátum]='" & pt.SQL.SqlDatum(dtp_TuraDatum.Value) & "' " &
                         "AND [Túra pt_t_raktarak_id]=" & cmb_TuraElnevezese.SelectedValue & " " &
                         "")
        ' The grid is refreshed only when EndTransaction returns True; the busy state is cleared
        ' in either case.
        If pt.SQL.EndTransaction() Then Usr_datagridview1.AdatFrissites(False)
        pt.Dolgozom(Me, False)

    End Sub
    Private Sub cmd_BizonylatNyomtatása_Click(sender As Object, e As EventArgs) Handles cmd_BizonylatNyomtatása.Click

        ' Opens the context menu holding the three tour summary prints under the button.
        pt.GombhozTartozoMenuMegjelenitese(sender, ContextMenuStrip1)
    End Sub

    Sub TuraNyomtatas()

    End Sub
    ''' <summary>
    ''' Label/value pairs printed in the summary headers; rebuilt by CimkekAdatokkal before each
    ''' print so they show the current tour and date.
    ''' </summary>
    Dim aCimkek() As cls_printing.str_CimkeAdattal
    Sub CimkekAdatokkal()
        ' Upper bound 1 gives two slots: index 0 for the tour, index 1 for the date.
        ReDim aCimkek(1)
        aCimkek(0).cCimke = Me.lbl_TuraElnevezese.Text
        aCimkek(0).cErtek = Strim(cmb_TuraElnevezese.Text, "", False)
        aCimkek(1).cCimke = Me.lbl_Datum.Text
        aCimkek(1).cErtek = Format(dtp_TuraDatum.Value, "yyyy.MM.dd")
    End Sub
    Private Sub TúraÖsszesítőGépkocsiraToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TúraÖsszesítőGépkocsiraToolStripMenuItem.Click
        Dim cSQLString As String = ""
        CimkekAdatokkal()

        ' Sums quantity per tour warehouse, item, expiry date and unit. The sort-order column is
        ' grouped too so it can be used in ORDER BY.
        cSQLString = "SELECT [Túra raktár elnevezése],[Tétel megnevezés],[Lejárati dátum],SUM([Mennyiség]) AS [Mennyiség],[Mértékegység] " &
            "FROM pt_v_m_bizonylat_tetel WHERE " & cWHERE &
            " GROUP BY [Túra raktár elnevezése],[Tétel megnevezés],[Lejárati dátum],[Mértékegység],[Tételcsoport rendezési sorrend] ORDER BY [Túra raktár elnevezése],[Tételcsoport rendezési sorrend],[Tétel megnevezés],[Lejárati dátum] "

        ' Only this summary passes {"Mennyiség"} as an extra argument to Sql2Print; the other two
        ' omit it.
        pt_print.Sql2Print(cSQLString, TúraÖsszesítőGépkocsiraToolStripMenuItem.Text, aCimkek, , {"Mennyiség"})
    End Sub

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.Close()
    End Sub

    Private Sub TúraÖsszesítőÜgyfélreToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TúraÖsszesítőÜgyfélreToolStripMenuItem.Click
        Dim cSQLString As String = ""
        CimkekAdatokkal()

        ' Same summation as the vehicle summary, but grouped and ordered by client name first.
        cSQLString = "SELECT [Ügyfél neve],[Tétel megnevezés],[Lejárati dátum],SUM([Mennyiség]) AS [Mennyiség],[Mértékegység] " &
            "FROM pt_v_m_bizonylat_tetel WHERE " & cWHERE &
            " GROUP BY [Ügyfél neve],[Tétel megnevezés],[Lejárati dátum],[Mértékegység],[Tételcsoport rendezési sorrend] ORDER BY [Ügyfél neve],[Tételcsoport rendezési sorrend],[Tétel megnevezés],[Lejárati dátum] "

        pt_print.Sql2Print(cSQLString, TúraÖsszesítőÜgyfélreToolStripMenuItem.Text, aCimkek)

    End Sub

    Private Sub TúraÖsszesítőTermékreToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TúraÖsszesítőTermékreToolStripMenuItem.Click
        Dim cSQLString As String = ""
        CimkekAdatokkal()

        ' Same summation without a warehouse or client level, so each item, expiry and unit gives
        ' one row across the whole filtered tour.
        cSQLString = "SELECT [Tétel megnevezés],[Lejárati dátum],SUM([Mennyiség]) AS [Mennyiség],[Mértékegység] " &
            "FROM pt_v_m_bizonylat_tetel WHERE " & cWHERE &
            " GROUP BY [Tétel megnevezés],[Tétel megnevezés],[Lejárati dátum],[Mértékegység],[Tételcsoport rendezési sorrend] ORDER BY [Tétel megnevezés],[Tételcsoport rendezési sorrend],[Tétel megnevezés],[Lejárati dátum] "

        pt_print.Sql2Print(cSQLString, TúraÖsszesítőTermékreToolStripMenuItem.Text, aCimkek)

    End Sub
    ''' <summary>
    ''' Builds the receiving counterpart of a movement header. Alap and Partner warehouses and
    ''' addresses are swapped and Irány is negated. The new header points back to the original
    ''' through [Bizonylat alapján forrás pt_raktar_mozgas_fej_id], and each item raises stock in
    ''' the partner warehouse.
    ''' </summary>
    Sub SajatCelraktarBizonylatLetrehozasaAlapBizonylatbol(nPt_raktar_mozgas_fej_id As Integer)
        Dim dtb_fej As DataTable
        Dim dtb_tetel As DataTable
        ' Read through the transaction-aware query so the header and items queued moments earlier
        ' by cmd_Felvitel are visible.
        dtb_fej = pt.SQL.Sql2DataTableTranzakcioban("SELECT * FROM pt_raktar_mozgas_fej WHERE id=" & nPt_raktar_mozgas_fej_id & " LIMIT 1")
        dtb_tetel = pt.SQL.Sql2DataTableTranzakcioban("SELECT * FROM pt_raktar_mozgas_tetel WHERE pt_raktar_mozgas_fej_id=" & nPt_raktar_mozgas_fej_id)
        Dim Pt_raktar_mozgas_fej_ID As Integer = 0
        Dim nSorszam As Integer
        Dim i As Integer

        ' If the header cannot be read, no receiving document is created and the caller's
        ' transaction carries on without it.
        If dtb_fej.Rows.Count = 0 Then Exit Sub
        pt.SQL.Add2Transaction("INSERT INTO pt_raktar_mozgas_fej SET [tmp]=FALSE,[Kelt]=NOW()," &
                                                  "[Alap pt_t_raktarak_id]=" & dtb_fej.Rows(0)("Partner pt_t_raktarak_id") & "," &
                                                  "[Alap raktár címe]='" & SqlT(dtb_fej.Rows(0)("Partner raktár címe")) & "'," &
                                                  "[Irány]=" & SqlSzam(dtb_fej.Rows(0)("Irány") * (-1), False) & "," &
                                                  "[Partner pt_t_raktarak_id]=" & dtb_fej.Rows(0)("Alap pt_t_raktarak_id") & "," &
                                                  "[Partner raktár címe]='" & SqlT(dtb_fej.Rows(0)("Alap raktár címe")) & "'," &
                                                  "[Bizonylat alapján forrás pt_raktar_mozgas_fej_id]=" & nPt_raktar_mozgas_fej_id & "," &
                                                  "[Pénznem]='" & SqlT(dtb_fej.Rows(0)("Pénznem")) & "'," &
                                                  "[Bizonylat sorszáma]='" & KovetkezoRaktarBizonylatSorszama(dtb_fej.Rows(0)("Partner pt_t_raktarak_id"), Now, nSorszam) & "'," &
                                                  "[Sorszám]=" & SqlSzam(nSorszam, False) & "," &
                                                  "[pt_t_felhasznalo_id]=" & dtPt_v_t_felhasznalo.Rows(0)("id") & "," &
                                                  "[pt_t_cegadatok_id]=" & drPt_t_cegadatok("id") & "," &
                                                  "[Bizonylat nettó érték]=" & SqlSzam(dtb_fej.Rows(0)("Bizonylat nettó érték"), False) & "," &
                                                  "[Bizonylat ÁFA érték]=" & SqlSzam(dtb_fej.Rows(0)("Bizonylat ÁFA érték"), False) & "," &
                                                  "[Bizonylat bruttó érték]=" & SqlSzam(dtb_fej.Rows(0)("Bizonylat bruttó érték"), False) & "," &
                  "[Árfolyam]=" & SqlSzam(dtb_fej.Rows(0)("Árfolyam"), False) & "," &
                  "[Bizonylat megjegyzés]='" & SqlT(dtb_fej.Rows(0)("Bizonylat megjegyzés")) & "'" & "", Pt_raktar_mozgas_fej_ID)
        For i = 0 To dtb_tetel.Rows.Count - 1
            Dim s As String = ""
            If Not IsDBNull(dtb_tetel.Rows(i)("Lejárati dátum")) Then s = "[Lejárati dátum]='" & pt.SQL.SqlDatum(CDate(dtb_tetel.Rows(i)("Lejárati dátum"))) & "',"
            pt.SQL.Add2Transaction("INSERT INTO pt_raktar_mozgas_tetel SET [pt_raktar_mozgas_fej_id]=" & Pt_raktar_mozgas_fej_ID & "," &
                                        "[Tétel megnevezés]='" & SqlT(dtb_tetel.Rows(i)("Tétel megnevezés")) & "'," &
                                        "[pt_t_tetel_id]=" & dtb_tetel.Rows(i)("pt_t_tetel_id") & "," &
                                        "[Mértékegység]='" & SqlT(dtb_tetel.Rows(i)("Mértékegység")) & "'," &
                                        "[Mennyiség]=" & SqlSzam(dtb_tetel.Rows(i)("Mennyiség"), False) & "," &
                                        "[Új készlet]=" & SqlSzam(pt_raktar.KeszletModosit(dtb_fej.Rows(0)("Partner pt_t_raktarak_id"), dtb_tetel.Rows(i)("pt_t_tetel_id"),
                                                                                           dtb_tetel.Rows(i)("Mennyiség"), , dVal(dtb_tetel.Rows(i)("Lejárati dátum"))), False) & "," &
                     "[Cikkszám]='" & SqlT(dtb_tetel.Rows(i)("Cikkszám")) & "'," &
                     s &
                                        "[Tétel nettó egységár]=" & SqlSzam(dtb_tetel.Rows(i)("Tétel nettó egységár"), False) & "," &
                                        "[Tétel bruttó egységár]=" & SqlSzam(dtb_tetel.Rows(i)("Tétel bruttó egységár"), False) & "," &
                                        "[Tétel nettó érték]=" & SqlSzam(dtb_tetel.Rows(i)("Tétel nettó érték"), False) & "," &
                                        "[Tétel ÁFA érték]=" & SqlSzam(dtb_tetel.Rows(i)("Tétel ÁFA érték"), False) & "," &
                                        "[Tétel bruttó érték]=" & SqlSzam(dtb_tetel.Rows(i)("Tétel bruttó érték"), False) & "," &
                  "[Tétel megjegyzés]='" & SqlT(dtb_tetel.Rows(i)("Tétel megjegyzés")) & "'," &
                  "[ÁFA kulcs]=" & SqlSzam(dtb_tetel.Rows(i)("ÁFA kulcs"), False) & "," &
                  "[ÁFA neve]='" & SqlT(dtb_tetel.Rows(i)("ÁFA neve")) & "' " &
                                        "")

        Next
    End Sub
    ''' <summary>
    ''' Detaches the selected documents from their tour by zeroing the tour warehouse and clearing
    ''' the tour date; the documents themselves remain.
    ''' </summary>
    Private Sub cmd_Torles_Click(sender As Object, e As EventArgs) Handles cmd_Torles.Click
        Dim i As Integer
        ' Lets a one-row grid be deleted without the user selecting the row first.
        Me.Usr_datagridview1.HaNincsKijelolveSorDeVanEgySoraAkkorJeloljeKiAzAktualist()
        If Usr_datagridview1.DataGridView1.SelectedRows.Count = 0 Then Exit Sub
        If MsgBox(K(Me.ToolTip1.GetToolTip(sender)), vbQuestion + vbYesNo, cmd_Torles.Text) <> MsgBoxResult.Yes Then Exit Sub

        pt.Dolgozom(Me, True)
        pt.SQL.BeginTransaction(Me.ToolTip1.GetToolTip(sender), IsolationLevel.ReadCommitted)
        For i = 0 To Usr_datagridview1.DataGridView1.SelectedRows.Count - 1
            ' One UPDATE per selected grid row; several rows of the same document repeat the same
            ' header update with no further effect.
            pt.SQL.Add2Transaction("UPDATE pt_m_bizonylat_fej SET [Túra pt_t_raktarak_id]=0,[Túra dátum]=NULL WHERE [id]=" & Usr_datagridview1.DataGridView1.SelectedRows(i).Cells("pt_m_bizonylat_fej_id").Value & " LIMIT 1")
        Next
        ' Unlike cmd_Felvitel, the grid is refreshed whatever EndTransaction returns.
        pt.SQL.EndTransaction()
        Usr_datagridview1.AdatFrissites(False)

        pt.Dolgozom(Me, False)
    End Sub

    Private Sub cmb_Ugyfel_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_Ugyfel.SelectedIndexChanged
        Fillgrid()
    End Sub

    Private Sub cmb_Bizonylat_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_Bizonylat.SelectedIndexChanged
        Fillgrid()
    End Sub

    Private Sub Usr_datagridview1_Load(sender As Object, e As EventArgs) Handles Usr_datagridview1.Load

    End Sub

    Private Sub Button1_Click_1(sender As Object, e As EventArgs)
        pt.GombokEgyebekPozicionalasa(Me)
    End Sub
End Class
