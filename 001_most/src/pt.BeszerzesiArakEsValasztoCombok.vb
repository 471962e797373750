' Shared helpers for the `pt` module. They normalise phone numbers to a +36 form, make URL slugs
' from content titles, centre text, and turn database values into Booleans. They also fill combo
' boxes with vehicles, currencies, service staff, cash desks and warehouses, and run a batch job
' that writes average and last purchase prices onto the lines of document type 3. Most routines
' build SQL text and run it through the `SQL` object, and the ones that depend on permissions read
' the logged-in user from row 0 of `dtPt_v_t_felhasznalo`. The price job carries state from step
' to step: for each line it sets an averaging window from stock-emptying movements, averages the
' incoming movements in that window, falls back to the item master price if needed, and then
' writes both prices back.
Partial Module pt
   ''' <summary>
   ''' Keeps only the digits, plus a leading "+" when the trimmed text starts with one; a "+" number
   ''' comes back as "+" and the digits, with no further change. Otherwise a 7-digit number gets "1"
   ''' in front, anything of 8 digits or fewer gets "06", and a leading "06" becomes "+36":
   ''' "123-4567" gives 1234567, then 11234567, then 0611234567, then +3611234567. Nine or more
   ''' digits that don't start with 06 come back as bare digits, and input with no digits yields
   ''' "+36".
   ''' </summary>
   Function Telszam2Format(cTelszam As String)
      Dim CTeli As String = ""
      Dim i As Integer
      Dim cTszinkod As String = ""
      If SLeft(Trim(cTelszam), "1") = "+" Then cTszinkod = "+"
      For i = 0 To cTelszam.Length - 1
         If InStr("0123456789", cTelszam(i)) > 0 Then
            CTeli = CTeli & cTelszam(i)
         End If
      Next
      If cTszinkod = "+" Then
         Telszam2Format = cTszinkod & CTeli
      Else
         If CTeli.Length = 7 Then CTeli = "1" & CTeli
         If CTeli.Length <= 8 Then CTeli = "06" & CTeli
         If SLeft(CTeli, 2) = "06" Then
            CTeli = Mid(CTeli, 3)
            CTeli = "+36" & CTeli
         End If
         Telszam2Format = CTeli
      End If
   End Function
   ''' <summary>
   ''' Handles every valid, non-temporary line of document type 3. Lines are chosen by Kelt between
   ''' dTol and dIg or, when nPt_t_bizonylat_fej_id is nonzero, by that header id alone, in which
   ''' case the dates are ignored. Several queries run per line, so a wide date range means many
   ''' database round trips.
   ''' </summary>
   Sub AtlagosbeszerzesiArakfeltolteseSzamlakon(dTol As Date, dIg As Date, Optional nPt_t_bizonylat_fej_id As Integer = 0)
      Dim I As Integer
      Dim dtTetel As DataTable
      Dim dtSor As DataTable
      Dim dtRaktar_beszerzes As DataTable
      Dim cWhere As String
      Dim nAtlagosBeszerzesiNettoAr_KV As Double
      Dim nUtolsoBeszerzesiNettoAr_KV As Double
      Dim dTetelElsoMozgasanakKelte As Date
      Dim dTetelUtolsoMozgasanakKelte As Date

      If nPt_t_bizonylat_fej_id = 0 Then
         cWhere = "WHERE [Kelt]>='" & SQL.SqlDatum(dTol) & "' AND [Kelt]<='" & SQL.SqlDatum(dIg, True) & "' " & ""
      Else
         cWhere = "WHERE [pt_m_bizonylat_fej_id]=" & nPt_t_bizonylat_fej_id & " "
      End If
      cWhere = cWhere & "AND [pt_x_bizonylattipus_id]=" & 3 & " "
      cWhere = cWhere & "AND [tmp]=FALSE "
      cWhere = cWhere & "AND [Érvénytelen]=FALSE "
      dtSor = SQL.Sql2DataTable("SELECT [Kelt],[pt_t_tetel_id],[Szolgáltatás],[id],[Forrás pt_t_raktarak_id],[Mennyiség],[Teljesítés dátuma] FROM pt_v_m_bizonylat_tetel " & cWhere)
      For I = 0 To dtSor.Rows.Count - 1
         dtTetel = SQL.Sql2DataTable("SELECT [Beszerzési nettó egységár],[Pénznem],[Cikkszám] FROM pt_t_tetel WHERE [id]=" & dtSor.Rows(I)("pt_t_tetel_id") & " " & "LIMIT 1")
         ' -1 marks a price that hasn't been found yet; the fallback blocks below test the average
         ' for -1 and the last price for zero or below.
         nUtolsoBeszerzesiNettoAr_KV = -1
         nAtlagosBeszerzesiNettoAr_KV = -1
         ' Service lines have no stock movements, so both prices are the item's purchase net unit
         ' price, taken from row 0 of the item query without any currency conversion.
         If BVal(dtSor.Rows(I)("Szolgáltatás")) Then 'Például címke nyomtatás
            nUtolsoBeszerzesiNettoAr_KV = dtTetel.Rows(0)("Beszerzési nettó egységár")
            nAtlagosBeszerzesiNettoAr_KV = dtTetel.Rows(0)("Beszerzési nettó egységár")
         Else
            ' The line's own Kelt is the upper bound of both price searches below.
            dTetelUtolsoMozgasanakKelte = dtSor.Rows(I)("Kelt")
            ' Fetches the two earliest outgoing movements of this item from the source warehouse
            ' that left stock at zero or below; these emptying points decide where the averaging
            ' window starts.
            dtRaktar_beszerzes = SQL.Sql2DataTable("SELECT [Kelt] AS [Kelt] FROM pt_v_raktar_mozgas_tetel WHERE [pt_t_tetel_id]=" & dtSor.Rows(I)("pt_t_tetel_id") & " " &
                                                   "AND [Alap pt_t_raktarak_id]=" & dtSor.Rows(I)("Forrás pt_t_raktarak_id") & " " &
                                                   "AND [Új készlet]<=0 " &
                                                   "AND [Irány]=-1 " &
                                                   "AND [tmp]=FALSE " &
                                                   "AND [Érvénytelen]=FALSE " &
                                                   "ORDER BY [Kelt] " &
                                                   "LIMIT 2")
            ' Current stock of the item in the source warehouse; whether it is zero, positive or
            ' negative picks the window start in the cases below.
            Dim dtKeszlet As DataTable = SQL.Sql2DataTable("SELECT [Mennyiség] FROM pt_raktar_keszlet WHERE [pt_t_tetel_id]=" & dtSor.Rows(I)("pt_t_tetel_id") & " " &
                                                           "AND [pt_t_raktarak_id]=" & dtSor.Rows(I)("Forrás pt_t_raktarak_id") & " " &
                                                           "LIMIT 1")
            If dtRaktar_beszerzes.Rows.Count = 0 Then
               'Ax hiba: Ilyen eset ne legyen. Amíg az bizonyos pontján a rendszernek nincsen leltárból a munka elindítva addig a tételhez kötődő készletek növekedése minden készletre csak és kizárólag mozgató tétellel valósuljon meg.
               dTetelElsoMozgasanakKelte = #1/1/2000#
            Else
               If Sval(dtKeszlet.Rows(0)("Mennyiség")) = 0 And dtRaktar_beszerzes.Rows.Count = 1 Then
                  'Ax hiba: Ilyen eset ne legyen. Amíg az bizonyos pontján a rendszernek nincsen leltárból a munka elindítva addig a tételhez kötődő készletek növekedése minden készletre csak és kizárólag mozgató tétellel valósuljon meg.
                  dTetelElsoMozgasanakKelte = #1/1/2000#
               Else
                  ' Two emptying points and no stock now start the window at the earlier one; with
                  ' stock still positive it starts at the later one, so emptying on 3 March and 9
                  ' May with 4 pieces left gives 9 May.
                  If dtRaktar_beszerzes.Rows.Count = 2 And Sval(dtKeszlet.Rows(0)("Mennyiség")) <= 0 Then
                     dTetelElsoMozgasanakKelte = dtRaktar_beszerzes.Rows(0)("Kelt")
                  Else
                     If dtRaktar_beszerzes.Rows.Count = 2 And Sval(dtKeszlet.Rows(0)("Mennyiség")) > 0 Then
                        dTetelElsoMozgasanakKelte = dtRaktar_beszerzes.Rows(1)("Kelt")
                     Else
                        ' A single emptying point with positive stock starts the window at that
                        ' movement.
                        If dtRaktar_beszerzes.Rows.Count = 1 And Sval(dtKeszlet.Rows(0)("Mennyiség")) > 0 Then
                           dTetelElsoMozgasanakKelte = dtRaktar_beszerzes.Rows(0)("Kelt")
                        Else
                           ' Reached only with exactly one emptying movement and negative stock.
                           ' Averaging covers all incoming movements since #1/1/2000#, as with
                           ' zero stock.
                           dTetelElsoMozgasanakKelte = #1/1/2000#
                        End If
                     End If
                  End If
               End If
            End If

            ' A source warehouse id of 0 skips averaging and leaves -1, so the item master price
            ' is used further down.
            If dtSor.Rows(I)("Forrás pt_t_raktarak_id") <> 0 Then
               ' Weighted average in the base currency: each incoming priced movement in the
               ' window adds unit price times exchange rate times quantity, and the total is
               ' divided by the summed quantity. For example, 10 pieces at 100 and 5 at 130, both
               ' at rate 1, give (1000+650)/15 = 110.
               dtRaktar_beszerzes = SQL.Sql2DataTable("SELECT SUM([Tétel nettó egységár]*[Árfolyam]*[Mennyiség]) AS [SUM:Tétel nettó egységár]," &
                                                      "SUM([Mennyiség]) AS [SUM:Mennyiség] " &
                                                      "FROM pt_v_raktar_mozgas_tetel " &
                                                      "WHERE [pt_t_tetel_id]=" & dtSor.Rows(I)("pt_t_tetel_id") & " " &
                                                      "AND [Kelt]<='" & SQL.SqlDatum(dTetelUtolsoMozgasanakKelte, False, True) & "' " &
                                                      "AND [Kelt]>='" & SQL.SqlDatum(dTetelElsoMozgasanakKelte, False, True) & "' " &
                                                      "AND [Irány]=1 " &
                                                      "AND [Mennyiség]>0 " &
                                                      "AND [Tétel nettó egységár]>0 " &
                                                      "AND [Alap pt_t_raktarak_id]=" & dtSor.Rows(I)("Forrás pt_t_raktarak_id") & " " &
                                                      "AND [tmp]=FALSE " &
                                                      "AND [Érvénytelen]=FALSE " & "" & "")
               ' With no matching movement, SUM returns NULL, so the average stays -1.
               If Not IsDBNull(dtRaktar_beszerzes.Rows(0)("SUM:Mennyiség")) Then
                  nAtlagosBeszerzesiNettoAr_KV = dtRaktar_beszerzes.Rows(0)("SUM:Tétel nettó egységár") / dtRaktar_beszerzes.Rows(0)("SUM:Mennyiség")
               End If
            End If
         End If
         ' Fallback: the item's purchase price converted from its own currency to HUF at the
         ' line's fulfilment date, or 0 when the item row is missing.
         If nAtlagosBeszerzesiNettoAr_KV = -1 Then
            If dtTetel.Rows.Count = 1 Then
               nAtlagosBeszerzesiNettoAr_KV = AratszamolArfolyamon(dtTetel.Rows(0)("Beszerzési nettó egységár"), dtTetel.Rows(0)("Pénznem"), "HUF", dtSor.Rows(I)("Teljesítés dátuma"), False, -1)
            Else
               nAtlagosBeszerzesiNettoAr_KV = 0
            End If
         End If

         ' Non-service lines always get here, because their last price is still -1; service lines
         ' get here only when the item price was zero or negative.
         If nUtolsoBeszerzesiNettoAr_KV <= 0 Then
            ' Takes the latest incoming priced movement up to the line date, multiplied by its
            ' exchange rate. Unlike the average, it ignores the window start, and with a source
            ' warehouse of 0 it searches every warehouse.
            dtRaktar_beszerzes = SQL.Sql2DataTable("SELECT [Tétel nettó egységár]*[Árfolyam] FROM pt_v_raktar_mozgas_tetel WHERE [pt_t_tetel_id]=" & dtSor.Rows(I)("pt_t_tetel_id") & " " &
                                                   "AND [Kelt]<='" & SQL.SqlDatum(dTetelUtolsoMozgasanakKelte, False, True) & "' " &
                                                   "AND [Irány]=1 " &
                                                   "AND [Mennyiség]>0 " &
                                                   "AND [Tétel nettó egységár]>0 " &
                                                   IIf(dtSor.Rows(I)("Forrás pt_t_raktarak_id") <> 0, "AND [Alap pt_t_raktarak_id]=" & dtSor.Rows(I)("Forrás pt_t_raktarak_id") & " ", "") &
                                                   "AND [tmp]=FALSE " &
                                                   "AND [Érvénytelen]=FALSE " &
                                                   "ORDER BY [Kelt] DESC " &
                                                   "LIMIT 1")
            If dtRaktar_beszerzes.Rows.Count = 1 Then
               nUtolsoBeszerzesiNettoAr_KV = dtRaktar_beszerzes.Rows(0)(0)
            Else
               nUtolsoBeszerzesiNettoAr_KV = 0
            End If
         End If

         ' The rows were read from the view `pt_v_m_bizonylat_tetel`, but both values are written
         ' by line id into the base table `pt_m_bizonylat_tetel`.
         SQL.Sql2Execute("UPDATE pt_m_bizonylat_tetel SET [Átlagos beszerzési nettó ár KV]=" & SqlSzam(nAtlagosBeszerzesiNettoAr_KV) & ",[Utolsó beszerzési nettó ár KV]=" & SqlSzam(nUtolsoBeszerzesiNettoAr_KV) & " WHERE [id]=" & dtSor.Rows(I)("id"))
         ' Lets the UI process messages on row 0 and then every nModul_EDI_kereskedelmi rows
         ' during long runs.
         If I Mod nModul_EDI_kereskedelmi = 0 Then Application.DoEvents()
      Next
   End Sub
   ''' <summary>
   ''' Lower-cases the title, passes it through Eke with True, then replaces every space with a
   ''' hyphen.
   ''' </summary>
   Function TartalomCime2Url(cCim As String) As String
      Dim cLcaseOsszes As String = LCase(cCim)
      TartalomCime2Url = Eke(cLcaseOsszes, True)
      TartalomCime2Url = Replace(TartalomCime2Url, " ", "-")
   End Function
   ''' <summary>
   ''' Only rows whose URL is the empty string are selected, so rows with a NULL URL stay untouched;
   ''' each selected row is updated separately by id.
   ''' </summary>
   Sub pt_w_tartalom_UresUrlEketFeltolt()
      Dim dtPt_w_tartalom As DataTable
      Dim nUrl As Integer
      dtPt_w_tartalom = SQL.Sql2DataTable("SELECT * FROM pt_w_tartalom WHERE [URL]='' ")
      For nUrl = 0 To dtPt_w_tartalom.Rows.Count - 1
         SQL.Sql2Execute("UPDATE pt_w_tartalom SET [URL]='" & SqlT(pt.TartalomCime2Url(dtPt_w_tartalom.Rows(nUrl)("Tartalom címe"))) & "' WHERE [id]=" & dtPt_w_tartalom.Rows(nUrl)("id"))
      Next
   End Sub

   ''' <summary>
   ''' Trims, cuts the text to nHossz when it is longer, and otherwise centres it. CInt rounds
   ''' halves to even, so an odd spare space can land on either side: "ab" in 7 gives 2.5, so 2
   ''' spaces before and 3 after, while "ab" in 9 gives 3.5, so 4 before and 3 after.
   ''' </summary>
   Function PadC(ByVal c As String, ByVal nHossz As Integer) As String
      c = Trim(c)
      If c.Length > nHossz Then
         PadC = SLeft(c, nHossz)
      Else
         Dim nElotte As Integer = CInt((nHossz - c.Length) / 2)
         Dim nUtana As Integer = nHossz - (nElotte + c.Length)
         PadC = Space(nElotte) & c & Space(nUtana)
      End If
   End Function
   Sub GepjarmuKivalasztoFeltoltese(ByVal usrcmb As usr_ComboKeresovel, Optional nPt_t_ugyfel_id As Integer = 0)
      Dim cmezok(0) As String
      Dim cWhere As String
      ' Each line fills the last slot and then grows the array by one; the final "id" assignment
      ' doesn't grow it, so the array ends with exactly nine names and no empty slot.
      cmezok(UBound(cmezok)) = "Rendszám" : ReDim Preserve cmezok(UBound(cmezok) + 1)
      cmezok(UBound(cmezok)) = "Üzembentartó számlázási név" : ReDim Preserve cmezok(UBound(cmezok) + 1)
      cmezok(UBound(cmezok)) = "Gyártmány" : ReDim Preserve cmezok(UBound(cmezok) + 1)
      cmezok(UBound(cmezok)) = "Típus" : ReDim Preserve cmezok(UBound(cmezok) + 1)
      cmezok(UBound(cmezok)) = "Évjárat" : ReDim Preserve cmezok(UBound(cmezok) + 1)
      cmezok(UBound(cmezok)) = "Motorszám" : ReDim Preserve cmezok(UBound(cmezok) + 1)
      cmezok(UBound(cmezok)) = "Alvázszám" : ReDim Preserve cmezok(UBound(cmezok) + 1)
      cmezok(UBound(cmezok)) = "Forgalmi engedély száma" : ReDim Preserve cmezok(UBound(cmezok) + 1)
      cmezok(UBound(cmezok)) = "id"
      ' Only active vehicles are listed; a positive client id also limits them to vehicles whose
      ' operator is that client.
      cWhere = "[Aktív]=TRUE "
      If nPt_t_ugyfel_id > 0 Then cWhere = cWhere & "AND [Üzembentartó pt_t_ugyfel_id]=" & nPt_t_ugyfel_id & " "
      ' The edit button is hidden and disabled before Ini runs.
      usrcmb.cmd_Szerkeszt.Visible = False
      usrcmb.cmd_Szerkeszt.Enabled = False
      usrcmb.Ini(cmezok, "pt_v_t_jarmu", cWhere, "Rendszám", False)
   End Sub
   Sub Penznem2Cmb(ByRef cmb As ComboBox, Optional lOsszes As Boolean = False, Optional cOsszesSzovege As String = "Összes")
      ' The table can hold several active rows per currency, so grouping gives one entry per
      ' currency, valued by its smallest id.
      SQL.Sql2ComboBox("SELECT [Pénznem],MIN([id]) AS [id] FROM pt_t_penznemekesbankszamlak WHERE [Aktív]=TRUE GROUP BY [Pénznem] ORDER BY [Pénznem]", cmb, , lOsszes, "Pénznem", cOsszesSzovege)
   End Sub
   ''' <summary>
   ''' Nothing and DBNull give False, and values UA turns into "TRUE" or "FALSE" map to those. An
   ''' empty string gives False, and anything else goes through Visual Basic's implicit Boolean
   ''' conversion, where a nonzero number is True.
   ''' </summary>
   Function BVal(l) As Boolean
      If IsNothing(l) = True Then
         BVal = False
      Else
         If IsDBNull(l) = True Then
            BVal = False
         Else
            If UA(l) = "TRUE" Then
               BVal = True
            ElseIf UA(l) = "FALSE" Then
               BVal = False
            Else
               If l.ToString() = "" Then
                  BVal = False
               Else
                  BVal = l
               End If
            End If
         End If
      End If
   End Function
   ''' <summary>
   ''' Does nothing if a client is already selected or no vehicle is. Otherwise it sets the client
   ''' to the vehicle's operator, but only when that id is positive.
   ''' </summary>
   Sub KivalasztottRendszamAlapjanUgyfeletValaszt(ByRef usrcmb_Rendszam As usr_ComboKeresovel, ByRef usrcmb_Ugyfel As usr_ComboKeresovel)
      If usrcmb_Ugyfel.cmb_Kivalaszt.SelectedValue > 0 Then Exit Sub
      If usrcmb_Rendszam.SelectedValue <= 0 Then Exit Sub
      Dim dtJarmu As DataTable
      dtJarmu = SQL.Sql2DataTable("SELECT [Üzembentartó pt_t_ugyfel_id] FROM pt_t_jarmu WHERE [id]=" & Sval(usrcmb_Rendszam.SelectedValue) & " LIMIT 1")
      If dtJarmu.Rows.Count = 1 And Sval(dtJarmu.Rows(0)("Üzembentartó pt_t_ugyfel_id")) > 0 Then usrcmb_Ugyfel.SelectedValue = dtJarmu.Rows(0)("Üzembentartó pt_t_ugyfel_id")
      dtJarmu.Dispose()
   End Sub
   Function SzervizFelhasznalohozKivalasztva() As Boolean
      ' Takes the service id from row 0 of the logged-in user's data. Exactly one matching service
      ' row returns True; anything else shows a warning and returns False.
      Dim dtSz As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_t_sz_szerviz WHERE [id]=" & Sval(dtPt_v_t_felhasznalo.Rows(0)("pt_t_sz_szerviz_id")))
      If dtSz.Rows.Count = 1 Then
         SzervizFelhasznalohozKivalasztva = True
      Else
         pt_MsgBox.MsgBox(pt_dic.x("Nincs kiválasztva szerviz a bejelentkezett felhasználóhoz a Törzsadatok / Felhasználók menüpont alatt."), MsgBoxStyle.Exclamation, Nothing)
         SzervizFelhasznalohozKivalasztva = False
      End If
   End Function
   Sub Szervizesek2Cmb(nPt_t_sz_szerviz_id As Integer, ByRef cmb As ComboBox, lOsszes As Boolean, Optional lCsakAktiv As Boolean = False)
      Dim cWhereAktivhoz As String = ""
      ' Without lCsakAktiv, inactive service staff are listed as well.
      If lCsakAktiv = True Then cWhereAktivhoz = cWhereAktivhoz & "AND [Aktív]=TRUE "
      SQL.Sql2ComboBox("SELECT [Név],[id] FROM pt_v_t_felhasznalo WHERE [pt_t_sz_szerviz_id]=" & nPt_t_sz_szerviz_id & " AND [Szervizes munkatárs]=TRUE " & cWhereAktivhoz & "ORDER BY [Név]", cmb, , lOsszes)
   End Sub
   Function ValaszthatoPenztarak2Cmb(ByRef cmb As ComboBox, Optional cPenznem As String = "", Optional lOsszes As Boolean = False) As Integer
      ' Any runtime error jumps to L0 and returns 0; L0 is reached only that way, because the
      ' normal path returns the count first.
      On Error GoTo L0
      Dim cSql As String = "SELECT DISTINCT [Pénztár neve],[pt_t_hazipenztar_alapadatok_id] FROM pt_v_t_hazipenztar_alapadatok_engedelyek WHERE [pt_t_felhasznalo_id]=" & dtPt_v_t_felhasznalo.Rows(0)("id") & " " &
               IIf(cPenznem <> "", "AND [Pénznem]='" & SqlT(cPenznem) & "' ", "") &
               "AND [Pénztár neve]<>'' " &
               "ORDER BY [Pénztár neve]"

      SQL.Sql2ComboBox(cSql, cmb, , lOsszes)
      ' The same query runs a second time to count its rows, so the result counts query rows, not
      ' combo entries.
      Return SQL.Sql2DataTable(cSql).Rows.Count
