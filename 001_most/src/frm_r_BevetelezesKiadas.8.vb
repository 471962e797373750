Partial Public Class frm_r_BevetelezesKiadas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Az aktuális (tmp) raktárbizonylat tételeit tölti a rácsba. A beszerzési ár eltérése a tételtörzs
    ''' beszerzési árához képest százalékban, csak azonos pénznem esetén (0, ha nem összevethető).
    ''' </summary>
    Public Sub FillGrid()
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
        If chk_NemBeallitottArak.Checked Then cSQL &= "AND " & cEltérés & "<>0 "
        ' Háromállapotú: bepipálva csak a szolgáltatások, üresen csak a készletes tételek, köztes állapotban mind.
        Select Case chk_Szolgaltatas.CheckState
            Case CheckState.Checked : cSQL &= "AND pt_v_raktar_mozgas_tetel.[Szolgáltatás]=TRUE "
            Case CheckState.Unchecked : cSQL &= "AND pt_v_raktar_mozgas_tetel.[Szolgáltatás]=FALSE "
        End Select
        cSQL &= "ORDER BY pt_v_raktar_mozgas_tetel.[id]"
        Usr_datagridview1.Adatfeltoltes(cSQL, Nothing, "", {"Tétel nettó érték", "Tétel ÁFA érték", "Tétel bruttó érték"})
    End Sub

    ''' <summary>
    ''' A fejléc adatainak ellenőrzése tétel felvitele, importja előtt. lTetelekIs = True esetén
    ''' (a bizonylat rögzítésekor) legalább egy tétel is kell.
    ''' </summary>
    Private Function FejlecOk(lTetelekIs As Boolean) As Boolean
        ErrorProvider1.Clear()
        If usrcmb_Forras.NincsKivalasztva Then
            pt.SetError(usrcmb_Forras, ErrorProvider1, "Nincs kiválasztva a forrás!")
            Return False
        End If
        If pt.ComboBoxUres(cmb_CelRaktar, ErrorProvider1, False, Nothing) Then Return False
        If rdo_SajatRaktar.Checked AndAlso pt.Sval(usrcmb_Forras.SelectedValue) = pt.Sval(cmb_CelRaktar.SelectedValue) Then
            pt.SetError(cmb_CelRaktar, ErrorProvider1, "A forrás és a cél raktár nem lehet azonos!")
            Return False
        End If
        If pt.ComboBoxUres(cmb_Penznem, ErrorProvider1, False, Nothing) Then Return False
        If Usr_ArfolyamBeviteliMezo1.Visible AndAlso Usr_ArfolyamBeviteliMezo1.Enabled AndAlso Usr_ArfolyamBeviteliMezo1.NincsMegadvaArfolyam Then
            pt.SetError(Usr_ArfolyamBeviteliMezo1, ErrorProvider1, "Nincs megadva az árfolyam!")
            Return False
        End If
        If Not ForrasEsBizonylatSorszamEgyedi() Then Return False
        If Not GyartasiUtasitasSzamaOk() Then Return False
        If lTetelekIs AndAlso pt.Sval(pt.SQL.Sql2DataTable("SELECT COUNT(*) FROM pt_raktar_mozgas_tetel WHERE [pt_raktar_mozgas_fej_id]=" & nPt_raktar_mozgas_fej_id).Rows(0)(0)) = 0 Then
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
        If Not lLoaded Then Exit Sub
        If usrcmb_Forras.NincsKivalasztva OrElse pt.Sval(cmb_CelRaktar.SelectedValue) <= 0 Then Exit Sub

        Dim nForras As Integer = pt.Sval(usrcmb_Forras.SelectedValue)
        Dim nCel As Integer = pt.Sval(cmb_CelRaktar.SelectedValue)
        Dim nAlap As Integer = nCel
        Dim nPartnerRaktar As Integer = 0
        Dim nPartnerUgyfel As Integer = 0
        Dim nForrasBizonylat As Integer = 0
        Dim nIrany As Integer = 1
        If rdo_Beszallito.Checked Then nPartnerUgyfel = nForras
        If rdo_SajatRaktar.Checked Then
            nAlap = nForras
            nPartnerRaktar = nCel
            nIrany = -1
        End If
        If rdo_Bizonylatrol.Checked Then
            nForrasBizonylat = nForras
            nPartnerRaktar = pt.Sval(pt.SQL.Sql2DataTable("SELECT [Alap pt_t_raktarak_id] FROM pt_raktar_mozgas_fej WHERE [id]=" & nForras & " LIMIT 1").Rows(0)(0))
            ' A rögzítéskor a forrás raktár átlagárát ebből keresi (BizonylatRogzitese).
            nPt_t_raktarak_id_partner = nPartnerRaktar
        End If

        Dim c As String = ""
        If nPt_raktar_mozgas_fej_id <= 0 Then
            c &= "INSERT INTO pt_raktar_mozgas_fej SET [tmp]=TRUE,"
        Else
            c &= "UPDATE pt_raktar_mozgas_fej SET "
        End If
        c &= "[Kelt]='" & pt.SQL.SqlDatum(dtp_Kelt.Value, False, True) & "',"
        c &= "[Alap pt_t_raktarak_id]=" & nAlap & ","
        c &= "[Alap raktár címe]='" & pt.SqlT(pt.Id2Megnevezes(nAlap, "pt_t_raktarak", "Raktár címe")) & "',"
        c &= "[Irány]=" & nIrany & ","
        c &= "[Partner pt_t_ugyfel_id]=" & nPartnerUgyfel & ","
        c &= "[Partner ügyfél neve]='" & pt.SqlT(If(nPartnerUgyfel > 0, pt.Id2Megnevezes(nPartnerUgyfel, "pt_t_ugyfel", "Számlázási név"), "")) & "',"
        c &= "[Partner pt_t_raktarak_id]=" & nPartnerRaktar & ","
        c &= "[Partner raktár címe]='" & pt.SqlT(If(nPartnerRaktar > 0, pt.Id2Megnevezes(nPartnerRaktar, "pt_t_raktarak", "Raktár címe"), "")) & "',"
        c &= "[Bizonylat alapján forrás pt_raktar_mozgas_fej_id]=" & nForrasBizonylat & ","
        c &= "[Külső bizonylat sorszáma]='" & pt.SqlT(txt_EredetiBizonylatSorszama.Text) & "',"
        c &= "[Pénznem]='" & pt.SqlT(pt.SLeft(cmb_Penznem.Text, 3)) & "',"
        c &= "[Pénznem KV]='" & pt.SqlT(pt.drPt_t_cegadatok("Könyvvezetés pénznem")) & "',"
        c &= "[Árfolyam]=" & pt.SqlSzam(Usr_ArfolyamBeviteliMezo1.KonyvvezetesiArfolyamOda, False) & ","
        ' Saját raktárak közötti mozgást a célraktár később veszi be (BizonylatRogzitese azonnali terhelésnél jelöli).
        c &= "[Célraktár bevételezte]=" & If(rdo_SajatRaktar.Checked, "FALSE", "TRUE") & ","
        c &= "[Bizonylat megjegyzés]='" & pt.SqlT(txt_Megjegyzes.Text) & "',"
        c &= "[pt_t_felhasznalo_id]=" & pt.dtPt_v_t_felhasznalo.Rows(0).Item("id") & ","
        c &= "[pt_t_cegadatok_id]=" & pt.drPt_t_cegadatok("id") & " "
        If nPt_raktar_mozgas_fej_id > 0 Then c &= "WHERE [id]=" & nPt_raktar_mozgas_fej_id & " AND [tmp]=TRUE"
        pt.SQL.Sql2Execute(c, False, nPt_raktar_mozgas_fej_id)
    End Sub

    ''' <summary>
    ''' Raktár mozgásbizonylat alapján: a kiválasztott (még be nem vételezett) forrás bizonylat tételeit
    ''' új fejléc alá másolja; a készletet a célraktárban a BizonylatRogzitese módosítja.
    ''' </summary>
    Public Sub BevetelezesBizonylatrol()
        Dim nForras As Integer = pt.Sval(usrcmb_Forras.SelectedValue)
        Dim dtForrasFej As DataTable = pt.SQL.Sql2DataTable("SELECT [Pénznem] FROM pt_raktar_mozgas_fej WHERE [id]=" & nForras & " LIMIT 1")
        If dtForrasFej.Rows.Count = 0 Then Exit Sub
        pt.CmbSelect(cmb_Penznem, pt.Strim(dtForrasFej.Rows(0)("Pénznem"), "", False), False, False)
        FejlecLetrehozasaVagyModositasa()
        If nPt_raktar_mozgas_fej_id <= 0 Then Exit Sub

        pt.Dolgozom(Me, True)
        Dim dt As DataTable = pt.SQL.Sql2DataTable("SELECT * FROM pt_raktar_mozgas_tetel WHERE [pt_raktar_mozgas_fej_id]=" & nForras & " ORDER BY [id]")
        pt.SQL.BeginTransaction(rdo_Bizonylatrol.Text, IsolationLevel.ReadCommitted, Nothing)
        For i As Integer = 0 To dt.Rows.Count - 1
            With dt.Rows(i)
                pt.SQL.Add2Transaction("INSERT INTO pt_raktar_mozgas_tetel SET " &
                                       "[pt_raktar_mozgas_fej_id]=" & nPt_raktar_mozgas_fej_id & "," &
                                       "[Tétel megnevezés]='" & pt.SqlT(.Item("Tétel megnevezés")) & "'," &
                                       "[pt_t_tetel_id]=" & .Item("pt_t_tetel_id") & "," &
                                       "[Mértékegység]='" & pt.SqlT(.Item("Mértékegység")) & "'," &
                                       "[Mennyiség]=" & pt.SqlSzam(.Item("Mennyiség"), False) & "," &
                                       "[Nyomtatandó címkék száma]=0," &
                                       "[Cikkszám]='" & pt.SqlT(.Item("Cikkszám")) & "'," &
                                       If(IsDBNull(.Item("Lejárati dátum")), "", "[Lejárati dátum]='" & pt.SQL.SqlDatum(CDate(.Item("Lejárati dátum"))) & "',") &
                                       "[LOT szám]='" & pt.SqlT(pt.Strim(.Item("LOT szám"), "", False)) & "'," &
                                       "[Tétel nettó egységár]=" & pt.SqlSzam(.Item("Tétel nettó egységár"), False) & "," &
                                       "[Tétel bruttó egységár]=" & pt.SqlSzam(.Item("Tétel bruttó egységár"), False) & "," &
                                       "[Tétel nettó érték]=" & pt.SqlSzam(.Item("Tétel nettó érték"), False) & "," &
                                       "[Tétel ÁFA érték]=" & pt.SqlSzam(.Item("Tétel ÁFA érték"), False) & "," &
                                       "[Tétel bruttó érték]=" & pt.SqlSzam(.Item("Tétel bruttó érték"), False) & "," &
                                       "[Tétel megjegyzés]='" & pt.SqlT(pt.Strim(.Item("Tétel megjegyzés"), "", False)) & "'," &
                                       "[ÁFA kulcs]=" & pt.SqlSzam(.Item("ÁFA kulcs"), False) & "," &
                                       "[ÁFA neve]='" & pt.SqlT(.Item("ÁFA neve")) & "'", -1, -1, False, "id")
            End With
        Next
        If pt.SQL.EndTransaction() Then
            FejlecSzamolasa()
            FillGrid()
        End If
        pt.Dolgozom(Me, False)
    End Sub

End Class
