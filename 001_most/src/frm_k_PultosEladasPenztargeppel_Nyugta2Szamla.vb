''' <summary>
''' Számla készítése egy pénztárgépes nyugta tételeiből: a kiválasztott (még nem számlázott) nyugta
''' tételei a kiválasztott ügyfélnek, a választott számlatömbbe és fizetési móddal kerülnek
''' számlára (cls_Bizonylat); a számla a nyugta sorszámát kapja, NAV-hoz beküldésre és
''' nyomtatásra kerül. A készlet a nyugtával már mozgott, a számla nem mozgat készletet.
''' </summary>
Public Class frm_k_PultosEladasPenztargeppel_Nyugta2Szamla
    ''' <summary>
    ''' A pultnál választott fizetési mód neve ("Készpénz", "Bankkártya"); üresen a nyugtáé.
    ''' </summary>
    Public cFizetesiMod As String = ""

    ''' <summary>
    ''' Set to True only after every combo is filled in Load. Until then
    ''' cmb_Nyugta_SelectedIndexChanged returns at once, so filling cmb_Nyugta neither loads the
    ''' grid nor overwrites the customer and payment mode before their lists exist.
    ''' </summary>
    Private lLoaded As Boolean = False

    Private Sub frm_k_PultosEladasPenztargeppel_Nyugta2Szamla_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        pt.FillUgyfelCombo(Usrcmb_Ugyfel)
        pt.SQL.Sql2ComboBox("SELECT [Fizetési mód],[id] FROM pt_t_fizetesimod ORDER BY [Fizetési mód]", cmb_FizetesiMod)
        ' Only blocks of the invoice document type that are active and not flagged as modified can
        ' be chosen.
        pt.SQL.Sql2ComboBox("SELECT [Tömb elnevezése],[id] FROM pt_t_bizonylat_tombok WHERE [pt_x_bizonylattipus_id]=" & pt.Biztip.Szamla & " AND [Aktív]=TRUE AND [Módosítva]=FALSE ORDER BY [Tömb elnevezése]", cmb_Tomb)
        ' Az utolsó két hónap még nem számlázott nyugtái, a legújabb elöl.
        pt.SQL.Sql2ComboBox("SELECT DISTINCT n.[Nyugta sorszám],n.[Nyugta sorszám] AS [Sorszám] FROM pt_pzt_nyugta n WHERE n.[tmp]=FALSE AND n.[Nyugta sorszám]<>'' AND n.[Nyugta kelt]>='" & pt.SQL.SqlDatum(Now.AddMonths(-2), False, False) & "' " &
                            "AND NOT EXISTS (SELECT 1 FROM pt_m_bizonylat_fej f WHERE f.[Nyugta sorszám]=n.[Nyugta sorszám] AND f.[pt_x_bizonylattipus_id]=" & pt.Biztip.Szamla & " AND f.[Érvénytelen]=FALSE) ORDER BY 1 DESC", cmb_Nyugta)
        ' Set after all four lists are filled, so the handler calls below can rely on them.
        lLoaded = True
        If cmb_Nyugta.Items.Count > 0 Then cmb_Nyugta.SelectedIndex = 0
        ' The direct call loads the grid and totals even if setting the index raised no change
        ' event. With an empty receipt list the handler exits on SelectedIndex < 0.
        cmb_Nyugta_SelectedIndexChanged(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Lines of one receipt share its serial number. The aggregate query therefore returns the
    ''' gross total and, through MAX, one customer, payment mode and date for the whole receipt.
    ''' </summary>
    Private Sub cmb_Nyugta_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_Nyugta.SelectedIndexChanged
        If Not lLoaded Or cmb_Nyugta.SelectedIndex < 0 Then Exit Sub
        Dim cSorszam As String = pt.SqlT(cmb_Nyugta.Text)
        pt.Sql2Datagrid("SELECT [Tétel megnevezés],[Mennyiség],[Mértékegység],[Bruttó egységár],[Bruttó érték],[ÁFA neve],[id] FROM pt_pzt_nyugta WHERE [Nyugta sorszám]='" & cSorszam & "' ORDER BY [id]", grd_Tetelek, Nothing, True)
        Dim dt As DataTable = pt.SQL.Sql2DataTableP("SELECT SUM([Bruttó érték]) AS [Bruttó érték],MAX([pt_t_ugyfel_id]) AS [pt_t_ugyfel_id],MAX([pt_t_fizetesimod_id]) AS [pt_t_fizetesimod_id],MAX([Nyugta kelt]) AS [Nyugta kelt] FROM pt_pzt_nyugta WHERE [Nyugta sorszám]=?", {pt.Strim(cmb_Nyugta.Text)})
        If dt.Rows.Count = 0 Then Exit Sub
        lbl_Osszesen.Text = pt_dic.x("Összesen") & ": " & pt.PenzKiir(pt.Sval(dt.Rows(0)("Bruttó érték"))) & "   " & pt_dic.x("Kelt") & ": " & pt.Strim(dt.Rows(0)("Nyugta kelt"))
        ' The customer is replaced only when the receipt carries one (id > 0); otherwise the
        ' user's current choice stays.
        If pt.Sval(dt.Rows(0)("pt_t_ugyfel_id")) > 0 Then Usrcmb_Ugyfel.SelectedValue = pt.Sval(dt.Rows(0)("pt_t_ugyfel_id"))
        ' The payment mode passed in by the caller wins when the combo contains it. If
        ' cFizetesiMod is empty or not found, the receipt's stored payment mode id is selected
        ' instead.
        If cFizetesiMod = "" OrElse Not pt.CmbSelect(cmb_FizetesiMod, cFizetesiMod) Then pt.CmbSelectByValue(cmb_FizetesiMod, pt.Sval(dt.Rows(0)("pt_t_fizetesimod_id")))
    End Sub

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Any failed check returns with the form still open. Otherwise the invoice is created, stamped
    ''' with the receipt number, sent to NAV when required, printed, and the form closes with OK.
    ''' </summary>
    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        ErrorProvider1.Clear()
        If pt.ComboBoxUres(cmb_Nyugta, ErrorProvider1, False, Nothing) Then Exit Sub
        If Usrcmb_Ugyfel.NincsKivalasztva() Then Exit Sub
        If pt.ComboBoxUres(cmb_FizetesiMod, ErrorProvider1, False, Nothing) Then Exit Sub
        If pt.ComboBoxUres(cmb_Tomb, ErrorProvider1, False, Nothing) Then Exit Sub
        Dim cSorszam As String = cmb_Nyugta.Text
        ' Lines come from the view pt_v_pzt_nyugta, which supplies the item id, currency and net
        ' values the grid query does not select.
        Dim dtTetelek As DataTable = pt.SQL.Sql2DataTableP("SELECT * FROM pt_v_pzt_nyugta WHERE [Nyugta sorszám]=? ORDER BY [id]", {pt.Strim(cSorszam)})
        If dtTetelek.Rows.Count = 0 Then Exit Sub
        Dim adat As New cls_BizonylatAdat
        adat.pt_t_ugyfel_id = Usrcmb_Ugyfel.SelectedValue
        adat.BizonylatTipusNev = "SZÁMLA"
        adat.FizetesiMod = cmb_FizetesiMod.Text
        ' The currency is taken from the first line only, so every line is invoiced in that
        ' currency.
        adat.Penznem = pt.Strim(dtTetelek.Rows(0)("Pénznem"))
        adat.TombElnevezese = cmb_Tomb.Text
        adat.BizonylatTargya = pt_dic.x("Nyugta alapján") & ": " & cSorszam
        adat.Kelt = Now
        ' The performance date is the receipt's date, while the issue date and due date are the
        ' current time.
        adat.TeljesitesDatuma = dtTetelek.Rows(0)("Nyugta kelt")
        adat.FizetesiHatarido = Now
        For i As Integer = 0 To dtTetelek.Rows.Count - 1
            Dim t As New cls_BizonylatTetelAdat
            t.pt_t_tetel_id = pt.Sval(dtTetelek.Rows(i)("pt_t_tetel_id"))
            ' The quantity divides the net value in the next step. For example, a net value of 900
            ' for quantity 3 gives a unit price of 300, which already includes any discount. A
            ' quantity of 0 uses the stored net unit price instead, which avoids dividing by zero.
            t.Mennyiseg = pt.Sval(dtTetelek.Rows(i)("Mennyiség"))
            ' A kedvezménnyel csökkentett tényleges egységár.
            t.NettoEgysegar = IIf(t.Mennyiseg <> 0, pt.Sval(dtTetelek.Rows(i)("Nettó érték")) / t.Mennyiseg, pt.Sval(dtTetelek.Rows(i)("Nettó egységár")))
            adat.Tetelek.Add(t)
        Next
        ' The busy state is cleared with pt.Dolgozom(Me) both in the error branch and after
        ' printing.
        pt.Dolgozom(Me, True)
        Dim nUj As Integer
        Try
            ' When creation throws, nothing after it runs: the invoice gets no receipt number, no
            ' NAV submission and no printout.
            nUj = New cls_Bizonylat().UjBizonylatLetrehozasa(adat)
        Catch ex As Exception
            pt.Dolgozom(Me)
            pt.HibaUz(pt_dic.x("A számla elkészítése nem sikerült."), ex, False, True, False, "")
            Exit Sub
        End Try
        ' The Load query's NOT EXISTS tests this header field. Once it is set, the receipt
        ' disappears from the list unless its invoice is marked invalid.
        pt.SQL.Sql2ExecuteP("UPDATE pt_m_bizonylat_fej SET [Nyugta sorszám]=? WHERE [id]=?", {pt.Strim(cSorszam), nUj})
        ' Sending happens only for an issuer subject to online invoice reporting, outside demo
        ' mode, and when NAV_OnlineSzamlaKuldendo accepts this invoice.
        If pt.SzamlakibocstoNavOnlineSzamlaAlanya And Not pt.lDemo Then
            If pt_nav.NAV_OnlineSzamlaKuldendo(nUj, True) Then
                Dim NavOnlineSzamla As New cls_NAV_2018_onlineszamla
                NavOnlineSzamla.Kuldes(nUj)
            End If
        End If
        bizonylat_nyomtatas.EgyBizonylatNyomtatasa(nUj)
        pt.Dolgozom(Me)
        pt_MsgBox.MsgBox(pt_dic.x("A számla elkészült") & ": " & pt.pt_m_bizonylat_fej_id2BizonylatSorszama(nUj), MsgBoxStyle.Information, Me.Text)
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
