''' <summary>
''' Prints one stored document (invoice, payment request or other type) to a POS receipt printer,
''' once for each required copy. It loads the header, issuer, document-pad, line-item, VAT-summary
''' and customer rows up front, then builds each copy in one fixed order: title, issuer block, buyer
''' block, header fields, a two-row item table, per-unit and per-VAT totals, the payable amount,
''' closing texts, optional signature and barcode area, footer and paper cut. All copies go into one
''' printer object, and the print job is closed only after the last copy. Any runtime error outside
''' development mode is reported and turns the result into False.
''' </summary>
Module bizonylat_nyomtatas_pos


    Public Function BizonylatNyomtatasa(ByVal nPt_m_bizonylat_fej_id As Integer, ByVal lEzAzEredetiPeldany As Boolean) As Boolean
        ' In development mode the handler is not installed, so errors propagate to the caller
        ' instead of being reported here.
        If Not Fejlesztes() Then On Error GoTo hiba

        ' Every later Rows(0) access assumes this header row exists; an id with no header row
        ' fails here and, outside development mode, ends in the error handler.
        Dim dtBizonylat As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_v_m_bizonylat_fej WHERE [id]=" & nPt_m_bizonylat_fej_id & " LIMIT 1", False, Nothing)
        Dim dtCeg As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_t_cegadatok WHERE [id]=" & dtBizonylat.Rows(0)("pt_t_cegadatok_id") & " LIMIT 1", False, Nothing)
        Dim dtTomb As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_t_bizonylat_tombok WHERE [id]=" & dtBizonylat.Rows(0)("pt_t_bizonylat_tombok_id") & " " & "LIMIT 1", False, Nothing)
        Dim dtTetel As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_v_m_bizonylat_tetel WHERE [pt_m_bizonylat_fej_id]=" & nPt_m_bizonylat_fej_id & " ORDER BY [Sorrend]", False, Nothing)
        ' The VAT summary is grouped by VAT name and read once, then reused by every copy; it
        ' feeds both the VAT lines and the payable total.
        Dim dtOsszesito As DataTable = SQL.Sql2DataTable("SELECT [ÁFA neve],SUM([Tétel nettó érték]) AS [Tétel nettó érték],SUM([Tétel ÁFA érték]) AS [Tétel ÁFA érték],SUM([Tétel bruttó érték]) AS [Tétel bruttó érték] FROM pt_m_bizonylat_tetel WHERE [pt_m_bizonylat_fej_id]=" & nPt_m_bizonylat_fej_id & " GROUP BY [ÁFA neve] ORDER BY [ÁFA neve]", False, Nothing)
        Dim dtUgy As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_t_ugyfel WHERE [id]=" & dtBizonylat.Rows(0)("pt_t_ugyfel_id") & " LIMIT 1", False, Nothing)

        ' The copy count comes from the document pad and is overridden below for reprints and for
        ' the single-copy case.
        Dim nAz As Integer = dtTomb.Rows(0)("Nyomtatandó példányok száma")
        Dim cTipus As String = CStr(dtBizonylat.Rows(0)("Bizonylattípus megnevezése"))
        ' The printer name is read from a stored setting, and the constructor receives the negated
        ' original-copy flag.
        Dim myPos As cls_PosNyomtato_VB6 = New cls_PosNyomtato_VB6(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_reg_cmb_POS_Nyomtato", ""), Not lEzAzEredetiPeldany)

        ' A reprint (not the original) always produces exactly one copy.
        If Not lEzAzEredetiPeldany Then
            nAz = 1

        End If

        ' The single-copy rule applies only when a file name was given at startup and the issuer's
        ' tax number begins with one specific eight-digit value.
        If cSzamlaFileNeveInditaskor <> "" Then
            'fejlesztői bejelentkezésal csak egy nyomtatás
            If SLeft(dtCeg.Rows(0)("Adószám"), 8) = "24971829" Then
                nAz = 1

            End If

        End If

        For nPld_sz As Integer = 1 To nAz
            'NÉV
            If Not lEzAzEredetiPeldany Then
                ' Only invoices get the suffix; with reprints forced to one copy, the suffix is
                ' appended once.
                If dtBizonylat.Rows(0)("pt_x_bizonylattipus_id") = Biztip.Szamla Then cTipus += " MÁSOLAT"
            End If
            myPos.AlignCenter()
            myPos.BigFont()
            myPos.WriteLine(UCase(cTipus), True)
            'HEADER
            myPos.NormalFont()
            myPos.AlignLeft()
            myPos.DrawLine(True, 2)
            Dim cFname As String = ""
            ' The logo path is looked up by company id; an empty result skips the logo.
            cFname = LogoFileNevenekBeolvasasa(drPt_t_cegadatok("id"))
            If cFname <> "" Then
                myPos.RTL = False
                myPos.PrintLogo(cFname)

            End If
            myPos.Bold = True
            myPos.WriteLine("Kibocsátó neve, címe:", True)
            myPos.Bold = False
            myPos.WriteLine(CegAlapAdatok.cNev, True)
            myPos.WriteLine(CegAlapAdatok.cSzekhelyIranyitoszam & ", " & CegAlapAdatok.cSzekhelyHelyseg, True)
            myPos.WriteLine(CegAlapAdatok.cSzekhelyCim, True)
            myPos.WriteLine(CegAlapAdatok.cAdoszam, True)

            'EU SZÁM
            If Strim(dtCeg.Rows(0)("Adószám közösségi"), "", False) <> "" Then
                myPos.WriteLine("EU adószám: " & dtCeg.Rows(0)("Adószám közösségi"), True)

            End If
            ' Bank details are printed only for invoices and payment requests, and each field only
            ' when it is non-blank.
            If dtBizonylat.Rows(0)("pt_x_bizonylattipus_id") = Biztip.Dijbekero Or dtBizonylat.Rows(0)("pt_x_bizonylattipus_id") = Biztip.Szamla Then
                If Strim(dtBizonylat.Rows(0)("Bankszámlaszám"), "", False) <> "" Then
                    myPos.WriteLine("Bankszámla: " & dtBizonylat.Rows(0)("Bankszámlaszám"), True)

                End If
                If Strim(dtBizonylat.Rows(0)("IBAN"), "", False) <> "" Then
                    myPos.WriteLine("IBAN: " & dtBizonylat.Rows(0)("IBAN"), True)

                End If
                If Strim(dtBizonylat.Rows(0)("SWIFT"), "", False) <> "" Then
                    myPos.WriteLine("SWIFT: " & dtBizonylat.Rows(0)("SWIFT"), True)

                End If
                If Strim(dtBizonylat.Rows(0)("Bank neve, címe"), "", False) <> "" Then
                    myPos.WriteLine("Bank neve, címe: " & dtBizonylat.Rows(0)("Bank neve, címe"), True)

                End If
            End If


            'BIZONYLATKIBOC ADATAI:

            'ADATOK A FEJ 2 UTÁN:
            'KIBOCSÁTÓ ADATAI ALATT BIZONYLATTÍPUSTÓL FÜGGŐEN KELL KINYOMTATNI, PL: 
            '        Közvetítő A fuvarozó adatai
            '                    A szolgáltató adatai vagy a gépjármű képviselő neve és adatai
            '                VEVŐ ADATAI alatt
            '                RENDELÉS SZÁMA
            '                RENDELÉS NAPJA.
            If Strim(dtTomb.Rows(0)("Bizonylatkibocsátó adata alatt kinyomtatandó egyéb szöveg"), "", False) <> "" Then
                ' The pad's free text under the issuer block is written as wrapping text rather
                ' than a single line.
                myPos.WriteText(dtTomb.Rows(0)("Bizonylatkibocsátó adata alatt kinyomtatandó egyéb szöveg"), True, -1)

            End If
            myPos.DrawLine(True, 2)

            myPos.Bold = True
            myPos.WriteLine("Vevő neve, címe:", True)
            myPos.Bold = False
            myPos.WriteLine(dtBizonylat.Rows(0)("Ügyfél neve"), True)
            myPos.WriteLine(Strim(dtBizonylat.Rows(0)("Ügyfél irányítószám"), "", False) & " " & dtBizonylat.Rows(0)("Ügyfél település"), True)
            ' The billing address is added only when exactly one customer row was found, so a
            ' missing customer simply omits that line.
            If dtUgy.Rows.Count = 1 Then
                myPos.WriteLine(dtUgy.Rows(0)("Számlázási cím"), True)

            End If
            If Strim(dtBizonylat.Rows(0)("Ügyfél adószám"), "", False) <> "" Then
                myPos.WriteLine("Adószám: " & dtBizonylat.Rows(0)("Ügyfél adószám"), True)

            End If
            myPos.DrawLine(True, 2)
            'BIZONYLAT FEJ LISTA

            myPos.WriteLine("Sorszám: " & dtBizonylat.Rows(0)("Bizonylat sorszám"), True)

            ' Copy numbering appears only on original prints when the pad's copy-distinction flag
            ' is off; with 3 copies it prints "1/3 - EREDETI", then "2/3 - másolat" and "3/3 -
            ' másolat".
            If lEzAzEredetiPeldany Then
                If dtTomb.Rows(0)("Példányok megkülönböztetése") = False Then
                    myPos.WriteLine("Példány: " & nPld_sz & "/" & nAz & IIf(nPld_sz = 1, " - EREDETI", " - másolat"), True)

                End If
            End If

            myPos.WriteLine("Kelt: " & Format(dtBizonylat.Rows(0)("Kelt"), "yyyy.MM.dd"), True)

            ' Invoices show fulfilment date, due date and payment method, while payment requests
            ' show only due date and payment method.
            If dtBizonylat.Rows(0)("pt_x_bizonylattipus_id") = Biztip.Szamla Then
                myPos.WriteLine("Teljesítés dátuma: " & Format(dtBizonylat.Rows(0)("Teljesítés dátuma"), "yyyy.MM.dd"), True)
                myPos.WriteLine("Fizetési határidő: " & Format(dtBizonylat.Rows(0)("Fizetési határidő"), "yyyy.MM.dd"), True)
                myPos.WriteLine("Fizetési mód: " & dtBizonylat.Rows(0)("Fizetési mód"), True)
            End If
            If dtBizonylat.Rows(0)("pt_x_bizonylattipus_id") = Biztip.Dijbekero Then
                myPos.WriteLine("Fizetési határidő: " & Format(dtBizonylat.Rows(0)("Fizetési határidő"), "yyyy.MM.dd"), True)
                myPos.WriteLine("Fizetési mód: " & dtBizonylat.Rows(0)("Fizetési mód"), True)
            End If

            myPos.WriteLine("Pénznem: " & dtBizonylat.Rows(0)("Pénznem"), True)

            ' Samples the vertical position before and after drawing a separator line.
            Dim n1 As Integer = myPos.oPrinter.CurrentY
            myPos.DrawLine(True, 2)
            Dim nMagassag As Integer = (myPos.oPrinter.CurrentY - n1) / 2
            'TÉTEL FEJ
            Dim nCS(4) As Integer
            ' Widths are in 44ths of the paper width: 10+4+10+10+10 = 44, so the five price
            ' columns fill the line. With nWidth 440 they are 100, 40, 100, 100, 100 after
            ' rounding to Integer.
            nCS(0) = myPos.nWidth * (1 / 44) * 10
            nCS(1) = myPos.nWidth * (1 / 44) * 4
            nCS(2) = myPos.nWidth * (1 / 44) * 10
            nCS(3) = myPos.nWidth * (1 / 44) * 10
            nCS(4) = myPos.nWidth * (1 / 44) * 10
            Dim nCS2(2) As Integer
            ' The upper item row has three columns; its name column spans the first three price
            ' columns (24/44). With nWidth 440 the widths are 240, 100, 100, so quantity and unit
            ' line up over VAT value and net value.
            nCS2(0) = nCS(0) + nCS(1) + nCS(2)
            nCS2(1) = nCS(3)
            nCS2(2) = nCS(4)

            myPos.Bold = True
            myPos.SmallFont()
            ' Throughout, the last argument is True on each row's final column, which ends the
            ' printed row.
            myPos.WriteOszlopba("Megnevezés", 0, nCS2, cls_PosNyomtato_VB6.TextAlignment.Left, False)
            myPos.WriteOszlopba("Mennyiség", 1, nCS2, cls_PosNyomtato_VB6.TextAlignment.Right, False)
            myPos.WriteOszlopba("M.egység", 2, nCS2, cls_PosNyomtato_VB6.TextAlignment.Right, True)
            myPos.Bold = False

            myPos.WriteOszlopba("Nt.egysár", 0, nCS, cls_PosNyomtato_VB6.TextAlignment.Right, False)
            myPos.WriteOszlopba("ÁFA", 1, nCS, cls_PosNyomtato_VB6.TextAlignment.Right, False)
            myPos.WriteOszlopba("ÁFA érték", 2, nCS, cls_PosNyomtato_VB6.TextAlignment.Right, False)
            myPos.WriteOszlopba("Nt.érték", 3, nCS, cls_PosNyomtato_VB6.TextAlignment.Right, False)
            myPos.WriteOszlopba("Br.érték", 4, nCS, cls_PosNyomtato_VB6.TextAlignment.Right, True)
            myPos.DrawLine(True, 2)

            For i As Integer = 0 To dtTetel.Rows.Count - 1
                Dim cNev As String = Strim(dtTetel.Rows(i)("Tétel megnevezés"), "", False)
                ' When the pad asks for position numbers, the name is prefixed with the 1-based
                ' row index, e.g. "3-Name".
                If dtTomb.Rows(0)("Pozíciószám nyomtatása") Then
                    cNev = i + 1 & "-" & cNev

                End If

                Dim nLDA As Boolean = False
                ' A year of 1 or less is treated as no expiry date and adds nothing. A year of
                ' 9998 or later prints a blank date template. Only when something is appended does
                ' nLDA become True.
                If BVal(dtTomb.Rows(0)("Lejárati dátum nyomtatása")) Then
                    If Not IsDBNull(dtTetel.Rows(i)("Lejárati dátum")) Then
                        If Year(dtTetel.Rows(i)("Lejárati dátum")) > 1 Then
                            If Year(dtTetel.Rows(i)("Lejárati dátum")) < 9998 Then
                                cNev &= ", LD:" & Format(dtTetel.Rows(i)("Lejárati dátum"), "yyyy.MM.dd")
                            Else
                                cNev &= "LD:____.__.__"

                            End If
                            nLDA = True

                        End If
                    End If
                End If

                myPos.Bold = True
                ' Short names share a row with quantity and unit. When an expiry text was
                ' appended, nLDA ends the row after the name, so quantity and unit move to the
                ' next row.
                If cNev.Length < 40 Then
                    myPos.WriteOszlopba(cNev, 0, nCS2, cls_PosNyomtato_VB6.TextAlignment.Left, nLDA)
                Else
                    ' Names of 40 or more characters are written as wrapping text, and a "*"
                    ' closes that row, so quantity and unit always print on a fresh row.
                    myPos.WriteText(cNev, False, -1)
                    myPos.WriteOszlopba("*", 2, nCS2, cls_PosNyomtato_VB6.TextAlignment.Right, True)
                End If
                myPos.WriteOszlopba(StrSzam(dtTetel.Rows(i)("Mennyiség"), True, 2), 1, nCS2, cls_PosNyomtato_VB6.TextAlignment.Right, False)
                myPos.WriteOszlopba(dtTetel.Rows(i)("Mértékegység"), 2, nCS2, cls_PosNyomtato_VB6.TextAlignment.Right, True)

                myPos.Bold = False
                myPos.WriteOszlopba(StrSzam(dtTetel.Rows(i)("Tétel nettó egységár"), True, 2), 0, nCS, cls_PosNyomtato_VB6.TextAlignment.Right, False)
                myPos.WriteOszlopba(dtTetel.Rows(i)("ÁFA neve"), 1, nCS, cls_PosNyomtato_VB6.TextAlignment.Right, False)
                myPos.WriteOszlopba(StrSzam(dtTetel.Rows(i)("Tétel ÁFA érték"), True, 2), 2, nCS, cls_PosNyomtato_VB6.TextAlignment.Right, False)
                myPos.WriteOszlopba(StrSzam(dtTetel.Rows(i)("Tétel nettó érték"), True, 2), 3, nCS, cls_PosNyomtato_VB6.TextAlignment.Right, False)
                myPos.WriteOszlopba(StrSzam(dtTetel.Rows(i)("Tétel bruttó érték"), True, 2), 4, nCS, cls_PosNyomtato_VB6.TextAlignment.Right, True)

            Next

            myPos.DrawLine(True, 2)

            ' Quantities are summed per unit of measure, so mixed units are never added together.
            ' This query runs again for every copy.
            Dim dtOsszesitoTetel As DataTable = SQL.Sql2DataTable("SELECT SUM([Mennyiség]) AS [Mennyiség],[Mértékegység] FROM pt_v_m_bizonylat_tetel WHERE [pt_m_bizonylat_fej_id]=" & dtBizonylat.Rows(0)("id") & " " & "GROUP BY [Mértékegység]", False, Nothing)

            For i As Integer = 0 To dtOsszesitoTetel.Rows.Count - 1
                myPos.Bold = True
                myPos.WriteOszlopba(Math.Round(dtOsszesitoTetel.Rows(i)("Mennyiség"), 2), 1, nCS2, cls_PosNyomtato_VB6.TextAlignment.Right, False)
                myPos.WriteOszlopba(Strim(dtOsszesitoTetel.Rows(i)("Mértékegység"), "", False), 2, nCS2, cls_PosNyomtato_VB6.TextAlignment.Right, True)
                myPos.Bold = False

            Next

            myPos.DrawLine(True, 2)

            Dim nTetelOssznyeres As Double = 0.0
            ' The "ÁFA-k:" label is written only on the first VAT row. Each row's gross value is
            ' added to the payable total, e.g. gross values 1270 and 105 give 1375.
            For i As Integer = 0 To dtOsszesito.Rows.Count - 1
                If i = 0 Then myPos.WriteOszlopba("ÁFA-k:", 0, nCS, cls_PosNyomtato_VB6.TextAlignment.Left, False)
                myPos.WriteOszlopba(dtOsszesito.Rows(i)("ÁFA neve"), 1, nCS, cls_PosNyomtato_VB6.TextAlignment.Left, False)
                myPos.WriteOszlopba(StrSzam(dtOsszesito.Rows(i)("Tétel ÁFA érték"), True, 2), 2, nCS, cls_PosNyomtato_VB6.TextAlignment.Right, False)
                myPos.WriteOszlopba(StrSzam(dtOsszesito.Rows(i)("Tétel nettó érték"), True, 2), 3, nCS, cls_PosNyomtato_VB6.TextAlignment.Right, False)
                myPos.WriteOszlopba(StrSzam(dtOsszesito.Rows(i)("Tétel bruttó érték"), True, 2), 4, nCS, cls_PosNyomtato_VB6.TextAlignment.Right, True)
                nTetelOssznyeres += dtOsszesito.Rows(i)("Tétel bruttó érték")
            Next
            myPos.DrawLine(True, 2)
            myPos.Bold = True
            myPos.BigFont()
            myPos.AlignLeft()
            myPos.WriteLine("Fizetendő:", False)
            ' The payable amount is the sum of the per-VAT gross values followed by the currency
            ' text.
            Dim cFizetendo As String = StrSzam(nTetelOssznyeres, False, 2) & " " & Strim(dtBizonylat.Rows(0)("Pénznem"), "", False)
            myPos.AlignRight()
            myPos.WriteText(cFizetendo, True, -1)
            myPos.NormalFont()
            myPos.Bold = False


            ' The document's own closing text is printed first, then the pad's fixed closing text,
            ' each preceded by a blank line and only when non-blank.
            If Strim(dtBizonylat.Rows(0)("Bizonylatzáró szöveg szöveg"), "", False) <> "" Then
                myPos.WriteLine("", True)
                myPos.WriteText(dtBizonylat.Rows(0)("Bizonylatzáró szöveg szöveg"), True, -1)

            End If

            If Strim(dtTomb.Rows(0)("Állandó bizonylatzáró szöveg"), "", False) <> "" Then
                myPos.WriteLine("", True)
                myPos.WriteText(dtTomb.Rows(0)("Állandó bizonylatzáró szöveg"), True, -1)

            End If

            ' The signature area reuses nCS2 as two half-width centred columns: dotted lines
            ' first, then the "Átadó" and "Átvevő" labels under them.
            If CBool(dtTomb.Rows(0)("Aláírásra és bélyegzésre legyen hely")) = True Then
                myPos.WriteLine("", True)
                myPos.WriteLine("", True)
                nCS2 = {myPos.nWidth / 2, myPos.nWidth / 2}
                myPos.WriteOszlopba(Repeat(".", 20), 0, nCS2, cls_PosNyomtato_VB6.TextAlignment.Center, False)
                myPos.WriteOszlopba(Repeat(".", 20), 1, nCS2, cls_PosNyomtato_VB6.TextAlignment.Center, True)
                myPos.WriteOszlopba("Átadó", 0, nCS2, cls_PosNyomtato_VB6.TextAlignment.Center, False)
                myPos.WriteOszlopba("Átvevő", 1, nCS2, cls_PosNyomtato_VB6.TextAlignment.Center, True)

            End If
            'LÁBLÉC

            myPos.WriteLine("", True)
            ' The serial number is rendered as a 600×100 barcode image and printed with a blank
            ' line after it.
            If BVal(dtTomb.Rows(0)("Sorszám nyomtatása vonalkódban")) = True Then
                Dim bmp As System.Drawing.Image = Bc2Code128x(dtBizonylat.Rows(0)("Bizonylat sorszám"), 600, 100, True, True)
                myPos.PrintImage("", bmp)
                myPos.WriteLine("", True)

            End If

            ' The footer and the paper cut run once per copy, so each copy comes out as a separate
            ' slip.
            myPos.Lablec()

            myPos.CutPaper()

        Next
        ' The print job is closed only once, after all copies are built, and True is returned only
        ' after that point.
        myPos.EndDoc()
        Return True

hiba:
        ' The error is reported through the common error routine, and False tells the caller that
        ' printing did not finish.
        HibaUz("POS nyomtatás közben hiba történt", Err.GetException, False, True, False, "")
        Return False

    End Function

End Module
