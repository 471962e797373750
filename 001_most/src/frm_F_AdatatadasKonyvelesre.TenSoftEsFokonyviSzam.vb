' Builds two fixed-width text files in the chosen folder for import into an accounting program.
' FELADAS.TXT gets one line per invoice header, and UGYFEL.TXT gets one line per distinct
' customer; both use the IBM852 code page. The export routine walks the invoice headers and
' collects customer ids as it goes. Only after all invoice lines are written does it query each
' collected customer and write its record. Amounts go through TSNum, and per-rate net and VAT
' amounts are looked up in each invoice's VAT table by TSNet and TSAfa. The link handlers store
' the two-character company code that begins every exported line, plus two settings whose keys
' name default item and customer ledger numbers.
Partial Public Class frm_F_AdatatadasKonyvelesre
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes both files in one pass and closes the form afterwards, on success or failure. Fields
    ''' are purely positional. Adding, removing or resizing any Write call shifts every later column
    ''' for the importing program, which is why blank fields are still written as spaces of their
    ''' full width.
    ''' </summary>
    Private Sub Export_TenSoft()

        ' Any runtime error jumps to Err0, which reports it, closes whichever writers were opened
        ' and closes the form. Files already created stay on disk with whatever had been written.
        On Error GoTo Err0

        Dim Fn As String = txt_Dir.Text & "\FELADAS.TXT"

        Dim FnUgy As String = txt_Dir.Text & "\UGYFEL.TXT"

        ' False makes an existing file be overwritten rather than appended to. IBM852 is the DOS
        ' Central European code page, so characters outside it are not kept as themselves.
        Dim F As IO.StreamWriter = New IO.StreamWriter(Fn, False, System.Text.Encoding.GetEncoding("ibm852"))
        Dim FUg As IO.StreamWriter = New IO.StreamWriter(FnUgy, False, System.Text.Encoding.GetEncoding("ibm852"))

        Dim i As Integer
        Dim dt As DataTable = Get_SzamlaFejlecek()

        ' Ids are appended only when not already present, so each customer is queried once later
        ' even if it has many invoices.
        Dim aUgyfelek(0) As String
        ' The company code read once here prefixes every invoice line; the customer loop reads the
        ' same setting again for each line.
        Dim VKOD As String = Pt.RegRead_AB("TenSoft_VKOD", "", True, 0)

        For i = 0 To dt.Rows.Count - 1

            ' TombenKeres returning -1 is treated as not found, which grows the array by one and
            ' stores the id at the new last index.
            If Pt.TombenKeres(aUgyfelek, dt.Rows(i).Item("pt_t_ugyfel_id"), False) = -1 Then
                ReDim Preserve aUgyfelek(UBound(aUgyfelek) + 1)
                aUgyfelek(UBound(aUgyfelek)) = dt.Rows(i).Item("pt_t_ugyfel_id")
            End If

            ' Every record begins with the company code, a fixed V and five spaces.
            F.Write(PadL(VKOD, 2))
            F.Write(PadL("V", 1))
            F.Write(Space(5))

            If Pt.Fejlesztes() Then
                If Pt.UA(dt.Rows(i).Item("Bizonylat sorszám"), -1) = "P/HUF/0008093" Then
                    pt_MsgBox.MsgBox("teszt számla sora...", MsgBoxStyle.OkOnly, Nothing)
                End If
            End If

            ' The invoice number fills two consecutive 16-character fields.
            F.Write(PadR(dt.Rows(i).Item("Bizonylat sorszám"), 16))
            F.Write(PadR(dt.Rows(i).Item("Bizonylat sorszám"), 16))
            ' Dates are written as eight digits: year, then month, then day.
            F.Write(Format(dt.Rows(i).Item("Teljesítés dátuma"), "yyyyMMdd"))
            F.Write(Format(dt.Rows(i).Item("Kelt"), "yyyyMMdd"))
            F.Write(Format(dt.Rows(i).Item("Fizetési határidő"), "yyyyMMdd"))
            ' Gross total first, then net and VAT per rate taken from this invoice's VAT rows; a
            ' rate absent from dtAfa yields the zero amount.
            F.Write(TSNum(dt.Rows(i).Item("Bizonylat bruttó érték")))
            ' Fetched once per invoice by its id and reused by every rate lookup on this line.
            Dim dtAfa As DataTable = Get_SzamlaAfa(dt.Rows(i).Item("id"))
            F.Write(TSNet(dtAfa, 0)) 'nettó 0%
            F.Write(TSNet(dtAfa, 5)) 'nettó 5%
            F.Write(TSAfa(dtAfa, 5)) 'ÁFA 5%
            F.Write(TSNet(dtAfa, 18)) 'nettó 18%
            F.Write(TSAfa(dtAfa, 18)) 'ÁFA 18%
            Dim sTS As String = TSNum(0)
            ' For reverse-charge invoices (the ford_ado flag) the 18% net is repeated here,
            ' otherwise zero. The same flag sets O in the single-character field below and fills
            ' several later reverse-charge columns.
            If Pt.BVal(dt.Rows(i).Item("NAV záradék ford_ado")) Then
                sTS = TSNet(dtAfa, 18)
            End If
            F.Write(sTS) 'NETTÓ 30% (22% forditott adozás)
            F.Write(TSNum(0)) 'ÁFA 27% 30% (22% forditott adozás)
            F.Write(Space(10)) 'ÁFA 25% forditott adozás
            Dim ss As String = " "
            If Pt.BVal(dt.Rows(i).Item("NAV záradék ford_ado")) Then
                ss = "O"
            End If
            F.Write(ss) 'forditott adozás
            F.Write(TSNet(dtAfa, 0)) 'NETTÓ 0% (21% forditott adozás)
            F.Write(TSNet(dtAfa, 25)) 'NETTÓ 25% (21% forditott adozás)
            F.Write(TSAfa(dtAfa, 25)) 'ÁFA 27% (21% forditott adozás)
            Dim sTS2 As String = TSNum(0)
            ' When the adoment_hiv flag is set, the whole invoice net value goes here instead of
            ' zero.
            If Pt.BVal(dt.Rows(i).Item("NAV záradék adoment_hiv")) Then
                sTS2 = TSNum(dt.Rows(i).Item("Bizonylat nettó érték"))
            End If
            F.Write(sTS2) 'ÁFA 0% (21% forditott adozás)
            F.Write(Space(1)) '(Fizetendő pénznem - 3 karakter)
            Dim sPenznem As String = Space(3)
            ' For HUF invoices the currency code and both exchange-rate fields stay blank. Other
            ' currencies write the first three characters of the currency and the rate with 11
            ' characters and 6 decimals; for example, a rate of 385.2 becomes 385.200000.
            If dt.Rows(i).Item("Pénznem") <> "HUF" Then
                sPenznem = Pt.SLeft(dt.Rows(i).Item("Pénznem"), 3)
            End If
            F.Write(PadL(sPenznem, 3))
            Dim sArfolyam As String = Space(11)
            If dt.Rows(i).Item("Pénznem") <> "HUF" Then
                sArfolyam = TSNum(dt.Rows(i).Item("Árfolyam"), 11, 6)
            End If
            F.Write(sArfolyam) 'Fizetési árfolyma
            F.Write(TSNum(0, 13, 2)) '(ÁFA összeg számviteli bizonylaton kötelező)
            F.Write(TSNum(0, 13, 2)) '(KIVETKEZIK az ÁFA ARFOLYAM Devizanemben (10.ARFOLYAMFAIL-bol) , csak Devizas nezetbol tudom most kiszedni)
            F.Write(TSNum(0, 13, 2)) '(Ennek konvertálása forintra)
            F.Write(Space(1)) 'Teljesítés közbeni árfolyam - 1
            F.Write(Format(dt.Rows(i).Item("Teljesítés dátuma"), "yyyyMMdd")) 'Teljesítés dátuma
            Dim sArf2 As String = Space(11)
            If dt.Rows(i).Item("Pénznem") <> "HUF" Then
                sArf2 = TSNum(dt.Rows(i).Item("Árfolyam"), 11, 6)
            End If
            F.Write(sArf2) 'Teljesítés közbeni árfolyam
            F.Write(TSNet(dtAfa, 27)) 'NETTÓ, 27%
            F.Write(TSAfa(dtAfa, 27)) 'ÁFA, 27%
            Dim sTS3 As String = Space(13)
            If Pt.BVal(dt.Rows(i).Item("NAV záradék ford_ado")) Then
                sTS3 = TSNet(dtAfa, 25) 'NETTÓ 25% (22% forditott adozás)
            End If
            F.Write(sTS3)
            F.Write(TSNum(0)) 'ÁFA 27% (22% forditott adozás)
            F.Write(TSNum(0)) 'Kifizetett díjhoz jutási támogatás (5 köteles műemlék renov.)
            F.Write(TSNum(0)) 'Önköltségi ár
            F.Write(TSNum(0)) 'Távhőszolgáltatási számlák egyszerűsített levonási joggyak.
            F.Write(TSNum(0)) 'Távhőszolgáltatási számlák eredeti ÁFA
            F.Write(TSNum(0)) 'Távhőszolgáltatási számlák áThárított ÁFA
            F.Write(Space(8)) '(Egyes házaseső rendeltetési cél (LK1 űrlap kódja), race mezo bele)
            Dim sTS4 As String = Space(13)
            If Pt.BVal(dt.Rows(i).Item("NAV záradék ford_ado")) Then
                sTS4 = TSNet(dtAfa, 27) 'NETTÓ 27% (22% forditott adozás)
            End If
            F.Write(sTS4)
            F.Write(Space(13)) 'ÁFA 27% (22% forditott adozás)
            F.Write(Space(13)) 'Növényi, állati (hall, rák) eredetű termék, szolgáltatás
            F.Write(Space(13)) 'Adófizetésre kötelezettként levonható előző adómentes/áHárított részüzleti felhasználás
            F.Write(Space(13)) 'Garanciális javítás egyéb költségének összege
            F.Write(Space(13)) 'Garanciális javítás utólagos ÁFA visszatérítése
            F.Write(Space(13)) 'Levonási tilalom alá eső költségek adóalapja

            ' Blank means a normal invoice. Id 1 writes E, id 2 writes V, and a non-zero
            ' voided-invoice reference writes S, which wins because it is checked last.
            Dim cFX As String = Space(1)
            '(0=Normál számla, 1=Előleg számla, 2= Végszámla, S=Stornó számla)
            If dt.Rows(i).Item("pt_x_eloleg_vagy_vegszamla_id") = 1 Then cFX = "E"
            If dt.Rows(i).Item("pt_x_eloleg_vagy_vegszamla_id") = 2 Then cFX = "V"
            If Pt.Sval(dt.Rows(i).Item("Érvénytelenített számla pt_m_bizonylat_fej_id")) <> 0 Then cFX = "S"
            F.Write(cFX) '(Bizonylat fajta (kiegyenlítése stb))

            ' Eight full groups of blank 35, 10, 30, 14 and 10-character fields, plus a ninth
            ' without the final 10, keep the following columns in place.
            F.Write(Space(35))
            F.Write(Space(10))
            F.Write(Space(30))
            F.Write(Space(14))
            F.Write(Space(10))
            F.Write(Space(35))
            F.Write(Space(10))
            F.Write(Space(30))
            F.Write(Space(14))
            F.Write(Space(10))
            F.Write(Space(35))
            F.Write(Space(10))
            F.Write(Space(30))
            F.Write(Space(14))
            F.Write(Space(10))
            F.Write(Space(35))
            F.Write(Space(10))
            F.Write(Space(30))
            F.Write(Space(14))
            F.Write(Space(10))
            F.Write(Space(35))
            F.Write(Space(10))
            F.Write(Space(30))
            F.Write(Space(14))
            F.Write(Space(10))
            F.Write(Space(35))
            F.Write(Space(10))
            F.Write(Space(30))
            F.Write(Space(14))
            F.Write(Space(10))
            F.Write(Space(35))
            F.Write(Space(10))
            F.Write(Space(30))
            F.Write(Space(14))
            F.Write(Space(10))
            F.Write(Space(35))
            F.Write(Space(10))
            F.Write(Space(30))
            F.Write(Space(14))
            F.Write(Space(10))
            F.Write(Space(35))
            F.Write(Space(10))
            F.Write(Space(30))
            F.Write(Space(14))

            ' Reverse-charge invoices repeat the 27% net here; others write zero.
            Dim sTOK As String = TSNum(0)
            If Pt.BVal(dt.Rows(i).Item("NAV záradék ford_ado")) Then sTOK = TSNet(dtAfa, 27) 'NETTÓ 27% (22% forditott adozás)
            F.Write(sTOK)
            F.Write(Space(1))
            F.Write(Space(16))
            F.Write(Space(8))
            F.Write(Space(8))
            F.Write(Space(13))
            F.Write(Space(13))
            Dim sTS5 As String = "N" ' "(Fizetési mód - I/Pénzforgalmi, N/nem)"
            If Pt.BVal(dt.Rows(i).Item("NAV záradék penzforgelsz")) Then sTS5 = "I"
            F.Write(sTS5)
            F.Write(Space(1))
            F.Write(Space(3))
            F.Write(Space(3))
            F.Write(Space(1))

            Dim sTS6 As String
            ' The customer code is preferred. When it is blank after trimming, the customer id
            ' goes into the 20-character field instead.
            If Pt.Strim(dt.Rows(i).Item("Ügyfélkód"), "", False) <> "" Then
                sTS6 = PadR(Pt.Strim(dt.Rows(i).Item("Ügyfélkód"), "", False), 20)
            Else
                sTS6 = PadR(Pt.Strim(dt.Rows(i).Item("pt_t_ugyfel_id"), "", False), 20)
            End If
            F.Write(sTS6)
            F.Write(TSNum(0))
            F.Write(TSNum(0))
            F.Write(TSNum(0))
            F.Write(Space(40))
            F.Write(Space(40))
            F.Write(Space(40))
            F.Write(Space(40))
            F.Write(Space(40))
            F.Write(Space(40))
            F.Write(Space(40))
            F.Write(Space(40))
            F.Write(Space(40))
            F.Write(Space(40))
            F.Write(Space(40))
            F.Write(Space(40))

            ' Ends the record, giving one line per invoice header.
            F.Write(vbNewLine)

        Next

        ' UGYFELEK

        Dim UgyDt As DataTable

        ' Runs after all invoices, so each collected customer gets at most one record.
        For ie As Integer = 0 To UBound(aUgyfelek)

            UgyDt = Pt.SQL.Sql2DataTable("SELECT * FROM pt_t_ugyfel WHERE [id]=" & Pt.Sval(aUgyfelek(ie)), False, Nothing)
            ' An id that does not match exactly one customer row writes no line, so the customer
            ' file can have fewer lines than collected ids.
            If UgyDt.Rows.Count <> 1 Then Continue For

            FUg.Write(PadL(Pt.RegRead_AB("TenSoft_VKOD", "", True, 0), 2))
            FUg.Write(PadL("V", 1))
            FUg.Write(Space(5))

            Dim sN As String = ""

            ' The name is cut to 45 characters before padding so it cannot overflow its field.
            sN = Pt.SLeft(UgyDt.Rows(0).Item("Számlázási név"), 45)

            FUg.Write(PadL(sN, 45))
            FUg.Write(PadL(UgyDt.Rows(0).Item("Számlázási irányítószám"), 10))
            FUg.Write(PadL(UgyDt.Rows(0).Item("Számlázási település"), 38))
            FUg.Write(PadL(UgyDt.Rows(0).Item("Számlázási cím"), 38))
            FUg.Write(PadL(Pt.CsakszamMaradhat(UgyDt.Rows(0).Item("Adószám"), 30), 11))

            FUg.Write(Space(30))
            FUg.Write(Space(26))

            ' The ledger number defaults to the literal 311 when the customer's Főkönyvi szám is
            ' blank after trimming.
            Dim sMozgaskorKent_this_is_it As String = "311"

            If Pt.Strim(UgyDt.Rows(0).Item("Főkönyvi szám"), "", False) <> "" Then
                sMozgaskorKent_this_is_it = Pt.Strim(UgyDt.Rows(0).Item("Főkönyvi szám"), "", False)
            End If

            FUg.Write(PadL(sMozgaskorKent_this_is_it, 10))
            FUg.Write(Space(20))
            FUg.Write(Space(1))
            FUg.Write(Space(18))
            FUg.Write(Space(10))
            FUg.Write(Space(7))

            ' B for Hungary, E for other EU countries, K for all others; every branch overwrites
            ' the initial B.
            Dim sUgyfelkategoria As String = "B"
            If Pt.MagyarOrszag(UgyDt.Rows(0).Item("Számlázási ország")) Then
                sUgyfelkategoria = "B"
            Else
                If Pt.EusOrszag(UgyDt.Rows(0).Item("Számlázási ország")) Then
                    sUgyfelkategoria = "E" '"Uniós partner"
                Else
                    sUgyfelkategoria = "K" '"Nem uniós partner"
                End If
            End If

            FUg.Write(PadL(sUgyfelkategoria, 1))

            FUg.Write(Space(28))
            FUg.Write(PadL(UgyDt.Rows(0).Item("Adószám közösségi"), 14))
            FUg.Write(PadL(Pt.Orszag2Orszagkod(UgyDt.Rows(0).Item("Számlázási ország"), False, False), 2))

            FUg.Write(Space(30))
            FUg.Write(Space(30))
            FUg.Write(Space(20))
            FUg.Write(Space(8))
            FUg.Write(Space(1))
            FUg.Write(Space(9))
            FUg.Write(Space(8))
            FUg.Write(Space(10))
            FUg.Write(Space(1))
            FUg.Write(Space(1))
            FUg.Write(Space(35))
            FUg.Write(Space(40))
            FUg.Write(Space(30))
            FUg.Write(Space(15))
            FUg.Write(Space(6))
            FUg.Write(Space(6))
            FUg.Write(Space(6))
            FUg.Write(Space(6))
            FUg.Write(Space(11))
            FUg.Write(Space(11))
            FUg.Write(Space(8))
            FUg.Write(Space(1))

            ' Mirrors the invoice-line rule: the customer code is preferred, with the customer id
            ' as the fallback, padded to 20 characters.
            Dim sTSFokonyviSzam As String
            If Pt.Strim(UgyDt.Rows(0).Item("Ügyfélkód"), "", False) <> "" Then
                sTSFokonyviSzam = Pt.Strim(UgyDt.Rows(0).Item("Ügyfélkód"), "", False)
            Else
                sTSFokonyviSzam = Pt.Strim(UgyDt.Rows(0).Item("id"), "", False)
            End If
            FUg.Write(PadR(sTSFokonyviSzam, 20))

            FUg.Write(Space(5))

            FUg.Write(vbNewLine)

        Next

        ' Closing flushes the buffered writers; before this the files may be incomplete on disk.
        F.Close()
        FUg.Close()

        Pt.Dolgozom(Me, False)

        ' On Yes, the folder containing FELADAS.TXT is opened; the form closes whatever the
        ' answer.
        If pt_MsgBox.MsgBox("Exportálás kész! Fájlokat tartalmazó mappa megnyittása?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, Me.Text) = MsgBoxResult.Yes Then Pt.FajltTartalmazoMappaNyitasa(Fn)

        Me.Close()

        Exit Sub

Err0:
        ' The message names the accounting program currently selected in cmb_KonyveloSzoftver.
        Pt.HibaUz("Az exportálás " & cmb_KonyveloSzoftver.Text & " szoftverbe nem lehetséges.", Err.GetException, False, True, False, "")
        ' Either writer may still be Nothing if the error happened while opening the files.
        If F IsNot Nothing Then F.Close()
        If FUg IsNot Nothing Then FUg.Close()
        Pt.Dolgozom(Me, False)

        Me.Close()

    End Sub

    ''' <summary>
    ''' Shows text in the status label and pumps pending window messages so the label repaints
    ''' during long work. DoEvents also runs queued user input, so other event handlers can run
    ''' re-entrantly from here.
    ''' </summary>
    Private Sub StatuszKiir(cSzoveg)
        tsl_Statusz.Text = cSzoveg
        Me.Refresh()
        Application.DoEvents()
    End Sub

    Private Sub lnk_Tensoft_VKOD_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_Tensoft_VKOD.LinkClicked

        ErrorProvider1.Clear()
        Dim cRo As String = ""
        cRo = Pt.RegRead_AB("TenSoft_VKOD", "", True, 0)
        cRo = InputBox("A kimenő számlákat kibocsátó/fogadó cég KK programban használt vállalkozás kódja. A könyvelő iroda adja meg.", lnk_Tensoft_VKOD.Text, cRo)

        ' InputBox also returns an empty reply on Cancel, and an empty reply keeps the stored
        ' code, so the code cannot be cleared here.
        If cRo = "" Then Exit Sub

        ' Only exactly two characters are accepted, matching the width given to PadL at the start
        ' of every exported line.
        If cRo.Length <> 2 Then
            pt_MsgBox.MsgBox("A VKOD értékének két karakteresnek kell lennie!", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If

        Pt.RegWrite_AB("TenSoft_VKOD", cRo, True, 0)

    End Sub

    ''' <summary>
    ''' Formats a number with nTizedes decimals (none when 0) and fits it to nHossz characters. For
    ''' example, under a culture with a decimal comma, 1234.5 formats as 1234,50 and the comma
    ''' becomes a dot. Any spaces left by PadR become zeros, so fixed fields hold only digits, dots
    ''' and signs.
    ''' </summary>
    Private Function TSNum(n As Double, Optional nHossz As Integer = 13, Optional nTizedes As Integer = 2) As String
        Dim sR As String = Format(n, "0" & IIf(nTizedes = 0, "", "." & Pt.Repeat("0", nTizedes)))

        sR = PadR(sR, nHossz)
        sR = Replace(sR, ",", ".")
        sR = Replace(sR, " ", "0")
        TSNum = sR
    End Function

    ''' <summary>
    ''' Returns the VAT of the first dtAfa row whose ÁFA kulcs equals nAfaKulcs, or the zero amount
    ''' when none matches; later rows with the same rate are ignored. For example, with rows for 5%
    ''' and 27% carrying VAT 50 and 270, a call with 27 gives TSNum(270) and a call with 18 gives
    ''' TSNum(0).
    ''' </summary>
    Private Function TSAfa(ByRef dtAfa As DataTable, nAfaKulcs As Integer) As String
        TSAfa = TSNum(0)
        Dim i As Integer
        For i = 0 To dtAfa.Rows.Count - 1
            If dtAfa.Rows(i).Item("ÁFA kulcs") = nAfaKulcs Then
                TSAfa = TSNum(dtAfa.Rows(i).Item("Tétel ÁFA érték"))
                Exit For
            End If
        Next
    End Function

    ''' <summary>
    ''' Same first-match lookup as TSAfa, but returns the row's net value.
    ''' </summary>
    Private Function TSNet(ByRef dtAfa As DataTable, nAfaKulcs As Integer) As String
        TSNet = TSNum(0)
        Dim i As Integer
        For i = 0 To dtAfa.Rows.Count - 1
            If dtAfa.Rows(i).Item("ÁFA kulcs") = nAfaKulcs Then
                TSNet = TSNum(dtAfa.Rows(i).Item("Tétel nettó érték"))
                Exit For
            End If
        Next
    End Function

    ''' <summary>
    ''' Edits the stored default item ledger number. An empty reply or Cancel leaves the setting
    ''' unchanged.
    ''' </summary>
    Private Sub lnk_AlapertelmezettTetelFokonyviSzam_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_AlapertelmezettTetelFokonyviSzam.LinkClicked
        Dim cRo As String
        cRo = InputBox(ToolTip1.GetToolTip(lnk_AlapertelmezettTetelFokonyviSzam) & " (kötőjel a beállítás törléshez)", lnk_AlapertelmezettTetelFokonyviSzam.Text, Pt.RegRead_AB("AlapértelmezettTetelFőkönyviSzám", "", True, 0))
        If cRo = "" Then Exit Sub
        ' Truncation to 20 characters happens before the dash check; a lone dash is still a dash
        ' afterwards, so it stores an empty value.
        cRo = Pt.SLeft(cRo, 20)
        If cRo = "-" Then cRo = ""
        Pt.RegWrite_AB("AlapértelmezettTetelFőkönyviSzám", cRo, True, 0)
    End Sub

    ''' <summary>
    ''' Keeps the customer ledger link shown exactly when the item ledger link is.
    ''' </summary>
    Private Sub lnk_AlapertelmezettTetelFokonyviSzam_VisibleChanged(sender As Object, e As EventArgs) Handles lnk_AlapertelmezettTetelFokonyviSzam.VisibleChanged
        lnk_AlapertelmezettUgyfelFokonyviSzam.Visible = lnk_AlapertelmezettTetelFokonyviSzam.Visible
    End Sub


    ''' <summary>
    ''' Same input rules as the item ledger link (truncate to 20, dash clears, empty keeps), stored
    ''' under the customer ledger key.
    ''' </summary>
    Private Sub lnk_AlapertelmezettUgyfelFokonyviSzam_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_AlapertelmezettUgyfelFokonyviSzam.LinkClicked
        Dim cRo As String
        cRo = InputBox(ToolTip1.GetToolTip(lnk_AlapertelmezettUgyfelFokonyviSzam) & " (kötőjel a beállítás törléshez)", lnk_AlapertelmezettUgyfelFokonyviSzam.Text, Pt.RegRead_AB("AlapértelmezettÜgyfélFőkönyviSzám", "", True, 0))
        If cRo = "" Then Exit Sub
        cRo = Pt.SLeft(cRo, 20)
        If cRo = "-" Then cRo = ""
        Pt.RegWrite_AB("AlapértelmezettÜgyfélFőkönyviSzám", cRo, True, 0)
    End Sub

End Class
