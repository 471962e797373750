Module pt_pos_nyomtat
    Private cP As cls_PosNyomtato_VB6
    Private dtPt_v_pzt_nyugta_fejlec As DataTable
    Public Sub FejlecNyomtatas(Optional ByVal lAdoszamNyomtatas As Boolean = False)
        cP.AlignCenter()

        ' The logo is skipped entirely when the header row's flag is set; only row 0 is read,
        ' because the header table holds at most one row.
        If Not dtPt_v_pzt_nyugta_fejlec.Rows(0)("Ne nyomtasson semmilyen logót") Then
            'pt_t_penztargep id-ja alapján:
            Dim cFajlnev As String = ""
            ' The logo is looked up first on the cash register record identified by the header
            ' row's register id.
            cFajlnev = pt.SelectFile2DatabaseField("pt_t_penztargep", "Logo fájl tartalma", CInt(dtPt_v_pzt_nyugta_fejlec.Rows(0)("pt_t_penztargep_id")))

            'Ha a penztangeprol nem szerepel logofajl, nezzunk az altalanos beallitasoknal:
            If cFajlnev = "" Then cFajlnev = pt.LogoFileNevenekBeolvasasa(pt.drPt_t_cegadatok("id"))

            ' Nothing is printed when neither the cash register nor the company settings provide a
            ' logo file name.
            If cFajlnev <> "" Then
                cP.RTL = False
                cP.PrintLogo(cFajlnev)
            End If
        End If

        cP.Bold = True

        ' Leaves a gap one "X" line high before the company name; CurrentY moves by the height
        ' that WriteLine or GetSize reports.
        cP.oPrinter.CurrentY += cP.GetSize("X").Height

        cP.oPrinter.CurrentY += cP.WriteLine(pt.CegAlapAdatok.cNev, False).Height
        cP.Bold = False
        ' Builds the address from postcode, town and street, joined by a space and a comma.
        Dim cSzekhelyCimSora As String = pt.Strim(pt.CegAlapAdatok.cSzekhelyIranyitoszam, "", False) & " " & pt.Strim(pt.CegAlapAdatok.cSzekhelyHelyseg, "", False) & ", " & pt.Strim(pt.CegAlapAdatok.cSzekhelyCim, "", False)

        If cSzekhelyCimSora <> "" Then
            cP.NormalFont()
            cP.AlignCenter()
            cP.WriteText(cSzekhelyCimSora, True, -1)
        End If

        ' The tax number line is printed only on request; PosNyugtaNyomtat always passes True.
        If lAdoszamNyomtatas Then
            cP.oPrinter.CurrentY += cP.WriteLine(pt.CegAlapAdatok.cAdoszam, False).Height
        End If

        cP.oPrinter.CurrentY += cP.GetSize("X").Height
    End Sub
    Public Sub PosNyugtaNyomtat(cNyugtaSorszama As String,
                                Optional lElonezet As Boolean = False)

        ' The busy indicator is switched on here and switched off again on both exits, the early
        ' one for an unknown number and the normal end.
        pt.Dolgozom(pt.frm_Main_ref, True)

        Dim cSql As String = "SELECT " &
             "[Tétel megnevezés],[Mennyiség],[Mértékegység],[Bruttó érték],[Összesítő zárószövege]," &
             "[Nyugta kelt],[Nyugta sorszám],[Ne nyomtasson vonalkódot a végére],[Pénztárgép elnevezése]," &
             "[pt_t_penztargep_id]," &
             "[Ne nyomtasson semmilyen logót] " &
             "FROM pt_v_pzt_nyugta " &
             "WHERE [Nyugta sorszám]='" & pt.SqlT(cNyugtaSorszama, -1, -1) & "' ORDER BY [Sorrend],[id]"
        Dim dtPt_v_pzt_nyugta As DataTable = pt.SQL.Sql2DataTable(cSql, False, Nothing)

        ' With no rows there is nothing to print, so it warns and returns before any printer
        ' object is created.
        If dtPt_v_pzt_nyugta.Rows.Count = 0 Then
            pt_MsgBox.MsgBox("Nyugta nyomtatása nem lehetséges mert nincs ilyen sorszám: " &
                      cNyugtaSorszama, vbExclamation, Nothing)
            pt.Dolgozom(pt.frm_Main_ref, False)
            Exit Sub
        End If
        ' The same query limited to one row becomes the header table that FejlecNyomtatas reads,
        ' so it must be assigned before that call.
        dtPt_v_pzt_nyugta_fejlec = pt.SQL.Sql2DataTable(cSql & " LIMIT 1", False, Nothing)

        ' Receipt-wide values are taken from the first item row, since every row shares the same
        ' receipt number.
        Dim cNyugtaSorszama2 As String = CStr(dtPt_v_pzt_nyugta.Rows(0)("Nyugta sorszám"))
        Dim dNyugtaKelt As Date = CDate(dtPt_v_pzt_nyugta.Rows(0)("Nyugta kelt"))
        Dim lNeNyomtassonVonalkodot = CBool(dtPt_v_pzt_nyugta.Rows(0)("Ne nyomtasson vonalkódot a végére"))
        Dim cPos = CStr(dtPt_v_pzt_nyugta.Rows(0)("Pénztárgép elnevezése"))

        ' The printer is picked from a stored setting, and lElonezet is passed through for
        ' preview.
        cP = New cls_PosNyomtato_VB6(pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_reg_cmb_POS_Nyomtato", ""), lElonezet)

        cP.oPrinter.CurrentX = 0
        cP.oPrinter.CurrentY = 0

        cP.BigFont()
        cP.AlignCenter()
        cP.oPrinter.CurrentY += cP.WriteLine("VÁSÁRLÁSI RÉSZLETEZŐ", False).Height
        cP.NormalFont()
        ' Doubling the reported height leaves a blank line after the subtitle.
        cP.oPrinter.CurrentY += cP.WriteLine("nem adóügyi bizonylat", False).Height * 2
        cP.NormalFont()

        FejlecNyomtatas(True)

        'Oszloptömb amiben az utolsónál csak az értéket kell meghagyni:
        ' 1. megnevezés
        ' 2. mennyiség
        ' 3. értékesítési egység (mértékegység) 
        ' 4. bruttó ár 
        Dim aOszloptomb() As Single = {100, 12, 12, 20}
        Dim nIndex As Integer

        'Az elsőből kivonok mindehgyiket a 3-ig
        For nIndex = 1 To UBound(aOszloptomb)
            ' Turns the first entry into what remains after the other columns: 100-12-12-20 = 56,
            ' so Asum gives 56 for index 0 and 68 for index 1, in percent of the printer width.
            aOszloptomb(0) -= aOszloptomb(nIndex)
        Next

        cP.NormalFont()

        cP.Bold = True

        'Megnevezés
        cP.oPrinter.CurrentX = 0
        cP.WriteChars("Megnevezés")

        'Mennyiség
        cP.oPrinter.CurrentX = cP.nWidth * (Asum(aOszloptomb, 1) / 100) - cP.GetSize("Menny.").Width
        cP.WriteChars("Mennyiség")

        'Bruttó érték:
        cP.oPrinter.CurrentX = cP.nWidth - cP.GetSize("Bruttó").Width
        cP.WriteChars("Bruttó")

        cP.oPrinter.CurrentY += cP.GetSize("X").Height

        cP.oPrinter.CurrentY += cP.DrawLine(False, 2)

        Dim aTomb() As String
        Dim i As Integer = 0
        Dim i2 As Integer
        Dim lElsostring As Boolean

        cP.Bold = False
        Dim cTetelMegnevezes() As String
        Dim j As Integer
        Dim k As Integer

        Dim nBaloldaliXKoordináta As Integer
        Dim cMennyiseg As String
        For i = 0 To dtPt_v_pzt_nyugta.Rows.Count - 1
            cP.oPrinter.CurrentX = 0
            ' The item name is split on spaces so it can be wrapped word by word.
            cTetelMegnevezes = Split(pt.Strim(dtPt_v_pzt_nyugta.Rows(i)("Tétel megnevezés"), "", False), " ")
            ReDim aTomb(0)
            'A j a tömbben lévő string index értéke
            j = 0
            aTomb(0) = ""
            For k = 0 To UBound(cTetelMegnevezes)
                ' Words are added to the current line while its length plus the word plus one
                ' space stays under 48. For example, a 40-character line and a 7-character word
                ' give 48, so the word starts a new line. A single word longer than that still
                ' goes on its own line uncut.
                If aTomb(UBound(aTomb)).Length + cTetelMegnevezes(k).Length + 1 < 48 Then
                    aTomb(UBound(aTomb)) += " " & cTetelMegnevezes(k)
                    aTomb(UBound(aTomb)) = pt.Strim(aTomb(UBound(aTomb)), "", False)
                Else
                    ReDim Preserve aTomb(UBound(aTomb) + 1)
                    aTomb(UBound(aTomb)) = cTetelMegnevezes(k)
                End If
            Next

            For i2 = 0 To UBound(aTomb)
                lElsostring = False
                ' Only lines longer than 27 characters are passed with True as the second
                ' WriteText argument.
                If aTomb(i2).Length > 27 Then lElsostring = True
                cP.WriteText(aTomb(i2), lElsostring, 0)
            Next

            nBaloldaliXKoordináta = cP.nWidth * (Asum(aOszloptomb, 0) / 100)

            ' Whole quantities such as 3 take the first PadSzam form, and fractional ones such as
            ' 1.5 take the second.
            If pt.SRound(dtPt_v_pzt_nyugta.Rows(i)("Mennyiség"), 0) = dtPt_v_pzt_nyugta.Rows(i)("Mennyiség") Then
                cMennyiseg = pt.PadSzam(dtPt_v_pzt_nyugta.Rows(i)("Mennyiség"), 5, False, 2)
            Else
                cMennyiseg = pt.PadSzam(dtPt_v_pzt_nyugta.Rows(i)("Mennyiség"), 5, True, 1)
            End If
            cMennyiseg = Trim(cMennyiseg)

            ' Right-aligns the quantity on the 68% edge, so the unit written next starts exactly
            ' there.
            cP.oPrinter.CurrentX = cP.nWidth * (Asum(aOszloptomb, 1) / 100) - cP.GetSize(cMennyiseg).Width

            cP.WriteChars(cMennyiseg)

            'Mennyiségi egység
            cP.oPrinter.CurrentX = cP.nWidth * (Asum(aOszloptomb, 1) / 100)
            cP.WriteChars(dtPt_v_pzt_nyugta.Rows(i)("Mértékegység"))


            Dim cBrutto As String = pt.PadSzam(dtPt_v_pzt_nyugta.Rows(i)("Bruttó érték"), 8, False, 2)


            ' Unused # places in the grouping pattern leave leading spaces, which the following
            ' Trim removes before right-alignment.
            cBrutto = Format(pt.Sval(cBrutto), "### ### ### ##0")

            cBrutto = Trim(cBrutto)

            cP.oPrinter.CurrentX = cP.nWidth - cP.GetSize(cBrutto).Width
            cP.WriteChars(cBrutto)

            cP.oPrinter.CurrentY += cP.GetSize("X").Height

        Next
        cP.DrawLine(True, 2)

        'Levont kedvezmény lekérése
        If Not pt.BVal(pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_reg_chk_PosNyomtato_neNyomtassaKiKedvezmenyt", "")) Then

            ' Reuses the table variable for the totals, because the item rows are no longer
            ' needed.
            dtPt_v_pzt_nyugta = pt.SQL.Sql2DataTable("SELECT " &
                         "SUM([Bruttó érték]) AS [Bruttó érték], " &
                         "SUM([Levont kedvezmény bruttó érték]) AS [Levont kedvezmény bruttó érték] " &
                         " " &
                         "FROM pt_v_pzt_nyugta " &
                         "WHERE [Nyugta sorszám]='" & pt.SqlT(cNyugtaSorszama, -1, -1) & "' " &
                         "" &
                         "", False, Nothing)

            If dtPt_v_pzt_nyugta.Rows.Count = 1 Then
                ' The discount block is printed only when the summed discount is positive, and it
                ' is shown as a negative amount.
                If pt.Sval(dtPt_v_pzt_nyugta.Rows(0)("Levont kedvezmény bruttó érték")) > 0 Then
                    Dim dLevont As Double
                    dLevont = pt.SRound(dtPt_v_pzt_nyugta.Rows(0)("Levont kedvezmény bruttó érték"), 0)

                    Dim nGen As Integer = pt.SRound(dtPt_v_pzt_nyugta.Rows(0)("Bruttó érték"), 0) + dLevont
                    cMennyiseg = "Levont kedvezmény összesen"
                    cP.oPrinter.CurrentX = 0
                    cP.WriteChars(cMennyiseg)
                    Dim cKedvezmenyX = "-" & pt.Strim(Format(dLevont, "### ### ### ##0"), "", False)
                    cP.oPrinter.CurrentX = cP.nWidth - cP.GetSize(cKedvezmenyX).Width
                    cP.WriteChars(cKedvezmenyX)
                    cP.oPrinter.CurrentY += cP.GetSize("X").Height
                    cP.oPrinter.CurrentY += cP.DrawLine(False, 2)
                End If
            End If

        End If

        Dim nArS As Integer = 0

        ' Groups the receipt by VAT name and closing text, so each VAT rate gets its own subtotal
        ' line.
        dtPt_v_pzt_nyugta = pt.SQL.Sql2DataTable("SELECT " &
                         "SUM([Bruttó érték]) AS [Bruttó érték]," &
                         "[ÁFA neve]," &
                         "[Összesítő zárószövege]," &
                         "'HUF' AS [Pénznem] " &
                         "FROM pt_v_pzt_nyugta " &
                         "WHERE [Nyugta sorszám]='" & pt.SqlT(cNyugtaSorszama, -1, -1) & "' " &
                         "GROUP BY [ÁFA neve],[Összesítő zárószövege],[Pénznem] " &
                         "", False, Nothing)

        cP.Bold = True
        For i = 0 To dtPt_v_pzt_nyugta.Rows.Count - 1

            cP.oPrinter.CurrentX = 0
            cMennyiseg = "ÁFA gyűjtő " & dtPt_v_pzt_nyugta.Rows(i)("ÁFA neve")
            cP.WriteChars(cMennyiseg)

            Dim cAfatartalom As String = Trim(Format(pt.SRound(dtPt_v_pzt_nyugta.Rows(i)("Bruttó érték"), 0), "### ### ### ##0"))

            cP.oPrinter.CurrentX = cP.nWidth - cP.GetSize(cAfatartalom).Width
            cP.WriteChars(cAfatartalom)
            cP.oPrinter.CurrentY += cP.GetSize("X").Height

            ' The payable total adds up each group's SRound value, not the SRound of the grand
            ' total, so it always equals the sum of the printed subtotal lines.
            nArS += pt.SRound(dtPt_v_pzt_nyugta.Rows(i)("Bruttó érték"), 0)
        Next
        cP.Bold = False

        cP.oPrinter.CurrentX = 0
        cP.oPrinter.CurrentY += cP.DrawLine(False, 2)

        cP.Bold = True
        cP.oPrinter.CurrentX = 0
        cP.BigFont()
        cMennyiseg = "FIZETENDŐ:"
        cP.WriteChars(cMennyiseg)

        ' Row 0 exists here because the same receipt number already returned item rows earlier;
        ' the currency is the constant from the query.
        cMennyiseg = Trim(Format(nArS, "### ### ### ##0")) & " " & dtPt_v_pzt_nyugta.Rows(0)("Pénznem")
        cP.oPrinter.CurrentX = cP.nWidth - cP.GetSize(cMennyiseg).Width
        cP.WriteChars(cMennyiseg)

        cP.oPrinter.CurrentY += cP.GetSize("X").Height
        cP.oPrinter.CurrentX = 0
        cP.NormalFont()
        cMennyiseg = ""

        ' Closing text comes from the first group only, and it is printed centered between blank
        ' lines when it is not empty.
        cMennyiseg = pt.Strim(dtPt_v_pzt_nyugta.Rows(0)("Összesítő zárószövege"), "", False)

        If cMennyiseg <> "" Then
            cP.Bold = False
            cP.AlignCenter()
            cP.WriteText("", True, -1)
            cP.WriteText(cMennyiseg, True, -1)
            cP.WriteText("", True, -1)
        End If
        '=========================================================================================
        '=========================================================================================
        '                                    LÁBLÉC
        '=========================================================================================
        '=========================================================================================
        cMennyiseg = ""

        ' The barcode encodes the receipt number at 600 by 100 and is skipped when the receipt's
        ' flag says so.
        If Not lNeNyomtassonVonalkodot Then
            'Barcode:
            Dim iImage As Image = pt_vonalkod.Bc2Code128x(cNyugtaSorszama2, 600, 100, True, True)
            cP.PrintImage("", iImage)
        End If

        cP.WriteLine(Format(dNyugtaKelt, "yyyy.MM.dd HH:mm") & " / " & cNyugtaSorszama2, True)

        cP.WriteLine("", True)

        cP.Lablec()

        ' Cutting and ending the document come last, after every line has been written.
        cP.CutPaper()
        cP.EndDoc()

        pt.Dolgozom(pt.frm_Main_ref, False)
        Exit Sub

    End Sub
    Sub Lablec()

        cP.oPrinter.CurrentY += cP.DrawLine(False, 2)

        cP.WriteLine("(C) ZaldaVik MOST - " & pt.Verzio3(), False)

        cP.WriteLine("", False)

    End Sub
    ''' <summary>
    ''' Returns the sum of elements 0 through nIndex inclusive, so an index past the array's upper
    ''' bound raises an error.
    ''' </summary>
    Function Asum(ByVal aTomb() As Single, ByVal nIndex As Integer) As Single
        Dim i As Integer
        asum = 0

        For i = 0 To nIndex
            asum += aTomb(i)
        Next

    End Function
End Module
