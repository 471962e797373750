' Handles serial-number entry for the selected document line, closing the form, and the switch to
' a new customer on the new-document form. The serial-number path reads the selected line's
' quantity, source warehouse, item and serial flag, opens a child form prefilled with the stored
' serials, and on OK replaces them in a transaction. The customer path refreshes contracts,
' address and the customer record in dtPt_t_ugyfel, then sets payment mode and due days and resets
' the delivery fields. It then offers final-invoice marking when open advance invoices exist and
' finally calls FejlecLetrehozasaVagyModositasa. Repeated handling of one customer is blocked
' through nElozoUgyfelId and lLoaded.
Partial Public Class frm_M_UjBizonylatRogzitese
    Inherits System.Windows.Forms.Form


    Private Sub cmd_GyariSzamokMegadasa_Click(sender As Object, e As EventArgs) Handles cmd_GyariSzamokMegadasa.Click

        ' The completion check may close this form, so the IsDisposed test stops any further work
        ' on disposed controls.
        ErrorProvider1.Clear()
        HaMasbefejezteEztBizonylatotAkkorZarjaBeFormot()
        If Me.IsDisposed Then Exit Sub
        If ugrd_Tetelek.DataGridView1.RowCount = 0 Then Exit Sub

        ' The line is looked up by the id of the selected grid row, and only the first returned
        ' row is read.
        Dim dt As DataTable = SQL.Sql2DataTable("SELECT [Mennyiség],[Forrás pt_t_raktarak_id],[pt_t_tetel_id],[Gyári szám használata] FROM pt_v_m_bizonylat_tetel" & " WHERE [id]=" & GridId(ugrd_Tetelek.DataGridView1) & " LIMIT 1")

        ' The error is attached to the clicked button, and nothing is opened for lines without
        ' serial tracking.
        If Not BVal(dt.Rows(0)("Gyári szám használata")) Then SetError(sender, ErrorProvider1, x("Ez a tétel nem használ gyári számot.")) : Exit Sub
        Dim frm As New frm_x_GyariszamokFelsorolasaTetelhez
        frm.nEbbenRaktarbanLetezniekellGyariszamnak_pt_t_raktarak_id = dt.Rows(0)("Forrás pt_t_raktarak_id")
        ' The child form gets the absolute quantity plus a direction taken from the sign: quantity
        ' 5 gives nMennyiseg 5 and nIrany -1, while quantity -3 gives 3 and 1, and zero gives
        ' direction 1.
        frm.nMennyiseg = Math.Abs(dt.Rows(0)("Mennyiség"))
        If dt.Rows(0)("Mennyiség") > 0 Then
            frm.nIrany = -1
        Else
            frm.nIrany = 1
        End If
        frm.nPt_t_tetel_id = dt.Rows(0)("pt_t_tetel_id")
        ' At most nMennyiseg stored serials are loaded, oldest id first, into an array sized to
        ' the quantity; with quantity 4 and two stored serials, slots 0 and 1 are filled and slots
        ' 2 and 3 stay Nothing.
        Dim dt1 As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_m_bizonylat_tetel_gyariszam" & " WHERE [pt_m_bizonylat_tetel_id]=" & GridId(ugrd_Tetelek.DataGridView1) & " ORDER BY [id] LIMIT " & frm.nMennyiseg)
        ReDim frm.aGyariszamok(frm.nMennyiseg - 1)
        For n As Integer = 0 To dt1.Rows.Count - 1
            frm.aGyariszamok(n) = Strim(dt1.Rows(n)("Gyári szám"))
        Next
        dt1.Dispose()
        ' Serial numbers are written only when the child form returns OK; cancelling leaves the
        ' stored rows untouched.
        If ShowForm(frm, ToolTip1, Me, sender, True, True) = DialogResult.OK Then
            SQL.BeginTransaction(Text)
            ' All existing serials of the line are deleted first, then one row is inserted per
            ' array element in array order, so the stored set always matches the array returned by
            ' the child form.
            SQL.Add2Transaction("DELETE FROM pt_m_bizonylat_tetel_gyariszam WHERE [pt_m_bizonylat_tetel_id]=" & GridId(ugrd_Tetelek.DataGridView1))
            For n As Integer = 0 To UBound(frm.aGyariszamok)
                SQL.Sql2Execute("INSERT INTO pt_m_bizonylat_tetel_gyariszam SET [pt_m_bizonylat_tetel_id]=" & GridId(ugrd_Tetelek.DataGridView1) & ",[Gyári szám]='" & SqlT(frm.aGyariszamok(n)) & "'")
            Next
            SQL.EndTransaction()
        End If
    End Sub

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click

        Try
            ' Any exception raised while closing is discarded, so the button never shows an error.
            Me.Close()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub frm_M_UjBizonylatRogzitese_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub


    Private Sub cmb_Ugyfel_Load(sender As Object, e As EventArgs) Handles cmb_Ugyfel.Load

    End Sub

    Private Sub cmb_Ugyfel_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb_Ugyfel.SelectedValueChanged
        ' Nothing runs while the form is still loading, when no customer is chosen (value 0), or
        ' when the same customer is reselected, so repeated events do not reset fields already
        ' filled in.
        If Not lLoaded Then Exit Sub
        If Sval(cmb_Ugyfel.SelectedValue) = 0 Then Exit Sub
        If nElozoUgyfelId = Sval(cmb_Ugyfel.SelectedValue) Then Exit Sub
        ' lKpSzamla is cleared before the payment mode is chosen below, so only code run after
        ' this point can make it true.
        lKpSzamla = False
        ' Only active contracts of the customer are listed, with an extra "Összes" entry.
        SQL.Sql2ComboBox("SELECT [Szerződés száma],[id] FROM pt_t_ugyfel_szerzodes WHERE [pt_t_ugyfel_id]=" & Sval(cmb_Ugyfel.SelectedValue) & " AND [Aktív]=TRUE ORDER BY [Szerződés száma]", cmb_UgyfelSzerzodese,,, , "Összes")
        nElozoUgyfelId = cmb_Ugyfel.SelectedValue
        txt_Ugyfel.Text = UgyfelcimeOrszaganakMegfeleloen(Sval(cmb_Ugyfel.SelectedValue))

        ' LEFT JOINs keep the customer row even when it has no price category or default currency;
        ' those columns then come back empty.
        dtPt_t_ugyfel = SQL.Sql2DataTable("SELECT pt_t_ugyfel.*, pt_t_arkategoria_csoport.[Árkategória],pt_t_penznemekesbankszamlak.[Pénznem] AS [Alapértelmezett pénznem] FROM pt_t_ugyfel" & " LEFT JOIN pt_t_arkategoria_csoport ON pt_t_arkategoria_csoport.id=pt_t_ugyfel.pt_t_arkategoria_csoport_id" & " LEFT JOIN pt_t_penznemekesbankszamlak ON [Alapértelmezett pt_t_penznemekesbankszamlak_id]=pt_t_penznemekesbankszamlak.[id]" & " WHERE pt_t_ugyfel.[id]=" & Sval(cmb_Ugyfel.SelectedValue))
        lbl_UgyfelArkategoriaja.Visible = False
        If dtPt_t_ugyfel.Rows.Count = 1 Then
            If Strim(dtPt_t_ugyfel.Rows(0)("Alapértelmezett pénznem")) <> "" Then
                ' The first three characters of the currency combo text are compared with the
                ' default currency; for example a default of EUR against combo text starting with
                ' HUF only shows a warning and changes nothing.
                If Strim(dtPt_t_ugyfel.Rows(0)("Alapértelmezett pénznem")) <> pt.SLeft(cmb_Penznem.Text, 3) Then MsgBox("Az ügyfél alapértelmezett pénzneme " & dtPt_t_ugyfel.Rows(0)("Alapértelmezett pénznem") & ", ezzel szemben most " & pt.SLeft(cmb_Penznem.Text, 3) & " bizonylat készül.", vbExclamation, "Figyelmeztetés - " & Me.Text)
            End If
            If Strim(dtPt_t_ugyfel.Rows(0)("Árkategória")) <> "" Then
                lbl_UgyfelArkategoriaja.Text = "      " & Strim(dtPt_t_ugyfel.Rows(0)("Árkategória"))
                lbl_UgyfelArkategoriaja.Visible = True
            End If
            Dim lFizetesHataridotForrasfejbolAd As Boolean = False
            Dim nFizetesHataridoTenyNapokbanForrasfejbol As Integer = 0
            ' The due period is taken from the source document only when that source is an
            ' incoming order; it is the due date minus the issue date in days, so an issue date
            ' plus 30 days gives 30.
            If nForras_pt_m_bizonylat_fej_id > 0 Then
                Dim dt As DataTable = SQL.Sql2DataTable("SELECT [pt_x_bizonylattipus_id],[Fizetési határidő]-[Kelt]::date AS [Fizetési határidő napokban] FROM pt_m_bizonylat_fej WHERE [id]=" & nForras_pt_m_bizonylat_fej_id & " LIMIT 1")
                If dt.Rows.Count > 0 Then
                    If dt.Rows(0)("pt_x_bizonylattipus_id") = Biztip.BejovoRendeles Then
                        lFizetesHataridotForrasfejbolAd = True
                        nFizetesHataridoTenyNapokbanForrasfejbol = Sval(dt.Rows(0)("Fizetési határidő napokban"))
                    End If
                End If
            End If
            ' The customer's default payment mode and due days apply only when it has a default
            ' and no incoming-order source overrides it; otherwise a positive source day count is
            ' used, and zero keeps the current value.
            If Sval(dtPt_t_ugyfel.Rows(0)("Alapértelmezett fizetési mód id")) > 0 And Not lFizetesHataridotForrasfejbolAd Then
                CmbSelectByValue(cmb_FizetesiMod, dtPt_t_ugyfel.Rows(0)("Alapértelmezett fizetési mód id"))
                If lKpSzamla Then
                    nud_FizetesiHatarido.Value = 0
                Else
                    nud_FizetesiHatarido.Value = dtPt_t_ugyfel.Rows(0)("Alapértelmezett fizetési határidő napokban")
                End If
            Else
                If nFizetesHataridoTenyNapokbanForrasfejbol > 0 Then
                    nud_FizetesiHatarido.Value = nFizetesHataridoTenyNapokbanForrasfejbol
                End If
            End If
            ' The due date is recalculated from the day count just set.
            FizetesiHataridoSzamol()
            ' The payment mode is locked only when the customer requires its default and a mode is
            ' actually selected.
            If BVal(dtPt_t_ugyfel.Rows(0)("Alapértelmezett fizetési mód kötelező használata")) And cmb_FizetesiMod.SelectedValue > 0 Then
                cmb_FizetesiMod.Enabled = False
            Else
                cmb_FizetesiMod.Enabled = True
            End If
        End If
        ' The previous customer's delivery data is cleared before the new customer's delivery
        ' addresses are loaded.
        cmb_SzallOrszag.Text = ""
        cmb_SzallOrszag.SelectedIndex = -1
        cmb_SzallIrszam.Text = ""
        cmb_SzallIrszam.SelectedIndex = -1
        cmb_SzallHelyseg.Text = ""
        cmb_SzallHelyseg.SelectedIndex = -1
        txt_SzallCim.Text = ""
        txt_SzallNev.Text = ""
        txt_SzallEDIkod.Text = ""

        SQL.Sql2ComboBox("SELECT [Szállítási cím megnevezése],[id] FROM pt_t_ugyfel_szallitasicim WHERE [pt_t_ugyfel_id]=" & Sval(cmb_Ugyfel.SelectedValue) & " ORDER BY [Szállítási cím megnevezése]", cmb_SzallitasiCim,,, , "Összes")

        ' The customer's address marked as default, if any, is preselected.
        Dim dt_ As DataTable = SQL.Sql2DataTable("SELECT [id] FROM pt_t_ugyfel_szallitasicim WHERE [pt_t_ugyfel_id]=" & Sval(cmb_Ugyfel.SelectedValue) & " AND [Alapértelmezett]=TRUE LIMIT 1")
        If dt_.Rows.Count = 1 Then
            cmb_SzallitasiCim.SelectedValue = dt_.Rows(0)("id")
        End If
        dt_.Dispose()

        If Not IsNothing(dtPt_t_ugyfel) Then
            If dtPt_t_ugyfel.Rows.Count = 1 Then
                ' For customers using continuous service, the fulfilment date is set equal to the
                ' due date.
                If BVal(dtPt_t_ugyfel.Rows(0)("Folyamatos szolgáltatást vesz igénybe")) Then
                    dtp_TeljesitesDatuma.Value = dtp_FizetesiHatarido.Value
                End If
            End If
        End If

        If lLoaded Then
            '2019.10.14-től új funkció: Ha ez számla akkor ellenőrizze le hogy van-e az ügyfélnek azonos pénznemben nyitott előlegszámlája, ha van akkor kérdezze meg hogy végszámla-e most
            If dtPt_t_bizonylat_tombok.Rows(0)("pt_x_bizonylattipus_id") = Biztip.Szamla Then
                Dim dtElolegSzamla As DataTable = NyitottElolegSzamlakLekerese(3)
                If dtElolegSzamla.Rows.Count > 0 Then
                    If MsgBox(x("A kiválasztott ügyfél rendelkezik kifizetett előleg számlával amely nem végszámlázott az elmúlt 3 hónapos időszakban!") & vbCrLf & x("Számlák száma") & ": " & dtElolegSzamla.Rows.Count & "." & vbCrLf & "Kiszámlázás most?", vbYesNo Or vbInformation) = vbYes Then
                        ' When the user answers Yes, the advance/final selector is set to value 2.
                        cmb_ElolegVagyVegszamla.SelectedValue = 2
                    End If
                End If
            End If
        End If

        ' The header is created or updated last, after every field above has been set.
        FejlecLetrehozasaVagyModositasa()
    End Sub

    Private Function NyitottElolegSzamlakLekerese(Optional nHonapigVisszamenoleg As Integer = 3) As DataTable
        ' Distinct advance invoices (flag 1) of the selected customer are returned, labelled with
        ' their number and date and carrying the header id. They must be issued on or after
        ' Snow.AddMonths(-nHonapigVisszamenoleg), be valid and not invalidating another document,
        ' and have no final invoice or only an invalid one. They must also not be tmp and share
        ' the block's currency.
        Dim dt As DataTable = SQL.Sql2DataTable("SELECT DISTINCT [Bizonylat sorszám] || ' - ' || to_char([Kelt],'YYYY.MM.DD'),[pt_m_bizonylat_fej_id] FROM pt_v_m_bizonylat_tetel WHERE " &
                                                " [Kelt]>='" & SQL.SqlDatum(Snow.AddMonths(-1 * nHonapigVisszamenoleg)) & "'" &
                                                " AND [pt_t_ugyfel_id]=" & Sval(cmb_Ugyfel.SelectedValue) &
                                                " AND pt_x_eloleg_vagy_vegszamla_id=" & 1 &
                                                " AND [Érvénytelen]=FALSE" &
                                                " AND ([Érvénytelenített bizonylat sorszám]='' OR [Érvénytelenített bizonylat sorszám] IS NULL)" &
                                                " AND ([Végszámla bizonylat sorszáma]='' OR [Végszámla érvénytelen]=TRUE)" &
                                                " AND [tmp]=FALSE" &
                                                " AND [Pénznem]='" & SqlT(dtPt_t_bizonylat_tombok.Rows(0)("Pénznem")) & "'")
        Return dt
    End Function
End Class
