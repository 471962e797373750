' Lays out one item row of a printed document on a Graphics surface, either drawing it or only
' measuring how tall it is, plus a helper that prints a labelled value only when the value is
' non-empty. The row function reads row nT of dtTetel and its settings from the first row of
' dtPt_t_bizonylat_tombok. It fills column indexes 0 to 8 of aOszlopok, then stacks full-width
' extra lines underneath. Its running height nY0 is the tallest column plus each extra line, and
' every extra line is drawn at nMaxY + nY0, so it starts where the previous one ended. With
' lNyomtat False, nMaxY becomes -1, every direct drawing call here is skipped, and the
' measurements still add up.
Imports System.Data.SqlClient
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Security.Cryptography
Imports ICSharpCode.SharpZipLib
Imports Newtonsoft.Json
Imports OnlineSzamla
Imports OpenPop.Mime
Imports PdfSharp
Imports PdfSharp.Drawing
Imports PdfSharp.Fonts
Imports SipVoipSDK
Imports System.Text.Json

Partial Module bizonylat_nyomtatas

    ''' <summary>
    ''' Returns the row's height. nMaxY is the top Y of the row when printing; the same totals are
    ''' built in both modes, so the measuring pass yields the height the drawing pass will take.
    ''' </summary>
    Private Function TetelSorNyomtatasaVagyMerese(ByVal nT As Integer, ByVal lNyomtat As Boolean, ByVal nMaxY As Integer, ByRef g As Graphics) As Integer
        TetelSorNyomtatasaVagyMerese = 0

        ' -1 is the measure-only marker: every direct SzovegNyomtatY/SzovegNyomtatXY call below is
        ' guarded by nMaxY <> -1, and the column calls receive -1 too.
        If Not lNyomtat Then nMaxY = -1

        Dim cPozicioSzam As String = ""

        Dim nY1, nY2 As Integer
        nY1 = 0 : nY2 = 0

        ' nY1 is the pixel width of the "NN " position prefix, for example "03 " for nT = 2. It
        ' later indents the remark and discount text so they line up after that prefix. It stays 0
        ' when the prefix is off.
        If CBool(dtPt_t_bizonylat_tombok.Rows(0)("Pozíciószám nyomtatása")) Then
            cPozicioSzam = Format(nT + 1, "00") & " "
            nY1 = CInt(p.DrawString_Meressel(g, cPozicioSzam, p.fntAlapertelmezettKover, Brushes.AliceBlue, -1, -1).Width)
        End If

        Dim nY0 As Integer

        ' Rows with a zero 'pt_m_bizonylat_tetel_id kedvezménye' use the name font, may get the
        ' group prefix and show a quantity. Other rows print the name in the plain item font and
        ' leave the quantity column empty.
        If dtTetel.Rows(nT)("pt_m_bizonylat_tetel_id kedvezménye") = 0 Then
            Dim cTetelMegnevezes As String = pt.Strim(dtTetel.Rows(nT)("Tétel megnevezés elsődleges"), "", False)

            If CBool(dtPt_t_bizonylat_tombok.Rows(0)("Tétel csoport nyomtatása")) Then
                Dim dt As DataTable
                ' The group is used only when the lookup returns exactly one row with a non-blank
                ' value. It is then prepended to the name with a space.
                dt = pt.SQL.Sql2DataTable("SELECT [Tétel csoport] FROM pt_v_t_tetel WHERE [id]=" & pt.Sval(dtTetel.Rows(nT)("pt_t_tetel_id")) & " LIMIT 1", False, Nothing)
                If dt.Rows.Count = 1 Then
                    If pt.Strim(dt.Rows(0)("Tétel csoport"), "", False) <> "" Then
                        cTetelMegnevezes = pt.Strim(dt.Rows(0)("Tétel csoport"), "", False) & " " & cTetelMegnevezes
                    Else
                        cTetelMegnevezes = cTetelMegnevezes
                    End If
                End If
            End If

            nY2 = CInt(p.SzovegNyomtatY_Oszlopba(cPozicioSzam & cTetelMegnevezes, fntTetelMegnevezesFont, brushCimkekEsAdatok, 0, nMaxY, g, HorizontalAlignment.Left, aOszlopok, False, False, Nothing).Height)
        Else
            nY2 = CInt(p.SzovegNyomtatY_Oszlopba(cPozicioSzam & dtTetel.Rows(nT)("Tétel megnevezés elsődleges"), fntTetelFont, brushCimkekEsAdatok, 0, nMaxY, g, HorizontalAlignment.Left, aOszlopok, False, False, Nothing).Height)
        End If
        ' The secondary name goes under the primary one in column 0 only when it differs, is
        ' non-blank, and a second language is set. Its Y is nMaxY + nY2, for example 500 + 14 =
        ' 514. Measure mode keeps -1, and nY2 becomes the sum of both heights.
        If pt.UA(pt.Strim(dtTetel.Rows(nT)("Tétel megnevezés másodlagos"), "", False), -1) <> pt.UA(pt.Strim(dtTetel.Rows(nT)("Tétel megnevezés elsődleges"), "", False), -1) And pt.Strim(dtTetel.Rows(nT)("Tétel megnevezés másodlagos"), "", False) <> "" And pt.cT_Nyelv2 <> "" Then
            nY2 = CInt(nY2 + p.SzovegNyomtatY_Oszlopba(pt.Strim(dtTetel.Rows(nT)("Tétel megnevezés másodlagos"), "", False), p.fntAlapertelmezettKicsiDolt, brushCimkekEsAdatok, 0, CInt(IIf(nMaxY = -1, -1, nMaxY + nY2)), g, HorizontalAlignment.Left, aOszlopok, False, False, Nothing).Height)
        End If

        ' nY0 keeps the tallest column so far. The row is as tall as its tallest cell, for example
        ' max(28, 14, 14) = 28.
        nY0 = Math.Max(nY0, nY2)

        ' Column 1 shows either the classification number or the barcode, never both. The
        ' classification number wins when both are enabled.
        If BesorolásiSzámFeltüntetéseBizonylaton() Then
            Dim nY21 As Integer = CInt(Math.Max(nY0, p.SzovegNyomtatY_Oszlopba(pt.Strim(dtTetel.Rows(nT)("Besorolási szám"), "", False), fntTetelFont, brushCimkekEsAdatok, 1, nMaxY, g, HorizontalAlignment.Left, aOszlopok, False, False, Nothing).Height))
            nY0 = Math.Max(nY21, nY0)
        Else
            If dtPt_t_bizonylat_tombok.Rows(0)("Tétel vonalkódjának feltüntetése") = True Then
                nY0 = CInt(Math.Max(nY0, p.SzovegNyomtatY_Oszlopba(pt.Strim(dtTetel.Rows(nT)("Vonalkód"), "", False), fntTetelFont, brushCimkekEsAdatok, 1, nMaxY, g, HorizontalAlignment.Left, aOszlopok, False, False, Nothing).Height))
            End If
        End If

        If dtTetel.Rows(nT)("pt_m_bizonylat_tetel_id kedvezménye") = 0 Then
            ' A "*" prefix marks a modified quantity. The weight line below shows quantity × unit
            ' weight, for example 3 × 2.5 = 7.5 plus the unit name. It is stacked under the
            ' quantity in column 2 and skipped when the unit weight is 0.
            nY2 = CInt(p.SzovegNyomtatY_Oszlopba(IIf(CBool(dtTetel.Rows(nT)("Mennyiség módosítva")), "*", "") & Trim(Format(dtTetel.Rows(nT)("Mennyiség"), cNumFormatMennyiseg)), fntTetelFont, brushCimkekEsAdatok, 2, nMaxY, g, HorizontalAlignment.Right, aOszlopok, False, False, Nothing).Height)
            If dtPt_t_bizonylat_tombok.Rows(0)("Súly nyomtatása tételenként") And dtTetel.Rows(nT)("Egységsúly") <> 0 Then
                nY2 = CInt(nY2 + p.SzovegNyomtatY_Oszlopba(Trim(Format(dtTetel.Rows(nT)("Mennyiség") * dtTetel.Rows(nT)("Egységsúly"), cNumFormat)) & " " & cSulyMertekegysegNeve, fntTetelFontSuly, brushCimkekEsAdatok, 2, CInt(IIf(nMaxY = -1, -1, nMaxY + nY2)), g, HorizontalAlignment.Right, aOszlopok, False, False, Nothing).Height)
            End If
            nY0 = Math.Max(nY0, nY2)
        End If

        nY2 = CInt(p.SzovegNyomtatY_Oszlopba(dtTetel.Rows(nT)("Mértékegység elsődleges"), fntTetelFont, brushCimkekEsAdatok, 3, nMaxY, g, HorizontalAlignment.Left, aOszlopok, False, False, Nothing).Height)
        If pt.Strim(dtTetel.Rows(nT)("Mértékegység másodlagos"), "", False) <> "" And pt.cT_Nyelv2 <> "" Then nY2 = CInt(nY2 + p.SzovegNyomtatY_Oszlopba(Trim(dtTetel.Rows(nT)("Mértékegység másodlagos")), p.fntAlapertelmezettKicsiDolt, brushCimkekEsAdatok, 3, CInt(IIf(nMaxY = -1, -1, nMaxY + nY2)), g, HorizontalAlignment.Left, aOszlopok, False, False, Nothing).Height)
        nY0 = Math.Max(nY0, nY2)

        ' Column 4 stacks the net and gross unit prices on two lines only when the option is on
        ' and dtTetel actually has a 'Tétel bruttó egységár' column. Otherwise it shows only the
        ' net price.
        If dtPt_t_bizonylat_tombok.Rows(0)("Bruttó egységár nyomtatása") And pt.SQL.VanIlyenMezo(dtTetel, "Tétel bruttó egységár") Then
            Dim nYegysegarBrutto As Double = pt.Brutto(CDbl(dtTetel.Rows(nT)("Tétel nettó egységár")), CDbl(dtTetel.Rows(nT)("ÁFA kulcs")))
            ' With lNullaArral set, every price and value printed for the row becomes 0, while the
            ' layout and heights stay the same.
            Dim cEgysegArBrutto As String = Format(IIf(lNullaArral, 0, nYegysegarBrutto), cNumFormatXtizedes)
            nY0 = CInt(Math.Max(nY0, p.SzovegNyomtatY_Oszlopba(Format(IIf(lNullaArral, 0, dtTetel.Rows(nT)("Tétel nettó egységár")), cNumFormatXtizedes) & vbNewLine & cEgysegArBrutto, fntTetelFont, brushCimkekEsAdatok, 4, nMaxY, g, HorizontalAlignment.Right, aOszlopok, False, False, Nothing).Height))
        Else
            nY0 = CInt(Math.Max(nY0, p.SzovegNyomtatY_Oszlopba(Format(IIf(lNullaArral, 0, dtTetel.Rows(nT)("Tétel nettó egységár")), cNumFormatXtizedes), fntTetelFont, brushCimkekEsAdatok, 4, nMaxY, g, HorizontalAlignment.Right, aOszlopok, False, False, Nothing).Height))
        End If

        ' Same stacking rule as the name: the secondary VAT name is added only when it differs
        ' from the primary, is non-blank, and a second language is set.
        nY2 = CInt(p.SzovegNyomtatY_Oszlopba(dtTetel.Rows(nT)("ÁFA neve elsődleges"), fntTetelFont, brushCimkekEsAdatok, 5, nMaxY, g, HorizontalAlignment.Left, aOszlopok, False, False, Nothing).Height)
        If Trim(dtTetel.Rows(nT)("ÁFA neve elsődleges")) <> pt.Strim(dtTetel.Rows(nT)("ÁFA neve másodlagos"), "", False) And pt.Strim(dtTetel.Rows(nT)("ÁFA neve másodlagos"), "", False) <> "" And pt.cT_Nyelv2 <> "" Then nY2 = CInt(nY2 + p.SzovegNyomtatY_Oszlopba(pt.Strim(dtTetel.Rows(nT)("ÁFA neve másodlagos"), "", False), p.fntAlapertelmezettKicsiDolt, brushCimkekEsAdatok, 5, CInt(IIf(nMaxY = -1, -1, nMaxY + nY2)), g, HorizontalAlignment.Left, aOszlopok, False, False, Nothing).Height)
        nY0 = Math.Max(nY0, nY2)

        ' Columns 6 to 8 hold the net, VAT and gross line totals, right-aligned with cNumFormat.
        nY0 = CInt(Math.Max(nY0, p.SzovegNyomtatY_Oszlopba(Format(IIf(lNullaArral, 0, dtTetel.Rows(nT)("Tétel nettó érték")), cNumFormat), fntTetelFont, brushCimkekEsAdatok, 6, nMaxY, g, HorizontalAlignment.Right, aOszlopok, False, False, Nothing).Height))
        nY0 = CInt(Math.Max(nY0, p.SzovegNyomtatY_Oszlopba(Format(IIf(lNullaArral, 0, dtTetel.Rows(nT)("Tétel ÁFA érték")), cNumFormat), fntTetelFont, brushCimkekEsAdatok, 7, nMaxY, g, HorizontalAlignment.Right, aOszlopok, False, False, Nothing).Height))
        nY0 = CInt(Math.Max(nY0, p.SzovegNyomtatY_Oszlopba(Format(IIf(lNullaArral, 0, dtTetel.Rows(nT)("Tétel bruttó érték")), cNumFormat), fntTetelFont, brushCimkekEsAdatok, 8, nMaxY, g, HorizontalAlignment.Right, aOszlopok, False, False, Nothing).Height))

        ' From here on, extra lines span the print width below the columns. Each is measured with
        ' MeasureString whether or not it is drawn, so both modes add the same height.
        If CBool(dtPt_t_bizonylat_tombok.Rows(0)("Cikkszám feltüntetése a bizonylaton")) Then
            Dim s As SizeF
            Dim cCikkszam As String = ""

            ' The partner code comes first and the own code follows in parentheses when both exist
            ' and differ, for example "A1 (B2)". Without a partner code the result is just "B2".
            ' When they are equal, only "A1" is shown.
            If pt.Strim(dtTetel.Rows(nT)("Partner oldali cikkszám"), "", False) <> "" Then cCikkszam = pt.Strim(dtTetel.Rows(nT)("Partner oldali cikkszám"), "", False)
            If pt.Strim(dtTetel.Rows(nT)("Cikkszám"), "", False) <> "" And pt.Strim(dtTetel.Rows(nT)("Cikkszám"), "", False) <> pt.Strim(dtTetel.Rows(nT)("Partner oldali cikkszám"), "", False) Then
                If pt.Strim(dtTetel.Rows(nT)("Partner oldali cikkszám"), "", False) <> "" Then
                    cCikkszam &= " ("
                End If
                cCikkszam &= pt.Strim(dtTetel.Rows(nT)("Cikkszám"), "", False)
                If pt.Strim(dtTetel.Rows(nT)("Partner oldali cikkszám"), "", False) <> "" Then
                    cCikkszam &= ")"
                End If
            End If
            s = g.MeasureString(cCikkszam, fntTetelFont, p.nNyomtatasSzelesseg)

            If nMaxY <> -1 Then p.SzovegNyomtatY(cCikkszam, fntTetelFont, brushCimkekEsAdatok, nMaxY + nY0, g, HorizontalAlignment.Left, 1, 1, False, False)
            nY0 = CInt(nY0 + s.Height)
        End If

        ' The shelf location is looked up only for rows with a positive source warehouse id. The
        ' line is added only when the lookup returns exactly one non-blank value.
        If pt.BVal(dtPt_t_bizonylat_tombok.Rows(0)("Polchely nyomtatása")) And pt.Sval(dtTetel.Rows(nT)("Forrás pt_t_raktarak_id")) > 0 Then
            Dim dt As DataTable = pt.SQL.Sql2DataTable("SELECT [Polchely] FROM pt_v_raktar_keszlet WHERE [pt_t_tetel_id]=" & pt.Sval(dtTetel.Rows(nT)("pt_t_tetel_id")) & " AND [pt_t_raktarak_id]=" & pt.Sval(dtTetel.Rows(nT)("Forrás pt_t_raktarak_id")) & " " &
                                                       "LIMIT 1", False, Nothing)
            If dt.Rows.Count = 1 Then
                If pt.Strim(dt.Rows(0)("Polchely"), "", False) <> "" Then
                    Dim s2 As SizeF
                    s2 = g.MeasureString("Polchely: " & pt.Strim(dt.Rows(0)("Polchely"), "", False), fntTetelFont, p.nNyomtatasSzelesseg)
                    If nMaxY <> -1 Then p.SzovegNyomtatY("Polchely: " & pt.Strim(dt.Rows(0)("Polchely"), "", False), fntTetelFont, brushCimkekEsAdatok, nMaxY + nY0, g, HorizontalAlignment.Left, 1, 1, False, False)
                    nY0 = CInt(nY0 + s2.Height)
                End If
            End If
        End If

        If pt.BVal(dtPt_t_bizonylat_tombok.Rows(0)("Gyári szám nyomtatása")) Then
            ' Serial numbers are printed only for quantities strictly between -5 and 5, so rows of
            ' 5 or more units never show them.
            If dtTetel.Rows(nT)("Mennyiség") > -5 And dtTetel.Rows(nT)("Mennyiség") < 5 And pt.Strim(dtTetel.Rows(nT)("Gyári számok"), "", False) <> "" Then
                Dim s3 As SizeF
                s3 = g.MeasureString(pt.Strim(dtTetel.Rows(nT)("Gyári számok"), "", False), fntTetelFont, p.nNyomtatasSzelesseg)
                If nMaxY <> -1 Then p.SzovegNyomtatY(pt.Strim(dtTetel.Rows(nT)("Gyári számok"), "", False), fntTetelFont, brushCimkekEsAdatok, nMaxY + nY0, g, HorizontalAlignment.Left, 1, 1, False, False)
                nY0 = CInt(nY0 + s3.Height)
            End If
        End If

        Dim cAdditionalInfo As String = ""

        ' Newline-separated codes are joined with ", ", for example "X" CRLF "Y" becomes "X, Y". A
        ' trailing ", " is trimmed before the final period is added.
        If pt.Strim(dtTetel.Rows(nT)("Adattörlő kódok"), "", False) <> "" Then
            Dim cAdattorloKodok As String = Trim(Replace(dtTetel.Rows(nT)("Adattörlő kódok"), vbNewLine, ", "))
            If pt.SRight(cAdattorloKodok, 2) = ", " Then cAdattorloKodok = pt.SLeft(cAdattorloKodok, cAdattorloKodok.Length - 2)
            cAdditionalInfo &= "Adattörlő kód(ok): " & cAdattorloKodok & "." & vbNewLine
        End If

        ' Requires module 40. Years of 1 or less print nothing; years of 9998 and above print a
        ' blank "LD:____.__.__" placeholder instead of the date.
        If pt.BVal(dtPt_t_bizonylat_tombok.Rows(0)("Lejárati dátum nyomtatása")) And pt.VanIlyenModul(40, False) Then
            If Not IsDBNull(dtTetel.Rows(nT)("Lejárati dátum")) Then
                If Year(dtTetel.Rows(nT)("Lejárati dátum")) > 1 Then
                    If Year(dtTetel.Rows(nT)("Lejárati dátum")) < 9998 Then
                        cAdditionalInfo &= "LD:" & Format(dtTetel.Rows(nT)("Lejárati dátum"), "yyyy.MM.dd")
                    Else
                        cAdditionalInfo &= "LD:____.__.__"
                    End If
                End If
                If pt.Strim(dtTetel.Rows(nT)("LOT szám"), "", False) <> "" Then
                    cAdditionalInfo += " - LOT: " & dtTetel.Rows(nT)("LOT szám")
                End If
            End If
        End If

        If pt.BVal(dtPt_t_bizonylat_tombok.Rows(0)("LOT szám nyomtatása")) And pt.VanIlyenModul(40, False) Then
            If pt.Strim(dtTetel.Rows(nT)("LOT szám"), "", False) <> "" Then
                cAdditionalInfo &= " LOT:" & pt.Strim(dtTetel.Rows(nT)("LOT szám"), "", False)
                cAdditionalInfo = pt.Strim(cAdditionalInfo, "", False)
            End If
        End If

        ' The EDI code needs module 100 and the print option. It is joined with " - " only when
        ' earlier info exists, so it never starts with a separator.
        If pt.VanIlyenModul(100, False) Then
            If dtPt_t_bizonylat_tombok.Rows(0)("EDI kódok nyomtatása") And pt.Strim(dtTetel.Rows(nT)("EDI kód"), "", False) <> "" Then
                If cAdditionalInfo <> "" Then
                    cAdditionalInfo &= " - "
                End If
                cAdditionalInfo &= pt.Strim(dtTetel.Rows(nT)("EDI kód"), "", False)
            End If
        End If

        ' The remark is placed before the collected info and passed through SokEnterKidobalasa.
        ' The block is drawn at X = nY1 with width reduced by nY1. Four extra units separate it
        ' from the next line.
        If cAdditionalInfo <> "" Or pt.Strim(dtTetel.Rows(nT)("Megjegyzés"), "", False) <> "" Then
            cAdditionalInfo = SokEnterKidobalasa(pt.Strim(dtTetel.Rows(nT)("Megjegyzés"), "", False) & " " & cAdditionalInfo)

            Dim s As SizeF
            s = g.MeasureString(cAdditionalInfo, fntTetelFont, p.nNyomtatasSzelesseg - nY1)

            If nMaxY <> -1 Then
                p.SzovegNyomtatXY(cAdditionalInfo, fntTetelFont, brushCimkekEsAdatok, nY1, nMaxY + nY0, g, HorizontalAlignment.Left, False, p.nNyomtatasSzelesseg - nY1, False, False)
            End If
            nY0 = CInt(nY0 + (s.Height + 4))
        End If

        ' The discount text uses the same indent, width and 4-unit spacing as the remark block
        ' above.
        If pt.Strim(dtTetel.Rows(nT)("Kedvezmény szövege"), "", False) <> "" Then
            Dim s As SizeF
            s = g.MeasureString(CStr(dtTetel.Rows(nT)("Kedvezmény szövege")), fntTetelFont, p.nNyomtatasSzelesseg - nY1)

            If nMaxY <> -1 Then
                p.SzovegNyomtatXY(CStr(dtTetel.Rows(nT)("Kedvezmény szövege")), fntTetelFont, brushCimkekEsAdatok, nY1, nMaxY + nY0, g, HorizontalAlignment.Left, False, p.nNyomtatasSzelesseg - nY1, False, False)
            End If
            nY0 = CInt(nY0 + (s.Height + 4))
        End If

        ' The total is the tallest column plus every stacked extra line and spacing added after
        ' it.
        TetelSorNyomtatasaVagyMerese = nY0
    End Function

    ''' <summary>
    ''' Prints "label value" at (nX, nY) only when the trimmed value is non-empty. It returns the
    ''' text height, or 0 when nothing is printed, so adding the result to a running Y leaves that Y
    ''' unchanged for empty values.
    ''' </summary>
    Public Function NyomtatHaNemUres(ByVal cCimke As String, ByVal cValue As String, ByVal nX As Integer, ByVal nY As Integer, ByVal fnt As Font, ByRef g As Graphics) As Integer
        If pt.Strim(cValue, "", False) <> "" Then
            p.SzovegNyomtatXY(cCimke & " " & cValue, fnt, brushCimkekEsAdatok, nX, nY, g, HorizontalAlignment.Left, False, 0.0F, False, False)
            ' The height is measured on label and value joined without the space. It is a
            ' single-line measure with no width limit.
            NyomtatHaNemUres = CInt(g.MeasureString(cCimke & cValue, fnt).Height)
        Else
            NyomtatHaNemUres = 0
        End If
    End Function

End Module
