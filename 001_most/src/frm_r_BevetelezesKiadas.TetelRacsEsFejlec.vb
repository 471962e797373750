' Builds this form's item grid and the stock-move header behind it. FillGrid lists the current
' header's lines with a purchase-price deviation column. FejlecOk checks the header fields before
' lines are added or the document is saved. FejlecLetrehozasaVagyModositasa writes a temporary
' header, or updates one that is still temporary, from the source radio buttons.
' BevetelezesBizonylatrol writes that header first and then copies a source document's lines and
' serial numbers under it in one transaction. All of these share nPt_raktar_mozgas_fej_id as the
' current header id.
Partial Public Class frm_r_BevetelezesKiadas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Az aktuális (tmp) raktárbizonylat tételeit tölti a rácsba. A beszerzési ár eltérése a tételtörzs
    ''' beszerzési árához képest százalékban, csak azonos pénznem esetén (0, ha nem összevethető).
    ''' </summary>
    Public Sub FillGrid()
        ' The deviation is a percentage of the item-master purchase price. For example, a line
        ' price of 110 against a master price of 100 gives (110-100)/100*100 = 10.00. It is 0 when
        ' the master price is missing or zero, or when the currencies differ.
        Dim cEltérés As String = "CASE WHEN COALESCE(pt_t_tetel.[Beszerzési nettó egységár],0)<>0 AND pt_t_tetel.[Pénznem]=pt_raktar_mozgas_fej.[Pénznem] " &
                                 "THEN ROUND((pt_v_raktar_mozgas_tetel.[Tétel nettó egységár]-pt_t_tetel.[Beszerzési nettó egységár])/pt_t_tetel.[Beszerzési nettó egységár]*100,2) ELSE 0 END"
        Dim cSQL As String = "SELECT pt_v_raktar_mozgas_tetel.[Tétel megnevezés],pt_v_raktar_mozgas_tetel.[Idegen tétel megnevezés],pt_v_raktar_mozgas_tetel.[Cikkszám]," &
                             "pt_v_raktar_mozgas_tetel.[Mennyiség],pt_v_raktar_mozgas_tetel.[Mértékegység],pt_v_raktar_mozgas_tetel.[Tétel nettó egységár],pt_v_raktar_mozgas_tetel.[Tétel bruttó egységár]," &
                             "pt_v_raktar_mozgas_tetel.[Tétel nettó érték],pt_v_raktar_mozgas_tetel.[Tétel ÁFA érték],pt_v_raktar_mozgas_tetel.[Tétel bruttó érték],pt_v_raktar_mozgas_tetel.[ÁFA neve]," &
                             "pt_v_raktar_mozgas_tetel.[Lejárati dátum],pt_v_raktar_mozgas_tetel.[LOT szám],pt_v_raktar_mozgas_tetel.[Nyomtatandó címkék száma],pt_v_raktar_mozgas_tetel.[Tétel megjegyzés]," &
                             "pt_t_tetel.[Beszerzési nettó egységár] AS [Beszerzési nettó egységár tételtörzsben],pt_t_tetel.[Pénznem] AS [Pénznem tételtörzsben]," &
                             cEltérés & " AS [Beszerzésiár eltérés százalék],pt_v_raktar_mozgas_tetel.[pt_t_tetel_id] AS [Tétel ID],pt_v_raktar_mozgas_tetel.[id] " &
                             "FROM pt_v_raktar_mozgas_tetel " &
                             "LEFT JOIN pt_t_tetel ON pt_t_tetel.[id]=pt_v_raktar_mozgas_tetel.[pt_t_tetel_id] " &
                             "LEFT JOIN pt_raktar_mozgas_fej ON pt_raktar_mozgas_fej.[id]=pt_v_raktar_mozgas_tetel.[pt_raktar_mozgas_fej_id] " &
                             "WHERE pt_v_raktar_mozgas_tetel.[pt_raktar_mozgas_fej_id]=" & nPt_raktar_mozgas_fej_id & " "
        ' The CASE expression is repeated in the WHERE clause because an SQL column alias cannot
        ' be referenced there. Rows whose deviation falls back to 0 (no master price or a
        ' different currency) are hidden as well.
        If chk_NemBeallitottArak.Checked Then cSQL &= "AND " & cEltérés & "<>0 "
        ' Háromállapotú: bepipálva csak a szolgáltatások, üresen csak a készletes tételek, köztes állapotban mind.
        Select Case chk_Szolgaltatas.CheckState
            Case CheckState.Checked : cSQL &= "AND pt_v_raktar_mozgas_tetel.[Szolgáltatás]=TRUE "
            Case CheckState.Unchecked : cSQL &= "AND pt_v_raktar_mozgas_tetel.[Szolgáltatás]=FALSE "
        End Select
        ' ORDER BY is appended last, after both optional filters, so lines appear in id order.
        cSQL &= "ORDER BY pt_v_raktar_mozgas_tetel.[id]"
        Usr_datagridview1.Adatfeltoltes(cSQL, Nothing, "", {"Tétel nettó érték", "Tétel ÁFA érték", "Tétel bruttó érték"})
    End Sub

    ''' <summary>
    ''' A fejléc adatainak ellenőrzése tétel felvitele, importja előtt. lTetelekIs = True esetén
    ''' (a bizonylat rögzítésekor) legalább egy tétel is kell.
    ''' </summary>
    Private Function FejlecOk(lTetelekIs As Boolean) As Boolean
        ' Earlier error marks are cleared first. Each check then returns False on its first
        ' failure, so later checks do not run.
        ErrorProvider1.Clear()
        If usrcmb_Forras.NincsKivalasztva Then
            pt.SetError(usrcmb_Forras, ErrorProvider1, "Nincs kiválasztva a forrás!")
            Return False
        End If
        If pt.ComboBoxUres(cmb_CelRaktar, ErrorProvider1, False, Nothing) Then Return False
        ' In the own-warehouse case the source combo holds a warehouse id, so it is compared with
        ' the target warehouse to stop a move into itself.
        If rdo_SajatRaktar.Checked AndAlso pt.Sval(usrcmb_Forras.SelectedValue) = pt.Sval(cmb_CelRaktar.SelectedValue) Then
            pt.SetError(cmb_CelRaktar, ErrorProvider1, "A forrás és a cél raktár nem lehet azonos!")
            Return False
        End If
        If pt.ComboBoxUres(cmb_Penznem, ErrorProvider1, False, Nothing) Then Return False
        ' A rate is required only while the rate control is both visible and enabled.
        If Usr_ArfolyamBeviteliMezo1.Visible AndAlso Usr_ArfolyamBeviteliMezo1.Enabled AndAlso Usr_ArfolyamBeviteliMezo1.NincsMegadvaArfolyam Then
            pt.SetError(Usr_ArfolyamBeviteliMezo1, ErrorProvider1, "Nincs megadva az árfolyam!")
            Return False
        End If
        If Not ForrasEsBizonylatSorszamEgyedi() Then Return False
        ' Besides validating, this call sets nPt_gy_gyartas_utasitas_id when it looks the number
        ' up.
        If Not GyartasiUtasitasSzamaOk() Then Return False
        ' With no header yet (id 0), no lines match, so the count is 0 and saving is refused.
        If lTetelekIs AndAlso pt.Sval(pt.SQL.Sql2DataTableP("SELECT COUNT(*) FROM pt_raktar_mozgas_tetel WHERE [pt_raktar_mozgas_fej_id]=?", {nPt_raktar_mozgas_fej_id}).Rows(0)(0)) = 0 Then
            pt.SetError(cmd_Felvitel, ErrorProvider1, "A bizonylaton nincs egyetlen tétel sem!")
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Létrehozza (tmp=TRUE) vagy frissíti a raktárbizonylat fejlécét a forrás szerint:
    ''' beszállítótól és mozgásbizonylat alapján a célraktárba érkezik (Irány=1), saját raktárból
    ''' a forrás raktárból indul a célraktárba (Irány=-1). Véglegesíteni a BizonylatRogzitese fogja.
    ''' </summary>
    Public Sub FejlecLetrehozasaVagyModositasa()
        ' The lLoaded guard stops combo and radio events raised during form loading from writing a
        ' header.
        If Not lLoaded Then Exit Sub
        If usrcmb_Forras.NincsKivalasztva OrElse pt.Sval(cmb_CelRaktar.SelectedValue) <= 0 Then Exit Sub

        Dim nForras As Integer = pt.Sval(usrcmb_Forras.SelectedValue)
        Dim nCel As Integer = pt.Sval(cmb_CelRaktar.SelectedValue)
        ' The target warehouse is the base by default. For example, supplier 12 with target 3
        ' gives base 3, partner customer 12 and direction 1.
        Dim nAlap As Integer = nCel
        Dim nPartnerRaktar As Integer = 0
        Dim nPartnerUgyfel As Integer = 0
        Dim nForrasBizonylat As Integer = 0
        Dim nIrany As Integer = 1
        If rdo_Beszallito.Checked Then nPartnerUgyfel = nForras
        ' An own-warehouse source swaps the roles. For example, source 5 and target 3 give base 5,
        ' partner warehouse 3 and direction -1.
        If rdo_SajatRaktar.Checked Then
            nAlap = nForras
            nPartnerRaktar = nCel
            nIrany = -1
        End If
        If rdo_Bizonylatrol.Checked Then
            nForrasBizonylat = nForras
            ' When the source is a document, the partner warehouse is that document's base
            ' warehouse. Rows(0) throws if the source header does not exist.
            nPartnerRaktar = pt.Sval(pt.SQL.Sql2DataTableP("SELECT [Alap pt_t_raktarak_id] FROM pt_raktar_mozgas_fej WHERE [id]=? LIMIT 1", {nForras}).Rows(0)(0))
            ' A rögzítéskor a forrás raktár átlagárát ebből keresi (BizonylatRogzitese).
            nPt_t_raktarak_id_partner = nPartnerRaktar
        End If

        Dim c As String = ""
        ' A new header starts with tmp=TRUE; an existing one is updated.
        If nPt_raktar_mozgas_fej_id <= 0 Then
            c &= "INSERT INTO pt_raktar_mozgas_fej SET [tmp]=TRUE,"
        Else
            c &= "UPDATE pt_raktar_mozgas_fej SET "
        End If
        ' The placeholders are positional. aErtekek supplies 17 values in exactly this order, and
        ' the update's id is appended after them.
        c &= "[Kelt]=?,[Alap pt_t_raktarak_id]=?,[Alap raktár címe]=?,[Irány]=?,[Partner pt_t_ugyfel_id]=?,[Partner ügyfél neve]=?,"
        c &= "[Partner pt_t_raktarak_id]=?,[Partner raktár címe]=?,[Bizonylat alapján forrás pt_raktar_mozgas_fej_id]=?,[Külső bizonylat sorszáma]=?,"
        c &= "[Pénznem]=?,[Pénznem KV]=?,[Árfolyam]=?,[Célraktár bevételezte]=?,[Bizonylat megjegyzés]=?,[pt_t_felhasznalo_id]=?,[pt_t_cegadatok_id]=? "
        ' Saját raktárak közötti mozgást a célraktár később veszi be (BizonylatRogzitese azonnali terhelésnél jelöli).
        Dim aErtekek As New List(Of Object) From {dtp_Kelt.Value, nAlap, pt.Strim(pt.Id2Megnevezes(nAlap, "pt_t_raktarak", "Raktár címe")), nIrany, nPartnerUgyfel,
            pt.Strim(If(nPartnerUgyfel > 0, pt.Id2Megnevezes(nPartnerUgyfel, "pt_t_ugyfel", "Számlázási név"), "")), nPartnerRaktar,
            pt.Strim(If(nPartnerRaktar > 0, pt.Id2Megnevezes(nPartnerRaktar, "pt_t_raktarak", "Raktár címe"), "")), nForrasBizonylat, pt.Strim(txt_EredetiBizonylatSorszama.Text),
            pt.Strim(pt.SLeft(cmb_Penznem.Text, 3)), pt.Strim(pt.drPt_t_cegadatok("Könyvvezetés pénznem")), Usr_ArfolyamBeviteliMezo1.KonyvvezetesiArfolyamOda,
            Not rdo_SajatRaktar.Checked, pt.Strim(txt_Megjegyzes.Text), pt.dtPt_v_t_felhasznalo.Rows(0).Item("id"), pt.drPt_t_cegadatok("id")}
        ' The update matches only a header that is still tmp, so a finalised header is left
        ' unchanged.
        If nPt_raktar_mozgas_fej_id > 0 Then c &= "WHERE [id]=? AND [tmp]=TRUE" : aErtekek.Add(nPt_raktar_mozgas_fej_id)
        ' BevetelezesBizonylatrol checks nPt_raktar_mozgas_fej_id right after this call to decide
        ' whether a header exists.
        pt.SQL.Sql2ExecuteP(c, aErtekek.ToArray, False, nPt_raktar_mozgas_fej_id)
    End Sub

    ''' <summary>
    ''' Raktár mozgásbizonylat alapján: a kiválasztott (még be nem vételezett) forrás bizonylat tételeit
    ''' (gyári számaikkal) új fejléc alá másolja; a készletet a célraktárban a BizonylatRogzitese módosítja.
    ''' </summary>
    Public Sub BevetelezesBizonylatrol()
        Dim nForras As Integer = pt.Sval(usrcmb_Forras.SelectedValue)
        Dim dtForrasFej As DataTable = pt.SQL.Sql2DataTableP("SELECT [Pénznem] FROM pt_raktar_mozgas_fej WHERE [id]=? LIMIT 1", {nForras})
        If dtForrasFej.Rows.Count = 0 Then Exit Sub
        ' The currency is copied from the source document before the header is written, so the new
        ' header stores it.
        pt.CmbSelect(cmb_Penznem, pt.Strim(dtForrasFej.Rows(0)("Pénznem"), "", False), False, False)
        FejlecLetrehozasaVagyModositasa()
        ' If no header could be created, for example because no target warehouse is chosen,
        ' nothing is copied.
        If nPt_raktar_mozgas_fej_id <= 0 Then Exit Sub

        pt.Dolgozom(Me, True)
        ' The source lines are read before the transaction opens and copied in id order.
        Dim dt As DataTable = pt.SQL.Sql2DataTableP("SELECT * FROM pt_raktar_mozgas_tetel WHERE [pt_raktar_mozgas_fej_id]=? ORDER BY [id]", {nForras})
        pt.SQL.BeginTransaction(rdo_Bizonylatrol.Text, IsolationLevel.ReadCommitted, Nothing)
        For i As Integer = 0 To dt.Rows.Count - 1
            With dt.Rows(i)
                ' nUjTetel starts at -1 and is passed to the line insert along with "id". The
                ' serial-number copy below then uses it as the new line's id.
                Dim nUjTetel As Integer = -1
                ' Each copied line starts with a label count of 0, whatever the source line had.
                pt.SQL.Add2TransactionP("INSERT INTO pt_raktar_mozgas_tetel SET [pt_raktar_mozgas_fej_id]=?,[Tétel megnevezés]=?,[pt_t_tetel_id]=?,[Mértékegység]=?,[Mennyiség]=?," &
                                       "[Nyomtatandó címkék száma]=0,[Cikkszám]=?,[Lejárati dátum]=?,[LOT szám]=?,[Tétel nettó egységár]=?,[Tétel bruttó egységár]=?," &
                                       "[Tétel nettó érték]=?,[Tétel ÁFA érték]=?,[Tétel bruttó érték]=?,[Tétel megjegyzés]=?,[ÁFA kulcs]=?,[ÁFA neve]=?",
                                       {nPt_raktar_mozgas_fej_id, pt.Strim(.Item("Tétel megnevezés")), .Item("pt_t_tetel_id"), pt.Strim(.Item("Mértékegység")), pt.Sval(.Item("Mennyiség")),
                                        pt.Strim(.Item("Cikkszám")), IIf(IsDBNull(.Item("Lejárati dátum")), DBNull.Value, .Item("Lejárati dátum")), pt.Strim(.Item("LOT szám")),
                                        pt.Sval(.Item("Tétel nettó egységár")), pt.Sval(.Item("Tétel bruttó egységár")), pt.Sval(.Item("Tétel nettó érték")), pt.Sval(.Item("Tétel ÁFA érték")),
                                        pt.Sval(.Item("Tétel bruttó érték")), pt.Strim(.Item("Tétel megjegyzés")), pt.Sval(.Item("ÁFA kulcs")), pt.Strim(.Item("ÁFA neve"))}, nUjTetel, -1, False, "id")
                ' A tétel gyári számai is átkerülnek: a rögzítés ezekkel veszi be a célraktárba.
                pt.SQL.Add2TransactionP("INSERT INTO pt_raktar_mozgas_tetel_gyariszam ([pt_raktar_mozgas_tetel_id],[Gyári szám]) SELECT ?,[Gyári szám] FROM pt_raktar_mozgas_tetel_gyariszam WHERE [pt_raktar_mozgas_tetel_id]=? ORDER BY [id]", {nUjTetel, .Item("id")})
            End With
        Next
        ' Totals are recalculated and the grid reloaded only if the transaction commits. Dolgozom
        ' is switched off either way.
        If pt.SQL.EndTransaction() Then
            FejlecSzamolasa()
            FillGrid()
        End If
        pt.Dolgozom(Me, False)
    End Sub

End Class