L0:
      Return 0
   End Function

   Function ValaszthatoPenztarak2Id(Optional cPenznem As String = "") As Integer()
      On Error GoTo L0
      Dim cSql As String = "SELECT DISTINCT [pt_t_hazipenztar_alapadatok_id] FROM pt_v_t_hazipenztar_alapadatok_engedelyek WHERE [pt_t_felhasznalo_id]=" & dtPt_v_t_felhasznalo.Rows(0)("id") & " " &
               IIf(cPenznem <> "", "AND [Pénznem]='" & SqlT(cPenznem) & "' ", "") &
               "AND [Pénztár neve]<>'' " &
               "ORDER BY [pt_t_hazipenztar_alapadatok_id]"

      Dim dt As DataTable = SQL.Sql2DataTable(cSql)
      ' No rows, a Nothing table or any error yields an empty array rather than Nothing.
      If dt Is Nothing OrElse dt.Rows.Count = 0 Then
         Return {}
      End If

      Dim n(dt.Rows.Count - 1) As Integer
      For i As Integer = 0 To dt.Rows.Count - 1
         ' A NULL id is skipped but keeps its slot, which stays 0, so the array length always
         ' equals the row count.
         If IsDBNull(dt.Rows(i)(0)) Then
            Continue For
         Else
            n(i) = dt.Rows(i)(0)
         End If
      Next
      Return n
