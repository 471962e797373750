' Checks a European community VAT number against the VIES checkVatApprox web service, writes each
' completed call, successful or not, as a row in pt_vies_adoszam_lekerdezes_naplo, and can print a
' confirmation from that row. EuAdoszamEllenorzese does the work: it normalizes the input, splits
' it into a two-letter country code and a number, and calls the service with the company's own
' community VAT number as requester. It returns the new log id, 0 when logging is off, or -1 on
' any failure. EuAdoszamEllenorzeseNyomtatassal chains that check with ViesBizonylatNyomtatasa,
' which reads the row back through the view pt_v_vies_adoszam_lekerdezes_naplo.
' UgyfelKozossegiAdoszamRendben runs the check silently for a customer record and reduces the
' outcome to a Boolean.
Imports System.Globalization
Imports System.Security.Cryptography
Imports System.Text

Module pt_vies

    ''' <summary>
    ''' Used both as the proxy's Url and as the value stored in each log row's [VIES végpont]
    ''' column.
    ''' </summary>
    Private Const VIES_VEGPONT As String = "https://ec.europa.eu/taxation_customs/vies/services/checkVatService"
    Private Const VIES_MUVELET As String = "checkVatApprox"
    '******************************************************************************************************************************
    Public Sub EuAdoszamEllenorzeseNyomtatassal(cEuAdoszam As String)
        ' Runs non-silent with logging on by default, so any failure is reported inside
        ' EuAdoszamEllenorzese and comes back as -1, which skips printing.
        Dim nNaploId As Integer = EuAdoszamEllenorzese(cEuAdoszam, False)
        Dim rNaplosor As DataRow

        ' With logging on, a successful check yields a positive id; -1 from a failed or unparsable
        ' check falls through with nothing printed.
        If nNaploId>0 Then
            'Nyomtatás  a vies_adoszam_lekerdezes_naplo alapján
            rNaplosor = ViesNaploSor(nNaploId)
            ' Reading the row back through the view confirms it is visible before printing;
            ' ViesBizonylatNyomtatasa reads it again on its own.
            If IsNothing(rNaplosor) Then
                pt.HibaUz("A VIES naplóbejegyzés nem olvasható vissza. Napló ID: " & nNaploId, Nothing, False, True, False, "")
            Else
                ViesBizonylatNyomtatasa(nNaploId)
            End If
        End If

    End Sub
    '******************************************************************************************************************************
    Function EuAdoszamEllenorzese(cEuAdoszam As String, ByRef lErvenyes As Boolean, Optional ByRef cMegnevezes As String = "", Optional ByRef cCim As String = "", Optional ByRef dLekeresDatuma As Date = Nothing, Optional lSilent As Boolean = False, Optional lNaplozzukIs As Boolean = True, Optional ByRef cEllenorzesiHiba As String = "") As Integer

        ' Cleared first so a caller reusing its variable never sees a stale message; later paths
        ' overwrite it or append to it.
        cEllenorzesiHiba = ""

        ' Paired with the False call in the outer Finally, so every exit, including the early
        ' Return -1 paths, undoes it when not silent.
        If Not lSilent Then pt.Dolgozom(pt.frm_Main_ref, True)

        ' The trimmed original input is kept for the [Eredeti lekért adószám] column, while the
        ' request uses the normalized parts.
        Dim cTeljesEuAdoszam As String = Trim(cEuAdoszam)

        lErvenyes = False
        Try
            Dim cOrszagKod As String = ""
            Dim cAdoszam As String = ""
            ' Example: "HU 1234-5678" normalizes to "HU12345678" and splits into "HU" and
            ' "12345678"; "12345678" fails because its first two characters are not letters, and
            ' -1 is returned with no service call and no log row.
            If Not KozossegiAdoszamSzetszedese(cEuAdoszam, cOrszagKod, cAdoszam) Then
                cEllenorzesiHiba = "A közösségi adószámnak tartalmaznia kell a kétbetűs VIES-országkódot és az adószámot."
                If Not lSilent Then pt.HibaUz("A közösségi adószámnak tartalmaznia kell a kétbetűs VIES-országkódot és az adószámot.", Nothing, False, False, False, "")
                Return -1
            Else
                ' The company row is read from pt.drPt_t_cegadatok after this call; its id is also
                ' written to the log row.
                pt.drPt_t_cegadatok_ini()
                Dim cCegesKozossegiAdoszam As String = AdoszamNormalizalasa(pt.Strim(pt.drPt_t_cegadatok("Adószám közösségi"), "", False))
                Dim cRequesterCegesCountryCode As String = ""
                Dim cRequesterCegesVatNumber As String = ""
                ' The result is ignored: if the company's own number is empty or malformed, the
                ' requester fields stay "" and are sent that way.
                KozossegiAdoszamSzetszedese(cCegesKozossegiAdoszam, cRequesterCegesCountryCode, cRequesterCegesVatNumber)

                Dim clientService As checkVatService
                Dim cTraderCompanyType As String
                Dim cTraderStreet As String
                Dim cTraderPostcode As String
                Dim cTraderCity As String
                Dim cRequestIdentifier As String
                Dim eTraderNameMatch As matchCode
                Dim lTraderNameMatchSpecified As Boolean
                Dim eTraderCompanyTypeMatch As matchCode
                Dim lTraderCompanyTypeMatchSpecified As Boolean
                Dim eTraderStreetMatch As matchCode
                Dim lTraderStreetMatchSpecified As Boolean
                Dim eTraderPostcodeMatch As matchCode
                Dim lTraderPostcodeMatchSpecified As Boolean
                Dim eTraderCityMatch As matchCode
                Dim lTraderCityMatchSpecified As Boolean
                Dim dKerésIdőpontja As DateTime
                Dim dKerésIdőpontjaUtc As DateTime
                Dim dVálaszIdőpontja As DateTime
                Dim dVáválaszIdőpontjaUtc As DateTime
                Dim oStopwatch As Stopwatch
                Dim lOkeSikerült As Boolean

                cMegnevezes = Nothing
                cCim = Nothing
                dLekeresDatuma = Nothing
                cTraderCompanyType = Nothing  'milyen cégállományból származik az adat (pl. társasház, szövetkezet): Germany, Finland, Ireland esetén
                cTraderStreet = Nothing       'hogy pontosan mely utcáról van szó: Ireland esetén, ha megadtuk a keresési adatok közt
                cTraderPostcode = Nothing     'Kimenő adat: Spain, Ireland, esetén, ha megadtuk a keresési adatok közt
                cTraderCity = Nothing         'Kimenő adat Spain, Ireland, esetén, ha megadtuk a keresési adatok közt
                cRequestIdentifier = Nothing  'Az ellenőrzéskor kapott nyugtázási azonosító. Malta és a Holland kivételével minden tagállamban az ellenőrzési igazolást bizonyító számként használhatják.

                ' Local times go to the log's local columns; UTC times go to the UTC columns and
                ' the hash input; the stopwatch measures the round trip in milliseconds.
                dKerésIdőpontja = Now
                dKerésIdőpontjaUtc = System.DateTime.UtcNow
                oStopwatch = Stopwatch.StartNew()
                lOkeSikerült = False

                Dim ex As Exception = Nothing

                ' CRLF-separated key=value lines; they are stored in [VIES kérés adatai] and are
                ' the first part of the hash input.
                Dim cVIESKérésAdatai As String = "countryCode=" & cOrszagKod & vbCrLf & _
                                                 "vatNumber=" & cAdoszam & vbCrLf & _
                                                 "requesterCountryCode=" & cRequesterCegesCountryCode & vbCrLf & _
                                                 "requesterVatNumber=" & cRequesterCegesVatNumber
                Try

                    clientService = New checkVatService
                    clientService.Url = VIES_VEGPONT
                    ' After 10000 ms the call throws; the Catch below records it as an
                    ' unsuccessful lookup.
                    clientService.Timeout = 10000  ' Timeout in ezredmásodperc (pl. 10 másodperc)
                    ' The proxy fills the name, validity, address, match codes and request
                    ' identifier through ByRef arguments and returns the request date;
                    ' lOkeSikerült becomes True only if this returns without throwing.
                    dLekeresDatuma = clientService.checkVatApprox(cOrszagKod, cAdoszam, cMegnevezes, cTraderCompanyType, cTraderStreet, cTraderPostcode, cTraderCity, cRequesterCegesCountryCode, cRequesterCegesVatNumber, lErvenyes, cCim, eTraderNameMatch, lTraderNameMatchSpecified, eTraderCompanyTypeMatch, lTraderCompanyTypeMatchSpecified, eTraderStreetMatch, lTraderStreetMatchSpecified, eTraderPostcodeMatch, lTraderPostcodeMatchSpecified, eTraderCityMatch, lTraderCityMatchSpecified, cRequestIdentifier)
                    lOkeSikerült = True

                Catch ex
                    'Occurs when the VIES HTTPS-end-point is not available
                    cEllenorzesiHiba = ex.Message

                Finally
                    ' Done in Finally so failed attempts are logged with a duration and a response
                    ' time too.
                    oStopwatch.Stop()
                    dVálaszIdőpontja = Now
                    dVáválaszIdőpontjaUtc = System.DateTime.UtcNow
                End Try

                ' Nothing becomes "" so the string building and pt.SqlT calls below get strings;
                ' company type and street are not logged, so they are left as they are.
                If IsNothing(cMegnevezes) Then cMegnevezes = ""
                If IsNothing(cCim) Then cCim = ""
                If IsNothing(cTraderPostcode) Then cTraderPostcode = ""
                If IsNothing(cTraderCity) Then cTraderCity = ""
                If IsNothing(cRequestIdentifier) Then cRequestIdentifier = ""


                Dim cVIESVálaszHibaüzenete As String = ""
                Dim cVIESVálaszHibaTípus As String = ""
                ' ToString includes the stack trace and is stored in the log, while
                ' cEllenorzesiHiba keeps only the shorter Message.
                If Not ex Is Nothing Then
                    cVIESVálaszHibaüzenete = ex.ToString()
                    cVIESVálaszHibaTípus = ex.GetType().FullName
                End If

                ' dLekeresDatuma was reset to Nothing (year 1), so after a failed call the year
                ' check gives an empty requestDate; "valid" stays empty on failure, which
                ' separates "not checked" from "false".
                Dim cVIESVálaszAdatai As String = "requestDate=" & IIf(dLekeresDatuma.Year > 1900, dLekeresDatuma.ToString("yyyy-MM-dd"), "") & vbCrLf &
                              "countryCode=" & cOrszagKod & vbCrLf &
                              "vatNumber=" & cAdoszam & vbCrLf &
                              "valid=" & IIf(lOkeSikerült, IIf(lErvenyes, "true", "false"), "") & vbCrLf &
                              "traderName=" & cMegnevezes & vbCrLf &
                              "traderAddress=" & cCim & vbCrLf &
                              "traderPostcode=" & cTraderPostcode & vbCrLf &
                              "traderCity=" & cTraderCity & vbCrLf &
                              "requestIdentifier=" & cRequestIdentifier

                ' The NULL literals stay for failed calls, so the log shows validity and date as
                ' unknown rather than FALSE.
                Dim cValidSql As String = "NULL"
                Dim cDateSql As String = "NULL"

                If lOkeSikerült Then
                    cValidSql = IIf(lErvenyes, "TRUE", "FALSE")

                    If dLekeresDatuma.Year > 1900 Then
                        cDateSql = "'" & pt.SQL.SqlDatum(dLekeresDatuma, False, False) & "'"
                    End If
                End If

                Dim cHash As String
                ' SHA-256 over the request text, response text, both UTC times, elapsed
                ' milliseconds, error type and error text, joined by CRLF; the result is 64
                ' lowercase hex characters.
                cHash = Sha256Hex(cVIESKérésAdatai & vbCrLf & cVIESVálaszAdatai & vbCrLf & SqlIdopont(dKerésIdőpontjaUtc) & vbCrLf & SqlIdopont(dVáválaszIdőpontjaUtc) & vbCrLf & oStopwatch.ElapsedMilliseconds & vbCrLf & cVIESVálaszHibaTípus & vbCrLf & cVIESVálaszHibaüzenete)

                ' nNaploId is handed to Sql2Execute together with the key column name "id"; its
                ' value after that call is what the function returns on success.
                Dim nNaploId As Integer = -1
                If lNaplozzukIs Then

                    ' The row is written for failed calls too. Text values pass through pt.SqlT,
                    ' times through SqlIdopont, and the Boolean, NULL and numeric values are
                    ' inserted as they are.
                    pt.SQL.Sql2Execute("INSERT INTO pt_vies_adoszam_lekerdezes_naplo SET [Lekérés időpontja]='" & SqlIdopont(dKerésIdőpontja) & "',[Országkód]='" & pt.SqlT(cOrszagKod, -1, -1) & "',[Adószám]='" & pt.SqlT(cAdoszam, -1, -1) & "',[Eredeti lekért adószám]='" & pt.SqlT(cTeljesEuAdoszam, -1, -1) & "',[Lekérés sikeres]=" & IIf(lOkeSikerült, "TRUE", "FALSE") & "," & _
                                                  "[Érvényes]=" & cValidSql & "," & _
                                                  "[VIES válasz dátuma]=" & cDateSql & "," & _
                                                  "[Név]='" & pt.SqlT(cMegnevezes, -1, -1) & "'," & _
                                                  "[Cím]='" & pt.SqlT(cCim, -1, -1) & "'," & _
                                                  "[Hibaüzenet]='" & pt.SqlT(cVIESVálaszHibaüzenete, -1, -1) & "'," & _
                                                  "[Hibatípus]='" & pt.SqlT(cVIESVálaszHibaTípus, -1, -1) & "'," & _
                                                  "[VIES kérésazonosító]='" & pt.SqlT(cRequestIdentifier, -1, -1) & "'," & _
                                                  "[VIES művelet]='" & pt.SqlT(VIES_MUVELET, -1, -1) & "'," & _
                                                  "[VIES végpont]='" & pt.SqlT(VIES_VEGPONT, -1, -1) & "'," & _
                                                  "[Kérés időpontja UTC]='" & SqlIdopont(dKerésIdőpontjaUtc) & "'," & _
                                                  "[Válasz fogadásának időpontja]='" & SqlIdopont(dVálaszIdőpontja) & "'," & _
                                                  "[Válasz fogadásának időpontja UTC]='" & SqlIdopont(dVáválaszIdőpontjaUtc) & "'," & _
                                                  "[Válaszidő ezredmásodperc]=" & oStopwatch.ElapsedMilliseconds & "," & _
                                                  "[Válasz országkód]='" & pt.SqlT(cOrszagKod, -1, -1) & "'," & _
                                                  "[Válasz adószám]='" & pt.SqlT(cAdoszam, -1, -1) & "'," & _
                                                  "[Irányítószám]='" & pt.SqlT(cTraderPostcode, -1, -1) & "'," & _
                                                  "[Helység]='" & pt.SqlT(cTraderCity, -1, -1) & "'," & _
                                                  "[VIES kérés adatai]='" & pt.SqlT(cVIESKérésAdatai, -1, -1) & "'," & _
                                                  "[VIES válasz adatai]='" & pt.SqlT(cVIESVálaszAdatai, -1, -1) & "'," & _
                                                  "[pt_t_cegadatok_id]=" & pt.drPt_t_cegadatok("id") & "," & _
                                                  "[pt_t_felhasznalo_id]=" & pt.drPt_v_t_felhasznalo_akt("id"), False, nNaploId, True, 60, -1, "", "id")
                Else
                    ' 0 marks "checked but not logged", which is distinct from the -1 failure
                    ' value.
                    nNaploId = 0
                End If

                ' On failure the log row already exists, but -1 is returned instead of its id.
                If Not lOkeSikerült Then
                    If Not lSilent Then
                        pt.Dolgozom(pt.frm_Main_ref, False)
                        pt.HibaUz("A VIES adószám-ellenőrzés nem sikerült.", ex, False, True, False, "")
                    End If
                    Return -1
                End If

                Return nNaploId

            End If

        Catch oHiba As Exception
            ' The message of the unexpected exception is appended to any earlier service error,
            ' separated by CRLF; this path calls pt.HibaUz regardless of lSilent.
            If cEllenorzesiHiba <> "" Then cEllenorzesiHiba = cEllenorzesiHiba & vbCrLf
            cEllenorzesiHiba = cEllenorzesiHiba & oHiba.Message
            pt.HibaUz("VIES adószám-ellenőrzés közben nem várt hiba történt.", oHiba, False, True, False, "")
            Return -1

        Finally
            If Not lSilent Then pt.Dolgozom(pt.frm_Main_ref, False)
        End Try

    End Function
    '******************************************************************************************************************************
    Sub ViesBizonylatNyomtatasa(nNaploId As Integer)
        Dim rNaplosor As DataRow
        Dim cSzoveg As String
        Dim cVIESMegjegyzes As String
        Dim cSql As String

        ' Rejects both the 0 (not logged) and -1 (failed) results of EuAdoszamEllenorzese.
        If nNaploId <= 0 Then
            pt.HibaUz("A VIES bizonylat nyomtatásához érvényes naplóazonosító szükséges.", Nothing, False, False, False, "")
            Exit Sub
        End If

        rNaplosor = ViesNaploSor(nNaploId)
        If IsNothing(rNaplosor) Then
            pt.HibaUz("A VIES naplóbejegyzés nem található. Napló ID: " & nNaploId, Nothing, False, False, False, "")
            Exit Sub
        End If

        ' Only the lookup's success is checked, so a successful lookup that found the number
        ' invalid still prints, showing "NEM".
        If Not pt.BVal(rNaplosor("Lekérés sikeres")) Then
            pt.HibaUz("A sikertelen VIES-lekérés eredményéről nem nyomtatható igazolás.", Nothing, False, False, False, "")
            Exit Sub
        End If

        ' The checker's user name comes from the view row, not from a column set by the insert,
        ' which is why the row is read through the view; the rest is the service's disclaimer in
        ' Hungarian and English.
        cVIESMegjegyzes = "Ellenőrizte felhasználó név: " & pt.Strim(rNaplosor("Ellenőrizte felhasználó név"), "", False) & vbCrLf &
                          "VIES kérésazonosító: " & pt.Strim(rNaplosor("VIES kérésazonosító"), "", False) & vbCrLf &
                          vbCrLf &
                          "A közösségi adószám ellenőrzése a https://ec.europa.eu/taxation_customs/vies/ adatbázisából történt. Ezen szolgáltatáshoz kapcsolódó speciális felelősségkizárás:" & vbCrLf &
                          vbCrLf &
                          "Az Európai Bizottság abból a célból működteti ezt a honlapot, hogy a Közösségen belüli kereskedelemben részt vevő adózók számára lehetőséget biztosítson vevőik közösségi adószáma érvényességének ellenőrzésére. Célunk a gyors és megbízható információszolgáltatás. Mindazonáltal a Bizottság semmiféle felelősséget nem vállal a weboldal használatával elérhető információk tekintetében. Ezek az információk:" & vbCrLf &
                          "- a tagállami adatbázisokból származnak, amely adatbázisokra vonatkozóan a Bizottságnak semmilyen ellenőrzési joga nincs, így azokért a Bizottság felelősséget sem vállal. A tagállamok felelőssége, hogy saját adatbázisaik teljesek, megbízhatók és naprakészek legyenek;" & vbCrLf &
                          "- nem minősülnek szakmai vagy jogi tájékoztatásnak (amennyiben speciális tanácsra van szüksége, kérjük, mindig megfelelő képzettségű szakértővel konzultáljon);" & vbCrLf &
                          "- önmagukban nem jogosítják fel Önt általánosforgalmiadó-mentes Közösségen belüli értékesítésre;" & vbCrLf &
                          "- nem változtatják meg az adózók Közösségen belüli kereskedelemmel összefüggő kötelezettségeit." & vbCrLf &
                          vbCrLf &
                          "Arra törekszünk, hogy a technikai hibákból eredő kapcsolatmegszakadásokat minimalizáljuk. Ennek ellenére előfordulhat, hogy az oldalon található egyes adatok, információk nem hibátlan fájlban vagy formátumban jelennek meg, illetve kerültek rendezésre, ezért nem tudjuk garantálni, hogy szolgáltatásunk valamilyen hibából kifolyólag nem szakad félbe, vagy nem fordul elő egyéb probléma. A Bizottság nem vállal felelősséget a honlap használatából vagy bármely külső honlapkapcsolatból eredő problémákért. Ez a nyilatkozat nem szándékozik korlátozni a Bizottság felelősségét a vonatkozó nemzeti törvényekben lefektetett bármilyen követelmény be nem tartása tekintetében, sem kizárni a felelősséget olyan ügyekben, ahol az a hivatkozott törvények szerint nem zárható ki." & vbCrLf &
                          vbCrLf &
                          "Specific disclaimer for this service:" & vbCrLf &
                          "The objective of this Internet site is to allow persons involved in the intra-Community supply of goods or of services to obtain confirmation of the validity of the VAT identification number of any specified person. Any other use and any extraction and use of the data which is not in conformity with the objective of this site is strictly forbidden. Any retransmission of the contents of this site, whether for a commercial purpose or otherwise, as well as any more general use other than as far as is necessary to support the activity of a legitimate user (for example: to draw up their own invoices) is expressly forbidden. In addition, any copying or reproduction of the contents of this site is strictly forbidden. The European Commission maintains this website to enhance access by taxable persons making intra-Community supplies to verification of their customers' VAT identification numbers. Our goal is to supply instantaneous and accurate information. However, the Commission accepts no responsibility or liability whatsoever with regard to the information obtained using this site. This information:" & vbCrLf &
                          "- is obtained from Member States' databases over which the Commission services have no control and for which the Commission assumes no responsibility; it is the responsibility of the Member States to keep their databases complete, accurate and up to date;" & vbCrLf &
                          "- is not professional or legal advice (if you need specific advice, you should always consult a suitably qualified professional);" & vbCrLf &
                          "- does not in itself give a right to exempt intra-Community supplies from Value Added Tax;" & vbCrLf &
                          "- does not change any obligations imposed on taxable persons in relation to intra-Community supplies." & vbCrLf &
                          vbCrLf &
                          "It is our goal to minimise disruption caused by technical errors. However, some data or information on our site may have been created or structured in files or formats which are not error-free, and we cannot guarantee that our service will not be interrupted or otherwise affected by such problems. The Commission accepts no responsibility with regard to such problems incurred as a result of using this site or any linked external sites. This disclaimer is not intended to limit the liability of the Commission in contravention of any requirements laid down in applicable national law nor to exclude its liability for matters which may not be excluded under that law."

        ' A NULL [Érvényes] would print 'NEM', but rows reaching here passed the success check and
        ' so hold TRUE or FALSE.
        cSql = "SELECT [Országkód] AS [Ország],[Adószám],CASE WHEN [Érvényes]=TRUE THEN 'Igen' ELSE 'NEM' END AS [Érvényes],[VIES válasz dátuma],[Név],[Cím] FROM pt_vies_adoszam_lekerdezes_naplo WHERE [id]=" & nNaploId & " LIMIT 1"
        cSzoveg = "VIES közösségi adószám ellenőrzés"

        ' Passes a fixed-width 8-point Courier New font together with the note text built above.
        pt_print.Sql2Print(cSql, cSzoveg, Nothing, cVIESMegjegyzes, Nothing, False, Nothing, Nothing, False, New Font("Courier New", 8, FontStyle.Regular, GraphicsUnit.Point), 0, False, Nothing, "", Nothing, False, "")
    End Sub
    '******************************************************************************************************************************
    Private Function ViesNaploSor(nNaploId As Integer) As DataRow
        Dim tVIESNapló As DataTable

        ' A missing row or a Nothing table yields Nothing; the callers treat that as "entry not
        ' found".
        tVIESNapló = pt.SQL.Sql2DataTable("SELECT * FROM pt_v_vies_adoszam_lekerdezes_naplo WHERE [id]=" & nNaploId & " LIMIT 1", False, Nothing)
        If IsNothing(tVIESNapló) OrElse tVIESNapló.Rows.Count <> 1 Then Return Nothing

        Return tVIESNapló.Rows(0)
    End Function
    '******************************************************************************************************************************
    Private Function AdoszamNormalizalasa(cAdoszam As String) As String
        If IsNothing(cAdoszam) Then Return ""
        ' Removes spaces, tabs, hyphens, dots and slashes, then uppercases: " hu-1234.5678/9 "
        ' becomes "HU123456789"; Nothing gives "".
        Return UCase(Replace(Replace(Replace(Replace(Replace(Trim(cAdoszam), " ", ""), vbTab, ""), "-", ""), ".", ""), "/", ""))
    End Function
    '******************************************************************************************************************************
    Private Function KozossegiAdoszamSzetszedese(cTeljesEuAdoszam As String, ByRef cOrszagKod As String, ByRef cAdoszam As String) As Boolean
        Dim cAdoszamCore As String
        Dim cLehetsegesOrszagKod As String

        cOrszagKod = ""
        cAdoszam = ""

        cAdoszamCore = AdoszamNormalizalasa(cTeljesEuAdoszam)
        ' At least three characters are needed: two for the country code and one or more for the
        ' number.
        If cAdoszamCore.Length<3 Then Return False

        cLehetsegesOrszagKod = Mid(cAdoszamCore, 1, 2)
        ' Char.IsLetter accepts any Unicode letter, not just A-Z; the prefix is already uppercase
        ' from normalization.
        If Not Char.IsLetter(cLehetsegesOrszagKod(0)) OrElse Not Char.IsLetter(cLehetsegesOrszagKod(1)) Then Return False

        cOrszagKod = cLehetsegesOrszagKod
        cAdoszam = Mid(cAdoszamCore, 3)

        Return cAdoszam <> ""
    End Function
    '******************************************************************************************************************************
    Private Function SqlIdopont(dIdopont As DateTime) As String
        ' Invariant culture with millisecond precision keeps the SQL literals and the hash input
        ' independent of regional settings.
        Return dIdopont.ToString("yyyy-MM-dd HH:mm:ss.fff", CultureInfo.InvariantCulture)
    End Function
    '******************************************************************************************************************************
    Private Function Sha256Hex(cSzoveg As String) As String
        Dim nHash As Byte()
        Dim cHash As String
        Using oSha256 As SHA256 = SHA256.Create()
            ' UTF-8 bytes keep accented text hashing the same way everywhere; each byte becomes
            ' two lowercase hex digits.
            nHash = oSha256.ComputeHash(Encoding.UTF8.GetBytes(cSzoveg))
            cHash = ""
            For Each nByte As Byte In nHash
                cHash &= nByte.ToString("x2", CultureInfo.InvariantCulture)
            Next
            Return cHash
        End Using
    End Function
    '******************************************************************************************************************************
    Public Function UgyfelKozossegiAdoszamRendben(nPt_t_ugyfel_id As Integer, lNaplozzukIs As Boolean, Optional lUresEuAdoszamIsmegengedett As Boolean = False) As Boolean
        Dim cUgyfelKozossegiAdoszam As String

        Try

            ' Non-positive ids return False without querying.
            If nPt_t_ugyfel_id <= 0 Then Return False

            Dim tUgyfel As DataTable = pt.SQL.Sql2DataTable("SELECT [Adószám közösségi] FROM pt_t_ugyfel WHERE [id]=" & nPt_t_ugyfel_id & " LIMIT 1", False, Nothing)
            If IsNothing(tUgyfel) OrElse tUgyfel.Rows.Count <> 1 Then Return False

            cUgyfelKozossegiAdoszam = pt.Strim(tUgyfel.Rows(0)("Adószám közösségi"), "", False)
            ' An empty stored number counts as acceptable only when the caller allows it through
            ' lUresEuAdoszamIsmegengedett.
            If cUgyfelKozossegiAdoszam = "" Then
                'Üres EU-s adószám esetén visszatérünk, de ez csak akkor szerenék elengedni, ha a függvény beállítja, hogy ezt az esetet hatásmentesnek ("rendben") tekintjük.
                If lUresEuAdoszamIsmegengedett Then Return True

                Return False
            End If


            Dim lErvenyes As Boolean = False
            Dim cEllenorzesiHiba As String = ""

            ' Runs silently, so only the unexpected-exception path inside reports anything; the
            ' returned log id is discarded and only lErvenyes is used.
            Call EuAdoszamEllenorzese(cUgyfelKozossegiAdoszam, lErvenyes, , , , True, lNaplozzukIs, cEllenorzesiHiba)

            ' A number that VIES reports as invalid leaves cEllenorzesiHiba empty and returns
            ' False with no message here; a service error or an unparsable stored number triggers
            ' this message first.
            If Not lErvenyes AndAlso cEllenorzesiHiba <> "" Then pt.HibaUz("A közösségi adószám érvényességét hiba miatt nem sikerült ellenőrizni." & vbCrLf & vbCrLf & "A hiba részletei: " & cEllenorzesiHiba & vbCrLf & vbCrLf & "Emiatt az ellenőrzés elutasító eredménnyel tér vissza. Ez nem jelenti azt, hogy az adószám érvénytelen. A következő figyelmeztetésben megjelenő elutasítást ebben az esetben a sikertelen ellenőrzés okozza. Kérjük, ismételje meg az ellenőrzést később.", Nothing, False, False, False, "")

            Return lErvenyes

        Catch
            ' Any exception, including one from the query, ends in False.
            Return False
        End Try
    End Function


End Module
