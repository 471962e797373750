''' <summary>
''' Edit dialog for one variable line item of a customer billing group. Load fills the customer,
''' item and VAT rate combos and, when nID is positive, copies the existing row into the controls.
''' The lLoaded flag keeps the change handlers idle until then. Afterwards the net and gross unit
''' prices are kept in step through nAfaKulcs, and the customer is checked for membership in the
''' group. OK builds one INSERT or UPDATE and closes with DialogResult.OK only if the statement
''' succeeds.
''' </summary>
Public Class frm_cssz_Valtozotetelek_Adatlap

    ''' <summary>
    ''' Zero means a new row; a positive value is the id loaded in Load and targeted by the UPDATE,
    ''' so the caller must set it before the form loads.
    ''' </summary>
    Public nID As Integer = 0
    ''' <summary>
    ''' Written into the saved row and used by the membership check; the caller must set it before
    ''' showing the form.
    ''' </summary>
    Public nPt_cssz_ugyfelcsoport_id As Integer
    ''' <summary>
    ''' Rate read from pt_t_afakulcs for the selected combo entry, 0 when no row matches; both price
    ''' conversions use it.
    ''' </summary>
    Dim nAfaKulcs As Double = 0
    ''' <summary>
    ''' False while Load fills the controls, so the change handlers neither query nor recompute from
    ''' half-filled values.
    ''' </summary>
    Dim lLoaded As Boolean = False


    Private Sub frm_cssz_Valtozotetelek_Adatlap_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        pt.FillUgyfelCombo(UsrCmb_Ugyfel, False, "", "")
        pt.TetelKivalasztoIni(UsrCmb_Tetel, False, 0, False, False, 0, 1, False, False, 0)
        pt.Afakulcsok2Cmb(cmb_AfaKulcs)

        If nID > 0 Then
            ' Setting the combos below raises their change events, but those handlers return at
            ' once because lLoaded is still false.
            Dim vevoTabla As DataTable = pt.SQL.Sql2DataTable("SELECT * FROM pt_v_cssz_valtozotetelek WHERE [id]=" & nID & " LIMIT 1", False, Nothing)
            UsrCmb_Ugyfel.SelectedValue = CInt(vevoTabla.Rows(0)("pt_t_ugyfel_id"))
            UsrCmb_Tetel.SelectedValue = CInt(vevoTabla.Rows(0)("pt_t_tetel_id"))
            nud_Mennyiseg.Value = CDec(vevoTabla.Rows(0)("Mennyiség"))
            nud_nettoEgysegar.Value = CDec(vevoTabla.Rows(0)("Nettó egységár"))
            cmb_AfaKulcs.SelectedValue = vevoTabla.Rows(0)("pt_t_afakulcs_id")
            txt_Megjegyzes.Text = vevoTabla.Rows(0)("Megjegyzés").ToString()
        End If

        lLoaded = True
        ' Called by hand only after lLoaded is set, so nAfaKulcs is read for the stored rate and
        ' the gross box, which is never loaded from the row, is derived from the stored net price.
        If nID > 0 Then cmb_AfaKulcs_SelectedIndexChanged(cmb_AfaKulcs, EventArgs.Empty)
    End Sub

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        ErrorProvider1.Clear()

        'ügyfél adatok ellenőrzése
        If UsrCmb_Ugyfel.NincsKivalasztva() Then Exit Sub

        ' The same check as on customer change, repeated at save time; a failing customer gets the
        ' error message on its combo.
        If Not KivalasztottCsoportTagja(UsrCmb_Ugyfel.SelectedValue) Then Exit Sub

        'változó tételek ellenőrzése
        If UsrCmb_Tetel.NincsKivalasztva() Then Exit Sub

        If pt.ComboBoxUres(cmb_AfaKulcs, ErrorProvider1, False, Nothing) Then Exit Sub

        Dim sSql As String = ""
        ' Both statements share the SET column list built below; only UPDATE gets the WHERE
        ' clause.
        If nID = 0 Then
            sSql &= "INSERT INTO pt_cssz_valtozotetelek SET "
        Else
            sSql &= "UPDATE pt_cssz_valtozotetelek SET "
            'ha modosítunk rajta, nullázzuk a számlázás jelzőjét, hiába volt számlázva!!!
            sSql &= "[Számlázva]=FALSE,"
        End If

        sSql &= "[pt_cssz_ugyfelcsoport_id]=" & nPt_cssz_ugyfelcsoport_id & ","
        sSql &= "[pt_t_ugyfel_id]=" & UsrCmb_Ugyfel.SelectedValue & ","
        sSql &= "[pt_t_tetel_id]=" & UsrCmb_Tetel.SelectedValue & ","
        sSql &= "[Mennyiség]=" & pt.SqlSzam(nud_Mennyiseg.Value, False) & ","
        sSql &= "[Nettó egységár]=" & pt.SqlSzam(nud_nettoEgysegar.Value, False) & ","
        sSql += "[pt_t_afakulcs_id]=" & cmb_AfaKulcs.SelectedValue & ","
        ' The gross value shown in the box is stored next to the net price.
        sSql &= "[Bruttó egységár]=" & pt.SqlSzam(nud_BruttoEgysegar.Value, False) & ","
        sSql &= "[Megjegyzés]='" & pt.SqlT(txt_Megjegyzes.Text, -1, -1) & "' "

        If nID <> 0 Then
            sSql &= "WHERE [id]=" & nID
        End If

        ' On a negative result the form stays open with the entered values.
        If pt.SQL.Sql2Execute(sSql, False, -1, True, 60, -1, "", "id") >= 0 Then
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub UsrCmb_Tetel_SelectedValueChanged(sender As Object, e As EventArgs) Handles UsrCmb_Tetel.SelectedValueChanged
        ' Skipped during Load so an existing row's rate is not replaced by the item's default
        ' rate.
        If Not lLoaded Then Exit Sub
        Dim tetelTab As DataTable = pt.SQL.Sql2DataTable("SELECT [Mértékegység],[pt_t_afakulcs_id] FROM pt_v_t_tetel WHERE [id]=" & pt.Sval(UsrCmb_Tetel.SelectedValue) & " LIMIT 1", False, Nothing)

        If tetelTab.Rows.Count = 1 Then
            txt_Mertekegyseg.Text = CStr(tetelTab.Rows(0)("Mértékegység"))
            ' Changing the rate raises the rate handler, which refreshes nAfaKulcs and the gross
            ' price.
            pt.CmbSelectByValue(cmb_AfaKulcs, CInt(tetelTab.Rows(0)("pt_t_afakulcs_id")))
        Else
            txt_Mertekegyseg.Text = "-"
        End If
        tetelTab.Dispose()
    End Sub

    Private Sub nud_nettoEgysegar_ValueChanged(sender As Object, e As EventArgs) Handles nud_nettoEgysegar.ValueChanged
        BruttoSzamol()
    End Sub

    Private Sub cmb_AfaKulcs_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_AfaKulcs.SelectedIndexChanged
        If Not lLoaded Then Exit Sub
        Dim tetelTab As DataTable = pt.SQL.Sql2DataTable("SELECT * FROM pt_t_afakulcs WHERE [id]=" & pt.Sval(cmb_AfaKulcs.SelectedValue) & " LIMIT 1", False, Nothing)

        If tetelTab.Rows.Count = 1 Then
            nAfaKulcs = CDbl(tetelTab.Rows(0)("ÁFA kulcs"))
        Else
            nAfaKulcs = 0
        End If
        BruttoSzamol()
    End Sub
    ''' <summary>
    ''' Net and gross feed each other through their ValueChanged handlers. The chain stops once a
    ''' recomputed value equals the one already in the box, since NumericUpDown raises ValueChanged
    ''' only on an actual change.
    ''' </summary>
    Private Sub BruttoSzamol()
        Dim nBrutto As Double = pt.Brutto(CDbl(nud_nettoEgysegar.Value), nAfaKulcs)
        pt.SetNumericUpDownValue(nud_BruttoEgysegar, nBrutto)
    End Sub

    Private Sub NettoSzamol()
        Dim nNetto As Double = pt.Netto(CDbl(nud_BruttoEgysegar.Value), nAfaKulcs)
        pt.SetNumericUpDownValue(nud_nettoEgysegar, nNetto)
    End Sub

    Private Sub nud_BruttoEgysegar_ValueChanged(sender As Object, e As EventArgs) Handles nud_BruttoEgysegar.ValueChanged
        NettoSzamol()
    End Sub

    Private Sub UsrCmb_Ugyfel_SelectedValueChanged(sender As Object, e As EventArgs) Handles UsrCmb_Ugyfel.SelectedValueChanged
        ErrorProvider1.Clear()
        KivalasztottCsoportTagja(UsrCmb_Ugyfel.SelectedValue)
    End Sub

    Private Function KivalasztottCsoportTagja(nPt_t_ugyfel_id As Integer) As Boolean
        ' Reports membership during Load and for customer id 0, so no error appears before the
        ' user has chosen.
        If Not lLoaded Then Return True
        If nPt_t_ugyfel_id = 0 Then Return True

        ' Any row joining this customer to this group counts as membership.
        Dim vevoTabla As DataTable = pt.SQL.Sql2DataTable("SELECT * FROM pt_cssz_ugyfelcsoport_ugyfel WHERE [pt_t_ugyfel_id]=" & nPt_t_ugyfel_id & " AND [pt_cssz_ugyfelcsoport_id]=" & nPt_cssz_ugyfelcsoport_id & " LIMIT 1", False, Nothing)

        If vevoTabla.Rows.Count = 1 Then
            Return True
        Else
            'nincs ilyen ügyfél az adatbázisban -> hiba kiírása
            pt.SetError(UsrCmb_Ugyfel, ErrorProvider1, "A kiválasztott ügyfél nem tagja ennek a számlázási csoportnak.")
            Return False
        End If

    End Function

End Class
