' Exports the selected invoices to semicolon-separated UTF-8 CSV files for two bookkeeping
' programs, with a header row and a timestamped name in the folder given in txt_Dir. Both exports
' take the invoice headers from Get_SzamlaFejlecek and look up each customer's partner code and
' address through Ugyfelkod. The NivoSoft export then reads the VAT rows of each invoice, and the
' KulcsSzoft export reads its item rows. Each value goes through the small text, date and number
' helpers before it is joined with ";". Each export switches the busy state on with Dolgozom,
' drives the progress bar, and at the end offers to open the folder.
Partial Public Class frm_F_AdatatadasKonyvelesre
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Szám SQL literálként a dBASE/Access (RLB-60) INSERT-hez: tizedespont, ezres tagolás nélkül,
    ''' nTizedes tizedesre kerekítve. Szöveget (pl. SqlSzam eredményét) is elfogad: "385.12" → 385.12.
    ''' </summary>
    Private Function SqlSzamMdb(xSzam As Object, nTizedes As Integer) As String
        ' With nTizedes 2 the format is "0.##", so 385.1 gives "385.1" and 385 gives "385".
        ' Trailing zeros are dropped, not padded. The invariant culture keeps the dot as the
        ' separator whatever the Windows settings are. The CSV exports also use this for their
        ' number columns.
        Return Math.Round(CDbl(pt.Sval(xSzam)), nTizedes).ToString(If(nTizedes > 0, "0." & New String("#"c, nTizedes), "0"), Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Szöveg a dBASE/Access INSERT aposztrófok közé: levágott szóközök, az aposztróf megduplázva.
    ''' </summary>
    Private Function SqlTmdb(xSzoveg As Object) As String
        ' The apostrophe is doubled so that O'Neil becomes O''Neil inside a quoted SQL literal.
        Return Replace(pt.Strim(xSzoveg, "", False), "'", "''")
    End Function

    ''' <summary>
    ''' Szállítási/fuvar vagy csomagolási díj tétel-e (a megnevezés alapján) – ezek szolgáltatásként
    ''' (913) könyvelődnek, nem áruként (912).
    ''' </summary>
    Private Function SzallitasVagyCsomagolas(xMegnevezes As Object) As Boolean
        ' Upper-casing makes the match case-insensitive, so "Szállítási díj" matches "SZÁLLÍT".
        Dim c As String = UCase(pt.Strim(xMegnevezes, "", False))
        Return c.Contains("SZÁLLÍT") OrElse c.Contains("FUVAR") OrElse c.Contains("CSOMAGOL")
    End Function

    ''' <summary>
    ''' Pontosvesszővel tagolt szövegmező: a mezőhatároló és a sortörés nem maradhat benne.
    ''' </summary>
    Private Function CsvMezo(xErtek As Object) As String
        ' The field separator ";" is turned into "," so it cannot split a field, and CR and LF are
        ' each turned into a space, so a CRLF becomes two spaces and the record stays on one line.
        Return Replace(Replace(Replace(pt.Strim(xErtek, "", False), ";", ","), vbCr, " "), vbLf, " ")
    End Function

    Private Function CsvDatum(xDatum As Object) As String
        ' A null or DBNull date gives an empty field instead of failing in CDate.
        If IsDBNull(xDatum) OrElse IsNothing(xDatum) Then Return ""
        Return Format(CDate(xDatum), cDatumFormat)
    End Function

    ''' <summary>
    ''' NivoSoft: számlánként és ÁFA kulcsonként egy sor (UTF-8, pontosvesszővel tagolt, fejléc sorral)
    ''' a könyvelés pénznemében és devizában is.
    ''' </summary>
    Private Sub Export_Nivosoft()
        Dim dtFej As DataTable = Get_SzamlaFejlecek()
        ' The name includes the time to the second, so each run normally makes a new file. Two
        ' runs within the same second overwrite the first file, because append is False.
        Dim cFile As String = txt_Dir.Text & "\ptmost2nivosoft_" & Format(Now, "yyyyMMddHHmmss") & ".csv"
        Dim cIrszam As String = "", cVaros As String = "", cCim As String = ""
        Dolgozom(Me, True)
        Using sw As New IO.StreamWriter(cFile, False, System.Text.Encoding.UTF8)
            sw.WriteLine("Bizonylatszám;Kelt;Teljesítés dátuma;Fizetési határidő;Partnerkód;Partner neve;Adószám;Közösségi adószám;Irányítószám;Település;Cím;Fizetési mód;Pénznem;Árfolyam;ÁFA kulcs;ÁFA neve;Nettó;ÁFA;Bruttó;Nettó deviza;ÁFA deviza")
            ToolStripProgressBar1.Value = 0
            ' The Math.Max keeps Maximum at 1 or more when there are no invoices. Value goes from
            ' 0 to Count-1 and is reset to 0 after the loop.
            ToolStripProgressBar1.Maximum = Math.Max(dtFej.Rows.Count, 1)
            For i As Integer = 0 To dtFej.Rows.Count - 1
                ToolStripProgressBar1.Value = i
                Dim r As DataRow = dtFej.Rows(i)
                ' The same address variables are passed for every invoice and are written out as
                ' the Irányítószám, Település and Cím columns.
                Dim cPartnerkod As String = Ugyfelkod(Sval(r("pt_t_ugyfel_id")), cIrszam, cVaros, cCim)
                ' An invoice is treated as foreign-currency when its trimmed currency differs from
                ' the company's bookkeeping currency. The comparison is case-sensitive.
                Dim lDeviza As Boolean = Strim(r("Pénznem"), "", False) <> Strim(pt.drPt_t_cegadatok("Könyvvezetés pénznem"), "", False)
                Dim dtAfa As DataTable = Get_SzamlaAfa(r("id"))
                For Each a As DataRow In dtAfa.Rows
                    ' Forint (könyvelési pénznem) értékek: devizás számlánál a KV oszlopok.
                    Dim nNetto As Double = Sval(If(lDeviza, a("Tétel nettó érték KV"), a("Tétel nettó érték")))
                    Dim nAfa As Double = Sval(If(lDeviza, a("Tétel ÁFA érték KV"), a("Tétel ÁFA érték")))
                    ' The fields follow the header order. Bruttó is computed as net plus VAT, so
                    ' 100 and 27 give "127". The two currency columns stay empty unless lDeviza is
                    ' true.
                    sw.WriteLine(String.Join(";", {CsvMezo(r("Bizonylat sorszám")), CsvDatum(r("Kelt")), CsvDatum(r("Teljesítés dátuma")), CsvDatum(r("Fizetési határidő")),
                                                   CsvMezo(cPartnerkod), CsvMezo(r("Ügyfél neve")), CsvMezo(r("Ügyfél adószám")), CsvMezo(r("Ügyfél adószám közösségi")),
                                                   CsvMezo(cIrszam), CsvMezo(cVaros), CsvMezo(cCim), CsvMezo(r("Fizetési mód")), CsvMezo(r("Pénznem")), SqlSzamMdb(r("Árfolyam"), 4),
                                                   SqlSzamMdb(a("ÁFA kulcs"), 2), CsvMezo(a("ÁFA neve")), SqlSzamMdb(nNetto, 2), SqlSzamMdb(nAfa, 2), SqlSzamMdb(nNetto + nAfa, 2),
                                                   If(lDeviza, SqlSzamMdb(a("Tétel nettó érték"), 2), ""), If(lDeviza, SqlSzamMdb(a("Tétel ÁFA érték"), 2), "")}))
                Next
            Next
        End Using
        ToolStripProgressBar1.Value = 0
        Dolgozom(Me, False)
        ' The count is the number of invoices, not the number of lines written.
        If MsgBox("NivoSoft adatexport kész: " & dtFej.Rows.Count & " számla." & vbNewLine & "Fájlt tartalmazó mappa nyitása?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, Me.Text) = MsgBoxResult.Yes Then FajltTartalmazoMappaNyitasa(cFile)
    End Sub

    ''' <summary>
    ''' KulcsSzoft: számlatételenként egy sor főkönyvi számokkal (UTF-8, pontosvesszővel tagolt, fejléc
    ''' sorral). A tétel főkönyvi száma a tételtörzs belföldi vagy külföldi főkönyvi száma (a vevő
    ''' országa szerint), ha az üres, a beállított alapértelmezett; a vevő főkönyvi száma a beállított
    ''' alapértelmezett ügyfél főkönyvi szám. Értékek a könyvelés pénznemében.
    ''' </summary>
    Private Sub Export_KulcsSzoft()
        Dim dtFej As DataTable = Get_SzamlaFejlecek()
        Dim cFile As String = txt_Dir.Text & "\ptmost2kulcsszoft_" & Format(Now, "yyyyMMddHHmmss") & ".csv"
        ' Both default ledger numbers are read once, before the loop, and apply to every item.
        Dim cTetelFokonyv As String = Strim(pt.RegRead_AB("AlapértelmezettTetelFőkönyviSzám", "", True, 0), "", False)
        Dim cUgyfelFokonyv As String = Strim(pt.RegRead_AB("AlapértelmezettÜgyfélFőkönyviSzám", "", True, 0), "", False)
        Dim cSzekhelyOrszag As String = pt.UA(pt.drPt_t_cegadatok("Székhely ország"), -1)
        Dim cIrszam As String = "", cVaros As String = "", cCim As String = ""
        Dim nSorok As Integer = 0
        Dolgozom(Me, True)
        Using sw As New IO.StreamWriter(cFile, False, System.Text.Encoding.UTF8)
            sw.WriteLine("Bizonylatszám;Kelt;Teljesítés dátuma;Fizetési határidő;Partnerkód;Partner neve;Adószám;Vevő főkönyvi szám;Tétel megnevezés;Tétel főkönyvi szám;Mennyiség;Mértékegység;ÁFA kulcs;ÁFA neve;Nettó;ÁFA;Bruttó;Pénznem;Árfolyam")
            ToolStripProgressBar1.Value = 0
            ToolStripProgressBar1.Maximum = Math.Max(dtFej.Rows.Count, 1)
            For i As Integer = 0 To dtFej.Rows.Count - 1
                ToolStripProgressBar1.Value = i
                Dim r As DataRow = dtFej.Rows(i)
                Dim cPartnerkod As String = Ugyfelkod(Sval(r("pt_t_ugyfel_id")), cIrszam, cVaros, cCim)
                ' A customer whose country matches the company's registered country, or who has no
                ' country, is booked as domestic.
                Dim lBelfoldi As Boolean = pt.UA(r("Ügyfél ország"), -1) = cSzekhelyOrszag OrElse Strim(r("Ügyfél ország"), "", False) = ""
                Dim dtTetel As DataTable = Get_SzamlaTetelei(r("id"))
                For Each t As DataRow In dtTetel.Rows
                    Dim cFokonyv As String = Strim(If(lBelfoldi, t("Főkönyvi szám belföldre"), t("Főkönyvi szám külföldre")), "", False)
                    ' An item with no ledger number for its direction gets the configured default,
                    ' which may itself be empty.
                    If cFokonyv = "" Then cFokonyv = cTetelFokonyv
                    Dim nNetto As Double = Sval(t("Tétel nettó érték KV"))
                    ' VAT is not read directly but derived as gross minus net in the bookkeeping
                    ' currency, so gross 127 and net 100 give 27.
                    Dim nAfa As Double = Sval(t("Tétel bruttó érték KV")) - nNetto
                    sw.WriteLine(String.Join(";", {CsvMezo(r("Bizonylat sorszám")), CsvDatum(r("Kelt")), CsvDatum(r("Teljesítés dátuma")), CsvDatum(r("Fizetési határidő")),
                                                   CsvMezo(cPartnerkod), CsvMezo(r("Ügyfél neve")), CsvMezo(r("Ügyfél adószám")), CsvMezo(cUgyfelFokonyv),
                                                   CsvMezo(t("Tétel megnevezés")), CsvMezo(cFokonyv), SqlSzamMdb(t("Mennyiség"), 4), CsvMezo(t("Mértékegység")),
                                                   SqlSzamMdb(t("ÁFA kulcs"), 2), CsvMezo(t("ÁFA neve")), SqlSzamMdb(nNetto, 2), SqlSzamMdb(nAfa, 2), SqlSzamMdb(nNetto + nAfa, 2),
                                                   CsvMezo(r("Pénznem")), SqlSzamMdb(r("Árfolyam"), 4)}))
                    ' nSorok counts the item lines for the closing message, separately from the
                    ' number of invoices.
                    nSorok += 1
                Next
            Next
        End Using
        ToolStripProgressBar1.Value = 0
        Dolgozom(Me, False)
        If MsgBox("KulcsSzoft adatexport kész: " & dtFej.Rows.Count & " számla, " & nSorok & " tételsor." & vbNewLine & "Fájlt tartalmazó mappa nyitása?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, Me.Text) = MsgBoxResult.Yes Then FajltTartalmazoMappaNyitasa(cFile)
    End Sub

End Class
