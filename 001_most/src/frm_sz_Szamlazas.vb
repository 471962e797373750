''' <summary>
''' Szerviz számlázás: a számlázatlan (nem garanciális, számlatételhez még nem kötött) ráfordítással
''' rendelkező hibajegyek listája. A kiválasztott hibajegy ráfordításaiból az új számla ablaka
''' nyílik meg (WebesBizonylat adatátvétellel, a ráfordítás azonosítójával tételenként); a rögzített
''' számla tételei a munkalaphoz kapcsolódnak, és a hibajegy kikerül a listából.
''' </summary>
Public Class frm_sz_Szamlazas

    Private Sub frm_sz_Szamlazas_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        FillGrid()
    End Sub

    ''' <summary>
    ''' Lists tickets that are not marked Rontott (a null counts as FALSE) and have at least one
    ''' expense line with no invoice line id (null or 0) that is not a warranty line. It then
    ''' reloads the line grid for whichever ticket is current, so the two grids stay in step.
    ''' </summary>
    Public Sub FillGrid()
        pt.Dolgozom(Me, True)
        Usr_datagridview1.Adatfeltoltes("SELECT [Hibajegy sorszáma],[Munkalap sorszáma],[Kelt],[Számlázási név],[Szerviz megnevezés],[Szerviz státusz],[Rendszám],[Gyártmány],[id] FROM pt_v_sz_bejelentetthiba " &
                                        "WHERE COALESCE([Rontott],FALSE)=FALSE AND [id] IN (SELECT [pt_sz_bejelentetthiba_id] FROM pt_sz_bejelentetthiba_raforditas WHERE COALESCE([pt_m_bizonylat_tetel_id],0)=0 AND COALESCE([Garanciális tétel],FALSE)=FALSE) ORDER BY [Kelt]",
                                        Nothing, "pt_sz_bejelentetthiba", Nothing, Nothing, "", "", "", "", True)
        TetelekMutatasa()
        pt.Dolgozom(Me, False)
    End Sub

    ''' <summary>
    ''' The returned text is appended after the FROM clause and ends in ORDER BY, so it must come
    ''' last in the query. Callers pass either a numeric id or "?" for a parameterised query. Unlike
    ''' the ticket list filter, it also requires pt_t_tetel_id &gt; 0, so lines without a catalogue
    ''' item are never shown or invoiced.
    ''' </summary>
    Private Function SzamlazatlanTetelekFeltetel(cHibajegyId As String) As String
        Return "WHERE [pt_sz_bejelentetthiba_id]=" & cHibajegyId & " AND COALESCE([pt_m_bizonylat_tetel_id],0)=0 AND COALESCE([Garanciális tétel],FALSE)=FALSE AND [pt_t_tetel_id]>0 ORDER BY [id]"
    End Function

    Private Sub TetelekMutatasa()
        ' Math.Max turns a negative id from GetID into 0, so the query text stays valid and simply
        ' looks for ticket id 0.
        pt.Sql2Datagrid("SELECT [Megnevezés],[Cikkszám],[Mennyiség],[Mértékegység],[Tétel nettó egységár],[ÁFA neve],[id] FROM pt_v_sz_bejelentetthiba_raforditas " & SzamlazatlanTetelekFeltetel(CStr(Math.Max(Usr_datagridview1.GetID("id"), 0))), grd_Tetelek, Nothing, True)
    End Sub

    ''' <summary>
    ''' Every move to another ticket reloads that ticket's unbilled lines.
    ''' </summary>
    Private Sub Usr_datagridview1_AktualiSorMegvaltozott() Handles Usr_datagridview1.AktualiSorMegvaltozott
        TetelekMutatasa()
    End Sub

    ''' <summary>
    ''' A double click runs the same path as the invoicing button.
    ''' </summary>
    Private Sub Usr_datagridview1_TablazatonDuplaKlikk() Handles Usr_datagridview1.TablazatonDuplaKlikk
        cmd_Szamlazas.PerformClick()
    End Sub

    Private Sub cmd_Szamlazas_Click(sender As Object, e As EventArgs) Handles cmd_Szamlazas.Click
        ' An id of 0 or less means there is no usable selected ticket, so nothing is queried.
        Dim nHibajegyId As Integer = Usr_datagridview1.GetID("id")
        If nHibajegyId <= 0 Then Exit Sub
        Dim dtHiba As DataTable = pt.SQL.Sql2DataTableP("SELECT [pt_t_ugyfel_id],[pt_t_sz_szerviz_id],[Pénznem],[Hibajegy sorszáma],[Munkalap sorszáma] FROM pt_sz_bejelentetthiba WHERE [id]=? LIMIT 1", {nHibajegyId})
        Dim dtUgyfel As DataTable = pt.SQL.Sql2DataTableP("SELECT * FROM pt_v_t_ugyfel WHERE [id]=? LIMIT 1", {CInt(pt.Sval(dtHiba.Rows(0)("pt_t_ugyfel_id")))})
        Dim dtTetelek As DataTable = pt.SQL.Sql2DataTableP("SELECT * FROM pt_v_sz_bejelentetthiba_raforditas " & SzamlazatlanTetelekFeltetel("?"), {nHibajegyId})
        If dtUgyfel.Rows.Count = 0 Then
            pt_MsgBox.MsgBox(pt_dic.x("A hibajegyhez nem tartozik ügyfél, ezért nem számlázható."), MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If
        ' A ticket can be listed and still have no rows here, because only this filter demands
        ' pt_t_tetel_id > 0. In that case the method returns without a message.
        If dtTetelek.Rows.Count = 0 Then Exit Sub
        Dim nTombId As Integer = 0, nFejId As Integer = 0
        ' The user picks the invoice pad. A cancelled choice or a pad id of 0 or less stops the
        ' method before any document is built. nFejId is not used afterwards.
        If Not pt.BizonylatTombValaszto(pt.Biztip.Szamla, pt.frm_Main_ref.ÚjSzámlaKészítéseToolStripMenuItem, nTombId, nFejId) OrElse nTombId <= 0 Then Exit Sub

        ' The document is filled from the customer row of pt_v_t_ugyfel: billing and postal
        ' addresses, tax and contact data, bank data and the default payment method.
        Dim b As New cls_WebesAdatatvetel.EgeszBizonylat
        With dtUgyfel.Rows(0)
            b.Vevo.SzamlazasiCim.cNev = pt.Strim(.Item("Számlázási név"))
            b.Vevo.SzamlazasiCim.cOrszag = pt.Strim(.Item("Számlázási ország"))
            b.Vevo.SzamlazasiCim.cIrszam = pt.Strim(.Item("Számlázási irányítószám"))
            b.Vevo.SzamlazasiCim.cTelepules = pt.Strim(.Item("Számlázási település"))
            b.Vevo.SzamlazasiCim.cCim = pt.Strim(.Item("Számlázási cím"))
            b.Vevo.PostazasiCim.cNev = pt.Strim(.Item("Postázási név"))
            b.Vevo.PostazasiCim.cOrszag = pt.Strim(.Item("Postázási ország"))
            b.Vevo.PostazasiCim.cIrszam = pt.Strim(.Item("Postázási irányítószám"))
            b.Vevo.PostazasiCim.cTelepules = pt.Strim(.Item("Postázási település"))
            b.Vevo.PostazasiCim.cCim = pt.Strim(.Item("Postázási cím"))
            b.Vevo.EgyebVevoAdatok.cAdoszam = pt.Strim(.Item("Adószám"))
            b.Vevo.EgyebVevoAdatok.cAdoszam_kozossegi = pt.Strim(.Item("Adószám közösségi"))
            b.Vevo.EgyebVevoAdatok.cAdoszam_csoportazonosito = pt.Strim(.Item("Csoportazonosító szám"))
            b.Vevo.EgyebVevoAdatok.cUgyfelkod = pt.Strim(.Item("Ügyfélkód"))
            b.Vevo.EgyebVevoAdatok.cEmail = pt.Strim(.Item("Email"))
            b.Vevo.EgyebVevoAdatok.cTel = pt.Strim(.Item("Telefon"))
            b.Vevo.EgyebVevoAdatok.cFax = pt.Strim(.Item("Fax"))
            b.Vevo.EgyebVevoAdatok.cKapcsolattarto = pt.Strim(.Item("Kapcsolattartó neve"))
            b.Vevo.EgyebVevoAdatok.cBankszamlaszam = pt.Strim(.Item("Ügyfél bankszámla száma"))
            b.Vevo.EgyebVevoAdatok.cBankNeveEsCime = pt.Strim(.Item("Ügyfél bank neve"))
            b.Vevo.EgyebVevoAdatok.cSWIFT = pt.Strim(.Item("Ügyfél bank SWIFT"))
            b.Vevo.EgyebVevoAdatok.cIBAN = pt.Strim(.Item("Ügyfél bank IBAN"))
            b.SzamlaParameterek.cFizetesiMod = pt.Strim(.Item("Alapértelmezett fizetési mód"))
        End With
        ' A törzsben lévő ügyfél adatai nem módosulnak.
        b.lLetezoUgyfeletNeModositsa = True
        b.SzamlaParameterek.cBizonylatTipusa = "SZÁMLA"
        ' An empty or blank ticket currency falls back to HUF.
        b.SzamlaParameterek.cPenznem = IIf(pt.Strim(dtHiba.Rows(0)("Pénznem")) <> "", pt.Strim(dtHiba.Rows(0)("Pénznem")), "HUF")
        b.SzamlaParameterek.nPt_t_sz_szerviz_id = pt.Sval(dtHiba.Rows(0)("pt_t_sz_szerviz_id"))
        ' Gives a remark of the form "Munkalap: <worksheet number> (Hibajegy: <ticket number>)",
        ' with both labels passed through x.
        b.SzamlaParameterek.cBizonylatMegjegyzes = pt_dic.x("Munkalap") & ": " & pt.Strim(dtHiba.Rows(0)("Munkalap sorszáma")) & " (" & pt_dic.x("Hibajegy") & ": " & pt.Strim(dtHiba.Rows(0)("Hibajegy sorszáma")) & ")"
        ' The Count - 1 upper bound is at least 0, because an empty line table already returned
        ' above, e.g. 3 rows give indexes 0 to 2.
        ReDim b.Tetelek(dtTetelek.Rows.Count - 1)
        For i As Integer = 0 To dtTetelek.Rows.Count - 1
            With dtTetelek.Rows(i)
                ' Each invoice line keeps the id of the expense row it came from.
                b.Tetelek(i).nPt_sz_bejelentetthiba_raforditas_id = .Item("id")
                b.Tetelek(i).nPt_t_tetel_id = .Item("pt_t_tetel_id")
                b.Tetelek(i).cMegnevezes = pt.Strim(.Item("Megnevezés"))
                b.Tetelek(i).cCikkszam = pt.Strim(.Item("Cikkszám"))
                b.Tetelek(i).cMertekegyseg = pt.Strim(.Item("Mértékegység"))
                b.Tetelek(i).cAfaKulcs = pt.Strim(.Item("ÁFA neve"))
                b.Tetelek(i).nMennyiseg = pt.Sval(.Item("Mennyiség"))
                b.Tetelek(i).nEgysegarNetto = pt.Sval(.Item("Tétel nettó egységár"))
                b.Tetelek(i).cMegjegyzes = pt.Strim(.Item("Munkalap tétel megjegyzés"))
                b.Tetelek(i).cVonalkod = ""
                ' cVtszSzj is read with its own query for each line, from the Besorolási szám of
                ' the line's pt_t_tetel row.
                b.Tetelek(i).cVtszSzj = pt.Strim(pt.SQL.Sql2DataTableP("SELECT [Besorolási szám] FROM pt_t_tetel WHERE [id]=?", {.Item("pt_t_tetel_id")}).Rows(0)(0))
            End With
        Next
        ' The entry form receives the chosen pad id, a header id of -1 and the prepared document
        ' through WebesBizonylat.
        Dim frm As New frm_M_UjBizonylatRogzitese
        frm.nPt_t_bizonylat_tombok_id = nTombId
        frm.nPt_m_bizonylat_fej_id = -1
        frm.WebesBizonylat = b
        ' This method does not reload the ticket list afterwards. cmd_Frissites calls FillGrid to
        ' do that.
        pt.ShowForm(frm, frm.ToolTip1, pt.frm_Main_ref, Nothing, False, True)
    End Sub

    Private Sub cmd_Frissites_Click(sender As Object, e As EventArgs) Handles cmd_Frissites.Click
        FillGrid()
    End Sub

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.Close()
    End Sub
End Class
