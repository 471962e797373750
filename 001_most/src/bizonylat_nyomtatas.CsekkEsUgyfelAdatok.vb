' Draws the payment cheque, the customer address block and the closing text of a printed document,
' and holds the printer parameters of a print run. The routines read module-level state: dtFej,
' dtPt_t_bizonylat_tombok, nPeldanyAkt, p, g, nY and nX2. EgyBizonylatNyomtatasa and
' PeldanyokNyomtatasa fill that state before the page handler draws, so these routines only work
' inside a print run. Cheque positions are offsets from the nY passed in, in centimetres converted
' by p.Cm. LUHN is applied to the serial number printed on the cheque.
Imports System.Reflection
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Text.RegularExpressions
Imports Devart.Data.PostgreSql
Imports most.bizonylat_informaciok

Partial Module bizonylat_nyomtatas

    ''' <summary>
    ''' Filled by EgyBizonylatNyomtatasa, from the pad settings or the caller. PeldanyokNyomtatasa
    ''' sends copy 1 to the first-copy printer and tray, and copies 2..nPeldanyszam to the other
    ''' printer. When cPdfFileNeve is set, only one copy is printed.
    ''' </summary>
    Public Structure NyomtatasParameterei
        Dim cElsoPld_Priner As String
        Dim cElsoPld_Talca As String
        Dim cTobbiPld_Printer As String
        Dim cTobbiPld_Talca As String
        Dim cDokumentumNeve As String
        Dim cPdfFileNeve As String
        Dim nPeldanyszam As Integer
        Dim lEzAzEredetiPeldany As Boolean
        Dim lNemkellNyomtatomAzElsopeldanyt As Boolean
        Dim lNemKellNyomtatomAMasodPeldanyt As Boolean
    End Structure

    Public Sub CsekkTartalmanakNyomtatasa(ByVal p As cls_printing,
                                          ByVal g As Drawing.Graphics,
                                          ByVal nY As Single,
                                          ByVal dtFej As DataTable,
                                          ByVal dtCegadatok As DataTable)

        Dim i As Integer
        Dim nFopenUgyfelNeveY As Single
        Dim cCimke As String

        Dim nPx As Integer
        Dim nPy As Integer


        Dim nSzoveg1X As Integer
        Dim nSzoveg2X As Single


        Dim nBrutto As Integer
        Dim sBarcode1 As String

        ' The gross value is rounded to whole units, passed through pt.OtForintosKerekites and
        ' rounded again, so the amount printed in figures and in words is an integer.
        nBrutto = pt.SRound(pt.OtForintosKerekites(pt.SRound(dtFej.Rows(0)("Bizonylat bruttó érték"), 0)), 0)

        '-----------------------------------
        'Barcode nomtatása
        '-----------------------------------

        nPx = 0
        nPy = 0


        ' The offset starts at minus the left margin and 0.4 cm up. The user correction is added
        ' to it, and every cheque field uses this offset.
        nPx -= p.nLmargo
        nPy -= p.Cm(0.4)

        'korrekció mm-ben
        nPx += p.Cm(pt.RegRead_AB("nud_SargaCsekkNyomtatasKorekcioXmm_value", 0, False, 0) / 10)
        nPy += p.Cm(pt.RegRead_AB("nud_SargaCsekkNyomtatasKorekcioYmm_value", 0, False, 0) / 10)


        nFopenUgyfelNeveY = nY

        nSzoveg1X = nPx + 0
        ' The right-hand part starts 6.4 cm (0.1 + 5.8 + 0.5) to the right of the left-hand part.
        ' Both parts get the same amount, name and address.
        nSzoveg2X = nPx + p.Cm(0.1 + 5.8 + 0.5)

        p.SzovegNyomtatXY("***" + nBrutto.ToString + "***", fntCsekk12, Brushes.Black, nSzoveg1X + p.Cm(0.1), nPy + nFopenUgyfelNeveY + p.Cm(0.9),
                          g, HorizontalAlignment.Left, False, p.Cm(4.2), True, False)

        p.SzovegNyomtatXY("***" + nBrutto.ToString + "***", fntCsekk12, Brushes.Black, nSzoveg2X, nPy + nFopenUgyfelNeveY + p.Cm(0.9),
                          g, HorizontalAlignment.Left, False, p.Cm(5.7), True, False)

        cCimke = pt.SzamBetuvel(nBrutto, 999999)

        With cCimke
            ' Only the first character of the amount in words is uppercased; the rest is kept as
            ' pt.SzamBetuvel returned it.
            cCimke = UCase(Mid(.ToString, 1, 1)) + Mid(.ToString, 2)
        End With


        sBarcode1 = cCimke

        Dim nY_Szoveg As Single
        nY_Szoveg = nFopenUgyfelNeveY + p.Cm(1.8) + nPy

        Dim cLuhnSzam As String

        ' A temporary document has no final serial number, so a fixed placeholder is used instead
        ' of digits.
        If CBool(dtFej.Rows(0)("tmp")) = True Then

            cLuhnSzam = "?????"

        Else
            cLuhnSzam = pt.CsakszamMaradhat(pt.Strim(dtFej.Rows(0)("Bizonylat sorszám"), "", False), 20)
        End If


        'Luhn változat
        cLuhnSzam = LUHN(cLuhnSzam)

        Dim cSzamlaszam_for_barcode As String = cLuhnSzam

        ' dtPt_t_bizonylat_tombok must already hold the pad row, as loaded by
        ' EgyBizonylatNyomtatasa. With the year-first setting, the first four characters go on
        ' their own line. For example, "123456" becomes "1234" and "56" on separate lines, with
        ' the due date on a third line.
        If CBool(dtPt_t_bizonylat_tombok.Rows(0)("Évszám megjelenítése a bizonylat sorszáma előtt")) Then
            cSzamlaszam_for_barcode = ""

            cSzamlaszam_for_barcode += Mid(cLuhnSzam, 1, 4) + vbCrLf
            cSzamlaszam_for_barcode += Mid(cLuhnSzam, 5)
        End If


        cSzamlaszam_for_barcode = cSzamlaszam_for_barcode & vbCrLf & Format(dtFej.Rows(0)("Fizetési határidő"), "yyyy.MM.dd")


        Dim cBarcode As String
        Dim nSsz_Y As Single
        ' Vertical layout below the starting point: amount in figures at 0.9 cm, amount in words
        ' at 1.8 cm, serial block at 3.7 cm, right-hand serial at 4.3 cm and address at 5.6 cm.
        nSsz_Y = nFopenUgyfelNeveY + p.Cm(3.7) + nPy

        '--------------
        'bal oldali box
        '--------------

        cBarcode = sBarcode1
        cBarcode = "*" & cBarcode & "*"

        ' PrintBox is given positions with p.nLmargo and p.nTmargo added, but the SzovegNyomtatXY
        ' calls are not. This puts both kinds of output at the same cheque position. Keep this
        ' difference if either call changes.
        Dim nBWidth As Single = p.Cm(5)
        p.PrintBox(cBarcode, fntCsekk10,
                   p.nLmargo + nSzoveg1X + p.Cm(0.1),
                   p.nTmargo + nY_Szoveg,
                   g, HorizontalAlignment.Left, nBWidth, Nothing, False)

        '--------------
        'jobb oldali box
        '--------------

        cBarcode = sBarcode1
        cBarcode = "*" & cBarcode & "*"
        p.PrintBox(cBarcode, fntCsekk10,
                   p.nLmargo + nSzoveg2X,
                   p.nTmargo + nY_Szoveg,
                   g, HorizontalAlignment.Left, nBWidth, Nothing, False)

        '--------------
        'bal oldali csekk adatok
        '--------------
        p.SzovegNyomtatXY(cSzamlaszam_for_barcode, fntCsekk10, Brushes.Black,
                          nSzoveg1X + p.Cm(3.2), nSsz_Y,
                          g, HorizontalAlignment.Left, False, 0, False, False)


        '--------------
        'jobb oldali csekk adatok
        '--------------
        p.SzovegNyomtatXY(cLuhnSzam, fntCsekk12, Brushes.Black,
                          nSzoveg2X, nY + nPy + p.Cm(4.3),
                          g, HorizontalAlignment.Left, False, p.Cm(5.5), False, False)

        '----------
        Dim cUgyfelNev(5) As String
        ' Six lines are printed 0.4 cm apart: name, town, address, an empty line, postcode and an
        ' unset element. Each is cut to 25 characters, so the block always takes 2.4 cm.
        Dim nCimY As Single
        nCimY = nFopenUgyfelNeveY + p.Cm(5.6) + nPy

        cUgyfelNev(0) = pt.SLeft(pt.Strim(dtFej.Rows(0)("Ügyfél neve"), "", False), 25)
        cUgyfelNev(1) = pt.SLeft(pt.Strim(dtFej.Rows(0)("Ügyfél település"), "", False), 25)
        cUgyfelNev(2) = pt.SLeft(pt.Strim(dtFej.Rows(0)("Ügyfél cím"), "", False), 25)
        cUgyfelNev(3) = ""
        cUgyfelNev(4) = pt.SLeft(pt.Strim(dtFej.Rows(0)("Ügyfél irányítószám"), "", False), 25)


        For i = 0 To UBound(cUgyfelNev)
            p.SzovegNyomtatXY(cUgyfelNev(i), fntCsekk10, Brushes.Black,
                              nSzoveg1X, nCimY,
                              g, HorizontalAlignment.Left, False, 0, False, False)

            ' The right-hand copy of the address sits 7 cm further right than the right-hand
            ' amount.
            p.SzovegNyomtatXY(cUgyfelNev(i), fntCsekk10, Brushes.Black,
                          nSzoveg2X + p.Cm(7), nCimY,
                          g, HorizontalAlignment.Left, False, 0, False, False)

            nCimY += p.Cm(0.4)
        Next

        Dim cSor5 As String
        cSor5 = ""

        cSor5 += pt.Strim(dtFej.Rows(0)("Bankszámlaszám"), "", False)

        cSor5 += vbCrLf
        cSor5 += pt.Strim(dtCegadatok.Rows(0)("Név"), "", False)

    End Sub

    ''' <summary>
    ''' True, ha a bizonylat fizetési módja "PRIBEDOR-Csekk": ekkor az első oldal alján a csekk a
    ''' sárga csekk nyomtatási módtól függetlenül kinyomtatódik.
    ''' </summary>
    Private lPribedorCsekkNyomtatasa As Boolean = False

    ''' <summary>
    ''' PRIBEDOR-Csekk fizetési mód csekkje: ugyanaz a csekk tartalom (a Pribedor cégnél LUHN
    ''' ellenőrző számjeggyel ellátott sorszámmal, lásd LUHN).
    ''' </summary>
    Public Sub PribedorCsekkTartalmanakNyomtatasa(p As cls_printing, g As Drawing.Graphics, nY As Single, dtFej As DataTable, dtCegadatok As DataTable)
        ' The Pribedor variant prints the same layout. The check digit differs only because LUHN
        ' tests pt.CegPribedor inside the shared routine.
        CsekkTartalmanakNyomtatasa(p, g, nY, dtFej, dtCegadatok)
    End Sub

    ''' <summary>
    ''' True only when the cheque is printed at the bottom of the first copy, the current copy is 1
    ''' or less, and the pad addresses the first copy for a two-window envelope. nPeldanyAkt is 0
    ''' for a preview and is set per job by PeldanyokNyomtatasa. Every operand is evaluated, because
    ''' the code uses And rather than AndAlso.
    ''' </summary>
    Private Function TomoritettSzamlaFormatum()

        If CBool(dtFej.Rows(0)("pt_x_sargacsekknyomtatasimodok_id") = pt.SargaCsekkNyomtatasa.BizonylatElsoPeldanyanAlul And nPeldanyAkt <= 1 _
                 And dtPt_t_bizonylat_tombok.Rows(0)("Első példány címzése kétablakos LA4 borítékhoz")) Then
            Return True
        End If
        Return False
    End Function



    ''' <summary>
    ''' Bizonylat zaró szöveg konvertálása Rtf-be
    ''' </summary>
    ''' <param name="dtFej"></param>
    ''' <returns></returns>
    Public Function BizonylatZaroRtfben(ByVal dtFej As DataTable) As String
        '-----------------------
        'Rtf szöveg konvertálása
        '-----------------------

        Dim cCSzoveg As String

        cCSzoveg = ""

        Try
            '-----------------------
            'BIZONYLAT LÁBLÉC Szerkeszthető Szöveg, RTF formátum:
            '-----------------------
            Dim cBizonylatZaro As String
            ' The stored RTF text takes priority. The plain text is only a fallback.
            If pt.Strim(dtFej.Rows(0)("Bizonylatzáró szöveg"), "", False) <> "" Then
                cCSzoveg = pt.Sql2Rtf(dtFej.Rows(0)("Bizonylatzáró szöveg"))
            Else
                If pt.Strim(dtFej.Rows(0)("Bizonylatzáró szöveg szöveg"), "", False) <> "" Then
                    'Ha van bizonylatfej felülírása
                    cBizonylatZaro = pt.Strim(dtFej.Rows(0)("Bizonylatzáró szöveg szöveg"), "", False)
                    cCSzoveg = pt.Txt2Rtf(pt.Strim(cBizonylatZaro, "", False), False)
                    ' The RTF made from the plain text is written back to the header row, so the
                    ' next print of this document takes the first branch.
                    pt.SQL.Sql2Execute("UPDATE pt_m_bizonylat_fej SET [Bizonylatzáró szöveg]='" & pt.Rtf2Sql(cCSzoveg) & "' WHERE [id]=" & dtFej.Rows(0)("id"), False, -1, True, 60, -1, "", "id")
                End If
            End If

        Catch ex As Exception
            ' Any failure, including the UPDATE failing after a successful conversion, makes the
            ' closing text empty, so the document prints without it.
            cCSzoveg = ""
        End Try

        Return cCSzoveg
    End Function


    ''' <summary>
    ''' Appends one check digit, but only for the Pribedor company; other companies get the input
    ''' back unchanged, and an empty input gives an empty result. The rightmost digit and every
    ''' second digit to its left are doubled. Two-digit products are summed digit by digit, for
    ''' example 8×2=16 counts as 1+6. For "123" the weighted digits are 2, 2 and 6, the sum is 10
    ''' and the check digit is 0, giving "1230".
    ''' </summary>
    Public Function LUHN(cMit As String) As String
        'Ellenőrző összeg a kárítýszámhoz
        'érdekeség... az egykori pt_2011 tessék nézni.. annak a LUHN algoritmusa helyes volt...

        If cMit = "" Then
            Return ""
        Else

            If Not pt.CegPribedor Then Return cMit

            Dim szamok() As Integer
            ReDim szamok(cMit.Length - 1)
            Dim i As Integer
            For i = 0 To cMit.Length - 1
                szamok(i) = Convert.ToInt32(pt.Sval(cMit.Chars(i)))
            Next

            ' Az érték minden második karakterének beszorzása 2-vel
            Dim pluszbeszorzo() As Integer
            ReDim pluszbeszorzo(UBound(szamok))

            For i = 0 To szamok.Length - 1
                If ((szamok.Length - i) Mod 2 = 0) Then
                    pluszbeszorzo(i) = szamok(i) * 1
                Else
                    pluszbeszorzo(i) = szamok(i) * 2
                End If

            Next
            ' Összegezzük a karaktereket
            ' (az előző lépésnél a kétjegyű eredményeket darabolva kell kezelni)
            Dim osszeg As Integer
            osszeg = 0
            Dim darabolt As String
            For i = 0 To pluszbeszorzo.Length - 1
                darabolt = pluszbeszorzo(i)
                Dim j As Integer
                For j = 0 To darabolt.Length - 1
                    osszeg = osszeg + pt.Sval(darabolt.Chars(j))
                Next
            Next
            ' Vesszük az utolsó számjegyet, ami az eredmény
            Dim eredmeny As Integer
            ' The outer Mod 10 turns a sum already divisible by 10 into check digit 0 instead of
            ' 10.
            eredmeny = (10 - (osszeg Mod 10)) Mod 10
            Return cMit & eredmeny.ToString
        End If
    End Function

    ''' <summary>
    ''' Builds the lines "postcode town", address and country, each ending in CRLF. A line is left
    ''' out when its parts are empty. If only the town is given, the first line starts with a space.
    ''' </summary>
    Private Function CimadatSorokNyelvSzerint(ByVal cOrszag As String, ByVal cIranyitoszam As String, ByVal cVaros As String, ByVal cCim As String) As String
        Dim cCSzoveg As String
        cCSzoveg = ""
        If pt.Strim(cIranyitoszam & cVaros, "", False) <> "" Then
            cCSzoveg = cCSzoveg & cIranyitoszam & " " & cVaros & vbCrLf
        End If

        If pt.Strim(cCim, "", False) <> "" Then
            cCSzoveg = cCSzoveg & cCim & vbCrLf
        End If

        If pt.Strim(cOrszag, "", False) <> "" Then
            cCSzoveg = cCSzoveg & cOrszag & vbCrLf
        End If
        Return cCSzoveg
    End Function

    Private Function SokEnterKidobalasa(ByVal c As String) As String
        Dim cNewStr As String

        ' Only runs of CR LF pairs collapse. For example, "a" CRLF CRLF "b" becomes "a" CRLF "b",
        ' while lone LF characters are kept.
        cNewStr = Regex.Replace(c, "(\r\n)+", vbCrLf)

        Return cNewStr
    End Function

    ''' <summary>
    ''' Prints a translated label and then the customer block in the left half of the print width,
    ''' at module-level nX2. The shared nY is advanced by the measured height of each part, so later
    ''' content starts below the block.
    ''' </summary>
    Private Sub UgyfelAdatNyomtatasa(ByVal cCimkeSzovege As String, ByVal dtPt_t_ugyfel As DataTable)

        '---------
        'számlavevő cím
        '-------------
        nY += 5 + p.SzovegNyomtatXY(pt.t2(cCimkeSzovege), p.fntAlapertelmezettNormal, brushCimkekEsAdatok, nX2, nY + 5, g, HorizontalAlignment.Left, False, p.nNyomtatasSzelesseg / 2 - 10, True, False).Height
        Dim cMit As String
        cMit = ""
        ' The tax, group, EU tax and EDI lines are added only when their field is not empty.
        cMit &= dtPt_t_ugyfel.Rows(0)("Számlázási név") & vbCrLf

        cMit += CimadatSorokNyelvSzerint(pt.OrszagNyelveken(dtPt_t_ugyfel.Rows(0)("Számlázási ország"), pt.cT_Nyelv1, pt.cT_Nyelv2),
                                         dtPt_t_ugyfel.Rows(0)("Számlázási irányítószám"), dtPt_t_ugyfel.Rows(0)("Számlázási település"), dtPt_t_ugyfel.Rows(0)("Számlázási cím"))


        If pt.Strim(dtPt_t_ugyfel.Rows(0)("Adószám"), "", False) <> "" Then _
            cMit &= pt.t2("Adószám") & ": " & pt.Strim(dtPt_t_ugyfel.Rows(0)("Adószám"), "", False) & vbCrLf

        If pt.Strim(dtPt_t_ugyfel.Rows(0)("Csoportazonosító szám"), "", False) <> "" Then _
            cMit &= pt.t2("Csoportazonosító szám") & ": " & pt.Strim(dtPt_t_ugyfel.Rows(0)("Csoportazonosító szám"), "", False) & vbCrLf

        If pt.Strim(dtPt_t_ugyfel.Rows(0)("Adószám közösségi"), "", False) <> "" Then _
            cMit &= pt.t2("EU adószám") & ": " & pt.Strim(dtPt_t_ugyfel.Rows(0)("Adószám közösségi"), "", False) & vbCrLf

        If pt.Strim(dtPt_t_ugyfel.Rows(0)("EDI kód"), "", False) <> "" Then _
            cMit &= "EDI-GLN: " & dtPt_t_ugyfel.Rows(0)("EDI kód") & vbCrLf

        '---------
        'Kapcsolattartó megjelenítése
        '----------
        If pt.Sval(dtFej.Rows(0)("pt_t_ugyfel_kapcsolattarto_id")) = 0 Then

            'ha van nevezett kapcsolattartó

            If pt.Strim(dtFej.Rows(0)("Kapcsolattartó neve"), "", False) <> "" Then _
                cMit &= pt.t2("Kapcsolattartó") & ": " & dtFej.Rows(0)("Kapcsolattartó neve") & vbCrLf

            If pt.Strim(dtFej.Rows(0)("Ügyfél email"), "", False) <> "" Then _
                cMit &= pt.t2("Email") & ": " & dtFej.Rows(0)("Ügyfél email") & vbCrLf

            If pt.Strim(dtFej.Rows(0)("Ügyfél telefon"), "", False) <> "" Then _
                cMit &= pt.t2("Telefon") & ": " & dtFej.Rows(0)("Ügyfél telefon") & vbCrLf

        Else
            'Ha van kapcsolattartó

            Dim dtPt_t_ugyfel_kap As DataTable
            ' A non-zero contact id means the contact data come from the contact table instead of
            ' the header's own fields. If no contact row matches, no contact lines are added.
            dtPt_t_ugyfel_kap = pt.SQL.Sql2DataTable("SELECT * FROM pt_t_ugyfel_kapcsolattarto WHERE [id]=" & dtFej.Rows(0)("pt_t_ugyfel_kapcsolattarto_id"), False, Nothing)
            If dtPt_t_ugyfel_kap.Rows.Count > 0 Then
                If pt.Strim(dtPt_t_ugyfel_kap.Rows(0)("Kapcsolattartó neve"), "", False) <> "" Then _
                        cMit &= pt.t2("Kapcsolattartó") & ": " & dtPt_t_ugyfel_kap.Rows(0)("Kapcsolattartó neve") & vbCrLf

                If pt.Strim(dtPt_t_ugyfel_kap.Rows(0)("Kapcsolattartó email(ek)"), "", False) <> "" Then _
                        cMit &= pt.t2("Email") & ": " & pt.Strim(dtPt_t_ugyfel_kap.Rows(0)("Kapcsolattartó email(ek)"), "", False) & vbCrLf

                If pt.Strim(dtPt_t_ugyfel_kap.Rows(0)("Kapcsolattartó telefon"), "", False) <> "" Then _
                    cMit &= pt.t2("Telefon") & ": " & dtPt_t_ugyfel_kap.Rows(0)("Kapcsolattartó telefon") & vbCrLf

            End If

        End If

        nY += p.SzovegNyomtatXY(cMit, p.fntAlapertelmezettNormal, brushCimkekEsAdatok, nX2, nY, g, HorizontalAlignment.Left, False, p.nNyomtatasSzelesseg / 2 - 10, False, False).Height
    End Sub



End Module
