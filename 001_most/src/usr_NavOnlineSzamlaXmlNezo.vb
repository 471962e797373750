''' <summary>
''' Shows a NAV Online Számla invoice XML both as raw XML text and as a rendered HTML summary in a
''' WebBrowser control. Ini is the entry point. It removes namespaces, and if the document is a
''' batch it builds a single InvoiceData document around the first invoice marked
''' modifyWithoutMaster=true. Either way the result goes to EgySzamlaMegjelenitese, which fills the
''' XML text control, then builds a header table and an item table with totals, drawing on the
''' NavSzamlaXml2 helper results and on fixed element paths. Both methods report any failure through
''' HibaUz, and the print link prints the rendered page.
''' </summary>
Public Class usr_NavOnlineSzamlaXmlNezo
    Public Sub Ini(ByVal xSzamla As XDocument)
        ' Any exception jumps to hiba and is reported instead of propagating, including the one
        ' thrown when a batch has no usable invoice.
        On Error GoTo hiba

        ' Passing Nothing clears both views and returns, so the control can be reset this way.
        If IsNothing(xSzamla) Then
            UsrTxt_Xml.Ini("", "", "")
            WebBrowser1.DocumentText = ""
            Exit Sub
        End If

        ' The string from NameSpaceKidob is parsed again because EgySzamlaMegjelenitese looks
        ' elements up by bare names such as "InvoiceData", and those match only elements without a
        ' namespace.
        xSzamla = XDocument.Parse(NameSpaceKidob(xSzamla.ToString()))

        If xSzamla.Descendants().Any(Function(x As XElement) x.Name.LocalName = "batchInvoice") Then
            Dim xSzamlak As IEnumerable(Of XElement) = xSzamla.Descendants.Where(Function(x As XElement) x.Name.LocalName = "invoice")
            ' The first invoice with any descendant modifyWithoutMaster equal to "true", ignoring
            ' case, is chosen. For example, in a batch of three where only the second invoice
            ' carries it, the second is shown and the others are ignored.
            Dim xSzamlaLast As XElement = xSzamlak.FirstOrDefault(Function(x As XElement) x.Descendants.Any(Function(e As XElement) e.Name.LocalName = "modifyWithoutMaster" AndAlso e.Value.ToLower = "true"))
            If xSzamlaLast Is Nothing Then
                Throw New Exception("Nem található feldolgozható (helyesbítő) számla a batch-ben.")
            End If
            ' These three values come from the first match anywhere in the whole document, not
            ' necessarily from the chosen invoice. A missing element gives Nothing through the ?.
            ' operator.
            Dim invoiceNumber As String = xSzamla.Descendants.FirstOrDefault(Function(x As XElement) x.Name.LocalName = "invoiceNumber")?.Value
            Dim invoiceIssueDate As String = xSzamla.Descendants.FirstOrDefault(Function(x As XElement) x.Name.LocalName = "invoiceIssueDate")?.Value
            Dim completenessIndicator As String = xSzamla.Descendants.FirstOrDefault(Function(x As XElement) x.Name.LocalName = "completenessIndicator")?.Value
            ' Rebuilds the InvoiceData/invoiceMain/invoice shape that EgySzamlaMegjelenitese
            ' reads, copying the chosen invoice's child elements under a new invoice element.
            Dim xEgySzamla As New XDocument(
                New XElement("InvoiceData",
                    New XElement("invoiceNumber", invoiceNumber),
                    New XElement("invoiceIssueDate", invoiceIssueDate),
                    New XElement("completenessIndicator", completenessIndicator),
                    New XElement("invoiceMain",
                        New XElement("invoice", xSzamlaLast.Elements()))))
            EgySzamlaMegjelenitese(xEgySzamla)
        Else
            EgySzamlaMegjelenitese(xSzamla)
        End If

        Exit Sub
hiba:
        HibaUz("NAV Online Számla betöltése nem sikerült.", Err.GetException, False, True, False, "")
    End Sub

    Private Sub EgySzamlaMegjelenitese(ByVal xSzamla As XDocument)
        On Error GoTo hiba

        Dim r As New cls_NAV_2018_onlineszamla("", "", "", "", False, "Nincs", "", "", "", False, "")
        ' The raw XML is passed on with the labels "szamla" and "xml".
        UsrTxt_Xml.Ini(xSzamla.ToString, "szamla", "xml")

        Dim cHtml As String = ""
        cHtml &= "<html><head><style>"
        cHtml &= "body { color: #247E5C }"
        cHtml &= "table, td, th { border-collapse: collapse; border: 1px solid #247E5C; padding: 5px; }"
        cHtml &= "table { width: 100%; } th { text-align: left; } th.right, td.right { text-align: right; white-space: nowrap; }"
        cHtml &= "</style></head><body>"

        ' Only the number and the payment mode and due date come from searchinfo. The other header
        ' fields are read by fixed element paths, and a missing element on any of those paths
        ' throws and ends at hiba.
        Dim searchinfo As nav_osz_szamlaadatok = NavSzamlaXml2nav_osz_szamlaadatok(xSzamla)
        Dim xEl As XElement
        cHtml &= "<table>"
        cHtml &= "<tr><th width='200px'>Számla sorszáma<td>" & HtmlSzoveg(searchinfo.cSorszam) & "</tr>"
        cHtml &= "<tr><th>Kelt<td>" & HtmlSzoveg(xSzamla.Element("InvoiceData").Element("invoiceIssueDate").Value) & "</tr>"
        cHtml &= "<tr><th>Pénznem<td>" & HtmlSzoveg(xSzamla.Element("InvoiceData").Element("invoiceMain").Element("invoice").Element("invoiceHead").Element("invoiceDetail").Element("currencyCode").Value) & "</tr>"
        cHtml &= "<tr><th>Fizetési mód<td>" & If(searchinfo.cFizetesiMod <> "", HtmlSzoveg(searchinfo.cFizetesiMod), "nincs megadva") & "</tr>"
        ' The default Date has year 1, so a due date that was never set shows as "nincs megadva".
        cHtml &= "<tr><th>Fizetési határidő<td>" & If(searchinfo.dFizetesiHatarido.Year > 1, searchinfo.dFizetesiHatarido, "nincs megadva") & "</tr>"
        cHtml &= "<tr><th>Név<td>" & HtmlSzoveg(xSzamla.Element("InvoiceData").Element("invoiceMain").Element("invoice").Element("invoiceHead").Element("supplierInfo").Element("supplierName").Value) & "</tr>"
        cHtml &= "<tr><th>Adószám<td>" & HtmlSzoveg(xSzamla.Element("InvoiceData").Element("invoiceMain").Element("invoice").Element("invoiceHead").Element("supplierInfo").Element("supplierTaxNumber").Element("taxpayerId").Value) & "</tr>"

        cHtml &= "<tr><th>Cím<td>"
        ' A simpleAddress is used if present. Otherwise detailedAddress is read, and its house
        ' number is appended only when it exists.
        xEl = xSzamla.Element("InvoiceData").Element("invoiceMain").Element("invoice").Element("invoiceHead").Element("supplierInfo").Element("supplierAddress").Element("simpleAddress")
        If Not IsNothing(xEl) Then
            cHtml &= HtmlSzoveg(xEl.Element("postalCode").Value) & " " &
                        HtmlSzoveg(xEl.Element("city").Value) & ", " &
                        HtmlSzoveg(xEl.Element("additionalAddressDetail").Value)
        Else
            xEl = xSzamla.Element("InvoiceData").Element("invoiceMain").Element("invoice").Element("invoiceHead").Element("supplierInfo").Element("supplierAddress").Element("detailedAddress")
            cHtml &= HtmlSzoveg(xEl.Element("postalCode").Value) & " " &
                        HtmlSzoveg(xEl.Element("city").Value) & ", " &
                        HtmlSzoveg(xEl.Element("streetName").Value) & " " & HtmlSzoveg(xEl.Element("publicPlaceCategory").Value)
            If Not IsNothing(xEl.Element("number")) Then cHtml &= " " & HtmlSzoveg(xEl.Element("number").Value)
        End If
        cHtml &= "</tr>"
        cHtml &= "</table>"

        cHtml &= "<table><tr><th>#<th>Megnevezés<th class='right'>Mennyiség<th>Mértékegység<th class='right'>Nettó egységár<th class='right'>ÁFA kulcs<th class='right'>Nettó érték<th class='right'>Bruttó érték</tr>"
        Const bKompenzacio As Boolean = False
        Dim nav_sor() As nav_osz_tetelek = NavSzamlaXml2NavOszTetelek(xSzamla, bKompenzacio)
        ' An empty array has UBound -1, so no item rows are produced.
        For i = 0 To UBound(nav_sor)
            cHtml &= "<tr>"
            cHtml &= "<td>" & i + 1
            cHtml &= "<td>" & HtmlSzoveg(nav_sor(i).cMegnevezes)
            cHtml &= "<td class='right'>" & nav_sor(i).nMennyiseg
            cHtml &= "<td>" & HtmlSzoveg(nav_sor(i).cMertekegyseg)
            cHtml &= "<td class='right'>" & Format(nav_sor(i).nNettoEgysegar, "### ### ### ##0.00")

            ' A zero rate shows the VAT name text, because such lines have no percentage to print.
            If nav_sor(i).nAfaKulcs = 0 Then
                cHtml &= "<td class='right'>" & HtmlSzoveg(nav_sor(i).cAfaNeve)
            Else
                ' The stored rate is a fraction, so 0.27 is shown as 27.
                cHtml &= "<td class='right'>" & Format(nav_sor(i).nAfaKulcs * 100, "### ### ### ##0")
            End If

            cHtml &= "<td class='right'>" & Format(nav_sor(i).nNettoErtek, "### ### ### ##0.00")
            cHtml &= "<td class='right'>" & Format(nav_sor(i).nBruttoErtek, "### ### ### ##0.00")
            cHtml &= "</tr>"
        Next
        Dim osszesito As nav_osz_szamlaosszesito = NavSzamlaXml2nav_osz_szamlaosszesito(xSzamla)
        ' Six cells are spanned so that the net and gross totals line up under the last two of the
        ' eight item columns.
        cHtml &= "<tr><td colspan=6><td class='right'><strong>" & Format(osszesito.nSzamlaNettoErteke, "### ### ### ##0.00") & "</strong>"
        cHtml &= "<td class='right'><strong>" & Format(osszesito.nSzamlaBruttoErteke, "### ### ### ##0.00") & "</strong></tr>"
        cHtml &= "</table>"

        cHtml &= "</body></html>"
        WebBrowser1.DocumentText = cHtml

        Exit Sub
hiba:
        ' The XML that failed to render is passed along with the error.
        HibaUz("NAV Online Számla tartalmának megjelenítése nem sikerült.", Err.GetException, False, True, False, xSzamla.ToString)
    End Sub

    Private Sub lnk_Nyomtat_Click(sender As Object, e As EventArgs) Handles lnk_Nyomtat.Click
        ' Prints the rendered HTML page, not the raw XML.
        WebBrowser1.ShowPrintDialog()
    End Sub

    Private Shared Function HtmlSzoveg(ByVal cSzoveg As String) As String
        ' Encoding keeps invoice text from being read as markup, for example "&" becomes "&amp;"
        ' and "<" becomes "&lt;".
        Return System.Net.WebUtility.HtmlEncode(cSzoveg)
    End Function
End Class
