' Lets the user change a stock row's quantity through a dialog and record the change as a stock
' movement, and refreshes or re-filters the stock grid when the filter controls change. The change
' handler reads the selected row's item, unit, VAT and average price, fills
' frm_R_Keszlet_MennyisegModositasa_Adatlap_2, and on OK writes a movement header and one item row
' in a single transaction. It can also delete the stock row in that transaction. The filter
' handlers call FillGrid, and the radio buttons also store their mode through pt.RegWrite. Other
' handlers print a summary of quantities and net values, show serial numbers, or open the
' reservations form for the selected row's item.
Imports System.ComponentModel
Partial Public Class frm_R_Keszlet
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shown in the Load handler only when pt.CegJalvora is true; otherwise its visibility is left
    ''' as set elsewhere.
    ''' </summary>
    Friend WithEvents cmd_Selmebex_KeszletSzinkron As Windows.Forms.Button

    Private Sub cmd_KeszletModositas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_KeszletModositas.Click
        ErrorProvider1.Clear()
        ' The grid id is the pt_raktar_keszlet row id, so zero or less means there is no stock row
        ' to adjust and the method stops with an error before any database work.
        Dim nId As Integer = Usr_datagridview1.GetID("id")
        If nId <= 0 Then
            pt.SetError(sender, Me.ErrorProvider1, pt_dic.x("Ez a tétel még soha nem szerepelt a raktárkészleten, ezért ez a módosítás nem használható. A tételt be kell vételezni."))
            Exit Sub
        End If
        pt.Dolgozom(Me, True)
        Dim ofrm_aff As New frm_R_Keszlet_MennyisegModositasa_Adatlap_2
        ofrm_aff.Text = pt.R(Me.cmd_KeszletModositas.Text)

        Dim dtAdat As DataTable
        ' Reads the one stock row with its item, unit, VAT and average purchase price. The LEFT
        ' JOINs keep the row even when a joined record is missing, so those columns can come back
        ' as DBNull.
        dtAdat = pt.SQL.Sql2DataTable("SELECT [Gyári szám használata],[Mennyiség],[Megnevezés],[Mértékegység],[ÁFA neve],[ÁFA kulcs],[Pénznem],[Beszerzési nettó egységár]," _
                                  & "[Csak egész lehet],[pt_t_raktarak_id],pt_raktar_keszlet.[pt_t_tetel_id],pt_t_tetel.[Cikkszám]" _
                                  & " FROM pt_raktar_keszlet" _
                                  & " LEFT JOIN pt_t_tetel ON pt_raktar_keszlet.pt_t_tetel_id=pt_t_tetel.id" _
                                  & " LEFT JOIN pt_t_mennyisegiegyseg ON pt_t_mennyisegiegyseg.id = pt_t_tetel.pt_t_mennyisegiegyseg_id" _
                                  & " LEFT JOIN pt_t_afakulcs ON pt_t_afakulcs.id = pt_t_tetel.pt_t_afakulcs_id" _
                                  & " LEFT JOIN pt_v_t_tetel_atlagos_beszerzesiar ON pt_v_t_tetel_atlagos_beszerzesiar.pt_t_tetel_id = pt_t_tetel.id" _
                                  & " WHERE pt_raktar_keszlet.[id]=" & nId _
                                  & " LIMIT 1")
        If dtAdat.Rows(0)("Gyári szám használata") Then

        End If

        With ofrm_aff
            pt.NudSetValue(.nud_KeszletMennyiseg, dtAdat.Rows(0)("Mennyiség"))
        End With
        ofrm_aff.txt_Mertekegyseg.Text = pt.Strim(dtAdat.Rows(0)("Mértékegység"), "", False)
        ofrm_aff.txt_AfaNeve.Text = pt.Strim(dtAdat.Rows(0)("ÁFA neve"), "", False)
        ' The VAT rate is kept in the Tag, so the gross price and the VAT columns below can be
        ' computed from it without another query.
        ofrm_aff.txt_AfaNeve.Tag = (pt.Sval(dtAdat.Rows(0)("ÁFA kulcs")))
        ofrm_aff.txt_Penznem.Text = dtAdat.Rows(0)("Pénznem")
        ofrm_aff.nud_NettoEgysegar.Value = dtAdat.Rows(0)("Beszerzési nettó egységár")
        ' The gross price is derived from the stored net price and the VAT rate in the Tag; the
        ' dialog then returns both prices, and the item row uses them as returned.
        ofrm_aff.nud_BruttoEgysegar.Value = pt.Brutto(ofrm_aff.nud_NettoEgysegar.Value, ofrm_aff.txt_AfaNeve.Tag)
        ' Keeps the quantity as it was before the dialog opened, beside the value the user will
        ' edit.
        ofrm_aff.nud_KeszletMennyiseg.Tag = dtAdat.Rows(0)("Mennyiség")
        ' Items flagged [Csak egész lehet] get 0 decimal places; all others use
        ' pt.nMennyisegTizedeseinekSzáma.
        ofrm_aff.nud_KeszletMennyiseg.DecimalPlaces = IIf(pt.SBool(dtAdat.Rows(0)("Csak egész lehet")), 0, pt.nMennyisegTizedeseinekSzáma)

        ' Form megnyitása
        If pt.ShowForm(ofrm_aff, ToolTip1, Me, sender, True, True) = Windows.Forms.DialogResult.OK Then
            pt.Dolgozom(Me, True)

            ' Loads the warehouse record for its id and [Raktár címe], which are copied into the
            ' movement header.
            Dim dt As DataTable = pt.SQL.Sql2DataTable("SELECT * FROM pt_t_raktarak WHERE [id]=" & dtAdat.Rows(0)("pt_t_raktarak_id") & " " _
                                                        & "LIMIT 1")

            pt.SQL.BeginTransaction(pt_dic.x("Készlet módosítás"))
            Dim Index As Integer = 0
            Dim nDokumentumTipusSzama As Integer = 0
            ' Gets the next document number for this warehouse and the current time;
            ' nDokumentumTipusSzama is passed in and is then written to the header's [Sorszám].
            Dim cSorszam As String = pt.KovetkezoRaktarBizonylatSorszama(dtAdat.Rows(0)("pt_t_raktarak_id"), Now, nDokumentumTipusSzama)

            ' The header has [Irány]=1, no partner, exchange rate 1 and zero document totals; both
            ' currency fields take the bookkeeping currency from pt.drPt_t_cegadatok.
            Dim cSQL_Fej As String = "INSERT INTO pt_raktar_mozgas_fej SET" _
                     & " [tmp]=FALSE," _
                     & "[Kelt]='" & pt.SQL.SqlDatum(Now, False, True) & "'," _
                     & "[Alap pt_t_raktarak_id]=" & dt.Rows(0)("id") & "," _
                     & "[Alap raktár címe]='" & pt.SqlT(dt.Rows(0)("Raktár címe"), -1) & "'," _
                     & "[Irány]=1," _
                     & "[Partner pt_t_ugyfel_id]=0," _
                     & "[Partner ügyfél neve]=''," _
                     & "[Partner pt_t_raktarak_id]=0," _
                     & "[Partner raktár címe]=''," _
                     & "[Pénznem]='" & pt.SqlT(pt.drPt_t_cegadatok("Könyvvezetés pénznem"), -1) & "'," _
                     & "[Pénznem KV]='" & pt.SqlT(pt.drPt_t_cegadatok("Könyvvezetés pénznem"), -1) & "'," _
                     & "[Bizonylat sorszáma]='" & cSorszam & "'," _
                     & "[Sorszám]=" & nDokumentumTipusSzama & "," _
                     & "[pt_t_felhasznalo_id]=" & pt.dtPt_v_t_felhasznalo.Rows(0)("id") & "," _
                     & "[Kapcsolódó felhasználó pt_t_felhasznalo_id]=" & pt.Sval(ofrm_aff.cmb_Felhasznalo.SelectedValue) & "," _
                     & "[pt_t_cegadatok_id]=" & pt.drPt_t_cegadatok("id") & "," _
                     & "[Bizonylat nettó érték]=0," _
                     & "[Bizonylat ÁFA érték]=0," _
                     & "[Bizonylat bruttó érték]=0," _
                     & "[Árfolyam]=1," _
                     & "[Bizonylat megjegyzés]='" & pt.SqlT("Módosítás. " & ofrm_aff.cmb_Megjegyzes.Text, -1) & "'," _
                     & "[Célraktár bevételezte]=TRUE"

            ' Index is passed with the header insert and is then written as
            ' [pt_raktar_mozgas_fej_id] of the item row, so the value it holds after this call
            ' links the item to the header.
            pt.SQL.Add2Transaction(cSQL_Fej, Index)

            ' The movement quantity is the new quantity minus the old one: stock 10 set to 7 gives
            ' dQty = -3, and setting it to 12 gives +2.
            Dim dQty As Decimal = CDec(ofrm_aff.nud_KeszletMennyiseg.Value - dtAdat.Rows(0)("Mennyiség"))
            ' pt_raktar.KeszletModosit runs while this string is built, before EndTransaction, and
            ' its return value is stored as [Új készlet]. The value columns are unit prices times
            ' dQty: net 100 and gross 127 with dQty = -3 give net -300, VAT (127-100)×-3 = -81 and
            ' gross -381.
            pt.SQL.Add2Transaction("INSERT INTO pt_raktar_mozgas_tetel SET " _
                                   & "[pt_raktar_mozgas_fej_id]=" & Index & "," _
                                   & "[Tétel megnevezés]='" & pt.SqlT(dtAdat.Rows(0)("Megnevezés"), -1) & "'," _
                                   & "[pt_t_tetel_id]=" & dtAdat.Rows(0)("pt_t_tetel_id") & "," _
                                   & "[Mértékegység]='" & pt.SqlT(dtAdat.Rows(0)("Mértékegység"), -1) & "'," _
                                   & "[Mennyiség]=" & pt.SqlSzam(dQty, False) & "," _
                                   & "[Új készlet]=" & pt.SqlSzam(pt_raktar.KeszletModosit(dtAdat.Rows(0)("pt_t_raktarak_id"), dtAdat.Rows(0)("pt_t_tetel_id"), dQty, New String() {}, Date.MinValue, "", -1, -1), False) & "," _
                                   & "[Cikkszám]='" & pt.SqlT(dtAdat.Rows(0)("Cikkszám"), -1) & "'," _
                                   & "[Tétel nettó egységár]=" & pt.SqlSzam(ofrm_aff.nud_NettoEgysegar.Value, False) & "," _
                                   & "[Tétel bruttó egységár]=" & pt.SqlSzam(ofrm_aff.nud_BruttoEgysegar.Value, False) & "," _
                                   & "[Tétel nettó érték]=" & pt.SqlSzam(ofrm_aff.nud_NettoEgysegar.Value * dQty, False) & "," _
                                   & "[Tétel ÁFA érték]=" & pt.SqlSzam((ofrm_aff.nud_BruttoEgysegar.Value - ofrm_aff.nud_NettoEgysegar.Value) * dQty, False) & "," _
                                   & "[Tétel bruttó érték]=" & pt.SqlSzam(ofrm_aff.nud_BruttoEgysegar.Value * dQty, False) & "," _
                                   & "[Tétel megjegyzés]='" & "" & "'," _
                                   & "[ÁFA kulcs]=" & pt.SqlSzam(ofrm_aff.txt_AfaNeve.Tag, False) & "," _
                                   & "[ÁFA neve]='" & pt.SqlT(ofrm_aff.txt_AfaNeve.Text, -1) & "'")

            ' Removing the stock row is added to the same transaction as the movement rows.
            If ofrm_aff.chk_KeszletSorTorlese.CheckState = CheckState.Checked Then
                pt.SQL.Add2Transaction("DELETE FROM pt_raktar_keszlet WHERE [id]=" & nId)
            End If

            ' The transaction is ended before the grid is reloaded, so AdatFrissites reads the
            ' data after these writes.
            pt.SQL.EndTransaction()
            Usr_datagridview1.AdatFrissites()
            pt.Dolgozom(Me, False)
        End If

        pt.Dolgozom(Me, False)
    End Sub

    Private Sub frm_R_Keszlet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.UseWaitCursor = True
        ' The button's visibility and its enabled state both follow pt_zennotor.lBekapcsolva.
        cmd_Zennotor.Visible = pt_zennotor.lBekapcsolva
        cmd_Zennotor.Enabled = pt_zennotor.lBekapcsolva

        If pt.CegJalvora Then
            cmd_Selmebex_KeszletSzinkron.Visible = True
        End If

        Exit Sub


    End Sub


    Private Sub chk_SosemVoltKeszleten_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.FillGrid()
    End Sub

    ''' <summary>
    ''' Runs whenever this button's checked state changes; it reloads the grid, then stores mode 1.
    ''' </summary>
    Private Sub rdo_VanKeszleten_CheckedChanged(sender As Object, e As EventArgs) Handles rdo_VanKeszleten.CheckedChanged
        FillGrid()
        KeszletSzuresMennyisegreMod(1)
    End Sub

    Private Sub rdo_NullaVagyNullaAlattiVoltKeszleten_CheckedChanged(sender As Object, e As EventArgs) Handles rdo_NullaVagyNullaAlattiVoltKeszleten.CheckedChanged
        FillGrid()
        KeszletSzuresMennyisegreMod(2)
    End Sub

    Private Sub rdo_NullaVagyNullaAlattiNemVoltKeszleten_CheckedChanged(sender As Object, e As EventArgs) Handles rdo_NullaVagyNullaAlattiNemVoltKeszleten.CheckedChanged
        FillGrid()
        KeszletSzuresMennyisegreMod(3)
    End Sub
    ''' <summary>
    ''' Writes the mode through pt.RegWrite under the form name plus "_KeszletSzuresMennyisegreMod";
    ''' the three radio buttons write 1, 2 and 3.
    ''' </summary>
    Private Sub KeszletSzuresMennyisegreMod(nMod As Integer)
        pt.RegWrite(Me.Name & "_KeszletSzuresMennyisegreMod", nMod)
    End Sub

    Private Sub KészletMennyiségÉrtékkelToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KészletMennyiségÉrtékkelToolStripMenuItem.Click
        pt.Dolgozom(Me, True)

        ' Setting these controls before building the query means the report uses the grid filter
        ' in cW; checking the radio button also runs its own handler when its state changes.
        Me.rdo_VanKeszleten.Checked = True
        Me.cmb_MinimumKeszlet.SelectedIndex = 0

        ' The two label and value pairs are passed to Sql2Print as the report header: the
        ' warehouse name and the current time.
        Dim UDF As New cls_printing.str_CimkeAdattal
        Dim CAF As New cls_printing.str_CimkeAdattal
        UDF.cCimke = "Raktár neve"
        UDF.cErtek = Me.cmb_Raktar.Text
        CAF.cCimke = "Dátum:"
        CAF.cErtek = Format(pt.Snow, "yyyy/MM/dd HH:mm")
        Dim cKV_SQL As String = Me.cSQL
        cKV_SQL = Replace(cKV_SQL, "pt_v_raktar_keszlet.[Beszerzési nettó egységár],", " ")
        cKV_SQL = Replace(cKV_SQL, "pt_v_raktar_keszlet.[Besorolási szám],", " ")
        cKV_SQL = Replace(cKV_SQL, "pt_v_raktar_keszlet.[Beszerzési bruttó egységár],", " ")
        cKV_SQL = Replace(cKV_SQL, "pt_v_raktar_keszlet.[Eladási nettó egységár],", " ")
        cKV_SQL = Replace(cKV_SQL, "pt_v_raktar_keszlet.[Eladási bruttó egységár],", " ")
        cKV_SQL = Replace(cKV_SQL, "pt_v_raktar_keszlet.[Átlagos beszerzési bruttó ár KV],", "")
        cKV_SQL = Replace(cKV_SQL, "pt_v_raktar_keszlet.[Átlagos beszerzési nettó ár KV],", " ")
        cKV_SQL = Replace(cKV_SQL, "pt_v_raktar_keszlet.[Átlagos beszerzési bruttó ár KV],", "")

        ' The optional item columns become part of both the SELECT and the GROUP BY; two of them
        ' are removed from the list.
        Dim cOpcionalis As String = pt.OpcionalisTetelMezok("", "", "", "", True)
        cOpcionalis = Replace(cOpcionalis, "[Keresztreferencia cikkszámok],", "")
        cOpcionalis = Replace(cOpcionalis, "[Besorolási szám],", "")
        ' A non-empty list gets a leading comma, so it needs its own trailing comma before the
        ' next column is appended. An empty list becomes a lone ",", which gives "[Megnevezés]
        ' ,[Átlagos beszerzési nettó ár KV],".
        If cOpcionalis <> "" Then cOpcionalis = "," & cOpcionalis Else cOpcionalis = ","
        Dim cOszlop As String = "[Megnevezés] " & cOpcionalis & "[Átlagos beszerzési nettó ár KV],"
        ' Quantity and net value (average net price × quantity) are summed per distinct column
        ' combination. pt.SLeft drops the last character of cOszlop, so the GROUP BY list has no
        ' trailing comma.
        Dim cSqlKV As String = "SELECT " & cOszlop & " SUM([Mennyiség]) AS [Mennyiség], " _
                               & "SUM([Átlagos beszerzési nettó ár KV] * [Mennyiség]) AS [Nettó érték KV] " _
                                & "FROM pt_v_raktar_keszlet " _
                                & cW _
                                & " GROUP BY " & pt.SLeft(cOszlop, cOszlop.Length - 1) & " " & ""
        pt_print.Sql2Print(cSqlKV, Me.KészletMennyiségÉrtékkelToolStripMenuItem.Text, {UDF, CAF}, , {"Nettó érték KV"})

        pt.Dolgozom(Me, False)
    End Sub

    Private Sub chk_TetelreOsszevon_CheckedChanged(sender As Object, e As EventArgs) Handles chk_TetelreOsszevon.CheckedChanged
        ' When merging by item is checked, five row-level buttons are disabled. Unchecking enables
        ' four of them again; the serial and expiry buttons are enabled only when the matching
        ' settings are on.
        If chk_TetelreOsszevon.CheckState = CheckState.Checked Then
            cmd_AnyagKarton.Enabled = False
            cmd_Foglalasok.Enabled = False
            cmd_KeszletModositas.Enabled = False
            cmd_Nyomtatása.Enabled = False
            cmd_GyariSzamokMegtekintése.Enabled = False
        Else
            cmd_AnyagKarton.Enabled = True
            cmd_Foglalasok.Enabled = True
            cmd_KeszletModositas.Enabled = True
            cmd_Nyomtatása.Enabled = True
            If pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_GyariSzamHasznalata") Then cmd_GyariSzamokMegtekintése.Enabled = True
            ' The expiry-dates button is enabled when either the LOT setting or the expiry-date
            ' setting is on; this handler never disables it.
            If pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_LOTkezelese") Or pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_lejaratiDatumKezelese") Then
                cmd_LejaratiDatumokMegtekintese.Enabled = True
            End If
        End If

        FillGrid()
    End Sub

    Private Sub cmd_GyariSzamokMegtekintése_Click(sender As Object, e As EventArgs) Handles cmd_GyariSzamokMegtekintése.Click
        ErrorProvider1.Clear()
        If Usr_datagridview1.GetID("id") <= 0 Then Exit Sub
        pt.Dolgozom(Me, True)
        ' Only [Gyári szám használata] is read, to decide whether this stock row has serial
        ' numbers to list.
        Dim dtAdat As DataTable = pt.SQL.Sql2DataTable("SELECT [Gyári szám használata] FROM pt_v_raktar_keszlet WHERE [id]=" & Usr_datagridview1.GetID("id"))
        If Not dtAdat.Rows(0)("Gyári szám használata") Then
            pt.SetError(sender, Me.ErrorProvider1, pt_dic.x("Ez a tétel nem használ gyári számot."))
            pt.Dolgozom(Me, False)
            Exit Sub
        End If
        dtAdat.Dispose()
        ' Lists the serial numbers of this stock row in insertion order, with the button's tooltip
        ' passed as the second argument.
        pt.SqlMutat("SELECT [Gyári szám] FROM pt_raktar_keszlet_gyariszam WHERE [pt_raktar_keszlet_id]=" & Usr_datagridview1.GetID("id") & " ORDER BY [id]", ToolTip1.GetToolTip(sender))
        pt.Dolgozom(Me, False)
    End Sub

    Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles mnu_FoglalasokMegtekintese.Click
        ' The reservations form opens only if the matching main-menu item is enabled; otherwise a
        ' message box is shown and nothing opens.
        If pt.frm_Main_ref.FoglalásokKezeléseToolStripMenuItem.Enabled Then
            If Usr_datagridview1.GetID("id") <= 0 Then Exit Sub

            Dim dtAdat As DataTable = pt.SQL.Sql2DataTable("SELECT pt_t_tetel_id, pt_t_raktarak_id FROM pt_raktar_keszlet WHERE [id]=" & Usr_datagridview1.GetID("id"))
            Dim ofrm As New frm_R_Foglalasokkezelese()
            ofrm.Text = ToolTip1.GetToolTip(Me.cmd_Foglalasok)
            ' The new form receives the item id of the selected stock row to preselect.
            ofrm.nPt_t_tetel_id_kivalasztasra = dtAdat.Rows(0)("pt_t_tetel_id")
            pt.ShowForm(ofrm, ToolTip1, pt.frm_Main_ref, pt.frm_Main_ref.FoglalásokKezeléseToolStripMenuItem, False, True)
            Return
        End If
        pt_MsgBox.MsgBox(pt_dic.x("Nincs engedélyezve ez a menüpont."), MsgBoxStyle.Information, Me.Text)
    End Sub

    Private Sub mnu_tetelLefoglalasa_Click(sender As Object, e As EventArgs) Handles mnu_tetelLefoglalasa.Click
    End Sub

    Private Sub ctm_Foglalas_Opening(sender As Object, e As CancelEventArgs) Handles ctm_FoglalasRendeles.Opening
    End Sub

    Private Sub chk_AlapertelmezettAr_CheckedChanged(sender As Object, e As EventArgs) Handles chk_AlapertelmezettAr.CheckedChanged
        ' While the default price is checked, the customer and plate selectors are disabled.
        ' Unchecking resets the customer to 0 and fills the customer list the first time, when it
        ' is still empty.
        If chk_AlapertelmezettAr.CheckState = CheckState.Checked Then
            UsrCmb_Ugyfel.Enabled = False
            UsrCmb_Rendszam.Enabled = False
        Else
            UsrCmb_Ugyfel.SelectedValue = 0
            UsrCmb_Ugyfel.Enabled = True
            UsrCmb_Rendszam.Enabled = True
            If UsrCmb_Ugyfel.cmb_Kivalaszt.Items.Count = 0 Then
                pt.Dolgozom(Me, True)
                ' lLoaded is false during the fill, so handlers that test it, such as the plate
                ' selector's, skip the events the fill raises.
                lLoaded = False
                pt.FillUgyfelCombo(UsrCmb_Ugyfel)
                lLoaded = True
                pt.Dolgozom(Me, False)
            End If
        End If
        FillGrid()
    End Sub

    Private Sub UsrCmb_Ugyfel_Load(sender As Object, e As EventArgs) Handles UsrCmb_Ugyfel.Load

    End Sub

    Private Sub UsrCmb_Ugyfel_SelectedValueChanged(sender As Object, e As EventArgs) Handles UsrCmb_Ugyfel.SelectedValueChanged
        FillGrid()
    End Sub

    Private Sub txt_GyariSzam_KeyUp(sender As Object, e As KeyEventArgs) Handles txt_GyariSzam.KeyUp
        ' The grid is reloaded only on Enter, not on each keystroke.
        If e.KeyCode = Keys.Return Then FillGrid()
    End Sub

    Private Sub txt_GyariSzam_TextChanged(sender As Object, e As EventArgs) Handles txt_GyariSzam.TextChanged

    End Sub

    Private Sub UsrCmb_Rendszam_Load(sender As Object, e As EventArgs) Handles UsrCmb_Rendszam.Load

    End Sub

    Private Sub UsrCmb_Rendszam_SelectedValueChanged(sender As Object, e As EventArgs) Handles UsrCmb_Rendszam.SelectedValueChanged
        ' Does nothing until lLoaded is true, so the customer is not picked from the plate while
        ' the combos are being filled.
        If Not lLoaded Then Exit Sub
        pt.KivalasztottRendszamAlapjanUgyfeletValaszt(UsrCmb_Rendszam, UsrCmb_Ugyfel)
    End Sub

    Private Sub cmd_GyariSzamokMegtekintése_EnabledChanged(sender As Object, e As EventArgs) Handles cmd_GyariSzamokMegtekintése.EnabledChanged
        ' The serial-number edit link is enabled exactly when the view button is, including when
        ' chk_TetelreOsszevon disables that button.
        lnk_gyariszamSzerkeszt.Enabled = cmd_GyariSzamokMegtekintése.Enabled

    End Sub
End Class
