' Shared helpers for a text-input dialog, item-category paths, price lookups, country names and
' codes, the company signature and tax-number checks, "HH:MM" time strings and a colour palette.
' Most functions build SQL text, run it through SQL.Sql2DataTable or SQL.Sql2Execute, and read the
' first matching row, falling back to a default when no row comes back. The company-data functions
' share drPt_t_cegadatok, and FelugyeletNelkuliSzamlazas reads dtPt_v_t_felhasznalo. The time
' helpers form a chain: ErvenyesOraPerc validates a string, Str2Ora turns it into decimal hours,
' OrakSzamaIdopontokKozott subtracts two such values, and Ora2Str formats hours back into text.
' Szin picks a palette entry and decodes it through ConvertToRbg.
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography
Imports System.Windows.Forms.VisualStyles
Imports System.Web
Imports System.Drawing
Imports Devart.Data.PostgreSql

Partial Module pt

    ''' <summary>
    ''' Module numbers passed to VanIlyenModul; nModul_Webaruhaz is the one that
    ''' TetelWebaruhazbanMegjelenikMezoHasznalva checks.
    ''' </summary>
    Public Const nModul_BejovoSzamlakKezelese As Int32 = 11
    Public Const nModul_Webaruhaz As Int32 = 105


    '-----------------------------------------------------------------------------------------------------
    Function SzovegBeker(ByRef cSzoveg As String, cBeviteliAblakCime As String, Optional cReszletesebbLeiras As String = "", Optional lNemLehetUres As Boolean = False, Optional cOpcionalisParameterNeve As String = "", Optional ByRef lOpcionalisParameterErteke As Boolean = False, Optional lEnterreSubmit As Boolean = False) As DialogResult
        ' A new dialog instance is created on every call, so no text or checkbox state carries
        ' over from an earlier prompt.
        Dim frm_x_SzovegBeker As New frm_x_SzovegBeker
        frm_x_SzovegBeker.TextBox1.Text = cSzoveg
        frm_x_SzovegBeker.lNemLehetUres = lNemLehetUres
        frm_x_SzovegBeker.lEnterreSubmit = lEnterreSubmit
        frm_x_SzovegBeker.Text = cBeviteliAblakCime

        ' With no parameter name the checkbox is hidden and the text box grows by the checkbox's
        ' height to take over its space; otherwise the checkbox starts from the caller's ByRef
        ' value.
        If cOpcionalisParameterNeve = "" Then
            frm_x_SzovegBeker.chk_EgyebParameter.Visible = False
            frm_x_SzovegBeker.TextBox1.Height += frm_x_SzovegBeker.chk_EgyebParameter.Height
        Else
            frm_x_SzovegBeker.chk_EgyebParameter.Visible = True
            frm_x_SzovegBeker.chk_EgyebParameter.Text = cOpcionalisParameterNeve
            frm_x_SzovegBeker.chk_EgyebParameter.CheckState = IIf(lOpcionalisParameterErteke = True, CheckState.Checked, CheckState.Unchecked)
        End If


        If cReszletesebbLeiras = "" Then
            frm_x_SzovegBeker.Usr_Info_label1.Visible = False
        Else
            frm_x_SzovegBeker.Usr_Info_label1.Szoveg = cReszletesebbLeiras
        End If

        ' Shown modally through ShowForm; the form's own lNemLehetUres and lEnterreSubmit flags
        ' decide when OK can be returned.
        Dim Valasz As DialogResult = ShowForm(frm_x_SzovegBeker, Nothing, Nothing, Nothing, True, True)

        ' Only OK writes back to the ByRef arguments; on any other result, cSzoveg and
        ' lOpcionalisParameterErteke keep the values the caller passed in.
        If Valasz = DialogResult.OK Then
            cSzoveg = frm_x_SzovegBeker.TextBox1.Text
            lOpcionalisParameterErteke = IIf(frm_x_SzovegBeker.chk_EgyebParameter.CheckState = CheckState.Checked, True, False)
            SzovegBeker = DialogResult.OK
            Exit Function
        End If

        ' Every result other than OK, including a window closed by its title bar, is reported as
        ' Cancel.
        SzovegBeker = DialogResult.Cancel
    End Function

    '-----------------------------------------------------------------------------------------------------
    Function TetelKategoriakTeljesUtvonalKiir(Optional nID As Int32 = 0) As String
        Dim [cStr] As String = ""

        ' With nID = 0 every category is processed in id order; otherwise only that one row is.
        Dim dt_t_tetel_katagoria As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_t_tetel_katagoria " & IIf(nID = 0, "", "WHERE [id]=" & nID & " ") & "ORDER BY [id]", False, Nothing)


        ' For each category, its full path is built by walking up the parent links and prepending
        ' each parent's name. Example: category "C" whose parent is "B", whose parent "A" has no
        ' parent, gives "A/B/C".
        For i As Int32 = 0 To dt_t_tetel_katagoria.Rows.Count - 1
            [cStr] = dt_t_tetel_katagoria.Rows(i)("Termékkategória megnevezése")
            Dim lVanSzulo As Boolean = True
            Dim nVegtelenCiklusElleniSzamlalo As Int32 = 0
            ' The parent id is concatenated straight into the next query, so each step reads the
            ' row that this id points to.
            Dim oSzuloId As Object = dt_t_tetel_katagoria.Rows(i)("Szülő pt_t_tetel_katagoria_id")

            ' The walk stops when the lookup for the current parent id returns no row.
            Do While lVanSzulo

                nVegtelenCiklusElleniSzamlalo += 1

                Dim dt_t_szulo_tetel_katagoria As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_t_tetel_katagoria WHERE [id]=" & oSzuloId & " " & "LIMIT 1", False, Nothing)


                If dt_t_szulo_tetel_katagoria.Rows.Count = 1 Then
                    ' Parent names are trimmed before the "/" is added, while the starting
                    ' category's own name is used as stored.
                    [cStr] = Trim(dt_t_szulo_tetel_katagoria.Rows(0)("Termékkategória megnevezése")) & "/" & [cStr]
                    oSzuloId = dt_t_szulo_tetel_katagoria.Rows(0)("Szülő pt_t_tetel_katagoria_id")
                    lVanSzulo = True
                Else
                    lVanSzulo = False
                End If

                ' After more than 30 steps the function returns the partial path at once: this row
                ' is not updated, and no later row is processed.
                If nVegtelenCiklusElleniSzamlalo > 30 Then
                    Return [cStr]
                End If

            Loop

            ' Drops a single trailing "/" left by an empty name.
            If SRight([cStr], 1) = "/" Then
                [cStr] = SLeft([cStr], [cStr].Length - 1)
            End If

            ' The finished path is saved into [Kategória besorolás] of the category it was built
            ' for.
            SQL.Sql2Execute("UPDATE pt_t_tetel_katagoria SET [Kategória besorolás]='" & SqlT([cStr], -1, -1) & "' WHERE [id]=" & dt_t_tetel_katagoria.Rows(i)("id"), False, -1, True, 60, -1, "", "id")


        Next

        ' With several rows, only the last category's path is returned; all of them have already
        ' been written to the table.
        Return [cStr]

    End Function

    '-----------------------------------------------------------------------------------------------------
    Function UgyfelArkategoriaAra(nPt_t_tetel_id As Int32, nPt_t_arkategoria_csoport_id As Int32) As Double
        ' Returns 0 when the item has no price for that price-category group.
        UgyfelArkategoriaAra = 0

        Dim dt_tetel_arkategoria_csoport As DataTable = SQL.Sql2DataTable("SELECT [Eladási nettó egységár] FROM pt_t_tetel_arkategoria_csoport " &
                                                            "WHERE [pt_t_tetel_id]=" & nPt_t_tetel_id &
                                                            " AND [pt_t_arkategoria_csoport_id]=" & nPt_t_arkategoria_csoport_id &
                                                            " LIMIT 1", False, Nothing)

        If dt_tetel_arkategoria_csoport.Rows.Count = 1 Then
            UgyfelArkategoriaAra = dt_tetel_arkategoria_csoport.Rows(0)("Eladási nettó egységár")
        End If

    End Function

    '-----------------------------------------------------------------------------------------------------
    Function UgyfelEgyediNettoAra(nPt_t_ugyfel_id As Int32, nPt_t_tetel_id As Int32, cCelPenznem As String) As Single
        ' The price comes from the database function UgyfelEgyediNettoAra, and the target currency
        ' is passed through SqlT before it goes into the query text.
        Dim dt As DataTable = SQL.Sql2DataTable("SELECT UgyfelEgyediNettoAra(" & nPt_t_ugyfel_id & "," & nPt_t_tetel_id & ",'" & SqlT(cCelPenznem, -1, -1) & "')", False, Nothing)
        ' Reads the first column of the single row the SELECT returns and narrows it to Single.
        UgyfelEgyediNettoAra = dt.Rows(0)(0)
    End Function

    '-----------------------------------------------------------------------------------------------------
    Function TetelWebaruhazbanMegjelenikMezoHasznalva() As Boolean
        TetelWebaruhazbanMegjelenikMezoHasznalva = False

        ' True when pt_zennotor.lBekapcsolva is set or when the webshop module is present.
        If pt_zennotor.lBekapcsolva Then
            TetelWebaruhazbanMegjelenikMezoHasznalva = True
        Else
            If VanIlyenModul(pt.nModul_Webaruhaz, False) Then
                TetelWebaruhazbanMegjelenikMezoHasznalva = True
            End If
        End If

    End Function

    '-----------------------------------------------------------------------------------------------------
    Function Orszagkod2Orszag(cOrszagKod As String, Optional ByRef lEU_tagallam As Boolean = False) As String
        ' ILIKE without wildcards gives a case-insensitive exact match on the two-letter code, so
        ' "hu" and "HU" find the same row.
        Dim dt_t_orszag As DataTable = SQL.Sql2DataTable("SELECT [Ország],[EU tagállam] FROM pt_t_orszag " &
                                       "WHERE [ISO Kód2] ILIKE '" & SqlT(cOrszagKod, -1, -1) & "'" & " " & "LIMIT 1", False, Nothing)

        If dt_t_orszag.Rows.Count = 1 Then
            lEU_tagallam = dt_t_orszag.Rows(0)("EU tagállam")
            Return Strim(dt_t_orszag.Rows(0)("Ország"), "", False)
        End If

        ' When no row matches, "" is returned and lEU_tagallam keeps the value the caller passed
        ' in.
        Return ""

    End Function

    '-----------------------------------------------------------------------------------------------------
    Function Orszag2Orszagkod(cOrszagNeve As String, Optional lHaNincsAkkorErrRaise As Boolean = False, Optional ByRef lEU_tagallam As Boolean = False) As String
        ' The name is looked up in the Hungarian, English and native-language name columns; LIMIT
        ' 1 keeps only one row if several match.
        Dim dt_t_orszag As DataTable = SQL.Sql2DataTable("SELECT [ISO Kód2],[EU tagállam] FROM pt_t_orszag " &
                                       "WHERE [Ország] ILIKE '" & SqlT(cOrszagNeve, -1, -1) & "'" & " " &
                                   "OR [Ország ENG] ILIKE '" & SqlT(cOrszagNeve, -1, -1) & "'" & " " &
                                   "OR [Saját nyelvén] ILIKE '" & SqlT(cOrszagNeve, -1, -1) & "'" & " " &
                                   "LIMIT 1", False, Nothing)

        If dt_t_orszag.Rows.Count = 1 Then
            lEU_tagallam = BVal(dt_t_orszag.Rows(0)("EU tagállam"))
            Return Strim(dt_t_orszag.Rows(0)("ISO Kód2"), "", False)
        End If

        ' Fallback when the table has no match: the name is normalised with UA and compared by its
        ' leading characters against fixed spellings, checked in the order written.
        cOrszagNeve = UA(cOrszagNeve, -1)
        ' An empty name also counts as Hungary, so a blank country field gives "HU" with EU
        ' membership set.
        If SLeft(cOrszagNeve, 6) = "MAGYAR" Or cOrszagNeve = "" Then
            lEU_tagallam = True
            Return "HU"
        End If

        If SLeft(cOrszagNeve, 5) = "NÉMET" Or SLeft(cOrszagNeve, 4) = "GERM" Then
            lEU_tagallam = True
            Return "DE"
        End If

        If SLeft(cOrszagNeve, 4) = "ANGL" Or SLeft(cOrszagNeve, 3) = "ENG" Then
            lEU_tagallam = False
            Return "GB"
        End If

        If SLeft(cOrszagNeve, 4) = "AUSZ" Or SLeft(cOrszagNeve, 3) = "ÖST" Then
            lEU_tagallam = True
            Return "AT"
        End If

        If SLeft(cOrszagNeve, 3) = "ROM" Or SLeft(cOrszagNeve, 3) = "ROM" Then
            lEU_tagallam = True
            Return "RO"
        End If

        If SLeft(cOrszagNeve, 7) = "SZLOVÁK" Or SLeft(cOrszagNeve, 5) = "SLOVA" Then
            lEU_tagallam = True
            Return "SK"
        End If

        If SLeft(cOrszagNeve, 5) = "CSESZ" Or SLeft(cOrszagNeve, 4) = "CHES" Then
            lEU_tagallam = True
            Return "CZ"
        End If

        If SLeft(cOrszagNeve, 4) = "UKRA" Then
            lEU_tagallam = False
            Return "UA"
        End If

        If SLeft(cOrszagNeve, 4) = "SZER" Then
            lEU_tagallam = False
            Return "RS"
        End If

        ' Only the whole trimmed text "UK" maps here; a prefix test is not used for it.
        If Strim(cOrszagNeve, "", False) = "UK" Then
            lEU_tagallam = False
            Return "GB"
        End If

        If SLeft(cOrszagNeve, 5) = "CROAT" Then
            lEU_tagallam = True
            Return "HR"
        End If

        If SLeft(cOrszagNeve, 4) = "DEUT" Then
            lEU_tagallam = True
            Return "DE"
        End If

        ' The error message shows the name after UA normalisation, not the caller's original text.
        If lHaNincsAkkorErrRaise = True Then
            Err.Raise(1, , x("Országot a Törzsadatok / Országok menüpont alatt nem találta. Keresett ország='" & cOrszagNeve & "'."))
        End If

        ' When nothing matches and no error is requested, the result is two spaces rather than "".
        Return "  "

    End Function

    '-----------------------------------------------------------------------------------------------------
    Function Orszagkod2EuTagallam(cOrszagKod2 As String) As Boolean
        ' Same case-insensitive code match as Orszagkod2Orszag, but only the membership flag is
        ' read.
        Dim dt_t_orszag As DataTable = SQL.Sql2DataTable("SELECT [EU tagállam] FROM pt_t_orszag " &
                                       "WHERE [ISO Kód2] ILIKE '" & SqlT(cOrszagKod2, -1, -1) & "'" & " " & "LIMIT 1", False, Nothing)

        If dt_t_orszag.Rows.Count = 1 Then
            Return BVal(dt_t_orszag.Rows(0)("EU tagállam"))
        End If

        ' An unknown code shows an error message through HibaUz and then returns False, so the
        ' caller gets "not an EU member" and no exception.
        HibaUz("Országkód alapján EU tagság nem megállapítható! Ellenőrizze az ügyfél ország beállításait és az ország törzset. Keresett ország kód: " & cOrszagKod2, Nothing, False, True, False, "")

        Return False
    End Function

    '-----------------------------------------------------------------------------------------------------
    Function CegszeruAlairas(Optional cCr As String = vbCrLf) As String
        CegszeruAlairas = ""

        ' drPt_t_cegadatok must already be loaded here; unlike
        ' SzamlakibocstoNavOnlineSzamlaAlanya, this function does not call drPt_t_cegadatok_ini.
        With drPt_t_cegadatok
            CegszeruAlairas += .Item("Név") & cCr
            ' The name and address lines are always written; each line, including the last one,
            ' ends with cCr.
            CegszeruAlairas += .Item("Székhely ország") & ", " & .Item("Székhely irányítószám") & " " & .Item("Székhely helység") & ", " & .Item("Székhely cím") & cCr
            ' The web, email, phone and fax lines are added only when the trimmed value is not
            ' blank.
            If Strim(.Item("Weboldal"), "", False) <> "" Then CegszeruAlairas += "Web: " & .Item("Weboldal") & cCr
            If Strim(.Item("Email"), "", False) <> "" Then CegszeruAlairas += "Email: " & .Item("Email") & cCr
            If Strim(.Item("Telefon"), "", False) <> "" Then CegszeruAlairas += "Telefon: " & .Item("Telefon") & cCr
            If Strim(.Item("Fax"), "", False) <> "" Then CegszeruAlairas += "Fax: " & .Item("Fax") & cCr

        End With

    End Function

    '-----------------------------------------------------------------------------------------------------
    Function MagyarAdoszam(cAdoszam As String) As Boolean

        cAdoszam = UA(cAdoszam, -1)

        ' Expected layout: 13 characters with hyphens at positions 9 and 11, for example
        ' "11111111-2-33".
        If cAdoszam.Length <> 13 Then Return False
        If Mid(cAdoszam, 9, 1) <> "-" Then Return False
        If Mid(cAdoszam, 11, 1) <> "-" Then Return False

        ' After the hyphens are removed, the remaining 11 characters are checked with EzSzam(…,
        ' 11).
        If Not EzSzam(Replace(cAdoszam, "-", ""), 11) Then Return False

        Return True
    End Function

    '-----------------------------------------------------------------------------------------------------
    Function SzamlakibocstoNavOnlineSzamlaAlanya() As Boolean
        ' Loads the company record on first use so that the checks below can read it.
        If IsNothing(drPt_t_cegadatok) Then drPt_t_cegadatok_ini()
        If Not MagyarAdoszam(Strim(drPt_t_cegadatok.Item("Adószám"), "", False)) Then Return False
        ' Any exception while reading the private-person flag, such as a missing column or a value
        ' that does not convert, is ignored, and the result stays True.
        Try
            If drPt_t_cegadatok.Item("Adószámmal rendelkező magánszemély") Then Return False
        Catch ex As Exception

        End Try
        Return True
    End Function

    '-----------------------------------------------------------------------------------------------------
    Function UgyfelEszamlaEmailCime(nPt_t_ugyfel_id As Int32) As String

        ' The invoice-delivery address is preferred, and the general email is used when it is
        ' blank; an unknown customer id gives "".
        Dim dt As DataTable = SQL.Sql2DataTable("SELECT [Számlatovábbítás email],[Email] FROM pt_t_ugyfel " &
                                                "WHERE [id]=" & nPt_t_ugyfel_id & " LIMIT 1", False, Nothing)

        If dt.Rows.Count = 1 Then

            If Strim(dt.Rows(0)("Számlatovábbítás email"), "", False) <> "" Then
                Return Strim(dt.Rows(0)("Számlatovábbítás email"), "", False)
            Else
                Return Strim(dt.Rows(0)("Email"), "", False)
            End If

        End If

        Return ""

    End Function

    '-----------------------------------------------------------------------------------------------------
    Function EzEgyPdfAllomany(cPdfFileNeve As String) As Boolean

        Return True

    End Function

    '-----------------------------------------------------------------------------------------------------
    Function ErvenyesOraPerc(cOraPerc As String) As Boolean

        'Óra:Perc
        'Ellenzőrzés:
        'Hossz: 5 kell hogy legyen
        '3. karakter csak : lehet
        'Óra max 24
        'Perc max 59

        If Trim(cOraPerc).Length <> 5 Then Return False
        If Mid(Trim(cOraPerc), 3, 1) <> ":" Then Return False

        cOraPerc = Trim(cOraPerc)
        ' The length and the ":" at position 3 are already checked, so characters 1–2 are the hour
        ' and 4–5 are the minutes.
        Dim nOra As Int32 = Sval(Mid(cOraPerc, 1, 2))
        If nOra > 24 Then Return False

        Dim nPerc As Int32 = Sval(Mid(cOraPerc, 4, 2))
        If nPerc > 59 Then Return False
        ' "24:00" is accepted as the end of the day, while "24:01" is rejected.
        If nOra = 24 And nPerc > 0 Then Return False

        Return True

    End Function

    '-----------------------------------------------------------------------------------------------------
    Function Str2Ora(cOraPerc) As Single
        ' An invalid string gives 0, the same value as "00:00".
        Str2Ora = 0
        If Not ErvenyesOraPerc(cOraPerc) Then Exit Function

        Dim nOra As Int32 = Sval(Mid(cOraPerc, 1, 2))
        Dim nPerc As Int32 = Sval(Mid(cOraPerc, 4, 2))

        ' Minutes become a fraction of an hour. Example: "08:30" gives 8 + 30/60 = 8.5.
        Str2Ora = nOra + CDbl(nPerc) / 60

    End Function

    '-----------------------------------------------------------------------------------------------------
    Function OrakSzamaIdopontokKozott(cTol As String, cIg As String) As Single
        OrakSzamaIdopontokKozott = 0

        'ha hibás formátumú, vagy üres a cTol, cIg, akkor 0 lesz az eredmény

        If Not ErvenyesOraPerc(cTol) Then Exit Function
        If Not ErvenyesOraPerc(cIg) Then Exit Function

        Dim nTol As Single = Str2Ora(cTol)
        Dim nIg As Single = Str2Ora(cIg)
        Dim nOraSzam As Single = 0

        ' A later end time gives a plain difference. Example: "08:00"–"16:30" gives 16.5 − 8 =
        ' 8.5.
        If nTol < nIg Then
            nOraSzam = nIg - nTol
        Else
            ' Otherwise the span wraps past midnight. Example: "22:00"–"06:00" gives 24 − 22 + 6 =
            ' 8; equal times give 24.
            nOraSzam = 24 - nTol + nIg
        End If

        Return nOraSzam

    End Function

    '-----------------------------------------------------------------------------------------------------
    Function Ora2Str(nOraPerc As Single) As String
        Dim nOra As Int32 = Int(nOraPerc)
        ' The fractional hour is turned back into minutes. Example: 8.5 gives 8 and (0.5 × 60) =
        ' 30, so the result is "08:30".
        Dim nPerc As Int32 = (nOraPerc - nOra) * 60
        Ora2Str = Format(nOra, "00") & ":" & Format(nPerc, "00")
    End Function

    '-----------------------------------------------------------------------------------------------------
    Sub Dt2Cmb(dt As DataTable, cmb As ComboBox)
        ' Adds the first column of every row after any items already in the list.
        For i As Int32 = 0 To dt.Rows.Count - 1
            cmb.Items.Add(dt.Rows(i)(0))
        Next
    End Sub

    '-----------------------------------------------------------------------------------------------------
    Function FelugyeletNelkuliSzamlazas()


        ' Any error, such as an empty user table or a null tax number, jumps to L0, and the result
        ' is False.
        On Error GoTo L0

        ' True only when the first user row's tax number starts with this fixed eight-digit
        ' prefix.
        If SLeft(dtPt_v_t_felhasznalo.Rows(0)("Adószám"), 8) = "12345678" Then
            Return True
        End If

