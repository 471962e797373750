''' <summary>
''' Italcsomagolás visszaváltási rendszer (DRS): a palacktípusok (pt_x_drs_palacktipus) díjtételei.
''' </summary>
Module pt_drs

    ''' <summary>
    ''' A palacktípus díjtétele a tételtörzsben (pt_v_t_tetel sor, neve a DRS díjtétel megnevezése).
    ''' Ha még nincs, szolgáltatásként létrejön a palacktípus díjával és ÁFÁ-jával.
    ''' </summary>
    Public Function DrsPalacktipus2DtPt_t_tetel(nPt_x_drs_palacktipus_id As Integer) As DataTable
        Dim dtP As DataTable = SQL.Sql2DataTableP("SELECT * FROM pt_x_drs_palacktipus WHERE [id]=? LIMIT 1", {nPt_x_drs_palacktipus_id}, False)
        Dim cMegnevezes As String = Strim(dtP.Rows(0)("DRS díjtétel megnevezése"))
        Dim cSql As String = "SELECT * FROM pt_v_t_tetel WHERE [Megnevezés]=? ORDER BY [Aktív] DESC,[id] LIMIT 1"
        Dim dt As DataTable = SQL.Sql2DataTableP(cSql, {cMegnevezes}, False)
        If dt.Rows.Count = 0 Then
            Dim dtAfa As DataTable = PalackAfakulcsaDt(dtP.Rows(0)("DRS NAV ÁFA kód"), 0)
            Dim nNetto As Double = Sval(dtP.Rows(0)("DRS italcsomagolás visszaváltási nettó díj"))
            SQL.Sql2ExecuteP("INSERT INTO pt_t_tetel SET [Megnevezés]=?,[pt_t_mennyisegiegyseg_id]=?,[Szolgáltatás]=TRUE,[Pénznem]='HUF',[Aktív]=TRUE," &
                            "[pt_t_afakulcs_id]=?,[Eladási nettó egységár]=?,[Eladási bruttó egységár]=?",
                            {cMegnevezes, Megnevezes2Id("db", "pt_t_mennyisegiegyseg", "Mértékegység", "id", True), dtAfa.Rows(0)("id"), nNetto, Brutto(nNetto, Sval(dtAfa.Rows(0)("ÁFA kulcs")))}, False)
            dt = SQL.Sql2DataTableP(cSql, {cMegnevezes}, False)
        End If
        Return dt
    End Function

    ''' <summary>
    ''' A díjtétel ÁFA kulcsa (pt_v_t_afakulcs sor): a palacktípus NAV ÁFA kódja szerinti kulcs
    ''' (ÁFA neve vagy NAV mentesség oka érték egyezik vele), ha nincs ilyen, a megadott kulcs.
    ''' </summary>
    Public Function PalackAfakulcsaDt(cDrsNavAfaKod As Object, nPt_t_afakulcs_id As Integer) As DataTable
        Dim cKod As String = Strim(cDrsNavAfaKod)
        Dim dt As DataTable
        If cKod <> "" Then
            dt = SQL.Sql2DataTableP("SELECT * FROM pt_v_t_afakulcs WHERE [ÁFA neve]=? OR [NAV OSZ30 ÁFA mentesség oka érték]=? ORDER BY [id] LIMIT 1", {cKod, cKod}, False)
            If dt.Rows.Count > 0 Then Return dt
        End If
        Return SQL.Sql2DataTableP("SELECT * FROM pt_v_t_afakulcs WHERE [id]=? LIMIT 1", {nPt_t_afakulcs_id}, False)
    End Function

    ''' <summary>
    ''' A palacktípusok díjtételeinek szerkesztése a tételtörzs adatlapján, egymás után.
    ''' </summary>
    Public Sub AlapertelmezettDijtetelekSzerkesztese(f As frm_t_Torzskarbantarto, sender As Object)
        On Error GoTo hiba
        Dim dtP As DataTable = SQL.Sql2DataTable("SELECT [id] FROM pt_x_drs_palacktipus ORDER BY [id]", False, Nothing)
        If dtP.Rows.Count = 0 Then
            SetError(sender, f.ErrorProvider1, "Nincs DRS palacktípus megadva.")
            Exit Sub
        End If
        For Each r As DataRow In dtP.Rows
            Dim dt As DataTable = DrsPalacktipus2DtPt_t_tetel(CInt(r("id")))
            If f.Modositas(CInt(dt.Rows(0)("id"))) <> DialogResult.OK Then Exit For
        Next
        Exit Sub
hiba:
        HibaUz("A DRS díjtételek szerkesztése nem sikerült.", Err.GetException, False, False, False, "")
    End Sub

End Module
