''' <summary>
''' Prints a purchase voucher and supplies numbers for new ones. BizonylatNyomtatasa reads the
''' voucher's item rows and takes header fields from the first of them. It turns those fields into a
''' label/value array, adds the buyer's bank details when present, and builds footer text with the
''' copy number. It then hands the item query, labels and footer to Sql2Print.
''' KovetkezoBizonylatSzam builds the next serial number for a numbering pad from the pad's prefix,
''' first number and suffix, plus the count of vouchers already numbered on that pad.
''' </summary>
Module pt_vetelijegy

    Public Sub BizonylatNyomtatasa(
          ByVal nPt_vetelijegy_fej_id As Integer,
          ByVal nPeldanySorszama As Integer,
          Optional ByVal lAzonnalNyomtassa As Boolean = False)

        ' The item query is handed unrun to Sql2Print; ORDER BY [id] keeps the lines in entry
        ' order.
        Dim cSql As String = ""
        cSql &= "SELECT [Megnevezés],"
        cSql &= "[Tétel megjegyzés],"
        cSql &= "[Nettó egységár],"
        cSql &= "[Mennyiség],"
        cSql &= "[Mértékegység],"
        cSql &= "[Nettó érték] "
        cSql &= "FROM pt_v_vetelijegy_tetel "
        cSql &= "WHERE [pt_vetelijegy_fej_id]=" & nPt_vetelijegy_fej_id & " "
        cSql &= "ORDER BY [id] "

        Dim str_CimkeAdattal() As cls_printing.str_CimkeAdattal = Nothing

        ' Header fields are read from the first item row of the view, so the view is expected to
        ' repeat header columns on every item row.
        Dim dtFej As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_v_vetelijegy_tetel WHERE [pt_vetelijegy_fej_id]=" & nPt_vetelijegy_fej_id & " LIMIT 1")
        ' The total is computed from the base item table as unit price times quantity. It is used
        ' only for the amount in words.
        Dim dtOsszesen As DataTable = SQL.Sql2DataTable("SELECT SUM([Nettó egységár]*[Mennyiség]) FROM pt_vetelijegy_tetel WHERE [pt_vetelijegy_fej_id]=" & nPt_vetelijegy_fej_id)

        'bizonylat sorszáma
        ReDim Preserve str_CimkeAdattal(SUBound(str_CimkeAdattal) + 1)
        str_CimkeAdattal(UBound(str_CimkeAdattal)).cCimke = "Sorszám"

        Dim cBizonylatSzama As String
        ' A voucher still numbered TMP prints with a preview label, but the raw TMP serial is
        ' still passed to Sql2Print.
        If dtFej.Rows(0)("Bizonylat sorszáma") = "TMP" Then
            cBizonylatSzama = "ELŐNÉZET"
        Else
            cBizonylatSzama = dtFej.Rows(0)("Bizonylat sorszáma")
        End If
        str_CimkeAdattal(UBound(str_CimkeAdattal)).cErtek = cBizonylatSzama
        str_CimkeAdattal(UBound(str_CimkeAdattal)).lKiemelt = True

        'kelt
        ReDim Preserve str_CimkeAdattal(SUBound(str_CimkeAdattal) + 1)
        str_CimkeAdattal(UBound(str_CimkeAdattal)).cCimke = "Kelt"
        str_CimkeAdattal(UBound(str_CimkeAdattal)).cErtek = Format(dtFej.Rows(0)("Kelt"), "yyyy.MM.dd")

        'pénznem
        ReDim Preserve str_CimkeAdattal(SUBound(str_CimkeAdattal) + 1)
        str_CimkeAdattal(UBound(str_CimkeAdattal)).cCimke = "Pénznem"
        str_CimkeAdattal(UBound(str_CimkeAdattal)).cErtek = dtFej.Rows(0)("Pénznem")

        'fizetési mód
        ReDim Preserve str_CimkeAdattal(SUBound(str_CimkeAdattal) + 1)
        str_CimkeAdattal(UBound(str_CimkeAdattal)).cCimke = "Fizetési mód"
        str_CimkeAdattal(UBound(str_CimkeAdattal)).cErtek = Strim(dtFej.Rows(0)("Fizetési mód"))

        'eladó neve és címe
        ReDim Preserve str_CimkeAdattal(SUBound(str_CimkeAdattal) + 1)
        str_CimkeAdattal(UBound(str_CimkeAdattal)).cCimke = "Eladó neve és címe"
        str_CimkeAdattal(UBound(str_CimkeAdattal)).cErtek = dtFej.Rows(0)("Számlázási név") & vbCrLf
        str_CimkeAdattal(UBound(str_CimkeAdattal)).cErtek &= dtFej.Rows(0)("Számlázási irányítószám") & " " & dtFej.Rows(0)("Számlázási település") & ", " & dtFej.Rows(0)("Számlázási cím")

        'ügyfél adatai
        Dim dtUgyfel As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_t_ugyfel WHERE [id]=" & dtFej.Rows(0)("pt_t_ugyfel_id") & " LIMIT 1")

        ' When the customer has any bank account, SWIFT or IBAN value, each one is appended on its
        ' own line. The entry it joins is the last one added, the seller name and address, and
        ' that entry's label is changed.
        If dtUgyfel.Rows.Count = 1 Then
            Dim cFelsorol As String = ""
            If Strim(dtUgyfel.Rows(0)("Ügyfél bankszámla száma")) <> "" Then cFelsorol &= vbCrLf & Strim(dtUgyfel.Rows(0)("Ügyfél bankszámla száma"))
            If Strim(dtUgyfel.Rows(0)("Ügyfél bank SWIFT")) <> "" Then cFelsorol &= vbCrLf & Strim(dtUgyfel.Rows(0)("Ügyfél bank SWIFT"))
            If Strim(dtUgyfel.Rows(0)("Ügyfél bank IBAN")) <> "" Then cFelsorol &= vbCrLf & Strim(dtUgyfel.Rows(0)("Ügyfél bank IBAN"))

            If cFelsorol <> "" Then
                str_CimkeAdattal(UBound(str_CimkeAdattal)).cCimke = "Eladó neve, címe és bank"
                str_CimkeAdattal(UBound(str_CimkeAdattal)).cErtek &= cFelsorol
            End If
        End If

        'személyi igazolvány száma
        ReDim Preserve str_CimkeAdattal(SUBound(str_CimkeAdattal) + 1)
        str_CimkeAdattal(UBound(str_CimkeAdattal)).cCimke = "Személyi igazolvány száma"
        str_CimkeAdattal(UBound(str_CimkeAdattal)).cErtek = dtFej.Rows(0)("Személyi igazolvány száma")

        If Strim(dtFej.Rows(0)("Adóazonosító jele")) <> "" Then
            'adóazonosító jele
            ReDim Preserve str_CimkeAdattal(SUBound(str_CimkeAdattal) + 1)
            str_CimkeAdattal(UBound(str_CimkeAdattal)).cCimke = "Adóazonosító jele"
            str_CimkeAdattal(UBound(str_CimkeAdattal)).cErtek = dtFej.Rows(0)("Adóazonosító jele")
        End If

        If Strim(dtFej.Rows(0)("Foglalkozás")) <> "" Then
            'foglalkozás
            ReDim Preserve str_CimkeAdattal(SUBound(str_CimkeAdattal) + 1)
            str_CimkeAdattal(UBound(str_CimkeAdattal)).cCimke = "Foglalkozás"
            str_CimkeAdattal(UBound(str_CimkeAdattal)).cErtek = dtFej.Rows(0)("Foglalkozás")
        End If

        'árfolyam
        If Strim(dtFej.Rows(0)("Árfolyam")) <> "1" Then
            ReDim Preserve str_CimkeAdattal(SUBound(str_CimkeAdattal) + 1)
            str_CimkeAdattal(UBound(str_CimkeAdattal)).cCimke = "Árfolyam (" & dtFej.Rows(0)("Pénznem KV") & ")"
            str_CimkeAdattal(UBound(str_CimkeAdattal)).cErtek = Strim(Format(dtFej.Rows(0)("Árfolyam"), "### ### ### ##0.00"))
        End If

        'élőlábbal lévő szöveg meghatározása
        Dim cElolabbal As String = ""
        ' Only HUF totals are written in words. CLng rounds the sum first, so 12345.6 becomes
        ' 12346 before SzamBetuvel.
        If dtFej.Rows(0)("Pénznem") = "HUF" Then cElolabbal &= "azaz " & SzamBetuvel(CLng(dtOsszesen.Rows(0)(0)), 999999) & " " & dtFej.Rows(0)("Pénznem") & "." & vbCrLf
        cElolabbal &= vbCrLf

        ' With nPeldanySorszama = 2, this line ends "ez a(z) 2-példány."
        cElolabbal &= "Ez a bizonylat 2 példányban készült, ez a(z) " & nPeldanySorszama & "-példány." & vbCrLf
        cElolabbal &= vbCrLf
        cElolabbal &= vbCrLf
        cElolabbal &= vbCrLf
        cElolabbal &= dtFej.Rows(0)("Bizonylatzáró szöveg")

        ' The array passed after the footer names the Nettó érték column. The two-name array holds
        ' the Eladó and Vevő captions.
        Sql2Print(cSql, "VÉTELI JEGY", str_CimkeAdattal, cElolabbal, New String() {"Nettó érték"}, False, Nothing, Nothing, False, Nothing, 0, False, Nothing, "", New String() {"Eladó", "Vevő"}, lAzonnalNyomtassa, dtFej.Rows(0)("Bizonylat sorszáma"))

    End Sub

    ''' <summary>
    ''' Callers must give an existing pad id, because row 0 of the pad query is read without a
    ''' check.
    ''' </summary>
    Function KovetkezoBizonylatSorszam(ByVal nPt_t_vetelijegy_tomb_id As Integer) As String

        Dim dtTomb As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_t_vetelijegy_tomb WHERE [id]=" & nPt_t_vetelijegy_tomb_id & " LIMIT 1")

        ' TMP vouchers are excluded, so previews do not use up numbers on the pad.
        Dim dtCount As DataTable = SQL.Sql2DataTableTranzakcioban("SELECT COUNT(*) FROM pt_vetelijegy_fej WHERE pt_t_vetelijegy_tomb_id=" & nPt_t_vetelijegy_tomb_id & " AND [Bizonylat sorszáma]<>'TMP'")

        Dim cKovetkezoBizonylatSzam As String = ""
        cKovetkezoBizonylatSzam &= Strim(dtTomb.Rows(0)("Sorszám előtag"))
        ' The numeric part is the numbered count plus the pad's first number, padded to 8 digits.
        ' For example, first number 1 with 41 numbered gives 42, which becomes 00000042. Values
        ' longer than 8 digits keep only their last 8.
        cKovetkezoBizonylatSzam &= SRight("00000000" & (dtCount.Rows(0)(0) + dtTomb.Rows(0)("Első bizonylat sorszáma")), 8)
        cKovetkezoBizonylatSzam &= Strim(dtTomb.Rows(0)("Sorszám utótag"))

        Return cKovetkezoBizonylatSzam

    End Function

End Module
