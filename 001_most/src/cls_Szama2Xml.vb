''' <summary>
''' Builds an e-invoice XML document, as a string, for one stored invoice. The constructor loads the
''' invoice header row by id, then the issuing company row and the customer row through the header's
''' keys, then all item rows of the invoice. GetXml reads those tables and writes Header, Items,
''' per-rate VAT totals and grand totals, in that order, into the shared cXml buffer. It does this
''' through AddHaNemUres, which drops empty values and escapes text with X, while N turns numbers
''' into text. GetXml clears the buffer first, so each call returns a complete document on its own.
''' </summary>
Public Class cls_Szama2Xml
    ''' <summary>
    ''' The four tables are filled once in the constructor and only read afterwards. GetXml reads
    ''' row 0 of the header, company and customer tables, so each of those tables needs at least one
    ''' row.
    ''' </summary>
    Dim dtPt_m_bizonylat_fej As DataTable
    Dim dtPt_m_bizonylat_tetel As DataTable
    Dim dtPt_t_cegadatok As DataTable
    Dim dtPt_t_ugyfel As DataTable

    ''' <summary>
    ''' This is the output buffer that GetXml and AddHaNemUres both append to. AddHaNemUres
    ''' therefore only makes sense while GetXml is building the document.
    ''' </summary>
    Dim cXml As String = ""

    Public Sub New(ByVal nPt_m_bizonylat_fej_id As Integer)
        dtPt_m_bizonylat_fej = pt.SQL.Sql2DataTable("SELECT * FROM pt_m_bizonylat_fej WHERE [id]=" & nPt_m_bizonylat_fej_id, False, Nothing)

        ' The header must be loaded first, because the company and customer queries take their ids
        ' from its first row.
        dtPt_t_cegadatok = pt.SQL.Sql2DataTable("SELECT * FROM pt_t_cegadatok WHERE id=" & dtPt_m_bizonylat_fej.Rows(0).Item("pt_t_cegadatok_id"), False, Nothing)

        dtPt_t_ugyfel = pt.SQL.Sql2DataTable("SELECT * FROM pt_t_ugyfel WHERE [id]=" & dtPt_m_bizonylat_fej.Rows(0).Item("pt_t_ugyfel_id"), False, Nothing)

        dtPt_m_bizonylat_tetel = pt.SQL.Sql2DataTable("SELECT * FROM pt_m_bizonylat_tetel WHERE pt_m_bizonylat_fej_id=" & nPt_m_bizonylat_fej_id, False, Nothing)
    End Sub

    Function GetXml()
        ' Clearing the buffer keeps a second call from appending another whole document after the
        ' first one.
        cXml = ""
        cXml &= "<?xml version='1.0' encoding='iso-8859-1'?>" & vbCrLf
        cXml &= "<EInvoice>" & vbCrLf

        cXml &= "<Header>" & vbCrLf
        cXml &= "<Carrier>" & vbCrLf
        AddHaNemUres("Name", pt.Strim(dtPt_t_cegadatok.Rows(0).Item("Név"), "", False))
        AddHaNemUres("Bank", pt.Strim(dtPt_m_bizonylat_fej.Rows(0).Item("Bank neve, címe"), "", False))
        AddHaNemUres("BankAccount", pt.Strim(dtPt_m_bizonylat_fej.Rows(0).Item("Bankszámlaszám"), "", False))
        AddHaNemUres("TaxNumber", pt.Strim(dtPt_t_cegadatok.Rows(0).Item("Adószám"), "", False))
        AddHaNemUres("EuTaxNumber", pt.Strim(dtPt_t_cegadatok.Rows(0).Item("Adószám közösségi"), "", False))
        AddHaNemUres("Country", pt.Strim(dtPt_t_cegadatok.Rows(0).Item("Székhely ország"), "", False))
        AddHaNemUres("City", pt.Strim(dtPt_t_cegadatok.Rows(0).Item("Székhely helység"), "", False))
        AddHaNemUres("ZipCode", pt.Strim(dtPt_t_cegadatok.Rows(0).Item("Székhely irányítószám"), "", False))
        AddHaNemUres("Street", pt.Strim(dtPt_t_cegadatok.Rows(0).Item("Székhely cím"), "", False))

        ' A single space is not "", so AddHaNemUres still writes these address parts, giving for
        ' example <StreetType> </StreetType>.
        AddHaNemUres("StreetType", " ")
        AddHaNemUres("Number", " ")
        AddHaNemUres("Building", " ")
        AddHaNemUres("StairCase", " ")
        AddHaNemUres("Floor", " ")
        AddHaNemUres("Door", " ")
        cXml &= "</Carrier>" & vbCrLf

        cXml &= "<Customer>" & vbCrLf
        AddHaNemUres("ID", pt.Strim(dtPt_m_bizonylat_fej.Rows(0).Item("pt_t_ugyfel_id"), "", False))
        AddHaNemUres("Name", pt.Strim(dtPt_m_bizonylat_fej.Rows(0).Item("Ügyfél neve"), "", False))
        AddHaNemUres("TaxNumber", pt.Strim(dtPt_m_bizonylat_fej.Rows(0).Item("Ügyfél adószám"), "", False))
        AddHaNemUres("EuTaxNumber", pt.Strim(dtPt_m_bizonylat_fej.Rows(0).Item("Ügyfél adószám közösségi"), "", False))
        AddHaNemUres("Country", pt.Strim(dtPt_t_ugyfel.Rows(0).Item("Számlázási ország"), "", False))
        AddHaNemUres("City", pt.Strim(dtPt_t_ugyfel.Rows(0).Item("Számlázási település"), "", False))
        AddHaNemUres("ZipCode", pt.Strim(dtPt_t_ugyfel.Rows(0).Item("Számlázási irányítószám"), "", False))
        AddHaNemUres("Street", pt.Strim(dtPt_t_ugyfel.Rows(0).Item("Számlázási cím"), "", False))

        AddHaNemUres("StreetType", " ")
        AddHaNemUres("Number", " ")
        AddHaNemUres("Building", " ")
        AddHaNemUres("StairCase", " ")
        AddHaNemUres("Floor", " ")
        AddHaNemUres("Door", " ")
        AddHaNemUres("Email", pt.Strim(dtPt_t_ugyfel.Rows(0).Item("Email"), "", False))
        cXml &= "</Customer>" & vbCrLf

        cXml &= "<InvoiceInfo>" & vbCrLf
        AddHaNemUres("PrintType", "INVOICE")
        AddHaNemUres("InvoiceType", "Terhelő / Debit")
        AddHaNemUres("Currency", pt.Strim(dtPt_m_bizonylat_fej.Rows(0).Item("Pénznem"), "", False))
        ' Primary and secondary payment methods are joined with "/", so A and B give
        ' <PaymentType>A/B</PaymentType>. If the primary value is empty, the element is left out
        ' even when the secondary value is set.
        AddHaNemUres("PaymentType", pt.Strim(dtPt_m_bizonylat_fej.Rows(0).Item("Fizetési mód elsődleges"), "", False), pt.Strim(dtPt_m_bizonylat_fej.Rows(0).Item("Fizetési mód másodlagos"), "", False))
        ' The dates are written as year-month-day, so a date of 5 March gives 2024-03-05 in the
        ' yyyy-MM-dd pattern.
        AddHaNemUres("CompletionDate", Format(dtPt_m_bizonylat_fej.Rows(0).Item("Teljesítés dátuma"), "yyyy-MM-dd"))
        AddHaNemUres("InvoiceDate", Format(dtPt_m_bizonylat_fej.Rows(0).Item("Kelt"), "yyyy-MM-dd"))
        AddHaNemUres("DueDate", Format(dtPt_m_bizonylat_fej.Rows(0).Item("Fizetési határidő"), "yyyy-MM-dd"))
        AddHaNemUres("DueDate", Format(dtPt_m_bizonylat_fej.Rows(0).Item("Fizetési határidő"), "yyyy-MM-dd"))

        ' A positive id points to the invoice that this one invalidates. That invoice's serial
        ' number is looked up and written as ReferenceNumber only when exactly one row comes back.
        If dtPt_m_bizonylat_fej.Rows(0).Item("Érvénytelenített számla pt_m_bizonylat_fej_id") > 0 Then
            Dim dt As DataTable = pt.SQL.Sql2DataTable("SELECT [Bizonylat sorszám] FROM pt_m_bizonylat_fej WHERE [id]=" & dtPt_m_bizonylat_fej.Rows(0).Item("Érvénytelenített számla pt_m_bizonylat_fej_id") & " " & "LIMIT 1", False, Nothing)
            If dt.Rows.Count = 1 Then
                AddHaNemUres("ReferenceNumber", pt.Strim(dt.Rows(0).Item("Bizonylat sorszám"), "", False))
            End If
            dt.Dispose()
        End If

        AddHaNemUres("InvoiceNumber", pt.Strim(dtPt_m_bizonylat_fej.Rows(0).Item("Bizonylat sorszám"), "", False))
        ' This is the same processed currency text that was written as Currency. The two
        ' HUF-converted fields appear only for non-HUF invoices.
        If pt.Strim(dtPt_m_bizonylat_fej.Rows(0).Item("Pénznem"), "", False) <> "HUF" Then
            AddHaNemUres("VatExchangeRate", N(dtPt_m_bizonylat_fej.Rows(0).Item("Árfolyam")))
            ' VAT in HUF is gross HUF minus net HUF, so 12700 and 10000 give 2700.
            AddHaNemUres("TotalVatInHuf", N(dtPt_m_bizonylat_fej.Rows(0).Item("Bizonylat bruttó érték HUF") - dtPt_m_bizonylat_fej.Rows(0).Item("Bizonylat nettó érték HUF")))
        End If

        cXml &= "</InvoiceInfo>" & vbCrLf

        cXml &= "</Header>" & vbCrLf

        cXml &= "<Items>" & vbCrLf
        ' Each array starts with four slots, indexes 0 to 3, one per distinct VAT rate in first-seen
        ' order. -1 marks a free slot. A further distinct rate ends the search with i past the last
        ' slot, and the arrays are then grown by one slot.
        Dim vatOptions(3) As Double
        Dim vatNV(3) As Double
        Dim vatAfa(3) As Double
        Dim vatBr(3) As Double

        Dim i As Integer
        For i = 0 To UBound(vatOptions)
            vatOptions(i) = -1
        Next
        ' Each item row writes one Item element and also adds its net, VAT and gross values to the
        ' slot for its VAT rate.
        For i1 As Integer = 0 To dtPt_m_bizonylat_tetel.Rows.Count - 1
            cXml &= "<Item>" & vbCrLf
            AddHaNemUres("ProductTitle", pt.Strim(dtPt_m_bizonylat_tetel.Rows(i1).Item("Tétel megnevezés elsődleges"), "", False), pt.Strim(dtPt_m_bizonylat_tetel.Rows(i1).Item("Tétel megnevezés másodlagos"), "", False))
            AddHaNemUres("ProductSZJ", pt.Strim(dtPt_m_bizonylat_tetel.Rows(i1).Item("Besorolási szám"), "", False))
            AddHaNemUres("ProductRemarks", pt.Strim(dtPt_m_bizonylat_tetel.Rows(i1).Item("Megjegyzés"), "", False))
            AddHaNemUres("VatCode", N(dtPt_m_bizonylat_tetel.Rows(i1).Item("ÁFA kulcs")))
            AddHaNemUres("Unit", pt.Strim(dtPt_m_bizonylat_tetel.Rows(i1).Item("Mértékegység elsődleges"), "", False), pt.Strim(dtPt_m_bizonylat_tetel.Rows(i1).Item("Mértékegység másodlagos"), "", False))
            AddHaNemUres("Quantity", N(dtPt_m_bizonylat_tetel.Rows(i1).Item("Mennyiség")))
            AddHaNemUres("UnitPrice", N(dtPt_m_bizonylat_tetel.Rows(i1).Item("Tétel nettó egységár")))
            AddHaNemUres("NetValue", N(dtPt_m_bizonylat_tetel.Rows(i1).Item("Tétel nettó érték")))
            AddHaNemUres("VatValue", N(dtPt_m_bizonylat_tetel.Rows(i1).Item("Tétel ÁFA érték")))
            AddHaNemUres("GrossValue", N(dtPt_m_bizonylat_tetel.Rows(i1).Item("Tétel bruttó érték")))
            ' The loop stops at the first free slot, which it claims for this rate, or at the slot
            ' that already holds this rate. For rates 27, 5, 27, the third row finds slot 0.
            For i = 0 To UBound(vatOptions)
                If vatOptions(i) = -1 Then
                    vatOptions(i) = dtPt_m_bizonylat_tetel.Rows(i1).Item("ÁFA kulcs")
                    Exit For
                ElseIf vatOptions(i) = dtPt_m_bizonylat_tetel.Rows(i1).Item("ÁFA kulcs") Then
                    Exit For
                End If
            Next
            ' Only a distinct rate that finds every slot full gets here. With four rates already
            ' held, a fifth one leaves i at 4, and all four arrays grow to indexes 0 to 4.
            If i > UBound(vatOptions) Then
                ReDim Preserve vatOptions(i)
                ReDim Preserve vatNV(i)
                ReDim Preserve vatAfa(i)
                ReDim Preserve vatBr(i)
                vatOptions(i) = dtPt_m_bizonylat_tetel.Rows(i1).Item("ÁFA kulcs")
            End If
            ' The new slots made by ReDim Preserve start at 0, so the first row of a new rate
            ' begins its sums from zero.
            vatNV(i) += dtPt_m_bizonylat_tetel.Rows(i1).Item("Tétel nettó érték")
            vatAfa(i) += dtPt_m_bizonylat_tetel.Rows(i1).Item("Tétel ÁFA érték")
            vatBr(i) += dtPt_m_bizonylat_tetel.Rows(i1).Item("Tétel bruttó érték")

            cXml &= "</Item>" & vbCrLf
        Next
        cXml &= "</Items>" & vbCrLf

        cXml &= "<TotalLine>" & vbCrLf

        cXml &= "<Vats>" & vbCrLf
        ' Slots are filled in first-seen order with no gaps, so the first -1 marks the end of the
        ' used slots. For example, with two rates the output stops at slot 2.
        For i = 0 To UBound(vatOptions)
            If vatOptions(i) <> -1 Then
                cXml &= "<Vat>" & vbCrLf
                AddHaNemUres("VatDescription", N(vatOptions(i)))
                AddHaNemUres("BasisOfAssessment", N(vatNV(i)))
                AddHaNemUres("VatValue", N(vatAfa(i)))
                AddHaNemUres("GrossValue", N(vatBr(i)))
                cXml &= "</Vat>" & vbCrLf
            Else
                Exit For
            End If
        Next
        cXml &= "</Vats>" & vbCrLf

        cXml &= "<Total>" & vbCrLf
        AddHaNemUres("NetValue", N(dtPt_m_bizonylat_fej.Rows(0).Item("Bizonylat nettó érték")))
        AddHaNemUres("TotalVat", N(dtPt_m_bizonylat_fej.Rows(0).Item("Bizonylat ÁFA érték")))
        AddHaNemUres("GrossValue", N(dtPt_m_bizonylat_fej.Rows(0).Item("Bizonylat bruttó érték")))
        AddHaNemUres("OtherValue", N(0)) ' nem ÁFA érték
        ' The payable amount is the header's gross value, the same figure as GrossValue above.
        AddHaNemUres("Payable", N(dtPt_m_bizonylat_fej.Rows(0).Item("Bizonylat bruttó érték")))
        cXml &= "</Total>" & vbCrLf

        cXml &= "</TotalLine>" & vbCrLf

        cXml &= "</EInvoice>"

        ' The declaration is built with single quotes and converted here to double quotes. Only
        ' the four quotes of the declaration are converted; field values keep their apostrophes.
        cXml = Replace(cXml, "'", Chr(34), 1, 4)
        Return cXml
    End Function

    ''' <summary>
    ''' An empty primary value writes nothing at all. Otherwise the secondary value, if any, is
    ''' escaped and added after a "/". Element names are written as given and are never escaped.
    ''' </summary>
    Private Sub AddHaNemUres(ByVal cNev As String, ByVal cErtek As String, Optional ByVal cMasodlagos As String = "")
        If cErtek <> "" Then
            If cMasodlagos <> "" Then
                cMasodlagos = "/" & X(cMasodlagos)
            End If
            cXml &= "<" & cNev & ">" & X(cErtek) & cMasodlagos & "</" & cNev & ">" & vbCrLf
        End If
    End Sub

    ''' <summary>
    ''' X escapes both the primary and the secondary value, so an ampersand in a name, as in
    ''' A&amp;B, is written as A&amp;amp;B.
    ''' </summary>
    Private Function X(ByVal c As String) As String
        Dim c1 As String

        ' & is replaced first so the &lt; and &gt; entities are not escaped a second time. Quotes
        ' are left as they are because values only go into element text.
        c1 = c.Replace("&", "&amp;").Replace("<", "&lt;").Replace(">", "&gt;")
        X = c1
    End Function
    ''' <summary>
    ''' Database cells reach N as Object values and are converted to Double at the call. The result
    ''' is the plain string form of that Double with no format string, so 27 gives "27".
    ''' </summary>
    Private Function N(ByVal x As Double) As String
        N = x
    End Function
End Class
