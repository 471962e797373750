' Holds the shared state for laying out and printing a document, plus routines that name its PDF,
' e-mail it and size the item table columns. PdfFileNeve builds a lowercase file name from one
' header row: an optional tax-number prefix, the type name, the serial number and the issue date.
' EgyBizonylatKuldeseEmailben has EgyBizonylatNyomtatasa write the PDF to the temp folder, sends
' it, may print a customer copy, then deletes the file. OszlopokMeretezese needs p and
' dtPt_t_bizonylat_tombok to be set first, and it reads the first block row through
' BesorolásiSzámFeltüntetéseBizonylaton.
Partial Module bizonylat_nyomtatas
    ' Bizonylat nyomtatása
    Private Const nM = 5

    Private nY As Integer
    Private nX2 As Integer


    Private g As Drawing.Graphics
    Private p As cls_printing
    Private nRtfOldalakSzama As Integer ' RTF tartalom vizsgálatából adódóan hány oldalból áll
    Private rtf_checkPrint As Integer
    Private lElonezet As Boolean
    Private cLogoFileName As String
    Private imgLablecLogo As Drawing.Image
    Private nEddigSorigNyomtatva As Integer
    Private nGyBrutto As Double
    Private nRtfKarakterKinyomtatva As Integer
    Private nRtfKarakterKinyomtatvaTargy As Integer
    Private oRichTextBox As RichTextBox
    Private lAfaReszeletezoKinyomtatva As Boolean
    Private lOsszesenErtekKinyomtatva As Boolean
    Private lArfolyamInfoKinyomtatva As Boolean
    Private lHelyesbitettErvenytelenitettInfokKinyomtatva As Boolean
    Private cFejlecSzoveg As String
    Private fntTetelcim As Drawing.Font
    Private fntTetelFont As Drawing.Font
    Private fntTetelFontSuly As Drawing.Font
    Private fntTetelMegnevezesFont As Drawing.Font

    Private cNumFormatXtizedes As String
    Dim ny2 As NyomtatasParameterei

    Private dtPt_x_bizonylattipus As DataTable
    Private dtPt_t_bizonylat_tombok As DataTable
    Private dtPt_t_bizonylat_tombok_EID As DataTable
    Private lBizzaroKinyomtatva As Boolean
    Private nPenzTizedesekSzama As Integer

    Private cPaperSize As String = "A4"
    Private nOldal As Integer = 0
    Private lLogoKinyomtatvaCimreszen As Boolean = False
    Private lGerantCsekkNyomtatasa As Boolean = False
    Private nEgyenlegOsszegeCsekkhez As Single = 0.0F
    Private imgLogo As Drawing.Image = Nothing

    ''' <summary>
    ''' Nine column descriptors, indexes 0 to 8. OszlopokMeretezese gives index 0 whatever print
    ''' width the other eight leave.
    ''' </summary>
    Private aOszlopok(8) As cls_printing.str_Oszlop

    Private nFejlecMagassaga As Integer = 0

    Public brushCimkekEsAdatok As Drawing.SolidBrush
    Public brushVonalak As Drawing.SolidBrush
    Public brushHatter As Drawing.SolidBrush

    Private lNullaArral As Boolean = False

    Private fntCsekk10 As New System.Drawing.Font("Arial", 10, FontStyle.Regular)
    Private fntCsekk12 As New System.Drawing.Font("Arial", 12, FontStyle.Regular)

    Private nPeldanyOssz As Integer = 0
    Private nPeldanyAkt As Integer = 0

    ''' <summary>
    ''' Format pattern that groups digits by three with spaces and always shows two decimals.
    ''' </summary>
    Private cNumFormat As String = "### ### ### ##0.00"
    Private cNumFormatMennyiseg As String = "### ### ### ##0.00"

    Private cEredetilegKeskenySzamlaVoltSzovege As String = ""

    ''' <summary>
    ''' Read from settings once, when the module's fields are initialized, with an empty default.
    ''' </summary>
    Private cSulyMertekegysegNeve As String = pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_cmb_SulyMertekegysegNeve", "")
    Private lFeltetelNelkulMasolatLegyen As Boolean = False
    Private dtFej As DataTable = Nothing
    Private dtTetel As DataTable = Nothing
    Private dtPt_t_cegadatok As DataTable = Nothing
    Private nPt_x_bizonylattipus_id As Integer = 0

    Private lEgyNyomtatasiJob As Boolean = True

    ''' <summary>
    ''' Ten parallel slots, indexes 0 to 9, one per VAT rate: net base, rate, gross and name share
    ''' an index.
    ''' </summary>
    Private aAFAgyAlap(9) As Double
    Private aAFAgyKulcs(9) As Double
    Private aAFAgyBrutto(9) As Double
    Private aAFAgyNev() As String = {"", "", "", "", "", "", "", "", "", ""}

    Private nGyNetto As Double = 0
    Private nGyAFA As Double = 0
    Private nGyDarab As Integer = 0

    ''' <summary>
    ''' Expects the header query to return a row; an unknown id fails at Rows(0). The optional ByRef
    ''' arguments return the serial number and customer name to the caller.
    ''' </summary>
    Function PdfFileNeve(nPt_m_bizonylat_fej_id As Integer, Optional ByRef cBizonylatSorszam As String = "", Optional ByRef cUgyfelNeve As String = "", Optional lFileNeveAdoszammalKezdodjon As Boolean = False, Optional lNeTegyen_e_a_vegere As Boolean = False) As String

        Dim iDt As Data.DataTable
        Dim cResult As String = ""

        iDt = pt.SQL.Sql2DataTable("SELECT [Bizonylattípus megnevezése],[Bizonylat sorszám],[Kelt],[Ügyfél neve],[pt_x_bizonylattipus_id],[Nyelv1],[Nyelv2],[NAV Online Számla TransactionID],[Ügyfél adószám],[E-számla] " &
                           "FROM pt_v_m_bizonylat_fej WHERE id=" & nPt_m_bizonylat_fej_id & " LIMIT 1", False, Nothing)

        ' When the flag is set and a tax number exists, the name starts with the tax number and an
        ' underscore.
        If lFileNeveAdoszammalKezdodjon Then
            ' Adószámmal kezdődjön a file neve
            If pt.Strim(iDt.Rows(0).Item("Ügyfél adószám"), "", False) <> "" Then
                cResult &= pt.ErvenyesFileNevben(pt.Strim(iDt.Rows(0).Item("Ügyfél adószám"), "", False), False) & "_"
            End If
        End If

        ' Remembers the prefix so the code can tell whether a translated name was added and can
        ' fall back to it.
        Dim cElotag As String = cResult
        Try
            ' The header's Nyelv1 and Nyelv2 values are used as column names in the looked-up row.
            ' The translation is used only when exactly one row comes back.
            Dim iDtFajtak = pt.t(iDt.Rows(0).Item("Bizonylattípus megnevezése"))
            If iDtFajtak.Rows.Count = 1 Then
                cResult &= "" & pt.Strim(iDtFajtak.Rows(0).Item(iDt.Rows(0).Item("Nyelv1")), "", False)
            End If
            ' cResult still equals the prefix here only when no translated name was added.
            If cResult = cElotag Then
                cResult &= pt.Strim(iDt.Rows(0).Item("Bizonylattípus megnevezése"), "", False)
            Else
                ' A second-language name is appended only after a first-language name was found,
                ' joined by an underscore.
                If pt.Strim(iDt.Rows(0).Item("Nyelv2"), "", False) <> "" Then
                    cResult &= "_" & pt.Strim(iDtFajtak.Rows(0).Item(iDt.Rows(0).Item("Nyelv2")), "", False)
                End If

            End If

        Catch ex As Exception
            ' Any error during translation starts the name over from the prefix and the stored type name.
            cResult = cElotag
            cResult = cResult & pt.Strim(iDt.Rows(0).Item("Bizonylattípus megnevezése"), "", False)

        End Try
        ' Serial and date follow the type name, each after an underscore. A serial such as
        ' "SZ-1/5" later becomes "sz_1_5" once spaces, slashes and hyphens turn into underscores.
        cResult = cResult & "_" & pt.Strim(iDt.Rows(0).Item("Bizonylat sorszám"), "", False)

        cResult = cResult & "_" & Format(iDt.Rows(0).Item("Kelt"), "yyyyMMdd")

        cResult = Replace(cResult, " ", "_")
        cResult = Replace(cResult, "/", "_")
        cResult = Replace(cResult, "-", "_")
        cResult = pt.Eke(LCase(cResult), True)

        ' Lowercased again after pt.Eke so the final name stays lowercase whatever that call
        ' returns.
        cResult = LCase(cResult)
        ' E-invoices get an "_e" suffix before the extension unless the caller suppresses it.
        If iDt.Rows(0).Item("E-számla") And Not lNeTegyen_e_a_vegere Then
            cResult &= "_e"
        End If
        cResult &= ".pdf"

        cBizonylatSorszam = pt.Strim(iDt.Rows(0).Item("Bizonylat sorszám"), "", False)

        cUgyfelNeve = pt.Strim(iDt.Rows(0).Item("Ügyfél neve"), "", False)
        Return cResult

    End Function

    ''' <summary>
    ''' Reads the document's first item row, so a document without items fails at Rows(0). It
    ''' returns whether the PDF was produced, and no mail is sent when it was not.
    ''' </summary>
    Function EgyBizonylatKuldeseEmailben(nPt_m_bizonylat_fej_id As Integer, aEmailTo() As String, Optional lEredeti As Boolean = False, Optional cEmailKiseroszoveg As String = "", Optional lAutomatikusKuldes As Boolean = False, Optional lCsomagolasiOsszesito As Boolean = False, Optional cTargy As String = "", Optional nKurzorPozicioSzovegben As Integer = 0)

        Dim iDt As Data.DataTable = pt.SQL.Sql2DataTable("SELECT [Bizonylat sorszám],[Bizonylattípus megnevezése],[pt_x_bizonylattipus_id],[pt_t_fizetesimod_id] " &
                                                         "FROM pt_v_m_bizonylat_tetel WHERE [pt_m_bizonylat_fej_id]=" & nPt_m_bizonylat_fej_id & " LIMIT 1", False, Nothing)

        ' Temp file name is the type name and serial, with spaces and slashes turned into
        ' underscores. For example "Számla" and "A/12" give "Számla_A_12.pdf" in the temp folder.
        Dim cBizonylatSorszam As String = pt.Strim(iDt.Rows(0).Item("Bizonylattípus megnevezése"), "", False) & " " & pt.Strim(iDt.Rows(0).Item("Bizonylat sorszám"), "", False)
        cBizonylatSorszam = Replace(cBizonylatSorszam, " ", "_")
        cBizonylatSorszam = Replace(cBizonylatSorszam, "/", "_")
        cBizonylatSorszam = IO.Path.GetTempPath() & cBizonylatSorszam & ".pdf"
        Dim iDtKiseroszovegek As Data.DataTable = Nothing

        ' The cover text table is used only when the caller passes no body text. Sorting by
        ' payment method descending with LIMIT 1 prefers a row for this method over the generic
        ' row with 0. With method 3, a row for 3 beats the row for 0.
        If cEmailKiseroszoveg = "" Then
            iDtKiseroszovegek = pt.SQL.Sql2DataTable("SELECT * FROM pt_t_bizonylatkiseroszovegek WHERE pt_x_bizonylattipus_id=" & iDt.Rows(0).Item("pt_x_bizonylattipus_id") & " " &
                                                     "AND ([pt_t_fizetesimod_id]=" & iDt.Rows(0).Item("pt_t_fizetesimod_id") & " " &
                                                     "OR [pt_t_fizetesimod_id]=0) " &
                                                     "ORDER BY [pt_t_fizetesimod_id] DESC " &
                                                     "LIMIT 1", False, Nothing)

            If iDtKiseroszovegek.Rows.Count = 1 Then
                cEmailKiseroszoveg = pt.Rtf2Txt(pt.Sql2Rtf(iDtKiseroszovegek.Rows(0).Item("Szöveg")))
                ' A found text row also replaces any subject the caller passed. The serial number
                ' is added in parentheses.
                cTargy = pt.Strim(iDtKiseroszovegek.Rows(0).Item("Tárgy"), "", False) & " (" & pt.Strim(iDt.Rows(0).Item("Bizonylat sorszám"), "", False) & ")"

            End If
        End If

        ' The PDF is written to the temp path first. If printing fails, no e-mail is sent and the
        ' function returns False.
        Dim lPdfElkeszult As Boolean = EgyBizonylatNyomtatasa(nPt_m_bizonylat_fej_id, Nothing, cBizonylatSorszam, False, lEredeti, False, False, False, False)
        If lPdfElkeszult Then
            ' The fallback subject is built only when neither the caller nor a text row supplied
            ' one.
            If cTargy = "" Then
                cTargy = "Csatolva küldjük " & Trim(iDt.Rows(0).Item("Bizonylat sorszám")) & " sorszámú " & Trim(UCase(iDt.Rows(0).Item("Bizonylattípus megnevezése"))) & " bizonylatot."

            End If

            pt.BizonylatSzallitasiCimenekEmaileenekFelolvasasa(nPt_m_bizonylat_fej_id, aEmailTo)
            pt.EmailKuldesEgy(aEmailTo, cTargy, cEmailKiseroszoveg, cBizonylatSorszam, "pt_t_bizonylatkiseroszovegek", iDt.Rows(0).Item("pt_x_bizonylattipus_id"), False, "", lAutomatikusKuldes, lCsomagolasiOsszesito, nKurzorPozicioSzovegben, "")

            If Not IsNothing(iDtKiseroszovegek) Then
                If iDtKiseroszovegek.Rows.Count = 1 Then
                    ' The customer copy is printed only when a cover text row was loaded here and
                    ' its flag is set. Text supplied by the caller never triggers it.
                    If pt.BVal(iDtKiseroszovegek.Rows(0).Item("Ügyfél példányát nyomtassa is")) Then
                        EgyBizonylatNyomtatasa(nPt_m_bizonylat_fej_id, Nothing, "", False, True, True, False, False, False)
                    End If
                End If
            End If
        End If

        ' Deletion runs whether or not printing succeeded, and any error is ignored.
        Try
            IO.File.Delete(cBizonylatSorszam)
        Catch ex As Exception
        End Try

        Return lPdfElkeszult

    End Function

    ''' <summary>
    ''' Worked example with print width 700: column 2 is 0.125×0.8333×700≈72.9, and columns 4, 6, 7
    ''' and 8 are 87.5 each. Adding the fixed 70, 55 and 31 gives a total of about 578.9, so column
    ''' 0 gets about 121.1.
    ''' </summary>
    Sub OszlopokMeretezese()

        Dim nCikkszamOsszeg As Single = 0.125
        Dim nOrderezhetoOsszeg As Single = 1 - (nCikkszamOsszeg * 5)

        Dim nOrderezhetoOsszegSulynelMennyisegnel As Single = nOrderezhetoOsszeg / 7
        aOszlopok(1).nSzelesseg = 70

        aOszlopok(2).nSzelesseg = (nCikkszamOsszeg * 0.8333333333333334) * p.nNyomtatasSzelesseg
        aOszlopok(3).nSzelesseg = 55
        aOszlopok(4).nSzelesseg = nCikkszamOsszeg * p.nNyomtatasSzelesseg

        aOszlopok(5).nSzelesseg = 31
        aOszlopok(6).nSzelesseg = nCikkszamOsszeg * p.nNyomtatasSzelesseg
        aOszlopok(7).nSzelesseg = nCikkszamOsszeg * p.nNyomtatasSzelesseg
        aOszlopok(8).nSzelesseg = nCikkszamOsszeg * p.nNyomtatasSzelesseg

        ' Column 0 starts at the full width and loses each other column's width, so all nine
        ' always add up to the print width.
        aOszlopok(0).nSzelesseg = p.nNyomtatasSzelesseg
        For nOszlop As Integer = 1 To UBound(aOszlopok)
            aOszlopok(0).nSzelesseg -= aOszlopok(nOszlop).nSzelesseg
        Next

        ' Column 1 is collapsed into column 0 only when the classification number is not shown and
        ' the block's item barcode flag is off. Either feature alone keeps its 70 width.
        If Not BesorolásiSzámFeltüntetéseBizonylaton() Then
            If dtPt_t_bizonylat_tombok.Rows(0).Item("Tétel vonalkódjának feltüntetése") = False Then
                aOszlopok(0).nSzelesseg += aOszlopok(1).nSzelesseg
                aOszlopok(1).nSzelesseg = 0
            End If
        End If

    End Sub

    ''' <summary>
    ''' True only when the global setting is on and the first row of the block table also asks for
    ''' the number, so dtPt_t_bizonylat_tombok must hold at least one row.
    ''' </summary>
    Private Function BesorolásiSzámFeltüntetéseBizonylaton() As Boolean
        If pt.BVal(pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_VTSZSZJBekapcsolva", 0)) Then

            If dtPt_t_bizonylat_tombok.Rows(0).Item("Besorolási szám feltüntetése a bizonylaton") Then
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function

End Module
