''' <summary>
''' Imports bank statement files chosen by the user and stores their entries as bank payment rows,
''' linking some of them to open document headers. The OK handler checks that each selected path
''' exists and asks for confirmation. It then dispatches on the bank combo text to one of two
''' readers. The fixed-width reader does its own customer and document matching. The HTML-table
''' reader passes each table row to BankiTetelsorFeldolgozasa. Both readers share sr and nSor, poll
''' cmd_Megsem.Enabled to detect a cancel request, and on error or cancel call CancelTransaction,
''' set DialogResult to Cancel and close the form, which the OK handler checks before reporting.
''' </summary>
Public Class frm_bank_BankiSzamlatortenetFelolvasasa_adatlap

    ''' <summary>
    ''' Reader shared by both import methods; the error path of the fixed-width reader closes it
    ''' only when it was already created.
    ''' </summary>
    Private sr As IO.StreamReader
    ''' <summary>
    ''' Extra text appended to the completion message in the read-only branch; only the fixed-width
    ''' reader fills it.
    ''' </summary>
    Private cHibaUzenet As String = ""
    ''' <summary>
    ''' Position shown in error messages: the count of lines read in the fixed-width reader, and the
    ''' current table row index in the HTML reader.
    ''' </summary>
    Private nSor As Integer
    ''' <summary>
    ''' These counters and cNaplo are only updated by BankiTetelsorFeldolgozasa, so after the
    ''' fixed-width reader the summary shows zeros.
    ''' </summary>
    Private nMindösszesentranzakciókszáma As Integer = 0
    Private nBefizetésrőlszólótranzakciókszáma As Integer = 0
    Private nSikeresenbizonylathozkapcsoltbefizetésekszáma = 0
    Private nSikertelenbizonylatkapcsolásokszáma = 0
    ''' <summary>
    ''' Starts with a tab-separated header; NaplosorHozzaAdasa appends one line for each
    ''' document-matching attempt.
    ''' </summary>
    Private cNaplo As String = "Banki tranzakció azonosító" & vbTab & "Esemény" & vbCrLf

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click

        ' An enabled OK button means no import is running, so Cancel simply closes. During a run
        ' it only disables itself after confirmation, and the readers see that on their next row
        ' and jump to megszakitva.
        If cmd_Rendben.Enabled Then
            DialogResult = DialogResult.Cancel
            Me.Close()
        Else
            If pt_MsgBox.MsgBox(pt.K(ToolTip1.GetToolTip(sender)), MsgBoxStyle.Question + MsgBoxStyle.YesNo, Nothing) = MsgBoxResult.Yes Then
                cmd_Megsem.Enabled = False
            End If
        End If

    End Sub

    Private Sub frm_b_BankiSzamlatortenetFelolvasasa_adatlap_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged

        If Me.Visible() Then

            GroupBox1.Text = Me.Text

            ' Restores the index saved by lnk_Alapertelmezett; the default of -1 leaves no bank
            ' selected.
            cmb_Bank.SelectedIndex = pt.RegRead_AB(Me.Name & "_" & cmb_Bank.Name, -1)

        End If

    End Sub

    Private Sub cmd_FajlKivalasztasa_Click(sender As Object, e As EventArgs) Handles cmd_FajlKivalasztasa.Click

        Dim nCount As Integer
        Dim ofd As OpenFileDialog = New OpenFileDialog()

        ' Only this bank choice allows several files and filters to .xls; the other choice uses a
        ' single-file dialog with no filter.
        If cmb_Bank.Text = "OTP Direkt" Then
            ofd.Multiselect = True
            ofd.DefaultExt = "xls"
            ofd.Filter = "Excel 97–2003 fájlok (*.xls)|*.xls"
        End If

        txt_FajlNeve.Text = ""

        If ofd.ShowDialog = Windows.Forms.DialogResult.OK Then

            ' Joins the chosen paths with ";" and no trailing separator; for example, files a.xls
            ' and b.xls give "a.xls;b.xls", which the OK handler and Beolvas_OTPDirekt split
            ' again.
            For nCount = 0 To ofd.FileNames.Count() - 1

                txt_FajlNeve.Text += ofd.FileNames(nCount)

                If nCount < UBound(ofd.FileNames) Then
                    txt_FajlNeve.Text &= ";"
                End If

            Next

        End If

    End Sub

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        ' An empty text box splits into one empty path, which fails File.Exists, so the error is
        ' shown instead of starting a run.
        Dim cFajlok() As String = Split(txt_FajlNeve.Text, ";")
        Dim iCount As Integer

        For iCount = 0 To UBound(cFajlok)

            If Not IO.File.Exists(cFajlok(iCount)) Then
                pt.SetError(cmd_FajlKivalasztasa, ErrorProvider1, pt_dic.x("A fájl nem létezik."))
                Exit Sub
            End If

        Next

        If pt_MsgBox.MsgBox(pt.K(ToolTip1.GetToolTip(sender)), MsgBoxStyle.Question + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then

            cmd_Rendben.Enabled = False

            pt.Dolgozom(Me)

            ' Any other bank text reads nothing and goes straight on to the report.
            Select Case cmb_Bank.Text
                Case "OTP Direkt"
                    Beolvas_OTPDirekt()
                Case "Tiszántúli Takarékszövetkezet"
                    Beolvas_TiszantuliTakarekszövetkezet()
            End Select

            pt.Dolgozom(Me, False)

            ' The readers set Cancel and close the form on error or abort, so no result is shown
            ' for them.
            If DialogResult = DialogResult.Cancel Then Exit Sub

            If rdo_CsakOlvassaBe.Checked Then

                pt_MsgBox.MsgBox(pt_dic.x("Kész") & ": " & ToolTip1.GetToolTip(sender) & cHibaUzenet, vbInformation, Me.Text)

            Else
                Dim cUzenet As String

                cUzenet = ""
                cUzenet &= "Fájl neve: " & txt_FajlNeve.Text & vbCrLf
                cUzenet &= "Mindösszesen tranzakciók száma: " & nMindösszesentranzakciókszáma & vbCrLf
                cUzenet &= "Befizetésről szóló tranzakciók száma: " & nBefizetésrőlszólótranzakciókszáma & vbCrLf
                cUzenet &= "Sikeresen bizonylathoz kapcsolt befizetések száma: " & nSikeresenbizonylathozkapcsoltbefizetésekszáma & vbCrLf
                cUzenet &= "Sikertelen bizonylat kapcsolások száma: " & nSikertelenbizonylatkapcsolásokszáma

                pt.MsgBox_SzovegesNaploval("Banki fájl feldolgozás eredménye", cUzenet, cNaplo, Me)

            End If

            Me.Close()

        End If

    End Sub

    ''' <summary>
    ''' Reads the single path in txt_FajlNeve as fixed-width lines. The customer is found by the
    ''' comment field, and the payment goes to the earliest open header whose remaining balance
    ''' equals the amount. Lines without a match are written to a side file instead of stopping the
    ''' run. All inserts are queued between BeginTransaction and EndTransaction.
    ''' </summary>
    Private Sub Beolvas_TiszantuliTakarekszövetkezet()
        On Error GoTo hiba

        Dim nSorokSzama As Integer = pt.SorokSzamaTextfileban(txt_FajlNeve.Text)
        Dim cSor As String
        Dim dRogzitesiIdopot As Date
        Dim nHiba As Integer = 0
        Dim cHibak As String = ""

        Usr_ProgressBar1.Start(nSorokSzama)

        sr = New IO.StreamReader(txt_FajlNeve.Text)

        ' Taken once, so every row written in this run shares the same recording time.
        dRogzitesiIdopot = pt.Snow()

        pt.SQL.BeginTransaction(ToolTip1.GetToolTip(cmd_Rendben))

        Do While sr.EndOfStream = False

            nSor += 1

            ' Checked before the line is read; nSor is already incremented, so it names the line
            ' that would have come next.
            If Not cmd_Megsem.Enabled Then
                GoTo megszakitva
            End If

            cSor = sr.ReadLine()

            Dim cPenznem As String = "HUF"
            ' Mid is 1-based, so characters 63–66, 67–68 and 69–70 are read as year, month and
            ' day, which means a yyyymmdd block starting at position 63.
            Dim dErtekNap As New Date(CInt(Mid(cSor, 63, 4)), CInt(Mid(cSor, 67, 2)), CInt(Mid(cSor, 69, 2)))
            ' Only the part before the first "." is kept; for example, "12500.00" splits into
            ' "12500" and "00", so the amount becomes 12500.
            Dim cOsszeg() As String = Split(pt.Strim(Mid(cSor, 145, 20)), ".")
            Dim nOsszeg As Double = cOsszeg(0)
            Dim cKozlemeny As String = pt.Strim(Mid(cSor, 263, 20))

            'Célbizonylat megkeresése
            Dim dt As DataTable = pt.SQL.Sql2DataTable("SELECT id FROM pt_t_ugyfel WHERE [Ügyfélkód] ILIKE '" & pt.SqlT(cKozlemeny) & "'")

            ' Both no match and several matching customers count as a failed line.
            If dt.Rows.Count = 1 Then

                Dim dt_m As DataTable = pt.SQL.Sql2DataTable("SELECT [id] FROM pt_v_m_bizonylat_fej WHERE [pt_t_ugyfel_id]=" & dt.Rows(0)!id & " " _
                                                           & "AND [Pénznem]='" & pt.SqlT(cPenznem) & "' " _
                                                           & "AND [Hátralék]=" & pt.SqlSzam(nOsszeg) & " " _
                                                           & "AND [tmp]=FALSE " _
                                                           & "AND [Érvénytelen]=FALSE " _
                                                           & "AND [Helyesbített számla sorszáma]='' " _
                                                           & "AND pt_x_bizonylattipus_id=" & pt.Biztip.Szamla & " " _
                                                           & "ORDER BY [Kelt]")

                ' The query sorts by Kelt, so when several headers qualify, the first (earliest)
                ' one receives the payment.
                If dt_m.Rows.Count > 0 Then

                    pt.SQL.Add2Transaction("INSERT INTO pt_m_bizonylat_kifizetett_osszegek SET [pt_m_bizonylat_fej_id]=" & dt_m.Rows(0)!id & "," _
                                            & "[Kifizetett összeg]=" & pt.SqlSzam(nOsszeg) & "," _
                                            & "[Kifizetetés dátuma]='" & pt.SQL.SqlDatum(dErtekNap) & "' " _
                                            & "")

                    ' A napló a tranzakció időpontja szerint szűr: a fájlban ez az értéknap.
                    pt.SQL.Add2Transaction("INSERT INTO pt_b_bankibefizetes SET [Rögzítés időpontja]='" & pt.SQL.SqlDatum(dRogzitesiIdopot, , True) & "',[Jóváírás dátuma]='" & pt.SQL.SqlDatum(dErtekNap) & "',[Tranzakció időpontja]='" & pt.SQL.SqlDatum(dErtekNap) & "',[Pénznem]='" & pt.SqlT(cPenznem) & "',[Összeg]=" & pt.SqlSzam(nOsszeg) & ",[Közlemény]='" & pt.SqlT(cKozlemeny) & "',[Kapcsolt pt_t_ugyfel_id]=" & dt.Rows(0)!id & ",[Kapcsolt pt_m_bizonylat_fej_id]=" & dt_m.Rows(0)!id)

                Else

                    ' The whole raw line is kept so that it can be written to the error file.
                    nHiba += 1
                    cHibak &= cSor & vbCrLf

                End If

            Else

                nHiba += 1
                cHibak &= cSor & vbCrLf

            End If

            Usr_ProgressBar1.Lepj()

        Loop

        sr.Close()

        ' Nothing queued is committed until every line has been read; an error or cancel before
        ' this point discards the entire file.
        pt.SQL.EndTransaction()

        pt.Dolgozom(Me, False)

        cHibaUzenet = ""

        If nHiba > 0 Then

            Dim cHibaF As String

            ' For example, a source named stmt.txt produces stmt_hibak.txt in the same folder.
            cHibaF = IO.Path.GetDirectoryName(txt_FajlNeve.Text) & "\" & IO.Path.GetFileNameWithoutExtension(txt_FajlNeve.Text) & "_hibak.txt"
            IO.File.WriteAllText(cHibaF, cHibak)

            cHibaUzenet &= vbCrLf & "Hibák száma: " & nHiba & vbCrLf & "Hibalista: " & cHibaF

        End If

        Exit Sub

hiba:

        If sr IsNot Nothing Then sr.Close()
        pt.SQL.CancelTransaction()
        pt.HibaUz("A feldolgozás közben hiba történt. Hibát okozó sor: " & nSor, Err.GetException(), False, True)
        DialogResult = DialogResult.Cancel
        Me.Close()

        Exit Sub

megszakitva:

        pt.SQL.CancelTransaction()
        sr.Close()
        pt.Dolgozom(Me, False)
        pt_MsgBox.MsgBox(pt_dic.x("Folyamat megszakítva, egy befizetés sem került feldolgozásra."), vbExclamation, Me.Text)
        DialogResult = DialogResult.Cancel
        Me.Close()

    End Sub

    Private Sub frm_bank_BankiSzamlatortenetFelolvasasa_adatlap_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub lnk_Alapertelmezett_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_Alapertelmezett.LinkClicked

        pt.RegWrite_AB(Me.Name & "_" & cmb_Bank.Name, cmb_Bank.SelectedIndex)

    End Sub

    ''' <summary>
    ''' For each selected file, the method cuts the result table's HTML out of the text and renders
    ''' it in a WebBrowser built in code. It then copies each tr's td texts into a DataTable by cell
    ''' position. All files share one transaction, so a failure in any file cancels every file of
    ''' the batch.
    ''' </summary>
    Private Sub Beolvas_OTPDirekt()
        On Error GoTo Hiba
        Dim nCount As Integer

        pt.SQL.BeginTransaction("BankitetelsorFeldolgozasa")

        Dim cFajlok = Split(txt_FajlNeve.Text, ";")

        For nCount = 0 To UBound(cFajlok)

            ToolStripStatusLabel1.Text = "File: " & IO.Path.GetFileName(cFajlok(nCount))
            Refresh()
            Application.DoEvents()


            Dim cSorok As String
            Dim cFTartalom As String = ""


            sr = New IO.StreamReader(cFajlok(nCount), System.Text.Encoding.UTF8)

            ' After the opening tag has been found, every line is appended until the first
            ' "</table>", which ends reading of this file.
            Do While Not sr.EndOfStream

                'sorok beolvasása
                cSorok = Tartalom(sr.ReadLine)

                'end webes tábla keresése
                If cSorok = "<table class=""eredmenytabla"">" Or cFTartalom <> "" Then

                    ' Adds an id so that GetElementById can locate the table after rendering.
                    If cSorok = "<table class=""eredmenytabla"">" Then
                        cSorok = "<table class=""eredmenytabla"" id=""eredmenytabla"">"
                    End If

                    cFTartalom &= cSorok & vbCrLf

                    'A webes tábla kiolvasása
                    'A HTML XLS "TABLE" tag legvégének a megtalálása
                    If cSorok = "</table>" Then
                        Exit Do
                    End If

                End If

            Loop

            sr.Close()

            'A WebBrowser control létrehozása futási időben
            Dim _WebBrowser As New System.Windows.Forms.WebBrowser()

            _WebBrowser.Navigate("about:blank")

            ' Clears any text the blank page already holds, so the next Write produces a document
            ' containing only the table.
            If Not String.Equals(pt.Strim(_WebBrowser.DocumentText), "") Then
                _WebBrowser.Document.Write(String.Empty)
            End If

            _WebBrowser.Document.Write("<html><body>" & cFTartalom & "</body></html>")

            'A tábla tartalmának HTML kibontása
            Dim _Elem As HtmlElement = _WebBrowser.Document.GetElementById("eredmenytabla")

            Dim newcol As Integer = 0

            Dim dtTabla As DataTable = New DataTable

            'Tábla oszlopainak létrehozása
            dtTabla.Columns.Add("")
            dtTabla.Columns.Add("Forgalom típusa")
            dtTabla.Columns.Add("Tranzakció időpontja")
            dtTabla.Columns.Add("Értéknap")
            dtTabla.Columns.Add("Összeg")


            Dim cExcelSTR As String = System.IO.File.ReadAllText(cFajlok(nCount))
            ' This column is added only when the file mentions that heading, which moves every
            ' later column one place to the right. The stored balance is still passed as 0.
            If InStr(cExcelSTR, "Új könyvelt egyenleg") > 0 Then
                dtTabla.Columns.Add("Új könyvelt egyenleg")
            End If

            dtTabla.Columns.Add("Ellenoldali számlaszám")
            dtTabla.Columns.Add("Ellenoldali név")
            dtTabla.Columns.Add("Közlemény")
            dtTabla.Columns.Add("Banki tranzakció azonosító")

            dtTabla.AcceptChanges()

            Dim ph_ As System.Data.DataRow = Nothing


            ' Loop through Each Element in the Table tag using 'For' Loop
            For Each _Eleme As HtmlElement In _Elem.GetElementsByTagName("tr")
                ph_ = dtTabla.NewRow
                Dim nrowCol As HtmlElementCollection = _Eleme.GetElementsByTagName("td")
                ' A row with fewer td cells than columns leaves the remaining columns empty
                ' (DBNull).
                For newcol = 0 To nrowCol.Count - 1
                    ph_(newcol) = nrowCol.Item(newcol).InnerText
                Next

                dtTabla.Rows.Add(ph_)
            Next

            dtTabla.AcceptChanges()

            _WebBrowser.Dispose()

            ' The total excludes row 0, which is skipped below.
            Usr_ProgressBar1.Start(dtTabla.Rows.Count - 1)

            ' Row 0 comes from the table's first tr and is not processed.
            For nRow = 1 To dtTabla.Rows.Count - 1

                nSor = nRow

                If Not cmd_Megsem.Enabled Then
                    GoTo megszakitva
                End If

                Usr_ProgressBar1.Lepj()

                With dtTabla.Rows(nRow)

                    ' A Date set to Nothing equals Date.MinValue, which BankiTetelsorFeldolgozasa
                    ' treats as "no credit date".
                    Dim dErteknapDatuma As Date = Nothing

                    If pt.Strim(.Item("Értéknap")) <> "" Then dErteknapDatuma = .Item("Értéknap")

                    ' A False result, either from a duplicate or from a failed row, is turned into
                    ' an error so that the Hiba path cancels the whole batch.
                    If Not BankiTetelsorFeldolgozasa(.Item("Forgalom típusa"), .Item("Tranzakció időpontja"), dErteknapDatuma, .Item("Összeg"), 0, .Item("Ellenoldali számlaszám"), .Item("Ellenoldali név"), .Item("Közlemény"), .Item("Banki tranzakció azonosító"), "HUF") Then
                        Err.Raise(1, , "A fájl feldolgozása megszakadt.")
                    End If

                End With

            Next

        Next

        pt.SQL.EndTransaction()

        Exit Sub
Hiba:
        pt.SQL.CancelTransaction()
        pt.HibaUz("A feldolgozás közben hiba történt. Hibát okozó sor:  " & nSor, Err.GetException(), False, True)
        DialogResult = DialogResult.Cancel
        Me.Close()

        Exit Sub

megszakitva:

        ' The reader was already closed after the scan, so this path does not close it again.
        pt.SQL.CancelTransaction()
        pt.Dolgozom(Me, False)
        pt_MsgBox.MsgBox(pt_dic.x("Folyamat megszakítva, egy befizetés sem került feldolgozásra."), vbExclamation, Me.Text)
        DialogResult = DialogResult.Cancel
        Me.Close()

    End Sub

    ''' <summary>
    ''' Counts the row and rejects a row that was already imported. It always queues one payment row
    ''' with zero link ids. For positive amounts, when matching by document number is selected, it
    ''' searches the comment for every active prefix and queues a paid-amount row for each unique
    ''' match. Returning False tells the caller to stop.
    ''' </summary>
    Private Function BankiTetelsorFeldolgozasa(cForgalomTipusa As String, dTranzakcioIdopontja As DateTime, dErteknapDatuma As DateTime, nOsszeg As Double, nUjEgyenleg As Double, cEllenoldaliSzamlaszam As String, cEllenoldaliNev As String, cKozlemeny As String, cBankiTranzakcioAzonosito As String, cPenznem As String) As Boolean
        On Error GoTo hiba
        Dim dt As DataTable
        Dim dt_m As DataTable

        nMindösszesentranzakciókszáma += 1

        'Az ellenőrzés csak akkor történik, ha mind a kettő nem üres. Ez egy kivételkezelés az OTP fájl importjában, ami összesíett vagy összevont sort ad hozzá a tábla kiolvasása közben
        If pt.Strim(cKozlemeny) <> "" And pt.Strim(cEllenoldaliSzamlaszam) <> "" Then

            'Ha az adat már szerepel akkor ki kell lépni az importálásból
            dt = pt.SQL.Sql2DataTable("SELECT * FROM pt_b_bankibefizetes WHERE [Tranzakció időpontja]='" & pt.SQL.SqlDatum(dTranzakcioIdopontja, , True) & "' AND [Összeg]=" & pt.SqlSzam(nOsszeg) & " AND [Közlemény]='" & pt.SqlT(cKozlemeny) & "' AND [Ellenoldali számlaszám]='" & pt.SqlT(cEllenoldaliSzamlaszam) & "' AND [Banki tranzakció azonosító]='" & pt.SqlT(cBankiTranzakcioAzonosito) & "' LIMIT 1")

            ' A single earlier identical row is enough to reject the row and, through the caller,
            ' the whole import.
            If dt.Rows.Count <> 0 Then
                pt.HibaUz("Az import fájlban olyan adat található amely már egyszer importálva lett." & _
                    " Tranzakció időpontja: " & dTranzakcioIdopontja.ToString & ", Összeg: " & nOsszeg & ", Közlemény: " & cKozlemeny & ", Tranzakció azonosító: " & cBankiTranzakcioAzonosito)
                Return False
            End If

        End If

        'Minden esetben beszúrás kell, kivétel nélkül
        pt.SQL.Add2Transaction("INSERT INTO pt_b_bankibefizetes SET [Rögzítés időpontja]=NOW()," _
                                & "[Tranzakció időpontja]='" & pt.SQL.SqlDatum(dTranzakcioIdopontja, , True) & "'," _
                                & IIf(dErteknapDatuma = Date.MinValue, "", "[Jóváírás dátuma]='" & pt.SQL.SqlDatum(dErteknapDatuma) & "',") _
                                & "[Pénznem]='" & pt.SqlT(cPenznem) & "'," _
                                & "[Összeg]=" & pt.SqlSzam(nOsszeg) & "," _
                                & "[Új könyvelt egyenleg]=" & pt.SqlSzam(nUjEgyenleg) & "," _
                                & "[Közlemény]='" & pt.SqlT(cKozlemeny) & "'," _
                                & "[Ellenoldali számlaszám]='" & pt.SqlT(cEllenoldaliSzamlaszam) & "'," _
                                & "[Ellenoldali név]='" & pt.SqlT(cEllenoldaliNev) & "'," _
                                & "[Banki tranzakció azonosító]='" & pt.SqlT(cBankiTranzakcioAzonosito) & "'," _
                                & "[Kapcsolt pt_t_ugyfel_id]=0," _
                                & "[Kapcsolt pt_m_bizonylat_fej_id]=0")


        ' Rows with zero or negative amounts are only stored and are never matched.
        If rdo_KozlemenySzamlasorszamAlapjan.Checked And nOsszeg > 0 Then

            nBefizetésrőlszólótranzakciókszáma += 1

            'Bizonylat fej kereső keresés számlaszám alapján.
            Dim dt_bt As DataTable = pt.SQL.Sql2DataTable("SELECT DISTINCT UPPER(TRIM([Sorszám előtti egyéb karakterek])) AS [Sorszám előtti egyéb karakterek]" &
                                                       "FROM pt_t_bizonylat_tombok WHERE [pt_x_bizonylattipus_id]=" & pt.Biztip.Szamla & " AND [Aktív]=TRUE")

            ' Each prefix is tried separately and logged separately. For example, with three
            ' prefixes of which only one occurs in the comment and leads to a unique match, the
            ' success count rises by 1 and the failure count by 2.
            For nRow = 0 To dt_bt.Rows.Count - 1

                Dim nSorszamPozicioja, nSorszamVege As Integer
                Dim cSzamla As String

                nSorszamPozicioja = InStr(cKozlemeny, dt_bt.Rows(nRow)("Sorszám előtti egyéb karakterek"))

                If nSorszamPozicioja > 0 Then

                    ' The document number starts with the prefix text as it appears in the
                    ' comment.
                    cSzamla = Mid(cKozlemeny, nSorszamPozicioja, dt_bt.Rows(nRow)("Sorszám előtti egyéb karakterek").ToString.Length)

                    'Utána következő karakterek kiolvasása
                    'Kezdő pozíció megállapítása
                    nSorszamVege = nSorszamPozicioja + dt_bt.Rows(nRow)("Sorszám előtti egyéb karakterek").ToString.Length
                    ' Appends consecutive digits after the prefix. For example, in "PAY ABC123 X"
                    ' the prefix "ABC" is found at position 5, reading starts at position 8, and
                    ' "123" is collected before the space, giving "ABC123".
                    For nPos = nSorszamVege To cKozlemeny.Length
                        'ciklusban kiolvassa
                        Dim cBetu As String = Mid(cKozlemeny, nPos, 1)
                        If InStr("0123456789", cBetu) > 0 Then
                            cSzamla &= cBetu
                        Else
                            Exit For
                        End If
                    Next

                    'Keresés kifizetetlen bizonylat fej táblában a kinyert számlaszám alapján.
                    dt_m = pt.SQL.Sql2DataTableTranzakcioban("SELECT [id],[Bizonylat bruttó érték] FROM pt_v_m_bizonylat_fej WHERE [Bizonylat sorszám] ILIKE '" & pt.SqlT(cSzamla) & "' AND [pt_x_bizonylattipus_id]=" & pt.Biztip.Szamla & " AND [Bizonylat bruttó érték]=" & pt.SqlSzam(nOsszeg) & " AND [Kifizetett összeg]=0")
                    If dt_m.Rows.Count = 1 Then

                        'Kifizetett összegek tábla bejegyzés hozzáadása
                        pt.SQL.Add2Transaction("INSERT INTO pt_m_bizonylat_kifizetett_osszegek SET [pt_m_bizonylat_fej_id]=" & dt_m.Rows(0)("id") & "," _
                                                & "[Kifizetett összeg]=" & pt.SqlSzam(dt_m.Rows(0)("Bizonylat bruttó érték")) & "," _
                                                & "[Kifizetetés dátuma]='" & pt.SQL.SqlDatum(dTranzakcioIdopontja, , True) & "'")

                        NaplosorHozzaAdasa(cBankiTranzakcioAzonosito, "Sikeres", "A számla befizetettre állítása megtörtént.")

                        nSikeresenbizonylathozkapcsoltbefizetésekszáma += 1

                    Else

                        NaplosorHozzaAdasa(cBankiTranzakcioAzonosito, "Hiba", "Nem talált befizetés nélküli számlát a közleménnyel.")
                        nSikertelenbizonylatkapcsolásokszáma += 1

                    End If

                Else

                    NaplosorHozzaAdasa(cBankiTranzakcioAzonosito, "Hiba", "A közlemény nem tartalmaz adatot a feldolgozáshoz.")
                    nSikertelenbizonylatkapcsolásokszáma += 1

                End If

            Next

        End If

        Return True

' Any runtime error shows its message and returns False, which the caller turns into an abort of
' the whole import.
hiba:
        pt.HibaUz("A banki fájl sorának feldolgozása közben hiba történt.", Err.GetException(), False, True)
        Return False
    End Function

    ''' <summary>
    ''' Appends one CRLF-terminated line with three tab-separated fields to cNaplo, which the OK
    ''' handler shows with the summary.
    ''' </summary>
    Private Sub NaplosorHozzaAdasa(cBankiTranzakcioAzonosito As String, cHibasVagySikeres As String, cEsemeny As String)

        cNaplo &= cBankiTranzakcioAzonosito & vbTab
        cNaplo &= cHibasVagySikeres & vbTab
        cNaplo &= cEsemeny & vbCrLf

    End Sub

    ''' <summary>
    ''' Removes every tab, then leading and trailing spaces, so that tag lines compare exactly; for
    ''' example, two tabs followed by "&lt;/table&gt;  " become "&lt;/table&gt;".
    ''' </summary>
    Private Function Tartalom(c As String)
        c = Replace(c, vbTab, "")
        c = Trim(c)

        Return c
    End Function

End Class
