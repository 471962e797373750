' Exports the invoices chosen on the form into a newly created dBASE table, kszlaket.dbf, in the
' folder typed in txt_Dir, with one row per invoice in the RLB60 column layout. Export_RLB60
' drives the run: it loads invoice headers through Get_SzamlaFejlecek, then for each header
' queries its VAT totals and payments, maps them into up to four VAT code/amount slots plus
' foreign-currency amounts, and inserts one row. Ugyfelkod returns the partner code and, through
' its ByRef arguments, the billing postal code, town and address written to the same row. The run
' stops at the first invoice with an unsupported or fifth VAT rate, or at the first failed insert,
' and rows already inserted stay in the file. Get_SzamlaTetelei and Get_SzamlaAfa return
' per-invoice item lists and VAT summaries from the same views.
Partial Public Class frm_F_AdatatadasKonyvelesre
    Inherits System.Windows.Forms.Form

    Private Sub frm_F_AdatatadasKonyvelesre_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub


    Private Sub Export_RLB60()
        Dim ADOConn As New ADODB.Connection
        Dim filename As String = "kszlaket.dbf"
        ' An existing kszlaket.dbf is removed first so that CREATE TABLE starts a new file; if the
        ' delete throws, the export does not start at all.
        If Dir(txt_Dir.Text & "\" & filename) <> "" Then
            Try
                IO.File.Delete(txt_Dir.Text & "\" & filename)
            Catch ex As Exception
                MsgBox("A megadott könyvtárban már található egy " & filename & " fájl és annak törlése nem sikerült.", MsgBoxStyle.Exclamation)
                Exit Sub
            End Try
        End If

        Dolgozom(Me, True)
        Me.TabControl1.Enabled = False

        ' The dBASE ODBC driver treats the folder passed as Dbq as the database and each .dbf file
        ' in it as a table, so the table name used below is the file name.
        ADOConn.Open("Driver={Microsoft dBASE Driver (*.dbf)};DriverID=277;Dbq=" & txt_Dir.Text & ";")

        Dim sCreate As String
        ' These field widths are the limits the inserts keep: text values are cut with SLeft or
        ' SRight to 15, 25, 13, 6, 30 and 50 characters before they are written.
        sCreate = "CREATE TABLE " & filename
        sCreate &= " (KONYVEL LOGICAL,"
        sCreate &= "KELT DATE, "
        sCreate &= "DATUM DATE, "
        sCreate &= "FIZHAT DATE,"
        sCreate &= "BIZSZAM TEXT(15),"
        sCreate &= "PARTKOD INTEGER,"
        sCreate &= "CEGNEV TEXT(25),"
        sCreate &= "ADOSZAM TEXT(13),"
        sCreate &= "IRSZAM TEXT(6),"
        sCreate &= "VAROS TEXT(30),"
        sCreate &= "CIM TEXT(50),"
        sCreate &= "SZOVEG TEXT(25),"
        sCreate &= "FIZMOD INTEGER,"
        sCreate &= "AFAKOD1 INTEGER,NETTO1 INTEGER,AFA1 INTEGER,"
        sCreate &= "AFAKOD2 INTEGER,NETTO2 INTEGER,AFA2 INTEGER,"
        sCreate &= "AFAKOD3 INTEGER,NETTO3 INTEGER,AFA3 INTEGER,"
        sCreate &= "AFAKOD4 INTEGER,NETTO4 INTEGER,AFA4 INTEGER,"
        sCreate &= "KIEGY LOGICAL,"
        sCreate &= "PENZKOD TEXT(1),"
        sCreate &= "KIEGYBIZ TEXT(15),"
        sCreate &= "KIEGYDAT DATE,"

        sCreate &= "KADOSZAM TEXT(15),"
        sCreate &= "OKOD TEXT(2),"

        sCreate &= "DNETTO1 INTEGER,"
        sCreate &= "DAFA1 INTEGER,"
        sCreate &= "DNETTO2 INTEGER,"
        sCreate &= "DAFA2 INTEGER,"
        sCreate &= "DNETTO3 INTEGER,"
        sCreate &= "DAFA3 INTEGER,"
        sCreate &= "DNETTO4 INTEGER,"
        sCreate &= "DAFA4 INTEGER,"

        sCreate &= "DEVNEM TEXT(3),"
        sCreate &= "ARFOLYAM INTEGER,"
        sCreate &= "AFAD DATE)"
        ADOConn.Execute(sCreate)

        Dim rofej As DataTable
        Dim rstetelAfa As DataTable
        ' The five-element arrays (indices 0 to 4) are used from index 1 only, so slot n feeds
        ' AFAKODn, NETTOn, AFAn, DNETTOn and DAFAn; index 0 stays 0.
        Dim szamla_kotelez_tetel_afa(4) As Long
        Dim szamla_kotelez_tetel_nettoHUF(4) As Double
        Dim szamla_kotelez_tetel_afaHUF(4) As Double

        Dim szamla_devizanem_netto(4) As Double
        Dim szamla_devizanem_afa(4) As Double
        Dim cSzamlaDevizanem As String = ""
        Dim nSzamlaArfolyam As Long = 0

        Dolgozom(Me, True)

        rofej = Get_SzamlaFejlecek()

        Dim nSorszam As Integer = 0

        ' The maximum is count minus one because Value is set to the loop index; Math.Max keeps it
        ' at 0 when no invoice matches.
        ToolStripProgressBar1.Maximum = Math.Max(rofej.Rows.Count - 1, 0)

        Dim lKiegyensulyozott As Boolean = False
        Dim i As Integer
        For i = 0 To rofej.Rows.Count - 1

            lKiegyensulyozott = False

            ToolStripProgressBar1.Value = i

            ' DoEvents on every tenth invoice lets the form repaint and the progress bar move
            ' during a long export.
            If i Mod 10 = 0 Then
                Application.DoEvents()
            End If


            nSorszam += 1

            Dim nKSZAdatlekerdezesModszer As Integer
            ' FIZMOD is picked from substrings of the text UA returns for the payment method,
            ' tested in order, so a text holding both "KP" and "UTAL" gets 1. "UTÁN" gives 3,
            ' "CSEKK" 4, "BANKK" or "ONLIN" 5. Text matching none keeps the default 1 but, unlike
            ' the first group, is not marked settled here.
            nKSZAdatlekerdezesModszer = 1
            If InStr(UA(rofej.Rows(i)("Fizetési mód")), "KÉSZPÉNZ") <> 0 Or
                InStr(UA(rofej.Rows(i)("Fizetési mód")), "KP") <> 0 Or
                InStr(UA(rofej.Rows(i)("Fizetési mód")), "BARION") <> 0 Or
                InStr(UA(rofej.Rows(i)("Fizetési mód")), "- BA") <> 0 Then
                nKSZAdatlekerdezesModszer = 1
                lKiegyensulyozott = True
            Else
                If InStr(UA(rofej.Rows(i)("Fizetési mód")), "UTAL") <> 0 Or
                    InStr(UA(rofej.Rows(i)("Fizetési mód")), "TRANS") <> 0 Then
                    nKSZAdatlekerdezesModszer = 2
                Else
                    If InStr(UA(rofej.Rows(i)("Fizetési mód")), "UTÁN") <> 0 Then
                        nKSZAdatlekerdezesModszer = 3
                    Else
                        If InStr(UA(rofej.Rows(i)("Fizetési mód")), "CSEKK") <> 0 Then
                            nKSZAdatlekerdezesModszer = 4
                        Else
                            If InStr(UA(rofej.Rows(i)("Fizetési mód")), "BANKK") <> 0 Or InStr(UA(rofej.Rows(i)("Fizetési mód")), "ONLIN") <> 0 Then
                                nKSZAdatlekerdezesModszer = 5
                            End If
                        End If
                    End If
                End If
            End If

            ' Returns one row per VAT name and rate of this invoice, summed over its items; the
            ' descending order by VAT name decides which rate lands in slot 1, 2, 3 or 4.
            rstetelAfa = pt.SQL.Sql2DataTable(
                "SELECT SUM([Tétel nettó érték]) AS [Tétel nettó érték]," &
                "[ÁFA neve],SUM([Tétel ÁFA érték]) AS [Tétel ÁFA érték]," &
                "SUM([Tétel bruttó érték]) AS [Tétel bruttó érték], " &
                "[ÁFA kulcs] FROM pt_v_m_bizonylat_tetel " &
                "WHERE [pt_m_bizonylat_fej_id] ='" & rofej.Rows(i)("id") & "' " &
                "GROUP BY [ÁFA neve],[ÁFA kulcs] " &
                "ORDER BY [ÁFA neve] DESC")

            ' Slots are cleared for each invoice so values from an earlier invoice with more VAT
            ' rates cannot leak into this row.
            For nAa = 0 To 4
                szamla_kotelez_tetel_afa(nAa) = 0
                szamla_kotelez_tetel_nettoHUF(nAa) = 0
                szamla_kotelez_tetel_afaHUF(nAa) = 0
            Next

            For nAa = 0 To UBound(szamla_devizanem_netto)
                szamla_devizanem_netto(nAa) = 0
                szamla_devizanem_afa(nAa) = 0
            Next

            Dim nBruttoHUF As Double = 0
            Dim nAfaSorszam As Integer = 1
            Dim cARSZAM As String = ""
            Dim cPOSTAcim As String = ""
            Dim cCSEKKKOD As String = ""

            For j = 0 To rstetelAfa.Rows.Count - 1
                ' The test runs before a group is handled, so four groups pass (the counter
                ' reaches 5 only after the fourth) and a fifth aborts the whole export.
                If nAfaSorszam > 4 Then
                    ADOConn.Close()
                    Dolgozom(Me, False)
                    HibaUz("A számla négynél több áfakulcsot tartalmaz, amit az RLB60 nem támogat! Az adatátadás NEM sikeres." & vbCrLf &
                           "Számla sorszáma: " & Trim(rofej.Rows(i)("Bizonylat sorszám")))
                    Exit Sub
                End If
                ' The VAT name with "%" removed, valued by Sval, selects the RLB60 VAT code: "27%"
                ' gives 27 and code 11. For value 0, a name starting with "0", such as "0%", gets
                ' code 5; any other name valued 0 gets 4.
                Select Case Sval(Replace(rstetelAfa.Rows(j)("ÁFA neve"), "%", ""))
                    Case 25 : szamla_kotelez_tetel_afa(nAfaSorszam) = 1
                    Case 27 : szamla_kotelez_tetel_afa(nAfaSorszam) = 11
                    Case 15 : szamla_kotelez_tetel_afa(nAfaSorszam) = 2
                    Case 5 : szamla_kotelez_tetel_afa(nAfaSorszam) = 3
                    Case 0 : szamla_kotelez_tetel_afa(nAfaSorszam) = If(SLeft(Trim(rstetelAfa.Rows(j)("ÁFA neve")), 1) <> "0", 4, 5)
                    Case 0 : szamla_kotelez_tetel_afa(nAfaSorszam) = 5
                    Case 12 : szamla_kotelez_tetel_afa(nAfaSorszam) = 6
                    Case 20 : szamla_kotelez_tetel_afa(nAfaSorszam) = 9
                    Case 18 : szamla_kotelez_tetel_afa(nAfaSorszam) = 10

                    Case Else
                        ' Aborting closes the connection and clears the busy state; the created
                        ' table and the rows of earlier invoices remain in the folder.
                        ADOConn.Close()
                        Dolgozom(Me, False)
                        HibaUz("A számla olyan áfakulcsot tartalmaz amit az RLB60 nem támogat! Az adatátadás NEM sikeres." & vbCrLf &
                               "Számla sorszáma: " & Trim(rofej.Rows(i)("Bizonylat sorszám")))
                        Exit Sub
                End Select

                ' Amounts are converted with the header's exchange rate: net 100 and VAT 27 at
                ' rate 390 give 39000 and 10530, adding 49530 to the gross total.
                szamla_kotelez_tetel_nettoHUF(nAfaSorszam) = rstetelAfa.Rows(j)("Tétel nettó érték") * rofej.Rows(i)("Árfolyam")
                szamla_kotelez_tetel_afaHUF(nAfaSorszam) = rstetelAfa.Rows(j)("Tétel ÁFA érték") * rofej.Rows(i)("Árfolyam")

                nBruttoHUF += (rstetelAfa.Rows(j)("Tétel nettó érték") * rofej.Rows(i)("Árfolyam")) + (rstetelAfa.Rows(j)("Tétel ÁFA érték") * rofej.Rows(i)("Árfolyam"))

                ' A currency counts as foreign unless it is exactly "HUF" or starts or ends with
                ' "FT" in any case; only then are the original-currency amounts kept for
                ' DNETTO/DAFA and the currency and rate kept for DEVNEM and ARFOLYAM.
                If rofej.Rows(i)("Pénznem") <> "HUF" And UCase(SLeft(rofej.Rows(i)("Pénznem"), 2)) <> "FT" And UCase(SRight(rofej.Rows(i)("Pénznem"), 2)) <> "FT" Then
                    cSzamlaDevizanem = rofej.Rows(i)("Pénznem")
                    nSzamlaArfolyam = rofej.Rows(i)("Árfolyam")
                    szamla_devizanem_afa(nAfaSorszam) = rstetelAfa.Rows(j)("Tétel ÁFA érték")
                    szamla_devizanem_netto(nAfaSorszam) = rstetelAfa.Rows(j)("Tétel nettó érték")
                Else
                    cSzamlaDevizanem = ""
                    nSzamlaArfolyam = 0
                End If

                nAfaSorszam += 1
            Next

            If cSzamlaDevizanem = "HUF" Then cSzamlaDevizanem = ""

            ' The gross total goes through SRound with 0 digits before it is compared with the
            ' amount paid.
            nBruttoHUF = SRound(nBruttoHUF, 0)

            Dim cDATformatum As String = "yyyy/MM/dd"

            ' An aggregate query with no GROUP BY returns exactly one row, so Rows(0) below is
            ' always present: the total paid and the latest payment date.
            Dim rkifizetesek As DataTable = pt.SQL.Sql2DataTable("SELECT SUM([Kifizetett összeg]) AS [Kifizetett összeg],MAX([Kifizetetés dátuma]) AS [Kifizetetés dátuma] FROM pt_m_bizonylat_kifizetett_osszegek WHERE pt_m_bizonylat_fej_id=" & rofej.Rows(i)("id"))

            Dim dKifizData As String
            ' The invoice counts as settled only when its gross is positive and payments cover it;
            ' KIEGYDAT then gets the latest payment date. A zero or negative gross is never
            ' settled by this test, though the cash branch above may already have set the flag.
            If nBruttoHUF > 0 And Sval(rkifizetesek.Rows(0)("Kifizetett összeg")) >= nBruttoHUF Then
                dKifizData = RspaceDate(Format(rkifizetesek.Rows(0)("Kifizetetés dátuma"), cDATformatum))
                lKiegyensulyozott = True
            Else
                dKifizData = ""
            End If

            Dim dATDATUM As String
            dATDATUM = ""
            ' AFAD is filled only for invoices whose NAV clause row has the penzforgelsz flag set,
            ' and only under the same full-payment condition.
            If BVal(rofej.Rows(i)("NAV záradék penzforgelsz")) Then
                If nBruttoHUF > 0 And Sval(rkifizetesek.Rows(0)("Kifizetett összeg")) >= nBruttoHUF Then
                    dATDATUM = RspaceDate(Format(rkifizetesek.Rows(0)("Kifizetetés dátuma"), cDATformatum))
                End If
            End If


            Dim cDevizaOrszag As String
            cDevizaOrszag = ""
            ' OKOD gets a country code from the customer's country only when the currency, as
            ' returned by SqlTmdb, is not "HUF"; otherwise it is written as an empty string.
            If SqlTmdb(rofej.Rows(i)("Pénznem")) <> "HUF" Then
                cDevizaOrszag = Orszag2Orszagkod(rofej.Rows(i)("Ügyfél ország"))
            End If

            ' Column names and values are built as two parallel comma-terminated lists whose order
            ' must match item for item; the trailing comma is dropped before the INSERT.
            Dim sHodFejrovid As String
            Dim sHodErtekek As String

            sHodFejrovid = ""
            sHodErtekek = ""

            'KELT
            sHodFejrovid &= "KELT,"
            ' Dates are formatted as yyyy/MM/dd, passed through RspaceDate and written as quoted
            ' literals.
            sHodErtekek &= "'" & RspaceDate(Format(rofej.Rows(i)("Kelt"), cDATformatum)) & "',"

            'DATUM
            sHodFejrovid &= "DATUM,"
            ' When the performance date is null, the issue date is written into DATUM instead.
            If Not IsDBNull(rofej.Rows(i)("Teljesítés dátuma")) Then
                sHodErtekek &= "'" & RspaceDate(Format(rofej.Rows(i)("Teljesítés dátuma"), cDATformatum)) & "',"
            Else
                sHodErtekek &= "'" & RspaceDate(Format(rofej.Rows(i)("Kelt"), cDATformatum)) & "',"
            End If

            'FIZHAT
            sHodFejrovid &= "FIZHAT,"
            sHodErtekek &= "'" & RspaceDate(Format(rofej.Rows(i)("Fizetési határidő"), cDATformatum)) & "',"

            'BIZSZAM
            sHodFejrovid &= "BIZSZAM,"
            ' Only the last 15 characters of the trimmed invoice number are kept, matching BIZSZAM
            ' TEXT(15).
            sHodErtekek &= "'" & SRight(Strim(rofej.Rows(i)("Bizonylat sorszám")), 15) & "',"

            'PARTKOD
            sHodFejrovid &= "PARTKOD,"
            ' Ugyfelkod must run before IRSZAM, VAROS and CIM are built, because it fills cARSZAM,
            ' cPOSTAcim and cCSEKKKOD through ByRef; when the customer row is missing they stay
            ' empty strings.
            sHodErtekek &= "'" & Ugyfelkod(Sval(rofej.Rows(i)("pt_t_ugyfel_id")), cARSZAM, cPOSTAcim, cCSEKKKOD, False) & "',"

            'CEGNEV
            sHodFejrovid &= "CEGNEV,"
            sHodErtekek &= "'" & SqlTmdb(SLeft(rofej.Rows(i)("Ügyfél neve"), 25)) & "',"

            'ADOSZAM
            sHodFejrovid &= "ADOSZAM,"
            sHodErtekek &= "'" & SqlTmdb(SLeft(rofej.Rows(i)("Ügyfél adószám"), 13)) & "',"

            'IRSZAM
            sHodFejrovid &= "IRSZAM,"
            sHodErtekek &= "'" & SqlTmdb(SLeft(cARSZAM, 6)) & "',"

            'VAROS
            sHodFejrovid &= "VAROS,"
            sHodErtekek &= "'" & SqlTmdb(SLeft(cPOSTAcim, 30)) & "',"

            'CIM
            sHodFejrovid &= "CIM,"
            sHodErtekek &= "'" & SqlTmdb(SLeft(cCSEKKKOD, 50)) & "',"

            'SZOVEG
            sHodFejrovid &= "SZOVEG,"
            sHodErtekek &= "'Értékesítés árbevétele',"

            'FIZMOD
            sHodFejrovid &= "FIZMOD,"
            sHodErtekek &= nKSZAdatlekerdezesModszer.ToString & ","

            sHodFejrovid &= "AFAKOD1,"
            sHodErtekek &= szamla_kotelez_tetel_afa(1).ToString & ","

            sHodFejrovid &= "NETTO1,"
            sHodErtekek &= SqlSzamMdb(szamla_kotelez_tetel_nettoHUF(1), 2) & ","

            sHodFejrovid &= "AFA1,"
            sHodErtekek &= SqlSzamMdb(szamla_kotelez_tetel_afaHUF(1), 2) & ","

            'Második tételsor
            sHodFejrovid &= "AFAKOD2,"
            sHodErtekek &= szamla_kotelez_tetel_afa(2) & ","

            sHodFejrovid &= "NETTO2,"
            sHodErtekek &= SqlSzamMdb(szamla_kotelez_tetel_nettoHUF(2), 2) & ","

            sHodFejrovid &= "AFA2,"
            sHodErtekek &= SqlSzamMdb(szamla_kotelez_tetel_afaHUF(2), 2) & ","

            'Harmadik tételsor
            sHodFejrovid &= "AFAKOD3,"
            sHodErtekek &= szamla_kotelez_tetel_afa(3) & ","

            sHodFejrovid &= "NETTO3,"
            sHodErtekek &= SqlSzamMdb(szamla_kotelez_tetel_nettoHUF(3), 2) & ","

            sHodFejrovid &= "AFA3,"
            sHodErtekek &= SqlSzamMdb(szamla_kotelez_tetel_afaHUF(3), 2) & ","

            'Negyedik tételsor
            sHodFejrovid &= "AFAKOD4,"
            sHodErtekek &= szamla_kotelez_tetel_afa(4) & ","

            sHodFejrovid &= "NETTO4,"
            sHodErtekek &= SqlSzamMdb(szamla_kotelez_tetel_nettoHUF(4), 2) & ","

            sHodFejrovid &= "AFA4,"
            sHodErtekek &= SqlSzamMdb(szamla_kotelez_tetel_afaHUF(4), 2) & ","

            'KIEGY
            sHodFejrovid &= "KIEGY,"
            ' The Boolean is concatenated as text, so the SQL receives the literal True or False.
            sHodErtekek &= lKiegyensulyozott & ","

            sHodFejrovid &= "PENZKOD,"
            ' PENZKOD is "P" only when FIZMOD is 1 and "B" for every other method.
            sHodErtekek += "'" & IIf(nKSZAdatlekerdezesModszer = 1, "P", "B") & "',"

            sHodFejrovid &= "KIEGYBIZ,"
            sHodErtekek &= "'',"

            ' KIEGYDAT, DEVNEM, AFAD and ARFOLYAM are added only when they have a value, so their
            ' columns are simply left out of the INSERT otherwise.
            If dKifizData <> "" Then
                sHodFejrovid &= "KIEGYDAT,"
                sHodErtekek &= "'" & dKifizData & "',"
            End If

            'KADOSZAM
            sHodFejrovid &= "KADOSZAM,"
            sHodErtekek &= "'" & SqlTmdb(Strim(rofej.Rows(i)("Ügyfél adószám közösségi"))) & "',"

            'OKOD
            sHodFejrovid &= "OKOD,"
            sHodErtekek &= "'" & cDevizaOrszag & "',"

            'DNETTO1
            sHodFejrovid &= "DNETTO1,"
            ' For forint invoices these slots keep the zeros set at the start of the invoice,
            ' since only the foreign branch fills them.
            sHodErtekek &= SqlSzamMdb(szamla_devizanem_netto(1), 2) & ","

            'DNETTO2
            sHodFejrovid &= "DNETTO2,"
            sHodErtekek &= SqlSzamMdb(szamla_devizanem_netto(2), 2) & ","

            'DNETTO3
            sHodFejrovid &= "DNETTO3,"
            sHodErtekek &= SqlSzamMdb(szamla_devizanem_netto(3), 2) & ","

            'DNETTO4
            sHodFejrovid &= "DNETTO4,"
            sHodErtekek &= SqlSzamMdb(szamla_devizanem_netto(4), 2) & ","

            'DAFA1
            sHodFejrovid &= "DAFA1,"
            sHodErtekek &= SqlSzamMdb(szamla_devizanem_afa(1), 2) & ","

            'DAFA2
            sHodFejrovid &= "DAFA2,"
            sHodErtekek &= SqlSzamMdb(szamla_devizanem_afa(2), 2) & ","

            'DAFA3
            sHodFejrovid &= "DAFA3,"
            sHodErtekek &= SqlSzamMdb(szamla_devizanem_afa(3), 2) & ","

            'DAFA4
            sHodFejrovid &= "DAFA4,"
            sHodErtekek &= SqlSzamMdb(szamla_devizanem_afa(4), 2) & ","

            If cSzamlaDevizanem <> "" Then
                'DEVNEM
                sHodFejrovid &= "DEVNEM,"
                sHodErtekek &= "'" & SqlTmdb(cSzamlaDevizanem) & "',"
            End If


            If dATDATUM <> "" Then
                'AFAD
                sHodFejrovid &= "AFAD,"
                sHodErtekek &= "'" & dATDATUM & "',"
            End If

            If cSzamlaDevizanem <> "" Then
                'ARFOLYAM
                sHodFejrovid &= "ARFOLYAM,"
                ' The exchange rate is written with four decimal digits, while amounts use two.
                sHodErtekek &= SqlSzamMdb(SqlSzam(rofej.Rows(i)("Árfolyam")), 4) & ","
            End If

            ' Removes the final comma of each list; both are never empty because KELT and the
            ' other fixed columns are always added.
            sHodFejrovid = Mid(sHodFejrovid, 1, sHodFejrovid.Length - 1)
            sHodErtekek = Mid(sHodErtekek, 1, sHodErtekek.Length - 1)

            Dim cSQL As String = ""
            cSQL &= "INSERT INTO kszlaket "
            cSQL &= "(" & sHodFejrovid & ") "
            cSQL &= "VALUES "
            cSQL &= "(" & sHodErtekek & ")"
            ' On a failed insert the message shows the full SQL, then the connection and the form
            ' are closed; earlier invoices stay in the file.
            Try
                ADOConn.Execute(cSQL)
            Catch ex As Exception
                HibaUz(x("Hiba az átadás közben.") & vbCrLf & vbCrLf & cSQL, ex)
                ADOConn.Close()

                Dolgozom(Me, False)
                Me.Close()
                Exit Sub
            End Try

        Next

        ADOConn.Close()
        Dolgozom(Me, False)

        ' The finish message reuses the tooltip text of cmd_Rendben and offers to open the export
        ' folder.
        If MsgBox("Kész:" & Me.ToolTip1.GetToolTip(cmd_Rendben) & vbCrLf & "Fájlt tartalmazó mappa megnyitása?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
            Process.Start(txt_Dir.Text)
        End If
    End Sub

    ''' <summary>
    ''' Loads the invoice headers to export: the date range comes from Usr_DatumTolIg1 with the date
    ''' column chosen in cmb_Datum, temporary documents (numbers starting with "tmp" or the tmp
    ''' flag) are excluded, the selected invoice block is required, and the payment method filter
    ''' applies unless the first entry is chosen. The LEFT JOIN adds the NAV clause flags, which are
    ''' null for invoices without a clause row. Rows come ordered by invoice number, the order they
    ''' are written to the file.
    ''' </summary>
    Function Get_SzamlaFejlecek() As DataTable
        StatuszKiir("Fejlécadatok lekérése...")
        Dim rOutput As DataTable = pt.SQL.Sql2DataTable(
            "SELECT pt_v_m_bizonylat_fej.*, " &
                  "pt_m_bizonylat_fej_nav_zaradek.[ford_ado] AS [NAV záradék ford_ado]," &
                  "pt_m_bizonylat_fej_nav_zaradek.[penzforgelsz] AS [NAV záradék penzforgelsz]," &
                  "pt_m_bizonylat_fej_nav_zaradek.[adoment_hiv] AS [NAV záradék adoment_hiv] " &
            "FROM pt_v_m_bizonylat_fej LEFT JOIN pt_m_bizonylat_fej_nav_zaradek " &
                  "ON pt_m_bizonylat_fej_nav_zaradek.[pt_m_bizonylat_fej_id]=pt_v_m_bizonylat_fej.[id] " &
            "WHERE " & Usr_DatumTolIg1.SqlBetween(cmb_Datum.Text, "pt_v_m_bizonylat_fej") &
                  " AND [Bizonylat sorszám] NOT LIKE 'tmp%' AND [tmp]=FALSE" & " AND " & ID2EID_WhereOr(cmb_SzamlaTomb.SelectedValue, "pt_t_bizonylat_tombok", "pt_v_m_bizonylat_fej.pt_t_bizonylat_tombok_id") & " " &
                  IIf(cmb_FizetesiMod.SelectedIndex = 0, "", "AND [Fizetési mód]='" & SqlT(cmb_FizetesiMod.Text) & "' ") &
            "ORDER BY [Bizonylat sorszám]")
        StatuszKiir("")

        Return rOutput

    End Function

    ''' <summary>
    ''' Returns the items of one invoice in their Sorrend order, each joined with its item master
    ''' row for the service flag and the domestic and foreign ledger numbers; items without a master
    ''' row get nulls there.
    ''' </summary>
    Function Get_SzamlaTetelei(ByVal nPt_m_bizonylat_fej_id As Integer) As DataTable
        Return pt.SQL.Sql2DataTable("SELECT pt_v_m_bizonylat_tetel.*, " &
                  "pt_t_tetel.[Szolgáltatás],pt_t_tetel.[Főkönyvi szám belföldre],pt_t_tetel.[Főkönyvi szám külföldre] " &
            "FROM pt_v_m_bizonylat_tetel LEFT JOIN pt_t_tetel " &
                  "ON pt_t_tetel.[id]=pt_v_m_bizonylat_tetel.[pt_t_tetel_id] " &
            "WHERE [pt_m_bizonylat_fej_id]=" & nPt_m_bizonylat_fej_id & " " &
            "ORDER BY [Sorrend]")
    End Function

    ''' <summary>
    ''' Returns one row per VAT rate and name of an invoice with net and VAT totals, and the same
    ''' totals in the KV columns, where the KV VAT is computed as gross KV minus net KV; rows are
    ''' ordered by rate, highest first.
    ''' </summary>
    Function Get_SzamlaAfa(ByVal nPt_m_bizonylat_fej_id As Integer) As DataTable
        Dim cSQL As String
        cSQL = "SELECT [ÁFA kulcs],[ÁFA neve]," &
                    "SUM([Tétel nettó érték]) AS [Tétel nettó érték]," &
                    "SUM([Tétel ÁFA érték]) AS [Tétel ÁFA érték], " &
                    "SUM([Tétel nettó érték KV]) AS [Tétel nettó érték KV]," &
                    "SUM([Tétel bruttó érték KV]-[Tétel nettó érték KV]) AS [Tétel ÁFA érték KV]" &
             "FROM pt_v_m_bizonylat_tetel " &
             "WHERE [pt_m_bizonylat_fej_id]=" & nPt_m_bizonylat_fej_id & " " &
             "GROUP BY [ÁFA kulcs],[ÁFA neve] " &
             "ORDER BY [ÁFA kulcs] DESC "
        If cSQL Is Nothing Then
            cSQL = ""
        End If
        Return pt.SQL.Sql2DataTable(cSQL)
    End Function

    ''' <summary>
    ''' Returns the partner code for a customer id and fills the three ByRef strings with the
    ''' billing postal code, town and address. They change only when exactly one customer row is
    ''' found; otherwise the id itself is returned and the arguments keep their incoming values.
    ''' </summary>
    Function Ugyfelkod(ByVal nPt_t_ugyfel_id As Integer, ByRef cU_irszam As String, ByRef cU_varos As String, ByRef cU_cim As String, Optional ByVal lCsakNumerikusLehet As Boolean = False) As String
        Dim r As DataTable = pt.SQL.Sql2DataTable("SELECT [Ügyfélkód],[Számlázási irányítószám],[Számlázási település],[Számlázási cím] FROM pt_t_ugyfel WHERE [id]=" & nPt_t_ugyfel_id & " LIMIT 1")
        Dim cOutput As String
        If r.Rows.Count = 1 Then
            cU_cim = r.Rows(0)("Számlázási cím")
            cU_irszam = r.Rows(0)("Számlázási irányítószám")
            cU_varos = r.Rows(0)("Számlázási település")
            ' If Sval gives 0 for the stored customer code, the numeric id is returned as text
            ' instead; otherwise the last 8 characters of the trimmed code are used, so
            ' "ABC123456789" becomes "23456789".
            If Sval(r.Rows(0)("Ügyfélkód")) = 0 Then
                cOutput = nPt_t_ugyfel_id
            Else
                cOutput = SRight(Strim(r.Rows(0)("Ügyfélkód")), 8)
            End If
            If lCsakNumerikusLehet Then
            End If
        Else
            cOutput = nPt_t_ugyfel_id
        End If
        Return cOutput
    End Function

End Class
