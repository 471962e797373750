' Handles the customer, printing, order-import and bottle-return actions of the counter sale form.
' The selected customer is kept in tssl_UgyfelNeve: its Tag holds the customer id, with 0 meaning
' the unknown buyer, and its Text holds the name with the discount percent.
' UgyfelKedvFelolvasEsKiir fills both, and the discount box, from pt_t_ugyfel. Importing an
' incoming order and returning a bottle both insert pt_pzt_nyugta rows with an empty receipt
' number and tmp set to TRUE, then call FillGrid to redraw. Most handlers end by putting focus
' back on the barcode box txt_PosVonalkod so scanning can go on.
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports Devart.Data.PostgreSql
Imports Newtonsoft.Json

Partial Public Class frm_k_PultosEladasPenztargeppel
    Inherits System.Windows.Forms.Form

    Private Sub tssl_UgyfelNeve_Click(sender As Object, e As EventArgs) Handles tssl_UgyfelNeve.Click
        ' A positive Tag means a customer is selected. After the data sheet closes, the record is
        ' read again so that name or discount edits made there show at once.
        If Sval(tssl_UgyfelNeve.Tag) > 0 Then
            t_UjUgyfelfelviteleVagyModositasa(Me, "Ügyfél adatlap", tssl_UgyfelNeve.Tag, "", -1, 0)
            UgyfelKedvFelolvasEsKiir(CInt(tssl_UgyfelNeve.Tag))
        End If
    End Sub
    Private Sub SzámlaNyomtatásToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SzámlaNyomtatásToolStripMenuItem.Click

        SzámlaNyomtatás()

    End Sub

    ''' <summary>
    ''' cFizetesiMod defaults to empty, and the menu item calls it without one. The dialog takes its
    ''' caption and icon from cmd_SzamlaNyomtatasa, and ShowDialog blocks until it is closed.
    ''' </summary>
    Private Sub SzámlaNyomtatás(Optional cFizetesiMod As String = "")
        Dim frm As New frm_k_PultosEladasPenztargeppel_Nyugta2Szamla
        frm.cFizetesiMod = cFizetesiMod
        frm.Text = R(cmd_SzamlaNyomtatasa.Text)
        frm.Icon = Image2Icon(cmd_SzamlaNyomtatasa.Image, 16)
        frm.ShowDialog()
    End Sub

    Private Sub TételesListaNyomtatásToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TételesListaNyomtatásToolStripMenuItem.Click

        Dim nBizonylatId As String = ""
        Dim cLekerdezes As String

        ' Lists the distinct receipt numbers from the last month, newest first, with a constant 0
        ' as the second column.
        cLekerdezes = "SELECT DISTINCT [Nyugta sorszám],0 " _
                & "FROM pt_pzt_nyugta " _
                & "WHERE [Nyugta kelt]>='" & SQL.SqlDatum(Now.AddMonths(-1), True, False) & "' " _
                & "ORDER BY [Nyugta sorszám] DESC"

        ' Printing happens only when the chooser returns True. The chosen number comes back
        ' through nBizonylatId, which starts empty.
        If ComboFormalValaszt(cLekerdezes, "Sorszám", "Válassza ki azt az elemet amelyről nyomtatni szeretné a tételes listát.", nBizonylatId, 0, False, "Összes", True, -1) Then
            pt_pos_nyomtat.PosNyugtaNyomtat(nBizonylatId, False)
        End If

    End Sub

    ''' <summary>
    ''' Precondition: the id must exist in pt_t_ugyfel, because Rows(0) is read without a count
    ''' check. For a customer with a 10 percent discount, the label reads "Name (10%)" and the
    ''' discount box gets 10.
    ''' </summary>
    Private Sub UgyfelKedvFelolvasEsKiir(nPt_t_ugyfel_id_p As Integer)

        Dim dtPt_t_ugyfel As DataTable
        Dim cLekerdezes As String

        cLekerdezes = "SELECT * FROM pt_t_ugyfel WHERE [id]=" & nPt_t_ugyfel_id_p
        dtPt_t_ugyfel = SQL.Sql2DataTable(cLekerdezes, False, Nothing)

        nud_KedvezmenySzazalek.Value = CDec(dtPt_t_ugyfel.Rows(0)("Kedvezmény százaléka"))
        tssl_UgyfelNeve.Text = dtPt_t_ugyfel.Rows(0)("Számlázási név") & " (" & dtPt_t_ugyfel.Rows(0)("Kedvezmény százaléka") & "%)"
        ' Tag is set last. Every later check reads it back through Sval, so Tag is what marks a
        ' customer as selected.
        tssl_UgyfelNeve.Tag = nPt_t_ugyfel_id_p

        dtPt_t_ugyfel.Dispose()

    End Sub

    ''' <summary>
    ''' With no customer (Tag 0), the button opens the chooser straight away. Once one is chosen, it
    ''' shows the button's context menu instead.
    ''' </summary>
    Private Sub cmd_UgyfelKivalaszt_Click(sender As Object, e As EventArgs) Handles cmd_UgyfelKivalaszt.Click
        If Sval(tssl_UgyfelNeve.Tag) = 0 Then
            UgyfelValaszt()
            txt_PosVonalkod.Focus()
        Else
            GombhozTartozoMenuMegjelenitese(sender, cmnu_Ugyfel, True)
        End If
    End Sub

    ''' <summary>
    ''' Only an OK result changes the customer, so cancelling keeps the previous one. The last line
    ''' moves focus only when the barcode box is enabled.
    ''' </summary>
    Private Sub UgyfelValaszt()
        Dim frm As New frm_x_UgyfelKivalasztasaVagyFelvitele_Adatlap
        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            UgyfelKedvFelolvasEsKiir(frm.Usr_ComboKeresovel1.SelectedValue)
            txt_PosVonalkod.Focus()
        End If
        If txt_PosVonalkod.Enabled Then txt_PosVonalkod.Focus()
    End Sub

    Private Sub cmd_EgyTetelTorlese_VisibleChanged(sender As Object, e As EventArgs) Handles cmd_EgyTetelTorlese.VisibleChanged
        ' Keeps the delete label's visibility in step with the delete button.
        lbl_Torles.Visible = cmd_EgyTetelTorlese.Visible
    End Sub

    Private Sub MásikÜgyfélVálasztásaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MásikÜgyfélVálasztásaToolStripMenuItem.Click
        UgyfelValaszt()
        txt_PosVonalkod.Focus()
    End Sub

    Private Sub KiválasztásMegszüntetéseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KiválasztásMegszüntetéseToolStripMenuItem.Click
        ' Tag 0 is the value the other handlers treat as no customer.
        tssl_UgyfelNeve.Tag = 0
        tssl_UgyfelNeve.Text = "Ismeretlen vevő"
        BuborekTipp(cmd_UgyfelKivalaszt, "Ismeretlen vevő beállítva.", R(cmd_UgyfelKivalaszt.Text), ToolTipIcon.Info)
        txt_PosVonalkod.Focus()
    End Sub

    Private Sub txt_PosVonalkod_TextChanged(sender As Object, e As EventArgs) Handles txt_PosVonalkod.TextChanged

    End Sub

    ''' <summary>
    ''' Prints the receipt with the given number through pt_pos_nyomtat.
    ''' </summary>
    Public Sub PosNyugtaNyomtat(cNyugtaSorszama As String)

        Dim dtPt_v_pzt_nyugta As DataTable
        Dim cLekerdezes As String

        cLekerdezes = "SELECT * FROM pt_v_pzt_nyugta WHERE [Nyugta sorszám]='" & SqlT(cNyugtaSorszama, -1, -1) & "' ORDER BY [id]"
        dtPt_v_pzt_nyugta = SQL.Sql2DataTable(cLekerdezes, False, Nothing)


        pt_pos_nyomtat.PosNyugtaNyomtat(cNyugtaSorszama, False)

    End Sub

    Private Sub cmnu_TetelekFelvitele_Opening(sender As Object, e As CancelEventArgs) Handles cmnu_TetelekFelvitele.Opening
        ' The menu's Opening event passes False, while the button click passes True to the same
        ' helper.
        GombhozTartozoMenuMegjelenitese(sender, cmnu_TetelekFelvitele, False)
    End Sub

    ''' <summary>
    ''' Copies every line of the incoming order with the given header id into temporary receipt
    ''' rows. It also takes the customer from the order's first line.
    ''' </summary>
    Private Sub BejovoRendelesTeteleinekBeolvasasa(nPt_m_bizonylat_fej_id As Integer)

        Dim Sorszam As Integer

        Dim dtPt_m_bizonylat_tetel As DataTable
        Dim nEgysegar As Double
        Dim nEgysegBrutto As Double
        Dim dtPt_t_tetel As DataTable
        Dim nMennyiseg As Double

        Dim cLekerdezes As String

        cLekerdezes = "SELECT * FROM pt_v_m_bizonylat_tetel WHERE [pt_m_bizonylat_fej_id]=" & nPt_m_bizonylat_fej_id & " ORDER BY [Sorrend]"
        dtPt_m_bizonylat_tetel = SQL.Sql2DataTable(cLekerdezes, False, Nothing)

        'Ügyfél kiválasztása
        tssl_UgyfelNeve.Tag = 0
        ' The customer is reset to unknown first, so an order whose customer can't be found does
        ' not inherit the previous customer or discount.
        tssl_UgyfelNeve.Text = "Ismeretlen vevő"
        nud_KedvezmenySzazalek.Value = 0
        If dtPt_m_bizonylat_tetel.Rows.Count > 0 Then
            ' This lookup only checks that the customer exists. UgyfelKedvFelolvasEsKiir then
            ' reads it again and sets Tag and the discount.
            dtPt_t_ugyfel = SQL.Sql2DataTable("SELECT * FROM pt_t_ugyfel WHERE [id]=" & dtPt_m_bizonylat_tetel.Rows(0)("pt_t_ugyfel_id") & " " _
                                                                                     & "LIMIT 1", False, Nothing)
            If dtPt_t_ugyfel.Rows.Count = 1 Then
                UgyfelKedvFelolvasEsKiir(CInt(dtPt_m_bizonylat_tetel.Rows(0)("pt_t_ugyfel_id")))
            End If

        End If

        ' All inserts of the loop share one transaction, closed after the loop. The item lookups
        ' go through Sql2DataTableTranzakcioban so they run inside it.
        SQL.BeginTransaction("Adatbázis művelet", IsolationLevel.ReadCommitted, Nothing)

        For Sorszam = 0 To dtPt_m_bizonylat_tetel.Rows.Count - 1
            ' Values are derived per line. For example, quantity 3, net unit price 100 and gross
            ' 127 give a net value of 300 and a gross value of 381. The discount columns are
            ' written as 0 whatever the customer's discount is.
            nEgysegar = CDbl(dtPt_m_bizonylat_tetel.Rows(Sorszam)("Tétel nettó egységár"))
            nEgysegBrutto = CDbl(dtPt_m_bizonylat_tetel.Rows(Sorszam)("Tétel bruttó egységár"))
            nMennyiseg = CDbl(dtPt_m_bizonylat_tetel.Rows(Sorszam)("Mennyiség"))
            ' The item's view row supplies the unit, VAT data and purchase prices, and Rows(0)
            ' assumes it exists.
            dtPt_t_tetel = SQL.Sql2DataTableTranzakcioban("SELECT * FROM pt_v_t_tetel WHERE [id]=" & dtPt_m_bizonylat_tetel.Rows(Sorszam)("pt_t_tetel_id"))

            ' Purchase unit prices are converted from the item's currency into
            ' cKonyvvezetesPenznem at the current time by AratszamolArfolyamon. The average KV
            ' prices are copied as they are. pt_t_ugyfel_id comes from Tag, which is the order's
            ' customer or 0.
            SQL.Add2Transaction("INSERT INTO pt_pzt_nyugta SET [Forrás pt_m_bizonylat_tetel_id]=" & SqlSzam(dtPt_m_bizonylat_tetel.Rows(Sorszam)("id"), False) & "," _
                                & "[pt_t_penztargep_id]=" & nPt_t_penztargep_id & "," _
                                & "[pt_t_raktarak_id]=" & nPt_t_raktarak_id & "," _
                                & "[pt_t_felhasznalo_id]=" & dtPt_v_t_felhasznalo.Rows(0)("id") & "," _
                                & "[Nyugta sorszám]=''," _
                                & "[Nyugta kelt]=NOW()," _
                                & "[pt_t_tetel_id]=" & dtPt_m_bizonylat_tetel.Rows(Sorszam)("pt_t_tetel_id") & "," _
                                & "[Vonalkód]='" & SqlT(dtPt_m_bizonylat_tetel.Rows(Sorszam)("Vonalkód"), -1, -1) & "'," _
                                & "[Gyári szám]=''," _
                                & "[Tétel megnevezés]='" & SqlT(dtPt_m_bizonylat_tetel.Rows(Sorszam)("Tétel megnevezés"), -1, -1) & "'," _
                                & "[Bruttó egységár]=" & SqlSzam(nEgysegBrutto, False) & "," _
                                & "[Bruttó érték]=" & SqlSzam(nMennyiseg * nEgysegBrutto, False) & "," _
                                & "[Nettó egységár]=" & SqlSzam(nEgysegar, False) & "," _
                                & "[Nettó érték]=" & SqlSzam(nMennyiseg * nEgysegar, False) & "," _
                                & "[Mennyiség]=" & SqlSzam(nMennyiseg, False) & "," _
                                & "[Mértékegység]='" & SqlT(dtPt_t_tetel.Rows(0)("Mértékegység"), -1, -1) & "'," _
                                & "[pt_t_afakulcs_id]=" & dtPt_t_tetel.Rows(0)("pt_t_afakulcs_id") & "," _
                                & "[ÁFA kulcs]=" & SqlSzam(dtPt_t_tetel.Rows(0)("ÁFA kulcs"), False) & "," _
                                & "[ÁFA neve]='" & SqlT(dtPt_t_tetel.Rows(0)("ÁFA neve"), -1, -1) & "'," _
                                & "[Levont kedvezmény nettó]=" & 0 & "," _
                                & "[Levont kedvezmény bruttó]=" & 0 & "," _
                                & "[Beszerzési nettó egységár KV]=" & SqlSzam(AratszamolArfolyamon(CDbl(dtPt_t_tetel.Rows(0)("Beszerzési nettó egységár")), dtPt_t_tetel.Rows(0)("Pénznem"), cKonyvvezetesPenznem, Now, False, -1), False) & "," _
                                & "[Beszerzési bruttó egységár KV]=" & SqlSzam(AratszamolArfolyamon(CDbl(dtPt_t_tetel.Rows(0)("Beszerzési bruttó egységár")), dtPt_t_tetel.Rows(0)("Pénznem"), cKonyvvezetesPenznem, Now, False, -1), False) & "," _
                                & "[Átlagos beszerzési nettó ár KV]=" & SqlSzam(dtPt_t_tetel.Rows(0)("Átlagos beszerzési nettó ár KV"), False) & "," _
                                & "[Átlagos beszerzési bruttó ár KV]=" & SqlSzam(dtPt_t_tetel.Rows(0)("Átlagos beszerzési bruttó ár KV"), False) & "," _
                                & "[pt_t_ugyfel_id]=" & Sval(tssl_UgyfelNeve.Tag) & "," _
                                & "[tmp]=TRUE " _
                                & "", -1, -1, False, "id")

        Next Sorszam

        SQL.EndTransaction()

    End Sub

    Private Sub BejövőRendelésbőlToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BejövőRendelésbőlToolStripMenuItem.Click

        Dim cLekerdezes As String

        cLekerdezes = ""
        ' Lists orders of document type id 5 from the last year that are not flagged as not
        ' needing transfer. DISTINCT on the header columns collapses the line-level view to one
        ' row per header.
        cLekerdezes += "SELECT DISTINCT [Kelt],[Bizonylat sorszám],[Ügyfél neve],[Ügyfél email],[pt_m_bizonylat_fej_id] "
        cLekerdezes += "FROM pt_v_m_bizonylat_tetel "
        cLekerdezes += "WHERE [pt_x_bizonylattipus_id]=" & 5 & " "
        cLekerdezes += "AND [Kelt]>='" & SQL.SqlDatum(Now.AddYears(-1), False, False) & "' "
        cLekerdezes += "AND [Következő bizonylatra nem kell átadni]=FALSE "
        cLekerdezes += "ORDER BY [Kelt] DESC"

        ' GriddelValaszt returns the chosen row's pt_m_bizonylat_fej_id. Nothing is imported or
        ' redrawn unless it is positive.
        Dim pt_m_bizonylat_fej_id As Integer = GriddelValaszt(cLekerdezes, "Bejövő rendelés kiválasztása.", "pt_m_bizonylat_fej_id")
        If pt_m_bizonylat_fej_id > 0 Then

            BejovoRendelesTeteleinekBeolvasasa(pt_m_bizonylat_fej_id)
            FillGrid()

        End If

        txt_PosVonalkod.Focus()

    End Sub

    Private Sub cmd_TetelekFelvitele_Click(sender As Object, e As EventArgs) Handles cmd_TetelekFelvitele.Click
        GombhozTartozoMenuMegjelenitese(sender, cmnu_TetelekFelvitele, True)
    End Sub

    Private Sub frm_k_PultosEladasPenztargeppel_Load(sender As Object, e As EventArgs) Handles MyBase.Load


    End Sub


    ''' <summary>
    ''' Records a bottle return as a temporary receipt row with negative quantity. It scans the
    ''' barcode, finds the item and its bottle type, derives the deposit item and VAT key, inserts
    ''' the row, then redraws.
    ''' </summary>
    Private Sub PalackVisszavaltas_Click()

        Dim cNyugtaSorszam As String = ""
        Dim nPtTetelId As Integer
        Dim dtPt_v_t_tetel As DataTable
        Dim dtPt_x_drs_palacktipus As DataTable
        Dim dtPt_t_tetel As DataTable
        Dim dtPt_t_afakulcs As DataTable


        ' Despite its name, cNyugtaSorszam holds the scanned bottle barcode. InputBox returns an
        ' empty string on cancel, so cancelling does nothing.
        cNyugtaSorszam = InputBox("Olvassa be az ÜRES visszaváltandó palack vonalkódját.", cmd_PalackVisszavaltas.Text)

        If cNyugtaSorszam <> "" Then

            ' The busy state set here is cleared after both error paths and after the insert.
            Dolgozom(Me, True)


            ' A non-positive id means the barcode matched no item.
            nPtTetelId = Vonalkod2tetelId(cNyugtaSorszam, False, False, 1)


            If nPtTetelId <= 0 Then
                Call HibaBox("Ismeretlen vonalkód!")
            Else

                dtPt_v_t_tetel = SQL.Sql2DataTable("SELECT * FROM pt_v_t_tetel WHERE [id]=" & nPtTetelId & " LIMIT 1", False, Nothing)
                ' A DBNull bottle type id leaves the table Nothing, so it reaches the same error
                ' as a missing palacktipus row.
                If IsDBNull(dtPt_v_t_tetel.Rows(0)("pt_x_drs_palacktipus_id")) Then
                    dtPt_x_drs_palacktipus = Nothing
                Else
                    dtPt_x_drs_palacktipus = SQL.Sql2DataTable("SELECT * FROM pt_x_drs_palacktipus WHERE [id]=" & dtPt_v_t_tetel.Rows(0)("pt_x_drs_palacktipus_id"), False, Nothing)
                End If
                If dtPt_x_drs_palacktipus Is Nothing OrElse dtPt_x_drs_palacktipus.Rows.Count = 0 Then
                    Call HibaBox("A tételhez nincs palacktípus rendelve!")
                Else
                    ' The row is recorded against the item that DrsPalacktipus2DtPt_t_tetel
                    ' returns for the bottle type, not the scanned item. The VAT row comes from
                    ' the type's NAV VAT code and the scanned item's VAT key id.
                    dtPt_t_tetel = pt_drs.DrsPalacktipus2DtPt_t_tetel(CInt(dtPt_x_drs_palacktipus.Rows(0)("id")))
                    dtPt_t_afakulcs = pt_drs.PalackAfakulcsaDt(dtPt_x_drs_palacktipus.Rows(0)("DRS NAV ÁFA kód"), CInt(dtPt_v_t_tetel.Rows(0)("pt_t_afakulcs_id")))


                    cSQL = ""
                    cSQL += "INSERT INTO pt_pzt_nyugta SET "
                    ' The quantity is negated, but the unit prices stay positive. For example, a
                    ' net fee of 50 with quantity 2 gives Mennyiség -2 and Nettó érték -100, and
                    ' the gross value is Brutto(-100, rate). The warehouse id is 0 and the barcode
                    ' is empty.
                    cSQL += "[tmp]=TRUE,[Nyugta sorszám]='',[Vonalkód]='',[Nyugta kelt]='" & SQL.SqlDatum(Snow(False, False), False, True) & "',[pt_t_penztargep_id]=" & nPt_t_penztargep_id & ",[pt_t_raktarak_id]=0,[pt_t_felhasznalo_id]=" & dtPt_v_t_felhasznalo.Rows(0)("id") & "," _
                            & "[pt_t_tetel_id]=" & dtPt_t_tetel.Rows(0)("id") & "," _
                            & "[Mennyiség]=" & SqlSzam(nud_PosMennyiseg.Value * (-1), False) & "," _
                            & "[Tétel megnevezés]='" & SqlT(dtPt_x_drs_palacktipus.Rows(0)("DRS díjtétel megnevezése"), -1, -1) & "'," _
                            & "[Nettó egységár]=" & SqlSzam(dtPt_x_drs_palacktipus.Rows(0)("DRS italcsomagolás visszaváltási nettó díj"), False) & "," _
                            & "[Nettó érték]=" & SqlSzam((dtPt_x_drs_palacktipus.Rows(0)("DRS italcsomagolás visszaváltási nettó díj") * nud_PosMennyiseg.Value) * (-1), False) & "," _
                            & "[Bruttó egységár]=" & SqlSzam(Brutto(CDbl(dtPt_x_drs_palacktipus.Rows(0)("DRS italcsomagolás visszaváltási nettó díj")), CDbl(dtPt_t_afakulcs.Rows(0)("ÁFA kulcs"))), False) & "," _
                            & "[Bruttó érték]=" & SqlSzam(Brutto((dtPt_x_drs_palacktipus.Rows(0)("DRS italcsomagolás visszaváltási nettó díj") * nud_PosMennyiseg.Value) * (-1), CDbl(dtPt_t_afakulcs.Rows(0)("ÁFA kulcs"))), False) & "," _
                            & "[Mértékegység]='" & SqlT(dtPt_v_t_tetel.Rows(0)("Mértékegység"), -1, -1) & "'," _
                            & "[ÁFA kulcs]=" & SqlSzam(dtPt_t_afakulcs.Rows(0)("ÁFA kulcs"), False) & "," _
                            & "[ÁFA neve]='" & SqlT(dtPt_t_afakulcs.Rows(0)("ÁFA neve"), -1, -1) & "'," _
                            & "[pt_t_afakulcs_id]=" & dtPt_t_afakulcs.Rows(0)("id") _
                            & ""


                    ' A single insert that runs on its own, outside any transaction.
                    SQL.Sql2Execute(cSQL, False, -1, True, 60, -1, "", "id")

                    ' The quantity is reset to 1 so the next scan does not reuse the returned
                    ' amount.
                    nud_PosMennyiseg.Value = 1

                    FillGrid()

                End If

            End If

            Dolgozom(Me, False)

        End If

        Call txt_PosVonalkod.Focus()

    End Sub


    Private Sub txt_PosVonalkod_GotFocus(sender As Object, e As EventArgs) Handles txt_PosVonalkod.GotFocus
        ' The box stays green while focused, and SelectAll lets the next scan replace the old
        ' text.
        txt_PosVonalkod.BackColor = Color.LightGreen
        txt_PosVonalkod.SelectAll()
    End Sub

    Private Sub txt_PosVonalkod_LostFocus(sender As Object, e As EventArgs) Handles txt_PosVonalkod.LostFocus
        ' Borrows the quantity box's colour to undo the green highlight.
        txt_PosVonalkod.BackColor = nud_PosMennyiseg.BackColor
    End Sub

    Private Sub grp_PostetelFelvitel_Click(sender As Object, e As EventArgs) Handles grp_PostetelFelvitel.Click
        ' Clicking the group or its label sends the user back to the barcode box.
        txt_PosVonalkod.Focus()
    End Sub

    Private Sub lbl_PosVonalkod_Click(sender As Object, e As EventArgs) Handles lbl_PosVonalkod.Click
        txt_PosVonalkod.Focus()
    End Sub

    Private Sub cmd_PalackVisszavaltas_Click(sender As Object, e As EventArgs) Handles cmd_PalackVisszavaltas.Click
        ' Thin wrapper that lets the bottle-return routine run without event arguments.
        PalackVisszavaltas_Click()


    End Sub
End Class
