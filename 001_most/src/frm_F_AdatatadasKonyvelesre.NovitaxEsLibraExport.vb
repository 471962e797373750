' Turns invoice headers from Get_SzamlaFejlecek and their per-rate VAT rows from Get_SzamlaAfa
' into text files in the folder typed in txt_Dir, in two layouts. Export_Novitax writes a
' semicolon-separated invoice file with a timestamped name, then partner.csv with the distinct
' customers of the same filtered invoices. Export_Libra writes a comma-separated mienk.txt and
' uses LibraNum to give every amount a dot decimal separator. In both layouts each VAT row of an
' invoice becomes one output line, and that line repeats the invoice's header fields.
' ToolStripProgressBar1 shows progress, and each export ends by offering to open the containing
' folder.
Partial Public Class frm_F_AdatatadasKonyvelesre
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the invoice file first, inside Try/Finally, and the partner file second. The form's
    ''' date, invoice-block and payment-method filters shape both the header table and the partner
    ''' query, so the two files describe the same set of invoices.
    ''' </summary>
    Sub Export_Novitax()
        Dim f_SaveFileDialog As New SaveFileDialog
        Dim Darab = 0
        Dim Enc As System.Text.Encoding = System.Text.Encoding.Default
        Dim Szla_Nyomt_Adat As DataTable = Get_SzamlaFejlecek()
        Dim Afa_Nyomt_Adat As DataTable
        Dim fajl As Date = Now
        ' The 14-digit timestamp from Now gives each run a new invoice file, while the partner
        ' file name is fixed and is overwritten each time.
        Dim file = txt_Dir.Text & "\ntax_szamla_" & Format(fajl, "yyyyMMddHHmmss") & ".csv"
        Dim file_partner = txt_Dir.Text & "\partner.csv"
        ' Deleting the old partner.csv before anything is opened means a locked file stops the
        ' export before an invoice file is created.
        If IO.File.Exists(file_partner) Then
            Try
                IO.File.Delete(file_partner)
            Catch ex As Exception
                HibaUz("Partner adatokat tartalmazó fájl törlése nem sikerült: " & file_partner, ex, False, True, False, "")
                Dolgozom(Me, False) : Exit Sub
            End Try
        End If
        Dim SW As New System.IO.StreamWriter(file, False, Enc)

        ' Picks distinct customer rows using the same date range and invoice block as the headers,
        ' skips numbers starting with 'tmp', and adds a payment-method condition only when the
        ' combo is not on its first entry.
        Dim Parlist As DataTable = SQL.Sql2DataTable("SELECT DISTINCT [pt_t_ugyfel_id],[Ügyfél neve],[Ügyfél irányítószám],[Ügyfél település],[Ügyfél cím],[Ügyfél adószám],[Ügyfél adószám közösségi] FROM pt_m_bizonylat_fej WHERE " & Usr_DatumTolIg1.SqlBetween(cmb_Datum.Text, "") & " AND [Bizonylat sorszám] NOT LIKE 'tmp%' AND " & ID2EID_WhereOr(cmb_SzamlaTomb.SelectedValue, "pt_t_bizonylat_tombok", "") & " " & IIf(cmb_FizetesiMod.SelectedIndex = 0, "", "AND pt_m_bizonylat_fej.[Fizetési mód]='" & SqlT(cmb_FizetesiMod.Text, -1, -1) & "' "), False, Nothing)
        ' Finally closes the invoice writer even if a row throws, so the file handle is released
        ' before the partner file is written.
        Try
        ' The column-title row is written only when Fejlesztes() returns True. Otherwise the file
        ' starts directly with data.
        If Fejlesztes() Then
            SW.Write("Naplókód;")
            SW.Write("Naplójel;")
            SW.Write("Bizonylatszám;")
            SW.Write("Bizonylat Kelte;")
            SW.Write("Teljesítés kelte;")
            SW.Write("Esedékesség dátuma;")
            SW.Write("Számviteli teljesítés dátuma;")
            SW.Write("Áfa teljesítés dátuma;")
            SW.Write("Könyvelési hónap;")
            SW.Write("Partner kódja;")
            SW.Write("Számla összes nettója;")
            SW.Write("Számla összes Áfája;")
            SW.Write("Számla összes devizája;")
            SW.Write("Számla összes áfája devizában;")
            SW.Write("Megjegyzés;")
            SW.Write("Eredeti bizonylatszám;")
            SW.Write("Feladás állapota;")
            SW.Write("Plusz-Mínusz;")
            SW.Write("Tartozik;")
            SW.Write("Követel;")
            SW.Write("Áfa típus;")
            SW.Write("Áfa százalék;")
            SW.Write("Nettó összeg;")
            SW.Write("Tétel partnerkód;")
            SW.Write("Tétel megjegyzés;")
            SW.Write("Munkaszám;")
            SW.Write("Költséghely;")
            SW.Write("Eredeti bizonylatszám;")
            SW.Write("Kapcsolódó bizonylat napló;")
            SW.Write("Kapcsolódó bizonylat száma;")
            SW.Write("Hatos-hetes ellenszámla;")
            SW.Write("Hatos-hetes átvezető számla;")
            SW.Write("Előleg jelzője;")
            SW.Write("Áfa raktár;")
            SW.Write("Egyéb áfa összeg;")
            SW.Write("Árfolyam dátuma;")
            SW.Write("Árfolyam váltóhely kód;")
            SW.Write("Deviza;")
            SW.Write("Eredeti deviza;")
            SW.Write("Deviza összeg;")
            SW.Write("Eredeti deviza összege;")
            SW.Write("Árfolyam-különbözet összege;")
            SW.Write("Árfolyam-különbözet számlaszáma;")
            SW.Write("EU-s áfa típusa;")
            SW.Write("Idegen azonosító;")
            SW.Write("Karakteres partner kód (fej);")
            SW.Write("Karakteres partner kód (tétel);")
            SW.Write("Ügynökkód;")
            SW.Write("Eltérő árfolyamú áfa (egyösszegű);")
            SW.Write("Eltérő árfolyamú áfa (tételes);")
            SW.Write("Részleg kód;")
            SW.Write("Harmadik deviza devizanem;")
            SW.Write("Harmadik deviza alapdeviza;")
            SW.Write("Harmadik deviza váltóhely;")
            SW.Write("Harmadik deviza dátum;")
            SW.Write("Harmadik deviza árfolyam érték;")
            SW.Write("Kerekítési eltérés;")
            SW.Write("Pénzforgalmi bizonylat;")
            SW.Write("Beszerzés Katástól (bizonylat);")
            SW.Write("Beszerzés Katástól (tétel);")
            SW.Write("Áfa tétel megjegyzése;")
            SW.Write("Pénztári készpénzes számla;")
            SW.Write("Helyesbítés miatti adóváltozás;")
            SW.Write("Áru analitika áru kód;")
            SW.Write("Áru analitika áru mennyiség;")
            SW.Write("PTGSZLAA számla típus;")
            SW.Write("PTGSZLAA telephely;")
            SW.Write("Csatolt fájl útvonal;")
            SW.Write("Áru analitika forint összeg" & vbNewLine)
        End If
        ToolStripProgressBar1.Value = 0
        ' Each invoice and each partner moves the bar by exactly one step, so the maximum is the
        ' sum of both row counts and the bar ends full.
        ToolStripProgressBar1.Maximum = Szla_Nyomt_Adat.Rows.Count + Parlist.Rows.Count
        For k As Integer = 0 To Szla_Nyomt_Adat.Rows.Count - 1
            ToolStripProgressBar1.Value += 1
            ' Darab counts invoices, not output lines, so the final message reports invoices even
            ' when one invoice produced several lines.
            Darab += 1
            StatusStrip1.Refresh()
            Application.DoEvents()
            'tételek lekérése
            Afa_Nyomt_Adat = Get_SzamlaAfa(Szla_Nyomt_Adat.Rows(k).Item("id"))
            ' An invoice with three VAT rates yields three lines, each repeating the same header
            ' values.
            For l = 0 To Afa_Nyomt_Adat.Rows.Count - 1
                ' The cash-register flag chooses the first two codes: "P1;PE" when set, otherwise
                ' "KI;KI".
                If Szla_Nyomt_Adat.Rows(k).Item("Befizetés pénztárba") Then
                    'Pénztári bizonylat
                    SW.Write("P1;")
                    SW.Write("PE;")
                Else
                    'nem készpénzes bizonylat
                    SW.Write("KI;")
                    SW.Write("KI;")
                End If
                ' Keeps only the right-most 10 characters of the invoice number.
                SW.Write(SRight(Szla_Nyomt_Adat.Rows(k).Item("Bizonylat sorszám"), 10) & ";")
                SW.Write(Format(Szla_Nyomt_Adat.Rows(k).Item("Kelt"), "yyyy.MM.dd") & ";")
                SW.Write(Format(Szla_Nyomt_Adat.Rows(k).Item("Teljesítés dátuma"), "yyyy.MM.dd") & ";")
                SW.Write(Format(Szla_Nyomt_Adat.Rows(k).Item("Fizetési határidő"), "yyyy.MM.dd") & ";")
                SW.Write(";")
                SW.Write(";")
                ' The booking-month field is the month number of the issue date, so a value is 1
                ' to 12, unpadded.
                SW.Write(Month(Szla_Nyomt_Adat.Rows(k).Item("Kelt")) & ";")
                SW.Write(Szla_Nyomt_Adat.Rows(k).Item("pt_t_ugyfel_id") & ";")
                SW.Write(SRound(Szla_Nyomt_Adat.Rows(k).Item("Bizonylat nettó érték KV"), 0) & ";")
                ' VAT is derived as gross KV minus net KV, rounded to whole units. For example,
                ' net 10000 and gross 12700 give 2700.
                SW.Write(SRound(Szla_Nyomt_Adat.Rows(k).Item("Bizonylat bruttó érték KV") - Szla_Nyomt_Adat.Rows(k).Item("Bizonylat nettó érték KV"), 0) & ";")

                ' For HUF invoices both foreign-currency totals are written as 0. Other currencies
                ' get gross and VAT in the invoice currency, rounded to 2 decimals.
                If Szla_Nyomt_Adat.Rows(k).Item("Pénznem") = "HUF" Then
                    SW.Write("0;")
                    SW.Write("0;")
                Else
                    SW.Write(SRound(Szla_Nyomt_Adat.Rows(k).Item("Bizonylat bruttó érték"), 2) & ";")
                    SW.Write(SRound(Szla_Nyomt_Adat.Rows(k).Item("Bizonylat ÁFA érték"), 2) & ";")
                End If

                SW.Write(";")
                SW.Write(";")
                SW.Write(";")

                ' The sign comes from the gross value in the invoice currency, and zero counts as
                ' "+". Amounts written later use Math.Abs, so this column carries the sign.
                If Szla_Nyomt_Adat.Rows(k).Item("Bizonylat bruttó érték") >= 0 Then
                    SW.Write("+;")
                Else
                    SW.Write("-;")
                End If

                'ELLENSZÁMLANÖVÉNYEK:
                'ellenszamlanovény majd automatikusan a könyvelés betöltésekor.
                If BVal(Szla_Nyomt_Adat.Rows(k).Item("Befizetés pénztárba")) Then
                    SW.Write("3811;")
                Else
                    SW.Write("311;")
                End If

                ' Rate 27 maps to "92113", rates 18 and 5 both map to "92112", and any other rate
                ' keeps "911". The country check below overrides all of these.
                Dim Str_Afasz As String = "911"
                If Afa_Nyomt_Adat.Rows(l).Item("ÁFA kulcs") = 27 Then
                    Str_Afasz = "92113"
                ElseIf Afa_Nyomt_Adat.Rows(l).Item("ÁFA kulcs") = 18 Then
                    Str_Afasz = "92112"
                ElseIf Afa_Nyomt_Adat.Rows(l).Item("ÁFA kulcs") = 5 Then
                    Str_Afasz = "92112"
                End If
                ' A country whose first six characters are not "MAGYAR", in any letter case, gets
                ' "931" whatever its VAT rate.
                If UCase(SLeft(Szla_Nyomt_Adat.Rows(k).Item("Ügyfél ország"), 6)) = "MAGYAR" Then
                Else
                    Str_Afasz = "931"
                End If

                SW.Write(Str_Afasz & ";")
                SW.Write(";")

                'Áfakulcs%
                If Sval(Afa_Nyomt_Adat.Rows(l).Item("ÁFA kulcs")) Then
                    SW.Write(Afa_Nyomt_Adat.Rows(l).Item("ÁFA kulcs") & ";")
                Else
                    SW.Write(";")
                End If
                ' The HUF net amount is rounded to whole units and written without its sign. For
                ' example, -1234.6 becomes 1235.
                SW.Write(Math.Abs(SRound(Afa_Nyomt_Adat.Rows(l).Item("Tétel nettó érték KV"), 0)) & ";")

                SW.Write(";")
                SW.Write(";")
                SW.Write(";")
                SW.Write(";")
                SW.Write(";")
                SW.Write(";")
                SW.Write(";")
                SW.Write(";")
                SW.Write(";")
                SW.Write(";")
                SW.Write(";")
                SW.Write(";")
                ' The exchange-rate date is always the fulfilment date, paired with the fixed
                ' source code "MNB".
                SW.Write(Format(Szla_Nyomt_Adat.Rows(k).Item("Teljesítés dátuma"), "yyyy.MM.dd") & ";")
                SW.Write("MNB;")

                If Szla_Nyomt_Adat.Rows(k).Item("Pénznem") = "HUF" Then
                    SW.Write(";")
                Else
                    SW.Write(Szla_Nyomt_Adat.Rows(k).Item("Pénznem") & ";")
                End If

                SW.Write(";")
                ' The item net is written in the invoice currency with 2 decimals, next to the
                ' currency code above, which is empty for HUF.
                SW.Write(SRound(Afa_Nyomt_Adat.Rows(l).Item("Tétel nettó érték"), 2) & ";")
                SW.Write(";")
                SW.Write(";")
                SW.Write(";")
                SW.Write(";")
                SW.Write(";")
                SW.Write(";")
                SW.Write(";")
                SW.Write(";")
                SW.Write(";")
                SW.Write(";")
                SW.Write(";")
                SW.Write(";")
                SW.Write(";")
                SW.Write(";")
                SW.Write(";")
                SW.Write(";")
                SW.Write(";")
                SW.Write(";")
                SW.Write(";")
                SW.Write(";")
                SW.Write(";")
                SW.Write(";")
                SW.Write(";")
                SW.Write(";")
                SW.Write(";")
                SW.Write(";")
                SW.Write(";")
                SW.Write(";")
                SW.Write(vbNewLine)
            Next
        Next
        Finally
            SW.Close()
        End Try


        ' Reopens the writer with append set to False and the same Encoding.Default as the invoice
        ' file.
        SW = New System.IO.StreamWriter(file_partner, False, Enc)
        For k As Integer = 0 To Parlist.Rows.Count - 1
            ToolStripProgressBar1.Value += 1
            StatusStrip1.Refresh()
            SW.Write(Parlist.Rows(k).Item("pt_t_ugyfel_id") & ";")
            SW.Write(Parlist.Rows(k).Item("Ügyfél neve") & ";")
            SW.Write(Parlist.Rows(k).Item("Ügyfél irányítószám") & ";")
            SW.Write(Parlist.Rows(k).Item("Ügyfél település") & ";")
            SW.Write(Parlist.Rows(k).Item("Ügyfél cím") & ";")
            SW.Write(";")
            SW.Write(";")
            SW.Write(Parlist.Rows(k).Item("Ügyfél adószám") & ";")
            SW.Write(";")
            SW.Write(";")
            SW.Write(";")
            ' When the community tax number is not empty, its first two characters and the rest
            ' are written as two fields. When it is empty, nothing is added at this point.
            If Strim(Parlist.Rows(k).Item("Ügyfél adószám közösségi"), "", False) <> "" Then
                SW.Write(SLeft(Parlist.Rows(k).Item("Ügyfél adószám közösségi"), 2) & ";")
                SW.Write(Mid(Parlist.Rows(k).Item("Ügyfél adószám közösségi"), 3) & ";")
            End If
            SW.Write(";")
            SW.Write(";")
            SW.Write(";")
            SW.Write(";")
            SW.Write(";")
            SW.Write(";")
            SW.Write(";")
            SW.Write(";")
            SW.Write(vbNewLine)
        Next
        SW.Close()
        MsgBox(x("Kész") & ": " & ToolTip1.GetToolTip(cmd_Rendben) & vbNewLine & x("Átadott számlák száma") & ": " & Darab & vbNewLine & vbNewLine & x("Fájlt tartalmazó mappa megnyitása az OK-ra kattintva."), MsgBoxStyle.Information, Nothing)
        ' The folder is opened only after the message box is closed, because MsgBox blocks until
        ' then.
        FajltTartalmazoMappaNyitasa(file)
    End Sub

    ''' <summary>
    ''' Unlike Export_Novitax, this ignores the partner list and always writes to the fixed name
    ''' mienk.txt. The StreamWriter is given no encoding, so it writes UTF-8.
    ''' </summary>
    Sub Export_Libra()
        Dim f_SaveFileDialog As New SaveFileDialog
        Dim Darab = 0
        Dim Enc As System.Text.Encoding = System.Text.Encoding.Default
        Dim Sdt As DataTable = Get_SzamlaFejlecek()
        Dim Adt As DataTable
        Dim fajl As Date = Now
        Dim dtUgyfelkod As DataTable
        Dim file = txt_Dir.Text & "\mienk.txt"
        Dolgozom(Me, True)
        Dim SW As New System.IO.StreamWriter(file, False)
        ToolStripProgressBar1.Value = 0
        ToolStripProgressBar1.Maximum = Sdt.Rows.Count
        For i = 0 To Sdt.Rows.Count - 1
            ' The bar is set to the row index, so it stops one short of the maximum. It is reset
            ' to 0 after the loop.
            ToolStripProgressBar1.Value = i
            Adt = Get_SzamlaAfa(Sdt.Rows(i).Item("id"))
            For j = 0 To Adt.Rows.Count - 1
                Dim Ugyfelkod = ""

                ' The customer code is queried again for every VAT row. If the query does not
                ' return exactly one row, the code stays empty.
                dtUgyfelkod = SQL.Sql2DataTable("SELECT [Ügyfélkód] FROM pt_t_ugyfel WHERE [id]=" & Sdt.Rows(i).Item("pt_t_ugyfel_id") & " LIMIT 1", False, Nothing) : If dtUgyfelkod.Rows.Count = 1 Then Ugyfelkod = Strim(dtUgyfelkod.Rows(0).Item("Ügyfélkód"), "", False)
                ' Pads on the left and keeps six characters. For example, "42" becomes "000042",
                ' and an empty code becomes "000000".
                Ugyfelkod = SRight("000000" & Ugyfelkod, 6)   'Legyen elöl nulla

                SW.Write(Ugyfelkod & ",")
                ' Commas are removed from the name and the invoice number, because a comma would
                ' split them into extra fields.
                SW.Write(Replace(Strim(Sdt.Rows(i).Item("Ügyfél neve"), "", False), ",", "") & ",")
                SW.Write(Replace(Strim(Sdt.Rows(i).Item("Bizonylat sorszám"), "", False), ",", "") & ",")
                SW.Write(Strim(Format(Sdt.Rows(i).Item("Kelt"), "yyyyMMdd"), "", False) & ",")
                SW.Write(Strim(Format(Sdt.Rows(i).Item("Fizetési határidő"), "yyyyMMdd"), "", False) & ",")

                ' When the billed-period end is null, the fulfilment date is used instead. Either
                ' way the date is formatted as yyyyMMdd.
                If IsDBNull(Sdt.Rows(i).Item("Számlázott időszak vége")) Then
                    SW.Write(Strim(Format(Sdt.Rows(i).Item("Teljesítés dátuma"), "yyyyMMdd"), "", False) & ",")
                Else
                    SW.Write(Strim(Format(Sdt.Rows(i).Item("Számlázott időszak vége"), "yyyyMMdd"), "", False) & ",")
                End If

                SW.Write(LibraNum(Adt.Rows(j).Item("Tétel nettó érték")) & ",")
                SW.Write(LibraNum(Adt.Rows(j).Item("ÁFA kulcs")) & ",")
                SW.Write(LibraNum(Adt.Rows(j).Item("Tétel ÁFA érték")) & ",")
                ' The gross field is net plus VAT for this rate, computed before LibraNum rounds
                ' it.
                SW.Write(LibraNum(Adt.Rows(j).Item("Tétel nettó érték") + Adt.Rows(j).Item("Tétel ÁFA érték")))
                SW.Write(vbNewLine)
            Next
        Next
        SW.Close()
        Dolgozom(Me, False)
        ToolStripProgressBar1.Value = 0
        If MsgBox("Libra adatexport kész." & vbNewLine & "Fájlt tartamazó mappa nyitása?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, Me.Text) = MsgBoxResult.Yes Then FajltTartalmazoMappaNyitasa(file)
    End Sub

    ''' <summary>
    ''' Rounds to 2 decimals, lets VB convert the value to text in the current culture, removes
    ''' spaces, and turns a decimal comma into a dot. Only a value with no decimal part gets ".00",
    ''' so 100 becomes "100.00" and 1234.5 stays "1234.5".
    ''' </summary>
    Private Function LibraNum(ByVal n As Double) As String
        n = Math.Round(n, 2)
        LibraNum = n
        LibraNum = Replace(LibraNum, " ", "")
        LibraNum = Replace(LibraNum, ",", ".")
        If InStr(LibraNum, ".") = 0 Then LibraNum = LibraNum & ".00"
    End Function
    ''' <summary>
    ''' Removes spaces and replaces dots with slashes, so "12. 31." becomes "12/31/".
    ''' </summary>
    Private Function RspaceDate(ByVal c As String) As String
        RspaceDate = Replace(Replace(c, " ", ""), ".", "/")
    End Function
End Class
