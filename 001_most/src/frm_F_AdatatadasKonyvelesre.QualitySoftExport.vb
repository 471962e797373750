' Writes each invoice header returned by Get_SzamlaFejlecek as one fixed-width text record to
' import.txt in the folder typed in txt_Dir, then offers to open that folder. For each invoice,
' Export_QualitySoft reads the VAT breakdown rows from Get_SzamlaAfa and, when needed, the item
' rows or the invoice it cancels, and writes the fields in a strict positional order. PadL, PadR,
' QS_Num and QS_date turn each value into a field of exact width, so every record keeps its column
' layout. SorErteke reads VAT rows without failing on missing rows.
Imports System.IO

Partial Public Class frm_F_AdatatadasKonyvelesre
    Inherits System.Windows.Forms.Form

    Private Sub Export_QualitySoft()
        Dim dt As DataTable = Get_SzamlaFejlecek()

        Dim dtAfas As DataTable
        Dim i As Int32
        Dim j As Int32

        Dim File As String = txt_Dir.Text & "\import.txt"
        ' FileMode.Create overwrites any earlier export with the same name.
        Dim fs As FileStream = New FileStream(File, FileMode.Create, FileAccess.Write)
        Dim sw As StreamWriter = New StreamWriter(fs)
        Try

        Dim osszesen As Double
        For i = 0 To dt.Rows.Count - 1
            sw.Write(PadL(dt.Rows(i)("Bizonylat sorszám"), 14))
            sw.Write(PadL(dt.Rows(i)("Ügyfél neve"), 42))
            sw.Write(PadL(dt.Rows(i)("Ügyfél irányítószám"), 5))
            sw.Write(PadL(dt.Rows(i)("Ügyfél település"), 30))
            sw.Write(PadL(dt.Rows(i)("Számlázási cím"), 30))
            sw.Write(QS_date(dt.Rows(i)("Kelt")))
            sw.Write(QS_date(dt.Rows(i)("Teljesítés dátuma")))
            sw.Write(QS_date(dt.Rows(i)("Fizetési határidő")))

            dtAfas = Get_SzamlaAfa(dt.Rows(i)("id"))
            ' Always writes three 2-character VAT rate slots: slot j holds the j-th VAT row's rate
            ' when it is positive, otherwise " 0"; rows beyond the third are not written here.
            For j = 1 To 3
                If dtAfas.Rows.Count >= j Then
                    If dtAfas.Rows(j - 1)("ÁFA kulcs") > 0 Then
                        sw.Write(PadR(dtAfas.Rows(j - 1)("ÁFA kulcs"), 2))
                    Else
                        sw.Write(PadR(0, 2))
                    End If
                Else
                    sw.Write(PadR(0, 2))
                End If
            Next

            '2013-06-12-én kiadtuk a júliusiaktól az adatszerkezetet, aminek 2 mezője is változott.
            'Az egyik az "ÁFA kulcs" mező 3 karakteresről 2 karakteresre változott, a második pedig, amely valamiért nem került bele leírásba:
            'amit ti SZES1,...:ELOL1-nek neveztek el, azt át kell irni a megfelelő értéknek, nevezetesen:

            osszesen = 0

            ' Net sum of zero-rate VAT rows not named "TAM"; the next loop sums only the "TAM"
            ' ones, so each zero-rate row lands in exactly one of the two totals.
            For j = 1 To dtAfas.Rows.Count
                If dtAfas.Rows(j - 1)("ÁFA kulcs") = 0 And SorErteke(dtAfas, j - 1, "ÁFA neve") <> "TAM" Then
                    osszesen += Sval(dtAfas.Rows(j - 1)("Tétel nettó érték KV"))
                End If
            Next
            sw.Write(QS_Num(osszesen, 12, 1))

            osszesen = 0
            For j = 1 To dtAfas.Rows.Count
                If dtAfas.Rows(j - 1)("ÁFA kulcs") = 0 And SorErteke(dtAfas, j - 1, "ÁFA neve") = "TAM" Then
                    osszesen += Sval(dtAfas.Rows(j - 1)("Tétel nettó érték KV"))
                End If
            Next
            sw.Write(QS_Num(osszesen, 12, 1))

            'A mezők száma természetesen 16. Az "ÁFA kulcs"-nak 2 karakteresnek kell lennie, nem 3-nak. A SZES_TAM1 mezőnél 0-t kell írni:
            For j = 1 To 3
                ' Net and VAT amount pairs follow the same slot order as the rate fields above, so
                ' slot j always describes the same VAT row; a missing row or a non-positive rate
                ' gives two zeros.
                If dtAfas.Rows.Count >= j And Sval(SorErteke(dtAfas, j - 1, "ÁFA kulcs")) > 0 Then
                    sw.Write(QS_Num(dtAfas.Rows(j - 1)("Tétel nettó érték KV"), 12, 1))
                    sw.Write(QS_Num(dtAfas.Rows(j - 1)("Tétel ÁFA érték KV"), 12, 1))
                Else
                    sw.Write(QS_Num(0, 12, 1))
                    sw.Write(QS_Num(0, 12, 1))
                End If
            Next

            sw.Write(QS_Num(dt.Rows(i)("Bizonylat nettó érték KV"), 13, 1))
            sw.Write(QS_Num(dt.Rows(i)("Bizonylat bruttó érték KV"), 13, 1))

            ' Uses the document subject when it is non-empty, otherwise the name of the first item
            ' row.
            If Strim(dt.Rows(i)("Bizonylat tárgya szöveg"), "") <> "" Then
                sw.Write(PadL(dt.Rows(i)("Bizonylat tárgya szöveg"), 30))
            Else
                Dim dtTetel As DataTable = Get_SzamlaTetelei(dt.Rows(i)("id"))
                sw.Write(PadL(dtTetel.Rows(0)("Tétel megnevezés"), 30))
            End If
            ' For a cancelling invoice, writes the serial number of the invoice it cancels, looked
            ' up by id; when there is no such id or the lookup returns no row, 14 spaces keep the
            ' column aligned.
            If Sval(dt.Rows(i)("Érvénytelenített számla pt_m_bizonylat_fej_id")) <> 0 Then
                Dim dtErv As DataTable = pt.SQL.Sql2DataTable("SELECT [Bizonylat sorszám] FROM pt_m_bizonylat_fej WHERE [id]=" & CLng(Sval(dt.Rows(i)("Érvénytelenített számla pt_m_bizonylat_fej_id"))) & " " & "LIMIT 1", False, Nothing)
                If dtErv.Rows.Count = 1 Then
                    sw.Write(PadL(dtErv.Rows(0)("Bizonylat sorszám"), 14))
                Else
                    sw.Write(PadR("", 14))
                End If
            Else
                sw.Write(PadR("", 14))
            End If

            sw.Write(PadR("", 8))
            sw.Write(PadR(dt.Rows(i)("Pénznem"), 3))
            sw.Write(QS_Num(dt.Rows(i)("Árfolyam"), 11, 5))

            ' Constant codes written unchanged in every record.
            sw.Write("31100001")
            sw.Write("45410001")

            sw.Write(PadR("", 8))         'Termékdíj mezők
            sw.Write(PadR("", 8))

            ' The community tax number takes precedence over the domestic one.
            If Strim(dt.Rows(i)("Ügyfél adószám közösségi"), "") <> "" Then
                sw.Write(PadL(dt.Rows(i)("Ügyfél adószám közösségi"), 15))
            Else
                sw.Write(PadL(dt.Rows(i)("Ügyfél adószám"), 15))
            End If

            ' The gross value is written as its plain string, right-aligned, without QS_Num's
            ' decimal formatting.
            sw.Write(PadR(dt.Rows(i)("Bizonylat bruttó érték"), 15))

            sw.Write(PadR("FA", 2))

            ' "1" when the converted payment mode contains "UTAL", otherwise "2".
            If InStr(UA(dt.Rows(i)("Fizetési mód"), -1), "UTAL") <> 0 Then
                sw.Write(PadR("1", 1))
            Else
                sw.Write(PadR("2", 1))
            End If
            sw.Write(vbCrLf)
        Next

        Finally
        ' Closing in Finally flushes and releases the file even when a row fails; the exception
        ' then skips the completion prompt.
        sw.Close()
        End Try

        If pt_MsgBox.MsgBox("Kész:" & ToolTip1.GetToolTip(cmd_Rendben) & vbCrLf & "Fájlt tartalmazó mappa megnyitása?", MsgBoxStyle.YesNo + MsgBoxStyle.Information, Text) = MsgBoxResult.Yes Then Process.Start(txt_Dir.Text)
    End Sub

    ''' <summary>
    ''' Returns the field of row nSor, or "" when the row does not exist or reading fails (for
    ''' example, an unknown column name), so comparisons against "TAM" or Sval never throw.
    ''' </summary>
    Private Function SorErteke(ByVal dt As DataTable, ByVal nSor As Int32, ByVal cMezoneve As String)
        On Error GoTo hiba
        If dt.Rows.Count > nSor Then Return dt.Rows(nSor)(cMezoneve) Else Return ""
hiba:
        Err.Clear()
        Return ""
    End Function

    ''' <summary>
    ''' Formats with nTizedes decimals, right-aligns to nHossz, then swaps commas for dots so the
    ''' output does not depend on the culture's decimal separator; e.g. 1234.5 with 12 and 1 becomes
    ''' "1234.5" or "1234,5", then six spaces plus "1234.5".
    ''' </summary>
    Private Function QS_Num(ByVal nSzam As Double, ByVal nHossz As Int32, ByVal nTizedes As Int32) As String
        Dim nSzam_s As String
        Dim cFormatum As String = "0"

        If nTizedes > 0 Then cFormatum &= "." & Repeat("0", nTizedes)
        nSzam_s = Format(nSzam, cFormatum)
        nSzam_s = PadR(nSzam_s, nHossz)
        Return Replace(nSzam_s, ",", ".")
    End Function

    ''' <summary>
    ''' Space(nHossz - cMit.Length) needs cMit to be no longer than nHossz after SRight, because
    ''' Space throws on a negative count; e.g. "5" with 2 gives " 5".
    ''' </summary>
    Public Function PadR(ByVal cMit As String, ByVal nHossz As Int32) As String
        'jobb igazítás hosszra, balról feltölt szóközzel
        Dim cTmp As String
        cMit = SRight(cMit, nHossz)
        cTmp = Space(nHossz - cMit.Length) & cMit
        Return cTmp
    End Function

    ''' <summary>
    ''' Mirror of PadR: text first, trailing spaces after; e.g. "AB" with 5 gives "AB" followed by
    ''' three spaces.
    ''' </summary>
    Public Function PadL(ByVal cMit As String, ByVal nHossz As Int32) As String
        'bal igazítás hosszra, jobbról feltölt szóközzel
        Dim cTmp As String
        cMit = SLeft(cMit, nHossz)
        cTmp = cMit & Space(nHossz - cMit.Length)
        Return cTmp
    End Function

    ''' <summary>
    ''' Eight digits, year then month then day, with no separators.
    ''' </summary>
    Private Function QS_date(ByVal dDate As Date) As String
        QS_date = Format(dDate, "yyyyMMdd")
    End Function

End Class