L0:
        Err.Clear()

        Return False

    End Function

    '-----------------------------------------------------------------------------------------------------
    Function VonalkodokSzerintTetelId(cVonalkod As String, Optional cTetelIdMezoneve As String = "id") As String
        Dim dt As DataTable
        ' Builds a bracketed SQL condition that starts with "=0" so that the OR terms can be
        ' appended. Example: barcode hits 5 and 9 give "([id]=0 OR [id]=5 OR [id]=9 ) ".
        VonalkodokSzerintTetelId = "([" & cTetelIdMezoneve & "]=0 "

        dt = SQL.Sql2DataTable("SELECT pt_t_tetel_id FROM pt_t_tetel_vonalkodok WHERE [Vonalkód] ILIKE '" & SqlT(cVonalkod, -1, -1) & "'", False, Nothing)

        For i As Int32 = 0 To dt.Rows.Count - 1
            ' The barcode is matched with ILIKE, so the case of letters is ignored; one OR term is
            ' added for each matching row.
            VonalkodokSzerintTetelId &= "OR [" & cTetelIdMezoneve & "]=" & SqlT(dt.Rows(i)("pt_t_tetel_id"), -1, -1) & " "
        Next

        ' The closing bracket and trailing space let the caller append further SQL directly after
        ' the result.
        VonalkodokSzerintTetelId &= ") "

    End Function

    ''' <summary>
    ''' Convert Color HEX to RGB
    ''' </summary>
    ''' <returns>Color in RGB format </returns>
    Public Function ConvertToRbg(HexColor As String) As Color
        ' Strip # out of the string if exists
        HexColor = Replace(HexColor, "#", "")

        ' Each pair of hex digits is read with Val. Example: "#FF8000" becomes "FF8000", which
        ' gives r = 255, g = 128 and b = 0.
        Dim r As String = Val("&H" & Mid(HexColor, 1, 2))
        Dim g As String = Val("&H" & Mid(HexColor, 3, 2))
        Dim b As String = Val("&H" & Mid(HexColor, 5, 2))

        ' The String variables are turned back into numbers with CInt, and the colour is built
        ' with full opacity.
        Return Color.FromArgb(CInt(r), CInt(g), CInt(b))
    End Function

    '----------------------------------------------------------------------------------------------------
    Function Szin(nIndex As Int32) As Color

        ' Fifteen base colours, each as six hex digits without "#", decoded by ConvertToRbg.
        Dim cColors As String() = {
            "ADA7FA",
            "EB6F85",
            "FEDC77",
            "9EF2C3",
            "4773E5",
            "D187ED",
            "FD806D",
            "D8FE78",
            "69EBF3",
            "7F6AFD",
            "FDA6F6",
            "FEB96E",
            "B0EF6B",
            "45B3E6",
            "AD62EB"}

        ' Factor passed to ControlPaint.Light, which lightens the chosen base colour before it is
        ' returned.
        Dim percentage As Single = 1
        ' nIndex is 1-based, and 1 to 15 map straight onto the palette. Example: 16 gives
        ' (16 - 1) Mod 15 = 0, the first colour.
        If nIndex - 1 <= UBound(cColors) Then
            Return ControlPaint.Light(ConvertToRbg(cColors(nIndex - 1)), percentage)
        Else
            Return ControlPaint.Light(ConvertToRbg(cColors((nIndex - 1) Mod cColors.Length)), percentage)
        End If

    End Function

End Module