L0:
      Return {}
   End Function

   Sub ValaszthatoRaktarak2Cmb(ByRef cmb As ComboBox, lOsszes As Boolean, Optional lCsakSzervizbenHasznalatos As Boolean = False)
      ' Lists active warehouses limited by the condition W_RaktarakEngedelyei builds on the id
      ' column, and, if asked, only those marked for service use.
      SQL.Sql2ComboBox("SELECT [Raktár elnevezése],[id] FROM pt_t_raktarak WHERE [Aktív]=TRUE AND " & W_RaktarakEngedelyei("id") & " " &
                       IIf(lCsakSzervizbenHasznalatos = True, "AND [Szervizben használatos]=TRUE ", "") &
                       "ORDER BY [Raktár elnevezése]", cmb, "", lOsszes, "Raktár elnevezése")
   End Sub

   ''' <summary>
   ''' Seven columns are always included, and lValtozoAdatokIs adds the odometer and technical
   ''' validity columns; the string always ends with a trailing comma.
   ''' </summary>
   Function JarmuMezok(Optional lValtozoAdatokIs As Boolean = False)
      Dim cJarmuMezok As String
      cJarmuMezok = ""
      cJarmuMezok = cJarmuMezok & "[Rendszám],"
      cJarmuMezok = cJarmuMezok & "[Gyártmány],"
      cJarmuMezok = cJarmuMezok & "[Típus],"
      cJarmuMezok = cJarmuMezok & "[Motorszám],"
      cJarmuMezok = cJarmuMezok & "[Alvázszám],"
      cJarmuMezok = cJarmuMezok & "[Forgalmi engedély száma],"
      cJarmuMezok = cJarmuMezok & "[Jármű megjegyzés],"
      If lValtozoAdatokIs Then
         cJarmuMezok = cJarmuMezok & "[Kilóméteróra állása],"
         cJarmuMezok = cJarmuMezok & "[Műszaki érvényességi dátuma],"
      End If
      JarmuMezok = cJarmuMezok
   End Function

   ''' <summary>
   ''' Opens a new text viewer titled cCim and passes it the text, the Eke form of the title and the
   ''' file extension; ShowForm then shows it with the main form's tooltip and fOwner as owner.
   ''' </summary>
   Sub SzovegMutat(ByVal cCim As String, ByVal cSzoveg As String, fOwner As Form, Optional cKiterjesztesFilehoz As String = "txt")
      Dim fSzovegMutat As New frm_x_SzovegMutat
      fSzovegMutat.Text = cCim
      fSzovegMutat.Usr_TextMgjelenito1.Ini(cSzoveg, Eke(cCim, True), cKiterjesztesFilehoz)
      ShowForm(fSzovegMutat, frm_Main_ref.ToolTip1, fOwner, Nothing, True, True)
   End Sub
End Module
