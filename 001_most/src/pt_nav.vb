' Reads NAV Online Számla invoice XML into flat structures, and runs the database checks and
' dialogs around reporting issued invoices and receiving inbound ones. The XML readers all start
' from InvoiceData/invoiceMain/invoice and fill nav_osz_ugyfel, nav_osz_szamlaadatok,
' nav_osz_tetelek and nav_osz_szamlaosszesito. The line reader keeps its result in the module
' array aOsztetelek, and the summary reader falls back on that array for simplified invoices, so
' for one invoice the lines must be read before the summary. NameSpaceKidob rewrites raw XML text
' so element names lose their prefixes and the first namespace declaration, which suits the
' unqualified Element lookups used here. The other functions query local tables and the NAV digest
' to decide whether an issued invoice must be reported, to warn about invoices not in DONE status
' or zero VAT rates with no exemption reason, and to count inbound invoices not yet stored
' locally.
Imports Microsoft.VisualBasic.ApplicationServices
Imports System.Data
Imports System.Media
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports ICSharpCode.SharpZipLib.Zip
Imports OnlineSzamla
Imports System.Data.OleDb
Imports Newtonsoft.Json.Linq
Imports Newtonsoft.Json
Imports System.Windows.Forms.LinkLabel
Imports Devart.Data.PostgreSql
Imports System.Drawing.Text
Imports System.Drawing.Printing

''' <summary>
''' The only module-level state is aOsztetelek; every other function works from its parameters, the
''' database and the main form reference.
''' </summary>
Module pt_nav

    ''' <summary>
    ''' Holds one party read by NavSzamlaXml2UgyfelAdat. Only the name, tax number, bank account and
    ''' address fields are assigned there, and any field whose XML element is absent stays Nothing.
    ''' </summary>
    Public Structure nav_osz_ugyfel
        Dim cSzamlazasiNev As String
        Dim cSzamlazasiIranyitoszam As String
        Dim cSzamlazasiOrszag As String
        Dim cSzamlazasiTelepules As String
        Dim cSzamlazasiCim As String
        ''' <summary>
        ''' Holds just the taxpayerId part of the tax number element, not the VAT code or county
        ''' code parts.
        ''' </summary>
        Dim cAdoszam As String
        Dim cCsoportTagAdoszam As String
        Dim cKozossegiAdoszam As String
        ''' <summary>
        ''' Assigned only on the supplier side and only when supplierBankAccountNumber is present.
        ''' </summary>
        Dim cBankSzamlaSzam As String
    End Structure

    ''' <summary>
    ''' Holds header data read by NavSzamlaXml2nav_osz_szamlaadatok. The delivery date, payment
    ''' date, payment method and currency are optional: when missing or unreadable they keep their
    ''' default, which for the dates is DateTime's default value.
    ''' </summary>
    Public Structure nav_osz_szamlaadatok
        Dim dKelt As DateTime
        Dim cSorszam As String
        Dim dTeljesites As DateTime
        ''' <summary>
        ''' Holds Nothing, meaning DateTime's default, when the XML has no paymentDate or the
        ''' conversion fails.
        ''' </summary>
        Dim dFizetesiHatarido As DateTime
        Dim cFizetesiMod As String
        Dim cPenznem As String
    End Structure

    ''' <summary>
    ''' One VAT group of an invoice summary. nAfaKulcs is a fraction such as 0.27, not a percentage.
    ''' cAfaNeve holds the percent text, or the NAV case code for exempt and out-of-scope groups, or
    ''' "FAD" for domestic reverse charge.
    ''' </summary>
    Public Structure nav_osz_afaosszesitosor
        Dim nAfaKulcs As Double
        Dim cAfaNeve As String
        Dim nNetto As Double
        Dim nAfa As Double
    End Structure

    ''' <summary>
    ''' aAfak has one entry for each summaryByVatRate or summarySimplified element, in document
    ''' order. It is an empty array when there are none.
    ''' </summary>
    Public Structure nav_osz_szamlaosszesito
        Dim aAfak() As nav_osz_afaosszesitosor
        Dim nSzamlaNettoErteke As Double
        Dim nSzamlaAfaErteke As Double
        ''' <summary>
        ''' Read from summaryGrossData when that element exists. For normal invoices without it,
        ''' this is the sum of net and VAT.
        ''' </summary>
        Dim nSzamlaBruttoErteke As Double
    End Structure

    ''' <summary>
    ''' One invoice line as built by NavSzamlaXml2NavOszTetelek. Amounts are in the invoice
    ''' currency, stored per line in cPenznem.
    ''' </summary>
    Public Structure nav_osz_tetelek
        Dim cMegnevezes As String
        Dim nMennyiseg As Double
        Dim cMertekegyseg As String
        ''' <summary>
        ''' Holds the unit price without VAT. For SIMPLIFIED invoices the XML unit price is passed
        ''' through Netto with the line's percent rate first.
        ''' </summary>
        Dim nNettoEgysegar As Double
        Dim nNettoErtek As Double
        Dim nBruttoErtek As Double
        Dim cAfaNeve As String
        ''' <summary>
        ''' Holds a fraction such as 0.27. During classification -1 marks "not yet classified", and
        ''' a line still at -1 raises an error, so returned lines never carry -1.
        ''' </summary>
        Dim nAfaKulcs As Double
        ''' <summary>
        ''' Set when the line is an intermediated service or its lineNatureIndicator is SERVICE. The
        ''' optional filter in NavSzamlaXml2NavOszTetelek drops lines with this flag.
        ''' </summary>
        Dim lSzolgaltatas As Boolean
        Dim lKozvetitettSzolgaltatas As Boolean
        Dim cBesorolasiSzam As String
        Dim cPenznem As String
        ''' <summary>
        ''' Filled from the first productCodeOwnValue whose length is not 13. A 13-character value
        ''' goes to cVonalkod instead.
        ''' </summary>
        Dim cCikkszam As String
        Dim cVonalkod As String
    End Structure

    ''' <summary>
    ''' Lines of the last invoice read by NavSzamlaXml2NavOszTetelek, filtered the same way as its
    ''' return value. NavSzamlaXml2nav_osz_szamlaosszesito reads them for simplified invoices, so
    ''' that call must come first for the same invoice.
    ''' </summary>
    Dim aOsztetelek() As nav_osz_tetelek
    ''' <summary>
    ''' Shows a warning and returns False only when no technical user name is stored and the
    ''' company's own tax number counts as Hungarian. In every other case it returns True, including
    ''' a foreign tax number with no stored user.
    ''' </summary>
    Public Function NavTechnikaiFelhasznaloBeallitva() As Boolean
        If RegRead_AB("OnlineNav2018_FelhasznaloNev", "") = "" And MagyarAdoszam(drPt_t_cegadatok("Adószám")) Then
            MsgBox("NAV Online Számla technikai felhasználó adatai nincsennek beállítva.", MsgBoxStyle.Exclamation)
            Return False
        End If
        Return True
    End Function


    ''' <summary>
    ''' When the warning is shown, nValasz reports the user's Yes or No; in silent mode nValasz is
    ''' left unchanged. cHibaraPelda is filled whenever at least one such invoice exists, silent or
    ''' not.
    ''' </summary>
    Public Function VanNemDoneSzamlaFigyelmeztetes(Optional ByVal lSilent As Boolean = True, Optional ByRef nValasz As MsgBoxResult = Nothing, Optional ByRef cHibaraPelda As String = "") As Boolean
        ' Visszatérési érték jelzi, hogy van-e DONE-n kívüli státuszú számla vagy nincs.
        ' Így ez függvény alkalmas arra is, hogy vizsgáljuk, hogy létezik-e legalább egy db DONE-n kívüli sátuszú számla.
        ' Ha függvény úgy van hívva, hogy a lSilent a TRUE, akkor maga az üzenet nem jelenik meg, csak a visszatérési érték lesz TRUE.

        Dim dtHib As DataTable = Nothing

        ' Demo mode never reports pending invoices.
        If lDemo Then Return False

        ' When the program was started with an invoice file name, the check is skipped and the
        ' function reports none.
        If cSzamlaFileNeveInditaskor <> "" Then Return False


        Dim lVan As Boolean = False

        ' The query runs only when the issuer is subject to Online Számla and the new-invoice menu
        ' item is enabled. Otherwise lVan stays False.
        If SzamlakibocstoNavOnlineSzamlaAlanya() And
           frm_Main_ref.ÚjSzámlaKészítéseToolStripMenuItem.Enabled Then

            ' Counts distinct invoice headers of document type id 3, issued on or after the fixed
            ' cutoff, that are not temporary, not imported, belong to an active pad, have at least
            ' one line with a positive pt_t_tetel_id, and have a transaction id other than '-' and
            ' a status other than DONE. The ORDER BY id DESC puts the newest such invoice in row
            ' 0.
            dtHib = SQL.Sql2DataTable("SELECT DISTINCT pt_m_bizonylat_fej.[Bizonylat sorszám], pt_m_bizonylat_fej.[Kelt], pt_m_bizonylat_fej.[Ügyfél neve],pt_m_bizonylat_fej.[id] " &
                                      " FROM pt_m_bizonylat_fej " &
                                      "LEFT JOIN pt_t_bizonylat_tombok ON pt_t_bizonylat_tombok.id=pt_m_bizonylat_fej.pt_t_bizonylat_tombok_id " &
                                      "LEFT JOIN pt_v_t_bizonylat_tombok_aktualis ON pt_t_bizonylat_tombok.eid=pt_v_t_bizonylat_tombok_aktualis.eid" &
                                      " LEFT JOIN pt_m_bizonylat_tetel ON pt_m_bizonylat_tetel.pt_m_bizonylat_fej_id=pt_m_bizonylat_fej.id " &
                                      "WHERE pt_m_bizonylat_fej.[Kelt]>='" & SQL.SqlDatum(New Date(2018, 7, 1)) & "' AND " &
                                      "pt_m_bizonylat_fej.[pt_x_bizonylattipus_id]=" & 3 & " AND " &
                                      "pt_m_bizonylat_fej.[tmp]=FALSE AND " &
                                      "[PTSZ programból átvett bizonylat]=FALSE AND " &
                                      "pt_v_t_bizonylat_tombok_aktualis.[Aktív]=TRUE AND " &
                                      "pt_m_bizonylat_tetel.pt_t_tetel_id>0 AND " &
                                      "pt_m_bizonylat_fej.[NAV Online Számla invoiceStatus]<>'DONE' AND " &
                                      "pt_m_bizonylat_fej.[NAV Online Számla TransactionID]<>'-' ORDER BY pt_m_bizonylat_fej.[id] DESC", True)


            ' The query result can be Nothing, so it is checked before Rows is read.
            If Not IsNothing(dtHib) Then
                If dtHib.Rows.Count > 0 Then
                    ' Built from row 0, which is the invoice with the highest id, for example "Egy
                    ' példa hibás számlára: <sorszám>, <yyyy.MM.dd kelt>, <ügyfél neve>".
                    cHibaraPelda = "Egy példa hibás számlára: " &
                                dtHib.Rows(0).Item("Bizonylat sorszám") & ", " &
                                Format(dtHib.Rows(0).Item("Kelt"), "yyyy.MM.dd") & ", " &
                                Strim(dtHib.Rows(0).Item("Ügyfél neve"))
                    If Not lSilent Then
                        ' Sets the help topic key before the message box, so the box's Help button
                        ' opens the Online Számla 3.0 help page.
                        frm_Main_ref.cHelpRequested = "NAV_OSZ30"
                        If MsgBox("Fontos figylmeztetés NAV online számlával kapcsolatban: " &
                                  "nem minden számla státusza DONE. " &
                                  "Összesen " & dtHib.Rows.Count & " darab, " &
                                  "azaz az adatszolgáltatásban hiba van vagy nincs vissza ellenőrizve. " &
                                  "Erről feltétlenül győződjön meg a(z) " & frm_Main_ref.SzámlázásToolStripMenuItem.Text & "/" & frm_Main_ref.BizonylatMűveletekToolStripMenuItem.Text & " menüpont alatt!" & vbCrLf &
                                  vbCrLf & cHibaraPelda & "." & vbCrLf &
                                  vbCrLf & pt_dic.x("Ellenőrzés most?"),
                                   MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxHelp,
                                   frm_Main_ref.Text) = MsgBoxResult.Yes Then
                            ' Answering Yes also opens the invoice list by clicking its menu item,
                            ' so the user can check the statuses there.
                            nValasz = MsgBoxResult.Yes
                            frm_Main_ref.SzámlákMegtekintéseToolStripMenuItem.PerformClick()
                        Else
                            nValasz = MsgBoxResult.No
                        End If
                    End If
                    ' Set whether or not the message was shown, so silent callers still get True.
                    lVan = True
                End If
            End If

        End If

        Return lVan

    End Function


    ''' <summary>
    ''' Returns True when the issuer is not subject to Online Számla, when the new-invoice menu is
    ''' disabled, or when no active zero-percent VAT rate lacks an exemption reason. Otherwise it
    ''' fills cUzenet with the count and returns False; if not silent, it also offers to open the
    ''' VAT rate master data.
    ''' </summary>
    Public Function NAV30_AFA_mentesseg_beallitva(ByVal lSilent As Boolean, Optional ByRef cUzenet As String = "") As Boolean

        If SzamlakibocstoNavOnlineSzamlaAlanya() And frm_Main_ref.ÚjSzámlaKészítéseToolStripMenuItem.Enabled Then
            Dim dtNav30ÁFÁk As DataTable
            ' Counts active rows with a zero rate whose exemption case id is 0. A case id of 0 is
            ' what this check treats as having no exemption reason set.
            dtNav30ÁFÁk = SQL.Sql2DataTable("SELECT COUNT(*) FROM pt_t_afakulcs WHERE [pt_x_navosz30_vatrate0_case_id]=0 AND [Aktív]=TRUE AND [ÁFA kulcs]=0")
            If Sval(dtNav30ÁFÁk.Rows(0).Item(0)) = 0 Then
                ' Minden nulla kulcsos ÁFA-hoz be van állítva a mentesség oka
                Return True
            Else
                ' The count goes into the message. For example, two such rates give "... nincs
                ' beállítva 2 féle nulla kulcsos ÁFA-hoz ...".
                cUzenet = "A NAV Online Számla 3.0-hoz a Törzsadatok / ÁFA kulcsok menüpont alatt nincs beállítva " & Sval(dtNav30ÁFÁk.Rows(0).Item(0)) & " féle nulla kulcsos ÁFA-hoz a 'NAV OSZ30 ÁFA mentesség oka érték'. Ez számla kiállítása közben problémát okozhat."
                If Not lSilent Then
                    If MsgBox(cUzenet & vbCrLf & vbCrLf &
                               "Beállítás most?",
                                vbYesNo,
                                frm_Main_ref.Text) = MsgBoxResult.Yes Then
                        ' The VAT rate menu may be disabled for the current user, so the function
                        ' checks that before clicking it and otherwise tells the user which menu
                        ' is unavailable.
                        If frm_Main_ref.ÁFAKulcsokToolStripMenuItem.Enabled Then
                            frm_Main_ref.ÁFAKulcsokToolStripMenuItem.PerformClick()
                        Else
                            MsgBox("Menüpont nincs engedélyezve: " & frm_Main_ref.ÁFAKulcsokToolStripMenuItem.Text, MsgBoxStyle.Exclamation)
                        End If
                    End If
                End If
                ' Returns False even if the user opened the VAT rate form, because the count was
                ' taken before any editing.
                Return False
            End If
        Else
            ' An issuer outside the Online Számla scope, or a user who cannot create invoices,
            ' needs no exemption reasons, so the check passes.
            Return True
        End If

    End Function

    ''' <summary>
    ''' Builds the VAT summary of an invoice XML. A summaryNormal block is read group by group as
    ''' given. Otherwise each summarySimplified group is derived from its VAT content and gross
    ''' amount, and the invoice VAT is worked out as gross minus net.
    ''' </summary>
    Function NavSzamlaXml2nav_osz_szamlaosszesito(ByVal xSzamla As XDocument) As nav_osz_szamlaosszesito

        ' Resets every field of the return structure to its default before any branch fills it.
        NavSzamlaXml2nav_osz_szamlaosszesito = Nothing

        ' The path InvoiceData/invoiceMain/invoice/invoiceSummary must exist; a missing step
        ' raises a NullReferenceException on the next access.
        Dim xInvoiceSummary As XElement = xSzamla.Element("InvoiceData").
                                    Element("invoiceMain").
                                    Element("invoice").
                                    Element("invoiceSummary")

        ' Only a normal invoice summary has summaryNormal. Its absence sends the function to the
        ' simplified branch.
        If Not IsNothing(xInvoiceSummary.Element("summaryNormal")) Then

            ' Sizes aAfak to the number of summaryByVatRate elements. With none, it becomes an
            ' empty array and the loop below does not run.
            ReDim NavSzamlaXml2nav_osz_szamlaosszesito.aAfak(xInvoiceSummary.
                                                              Element("summaryNormal").
                                                              Elements("summaryByVatRate").Count - 1)
            For n = 0 To xInvoiceSummary.
                 Element("summaryNormal").
                 Elements("summaryByVatRate").Count - 1

                ' The vatRate alternatives are tested one after another without ElseIf, so when
                ' several are present the last matching block wins. A group matching none keeps
                ' rate 0 and cAfaNeve Nothing.
                If Not IsNothing(xInvoiceSummary.Element("summaryNormal").
                                                 Elements("summaryByVatRate").
                                                 ElementAt(n).
                                                 Element("vatRate").
                                                 Element("vatPercentage")) Then
                    ' vatPercentage is a fraction in the XML, for example 0.27. The name is built
                    ' from rate times 100, so 0.27 gives "27%".
                    NavSzamlaXml2nav_osz_szamlaosszesito.aAfak(n).nAfaKulcs = Convert.ToDouble(Sval(
                                 xInvoiceSummary.Element("summaryNormal").
                                                 Elements("summaryByVatRate").
                                                 ElementAt(n).
                                                 Element("vatRate").
                                                 Element("vatPercentage").Value))
                    NavSzamlaXml2nav_osz_szamlaosszesito.aAfak(n).cAfaNeve = Strim(NavSzamlaXml2nav_osz_szamlaosszesito.aAfak(n).nAfaKulcs * 100, "", False) & "%"
                End If
                ' Out-of-scope groups have rate 0 and use the NAV case code as their name.
                If Not IsNothing(xInvoiceSummary.Element("summaryNormal").
                                                 Elements("summaryByVatRate").
                                                 ElementAt(n).
                                                 Element("vatRate").
                                                 Element("vatOutOfScope")) Then
                    NavSzamlaXml2nav_osz_szamlaosszesito.aAfak(n).nAfaKulcs = 0
                    NavSzamlaXml2nav_osz_szamlaosszesito.aAfak(n).cAfaNeve =
                                 xInvoiceSummary.Element("summaryNormal").
                                                 Elements("summaryByVatRate").
                                                 ElementAt(n).
                                                 Element("vatRate").
                                                 Element("vatOutOfScope").
                                                 Element("case").Value
                End If
                If Not IsNothing(xInvoiceSummary.Element("summaryNormal").
                                                 Elements("summaryByVatRate").
                                                 ElementAt(n).
                                                 Element("vatRate").
                                                 Element("vatExemption")) Then
                    NavSzamlaXml2nav_osz_szamlaosszesito.aAfak(n).nAfaKulcs = 0
                    NavSzamlaXml2nav_osz_szamlaosszesito.aAfak(n).cAfaNeve =
                                 xInvoiceSummary.Element("summaryNormal").
                                                 Elements("summaryByVatRate").
                                                 ElementAt(n).
                                                 Element("vatRate").
                                                 Element("vatExemption").
                                                 Element("case").Value
                End If

                ' Domestic reverse charge groups get rate 0 and the fixed name "FAD", which the
                ' line reader also uses for such lines.
                If Not IsNothing(xInvoiceSummary.Element("summaryNormal").
                                                 Elements("summaryByVatRate").
                                                 ElementAt(n).
                                                 Element("vatRate").
                                                 Element("vatDomesticReverseCharge")) Then
                    NavSzamlaXml2nav_osz_szamlaosszesito.aAfak(n).nAfaKulcs = 0
                    NavSzamlaXml2nav_osz_szamlaosszesito.aAfak(n).cAfaNeve = "FAD"
                End If
                ' Net and VAT amounts are required in every summaryByVatRate group; a missing
                ' vatRateNetData or vatRateVatData element raises a NullReferenceException.
                NavSzamlaXml2nav_osz_szamlaosszesito.aAfak(n).nNetto =
                             Convert.ToDouble(Sval(xInvoiceSummary.Element("summaryNormal").
                                                 Elements("summaryByVatRate").
                                                 ElementAt(n).
                                                 Element("vatRateNetData").
                                                 Element("vatRateNetAmount").Value))
                NavSzamlaXml2nav_osz_szamlaosszesito.aAfak(n).nAfa =
                            Convert.ToDouble(Sval(xInvoiceSummary.Element("summaryNormal").
                                                 Elements("summaryByVatRate").
                                                 ElementAt(n).
                                                 Element("vatRateVatData").
                                                 Element("vatRateVatAmount").Value))
            Next

            ' Számla összesen nettó:
            NavSzamlaXml2nav_osz_szamlaosszesito.nSzamlaNettoErteke =
                Convert.ToDouble(Sval(xInvoiceSummary.Element("summaryNormal").
                                             Element("invoiceNetAmount").Value))
            ' Számla összesen ÁFA:
            NavSzamlaXml2nav_osz_szamlaosszesito.nSzamlaAfaErteke =
                Convert.ToDouble(Sval(xInvoiceSummary.Element("summaryNormal").
                                             Element("invoiceVatAmount").Value))

            ' Without summaryGrossData the gross is net plus VAT. For example, net 1000 and VAT
            ' 270 give 1270.
            If IsNothing(xInvoiceSummary.Element("summaryGrossData")) Then
                NavSzamlaXml2nav_osz_szamlaosszesito.nSzamlaBruttoErteke = NavSzamlaXml2nav_osz_szamlaosszesito.nSzamlaNettoErteke + NavSzamlaXml2nav_osz_szamlaosszesito.nSzamlaAfaErteke
            Else
                ' Számla összesen BRUTTÓ:
                NavSzamlaXml2nav_osz_szamlaosszesito.nSzamlaBruttoErteke =
                    Convert.ToDouble(Sval(xInvoiceSummary.Element("summaryGrossData").
                                             Element("invoiceGrossAmount").Value))
            End If

        Else


            ' Net and VAT start at 0 because the simplified loop adds each group's net to the
            ' invoice net.
            NavSzamlaXml2nav_osz_szamlaosszesito.nSzamlaNettoErteke = 0
            NavSzamlaXml2nav_osz_szamlaosszesito.nSzamlaAfaErteke = 0

            ' Each summarySimplified element is one VAT group of a simplified invoice. Its vatRate
            ' holds one of vatContent, vatExemption or vatOutOfScope, and its gross amount is
            ' vatContentGrossAmount.
            Dim xLista = xInvoiceSummary.Elements("summarySimplified").ToList
            ReDim NavSzamlaXml2nav_osz_szamlaosszesito.aAfak(xLista.Count - 1)
            For i = 0 To xLista.Count - 1
                Dim item = xLista(i)
                Dim xVatRateElement = item.Element("vatRate")

                ' Volt vatContent:
                If xVatRateElement.Element("vatContent") IsNot Nothing Then

                    ' vatContent is the VAT share of the gross amount, for example 0.2126.
                    Dim dÁfaTartalom = Convert.ToDouble(Sval(xVatRateElement.Element("vatContent").Value))
                    ' This is the net share of the gross amount. With 0.2126 VAT content it is
                    ' 0.7874.
                    Dim dNetÁra = 1 - dÁfaTartalom

                    ' VAT over net gives the rate, rounded to two decimals. For example, 0.2126 /
                    ' 0.7874 = 0.27000..., which rounds to 0.27.
                    Dim nÁfaKulcs = Math.Round(dÁfaTartalom / dNetÁra, 2)

                    NavSzamlaXml2nav_osz_szamlaosszesito.aAfak(i).nAfaKulcs = nÁfaKulcs
                    ' The name follows the same "rate times 100 plus %" form as the normal branch,
                    ' so a derived 0.27 is named "27%".
                    NavSzamlaXml2nav_osz_szamlaosszesito.aAfak(i).cAfaNeve = Strim(nÁfaKulcs * 100, "", False) & "%"
                    ' The group gross and the rate in percent go to Netto, and that result with
                    ' the same rate goes to Afa. Only the net is added to the invoice net; the
                    ' invoice VAT is taken later as gross minus net.
                    NavSzamlaXml2nav_osz_szamlaosszesito.aAfak(i).nNetto = Netto(Convert.ToDouble(Sval(item.Element("vatContentGrossAmount").Value)), nÁfaKulcs * 100)
                    NavSzamlaXml2nav_osz_szamlaosszesito.aAfak(i).nAfa = Afa(NavSzamlaXml2nav_osz_szamlaosszesito.aAfak(i).nNetto, nÁfaKulcs * 100)
                    NavSzamlaXml2nav_osz_szamlaosszesito.nSzamlaNettoErteke += NavSzamlaXml2nav_osz_szamlaosszesito.aAfak(i).nNetto

                ElseIf xVatRateElement.Element("vatExemption") IsNot Nothing Then
                    ' For exempt groups the gross is stored as net and VAT is 0, since no VAT is
                    ' included.
                    NavSzamlaXml2nav_osz_szamlaosszesito.aAfak(i).nAfaKulcs = 0
                    NavSzamlaXml2nav_osz_szamlaosszesito.aAfak(i).cAfaNeve = xVatRateElement.Element("vatExemption").Element("case").Value
                    NavSzamlaXml2nav_osz_szamlaosszesito.aAfak(i).nAfa = 0 ' Ilyenkor ÁFA = 0
                    NavSzamlaXml2nav_osz_szamlaosszesito.aAfak(i).nNetto = Convert.ToDouble(Sval(item.Element("vatContentGrossAmount").Value)) ' Ilyenkor a nettó érték gross=net, mert ÁFA=0
                    NavSzamlaXml2nav_osz_szamlaosszesito.nSzamlaNettoErteke += NavSzamlaXml2nav_osz_szamlaosszesito.aAfak(i).nNetto
                ElseIf xVatRateElement.Element("vatOutOfScope") IsNot Nothing Then
                    ' Out-of-scope groups are handled like exempt ones: rate 0, the case code as
                    ' name, and the gross stored as net.
                    NavSzamlaXml2nav_osz_szamlaosszesito.aAfak(i).nAfaKulcs = 0
                    NavSzamlaXml2nav_osz_szamlaosszesito.aAfak(i).cAfaNeve = xVatRateElement.Element("vatOutOfScope").Element("case").Value
                    NavSzamlaXml2nav_osz_szamlaosszesito.aAfak(i).nNetto = Convert.ToDouble(Sval(item.Element("vatContentGrossAmount").Value)) ' Ilyenkor a nettó érték gross=net, mert ÁFA=0
                    NavSzamlaXml2nav_osz_szamlaosszesito.aAfak(i).nAfa = 0 ' Ilyenkor ÁFA = 0
                    NavSzamlaXml2nav_osz_szamlaosszesito.nSzamlaNettoErteke += NavSzamlaXml2nav_osz_szamlaosszesito.aAfak(i).nNetto
                End If
            Next

            ' Számla összesen BRUTTÓ:
            NavSzamlaXml2nav_osz_szamlaosszesito.nSzamlaBruttoErteke =
                Convert.ToDouble(Sval(xInvoiceSummary.Element("summaryGrossData").
                                             Element("invoiceGrossAmount").Value))
            ' The gross is read from summaryGrossData, which this branch requires. The fallback to
            ' line nets applies only when the gross is non-zero and no net could be gathered from
            ' the groups. The invoice VAT is then gross minus net: for example, gross 1270 and net
            ' 1000 give VAT 270.
            If NavSzamlaXml2nav_osz_szamlaosszesito.nSzamlaBruttoErteke <> 0 Then
                ' The fallback reads aOsztetelek, so NavSzamlaXml2NavOszTetelek must already have
                ' run on the same invoice. If it was run with lSzolgaltatasokMellozese, service
                ' lines are missing from this sum.
                If NavSzamlaXml2nav_osz_szamlaosszesito.nSzamlaNettoErteke = 0 Then
                    ' Ha az összesítőből nem jött ki nettó érték, a tételek nettó értékeit adjuk össze.
                    For i = 0 To UBound(aOsztetelek)
                        NavSzamlaXml2nav_osz_szamlaosszesito.nSzamlaNettoErteke += aOsztetelek(i).nNettoErtek
                    Next
                End If
            End If
            ' Számla összesen ÁFA:
            NavSzamlaXml2nav_osz_szamlaosszesito.nSzamlaAfaErteke =
                NavSzamlaXml2nav_osz_szamlaosszesito.nSzamlaBruttoErteke - NavSzamlaXml2nav_osz_szamlaosszesito.nSzamlaNettoErteke

        End If

    End Function


    ''' <summary>
    ''' Fills a nav_osz_ugyfel from the supplier block when the parameter starts with E, or from the
    ''' customer block when it starts with V. Only the first character counts and case is ignored,
    ''' so "eladó" and "Vevő" both work. Any other value raises error 1.
    ''' </summary>
    Function NavSzamlaXml2UgyfelAdat(ByVal xSzamla As XDocument, ByVal cOldal_E_vagy_V As String) As nav_osz_ugyfel

        Dim xElementUgyfelOrSzallitoInfo As XElement

        Select Case UCase(Mid(cOldal_E_vagy_V, 1, 1))
            Case Is = "E"

                ' The supplier block and its supplierName, supplierTaxNumber and supplierAddress
                ' elements must exist; a missing one raises a NullReferenceException.
                xElementUgyfelOrSzallitoInfo = xSzamla.Element("InvoiceData").
                                        Element("invoiceMain").
                                        Element("invoice").
                                        Element("invoiceHead").Element("supplierInfo")

                NavSzamlaXml2UgyfelAdat.cSzamlazasiNev = xElementUgyfelOrSzallitoInfo.Element("supplierName").Value
                ' Only taxpayerId is taken, so the tax number has no VAT code or county code part.
                NavSzamlaXml2UgyfelAdat.cAdoszam = xElementUgyfelOrSzallitoInfo.Element("supplierTaxNumber").Element("taxpayerId").Value

                If Not IsNothing(xElementUgyfelOrSzallitoInfo.Element("supplierBankAccountNumber")) Then NavSzamlaXml2UgyfelAdat.cBankSzamlaSzam = xElementUgyfelOrSzallitoInfo.Element("supplierBankAccountNumber").Value

                ' When both address forms are present, the detailedAddress block below runs last
                ' and its values win on the supplier side.
                If Not IsNothing(xElementUgyfelOrSzallitoInfo.Element("supplierAddress").Element("simpleAddress")) Then
                    NavSzamlaXml2UgyfelAdat.cSzamlazasiOrszag = Orszagkod2Orszag(xElementUgyfelOrSzallitoInfo.Element("supplierAddress").Element("simpleAddress").Element("countryCode").Value)
                    NavSzamlaXml2UgyfelAdat.cSzamlazasiCim = xElementUgyfelOrSzallitoInfo.Element("supplierAddress").Element("simpleAddress").Element("additionalAddressDetail").Value
                    NavSzamlaXml2UgyfelAdat.cSzamlazasiIranyitoszam = xElementUgyfelOrSzallitoInfo.Element("supplierAddress").Element("simpleAddress").Element("postalCode").Value
                    NavSzamlaXml2UgyfelAdat.cSzamlazasiTelepules = xElementUgyfelOrSzallitoInfo.Element("supplierAddress").Element("simpleAddress").Element("city").Value

                End If

                If Not IsNothing(xElementUgyfelOrSzallitoInfo.Element("supplierAddress").Element("detailedAddress")) Then
                    NavSzamlaXml2UgyfelAdat.cSzamlazasiOrszag = Orszagkod2Orszag(xElementUgyfelOrSzallitoInfo.Element("supplierAddress").Element("detailedAddress").Element("countryCode").Value)
                    ' Joins street name, public place category and house number with single
                    ' spaces, for example "Fő", "utca" and "1" give "Fő utca 1".
                    NavSzamlaXml2UgyfelAdat.cSzamlazasiCim = xElementUgyfelOrSzallitoInfo.Element("supplierAddress").Element("detailedAddress").Element("streetName").Value & " " &
                                                             xElementUgyfelOrSzallitoInfo.Element("supplierAddress").Element("detailedAddress").Element("publicPlaceCategory").Value & " " &
                                                             xElementUgyfelOrSzallitoInfo.Element("supplierAddress").Element("detailedAddress").Element("number").Value
                    NavSzamlaXml2UgyfelAdat.cSzamlazasiIranyitoszam = xElementUgyfelOrSzallitoInfo.Element("supplierAddress").Element("detailedAddress").Element("postalCode").Value
                    NavSzamlaXml2UgyfelAdat.cSzamlazasiTelepules = xElementUgyfelOrSzallitoInfo.Element("supplierAddress").Element("detailedAddress").Element("city").Value

                End If

            Case Is = "V"

                ' The customer side requires customerInfo, customerName and
                ' customerVatData/customerTaxNumber/taxpayerId. A customer without a domestic tax
                ' number in this form raises a NullReferenceException.
                xElementUgyfelOrSzallitoInfo = xSzamla.Element("InvoiceData").
                                        Element("invoiceMain").
                                        Element("invoice").
                                        Element("invoiceHead").Element("customerInfo")

                NavSzamlaXml2UgyfelAdat.cSzamlazasiNev = xElementUgyfelOrSzallitoInfo.Element("customerName").Value
                NavSzamlaXml2UgyfelAdat.cAdoszam = xElementUgyfelOrSzallitoInfo.Element("customerVatData").Element("customerTaxNumber").Element("taxpayerId").Value

                ' The customer side checks the address forms in the opposite order to the supplier
                ' side: detailedAddress first, then simpleAddress, so simpleAddress wins when both
                ' exist.
                If Not IsNothing(xElementUgyfelOrSzallitoInfo.Element("customerAddress").Element("detailedAddress")) Then
                    NavSzamlaXml2UgyfelAdat.cSzamlazasiOrszag = Orszagkod2Orszag(xElementUgyfelOrSzallitoInfo.Element("customerAddress").Element("detailedAddress").Element("countryCode").Value)
                    NavSzamlaXml2UgyfelAdat.cSzamlazasiCim = xElementUgyfelOrSzallitoInfo.Element("customerAddress").Element("detailedAddress").Element("streetName").Value & " " &
                                                         xElementUgyfelOrSzallitoInfo.Element("customerAddress").Element("detailedAddress").Element("publicPlaceCategory").Value & " " &
                                                         xElementUgyfelOrSzallitoInfo.Element("customerAddress").Element("detailedAddress").Element("number").Value
                    NavSzamlaXml2UgyfelAdat.cSzamlazasiIranyitoszam = xElementUgyfelOrSzallitoInfo.Element("customerAddress").Element("detailedAddress").Element("postalCode").Value
                    NavSzamlaXml2UgyfelAdat.cSzamlazasiTelepules = xElementUgyfelOrSzallitoInfo.Element("customerAddress").Element("detailedAddress").Element("city").Value

                End If

                If Not IsNothing(xElementUgyfelOrSzallitoInfo.Element("customerAddress").Element("simpleAddress")) Then
                    NavSzamlaXml2UgyfelAdat.cSzamlazasiOrszag = Orszagkod2Orszag(xElementUgyfelOrSzallitoInfo.Element("customerAddress").Element("simpleAddress").Element("countryCode").Value)
                    NavSzamlaXml2UgyfelAdat.cSzamlazasiCim = xElementUgyfelOrSzallitoInfo.Element("customerAddress").Element("simpleAddress").Element("additionalAddressDetail").Value
                    NavSzamlaXml2UgyfelAdat.cSzamlazasiIranyitoszam = xElementUgyfelOrSzallitoInfo.Element("customerAddress").Element("simpleAddress").Element("postalCode").Value
                    NavSzamlaXml2UgyfelAdat.cSzamlazasiTelepules = xElementUgyfelOrSzallitoInfo.Element("customerAddress").Element("simpleAddress").Element("city").Value
                End If

            Case Else

                ' Raises error 1 with a message naming the allowed values, so callers see this
                ' error instead of an empty party.
                Err.Raise(1, Nothing, "cOldal_E_vagy_V paraméter a NavSzamlaXml2UgyfelAdat függvényben csak V(evő) vagy E(ladó) lehet.")

        End Select

    End Function

    ''' <summary>
    ''' Reads the invoice header. The invoice number and issue date are required and errors there
    ''' propagate. Every other field is read inside its own Try, so a missing or malformed element
    ''' leaves that field at its default.
    ''' </summary>
    Function NavSzamlaXml2nav_osz_szamlaadatok(ByVal xSzamla As XDocument) As nav_osz_szamlaadatok

        ' invoiceNumber and invoiceIssueDate sit directly under InvoiceData, not under invoiceHead
        ' like the other fields.
        NavSzamlaXml2nav_osz_szamlaadatok.cSorszam = xSzamla.Element("InvoiceData").
                                                        Element("invoiceNumber").Value.ToString

        ' Str2DateTime converts the XML date text; this call has no Try, so a conversion failure
        ' propagates.
        NavSzamlaXml2nav_osz_szamlaadatok.dKelt = Str2DateTime(xSzamla.Element("InvoiceData").
                                                        Element("invoiceIssueDate").Value.ToString)

        ' Any failure leaves dTeljesites at DateTime's default value.
        Try
            NavSzamlaXml2nav_osz_szamlaadatok.dTeljesites = Str2DateTime(xSzamla.Element("InvoiceData").
                                                                Element("invoiceMain").
                                                                Element("invoice").
                                                                Element("invoiceHead").
                                                                Element("invoiceDetail").
                                                                Element("invoiceDeliveryDate").Value.ToString)
        Catch ex As Exception

        End Try

        ' Both a missing paymentDate and a failed conversion set the payment date to Nothing,
        ' DateTime's default.
        Try
            If Not IsNothing(xSzamla.Element("InvoiceData").
                                            Element("invoiceMain").
                                            Element("invoice").
                                            Element("invoiceHead").
                                            Element("invoiceDetail").
                                            Element("paymentDate")) Then
                NavSzamlaXml2nav_osz_szamlaadatok.dFizetesiHatarido = Str2DateTime(xSzamla.Element("InvoiceData").
                                                                                         Element("invoiceMain").
                                                                                         Element("invoice").
                                                                                         Element("invoiceHead").
                                                                                         Element("invoiceDetail").
                                                                                         Element("paymentDate").Value.ToString)
            Else
                NavSzamlaXml2nav_osz_szamlaadatok.dFizetesiHatarido = Nothing
            End If
        Catch ex As Exception
            NavSzamlaXml2nav_osz_szamlaadatok.dFizetesiHatarido = Nothing
        End Try


        ' A missing paymentMethod leaves cFizetesiMod Nothing, with no default text.
        Try
            If Not IsNothing(xSzamla.Element("InvoiceData").
                                            Element("invoiceMain").
                                            Element("invoice").
                                            Element("invoiceHead").
                                            Element("invoiceDetail").
                                            Element("paymentMethod")) Then
                NavSzamlaXml2nav_osz_szamlaadatok.cFizetesiMod = xSzamla.Element("InvoiceData").
                                                                                       Element("invoiceMain").
                                                                                       Element("invoice").
                                                                                       Element("invoiceHead").
                                                                                       Element("invoiceDetail").
                                                                                       Element("paymentMethod").Value.ToString
            End If
        Catch ex As Exception
        End Try

        ' A failure here leaves cPenznem at Nothing.
        Try
            Dim cPenznem = Strim(xSzamla.Element("InvoiceData").
                                  Element("invoiceMain").
                                  Element("invoice").
                                  Element("invoiceHead").
                                  Element("invoiceDetail").
                                  Element("currencyCode"), "", False)
            NavSzamlaXml2nav_osz_szamlaadatok.cPenznem = cPenznem
        Catch ex As Exception
        End Try

    End Function


    ''' <summary>
    ''' Builds one nav_osz_tetelek for each invoiceLines/line element and stores the array in
    ''' aOsztetelek. With lSzolgaltatasokMellozese set, only non-service lines are kept, both in the
    ''' result and in aOsztetelek. A Nothing document returns Nothing, and a line whose VAT category
    ''' cannot be found raises error 1.
    ''' </summary>
    Function NavSzamlaXml2NavOszTetelek(ByVal xSzamla As XDocument, Optional ByVal lSzolgaltatasokMellozese As Boolean = False) As nav_osz_tetelek()

        ' Clears the shared array first, so a failure part way leaves no lines from an earlier
        ' invoice in aOsztetelek.
        aOsztetelek = Nothing

        If IsNothing(xSzamla) Then
            aOsztetelek = Nothing
            Return aOsztetelek
        Else

            ' invoiceLines must exist; an invoice without it raises a NullReferenceException on
            ' the next statement.
            Dim xLines As XElement = xSzamla.Element("InvoiceData").
                                             Element("invoiceMain").
                                             Element("invoice").
                                             Element("invoiceLines")

            ' Sizes the array to the line count; zero lines give an empty array.
            ReDim aOsztetelek(xLines.
                            Elements("line").Count - 1)

            ' The currency of invoiceHead/invoiceDetail is copied onto every line. Unlike the
            ' header reader, a missing currencyCode raises an error here.
            Dim cPenznem As String = Strim(xSzamla.Element("InvoiceData").
                                                Element("invoiceMain").
                                                Element("invoice").
                                                Element("invoiceHead").
                                                Element("invoiceDetail").
                                                Element("currencyCode").Value, "", False)

            ' Each line is found again by index through Elements("line").ElementAt(n), so the same
            ' element is looked up for every field.
            For n = 0 To xLines.Elements("line").Count - 1
                aOsztetelek(n).cPenznem = cPenznem

                aOsztetelek(n).cMegnevezes = xLines.Elements("line").ElementAt(n).
                                 Element("lineDescription").Value

                ' ÁFA besorolása:
                aOsztetelek(n).cAfaNeve = ""
                ' -1 marks an unclassified line. Each classification block below runs only while
                ' the rate is still -1, and anything left at -1 raises an error.
                aOsztetelek(n).nAfaKulcs = -1
                ' Normal-amount lines try vatOutOfScope, vatExemption and vatPercentage in turn
                ' without ElseIf, so a later match overwrites an earlier one.
                If Not IsNothing(xLines.Elements("line").ElementAt(n).Element("lineAmountsNormal")) And
                   aOsztetelek(n).nAfaKulcs = -1 Then
                    ' The case code, for example an out-of-scope code, becomes the line's VAT name
                    ' and the rate becomes 0.
                    If Not IsNothing(xLines.Elements("line").ElementAt(n).
                                                             Element("lineAmountsNormal").
                                                             Element("lineVatRate").
                                                             Element("vatOutOfScope")) Then
                        aOsztetelek(n).nAfaKulcs = 0
                        aOsztetelek(n).cAfaNeve = xLines.Elements("line").
                                                               ElementAt(n).
                                                               Element("lineAmountsNormal").
                                                               Element("lineVatRate").
                                                               Element("vatOutOfScope").
                                                               Element("case")
                    End If

                    If Not IsNothing(xLines.Elements("line").ElementAt(n).
                                                             Element("lineAmountsNormal").
                                                             Element("lineVatRate").
                                                             Element("vatExemption")) Then
                        aOsztetelek(n).nAfaKulcs = 0
                        aOsztetelek(n).cAfaNeve = xLines.Elements("line").
                                                               ElementAt(n).
                                                               Element("lineAmountsNormal").
                                                               Element("lineVatRate").
                                                               Element("vatExemption").
                                                               Element("case")
                    End If

                    ' vatPercentage is a fraction, so 0.27 gives rate 0.27 and the name "27%".
                    If Not IsNothing(xLines.Elements("line").ElementAt(n).
                                                             Element("lineAmountsNormal").
                                                             Element("lineVatRate").
                                                             Element("vatPercentage")) Then
                        aOsztetelek(n).nAfaKulcs = Convert.ToDouble(Sval(xLines.Elements("line").
                                                                   ElementAt(n).
                                                                   Element("lineAmountsNormal").
                                                                   Element("lineVatRate").
                                                                   Element("vatPercentage").Value))
                        aOsztetelek(n).cAfaNeve = Strim(aOsztetelek(n).nAfaKulcs * 100, "", False) & "%"
                    End If
                End If


                ' Simplified lines are classified here only if no normal-amount block did it. An
                ' exemption sets rate 0 and uses the case code as the name.
                If Not IsNothing(xLines.Elements("line").ElementAt(n).Element("lineAmountsSimplified")) And
                   aOsztetelek(n).nAfaKulcs = -1 Then
                    If Not IsNothing(xLines.Elements("line").ElementAt(n).
                                                             Element("lineAmountsSimplified").
                                                             Element("lineVatRate").
                                                             Element("vatExemption")) Then
                        Dim cAfaMentessegOka = xLines.Elements("line").ElementAt(n).
                                                               Element("lineAmountsSimplified").
                                                               Element("lineVatRate").
                                                               Element("vatExemption").
                                                               Element("case").Value
                        aOsztetelek(n).nAfaKulcs = 0
                        aOsztetelek(n).cAfaNeve = cAfaMentessegOka
                    End If

                    ' Egyszerűsített számla, ÁFA tartalom:
                    If Not IsNothing(xLines.Elements("line").ElementAt(n).
                                                             Element("lineAmountsSimplified").
                                                             Element("lineVatRate").
                                                             Element("vatContent")) Then
                        ' Because the exemption block above may already have set 0, a line with
                        ' both elements keeps the exemption.
                        If aOsztetelek(n).nAfaKulcs = -1 Then   ' Ha a kulcs már be van sorolva, ezzel az ággal nem foglalkozom.
                            Dim dÁfaTartalom = Convert.ToDouble(Sval(xLines.Elements("line").ElementAt(n).
                                                                 Element("lineAmountsSimplified").
                                                                 Element("lineVatRate").
                                                                 Element("vatContent").Value))
                            Dim dNetÁra = 1 - dÁfaTartalom

                            ' Same derivation as in the simplified summary: VAT content 0.2126
                            ' gives 0.2126 / 0.7874 ≈ 0.27. The name is not set here, so cAfaNeve
                            ' stays "".
                            Dim nÁfaKulcs = Math.Round(dÁfaTartalom / dNetÁra, 2)
                            aOsztetelek(n).nAfaKulcs = nÁfaKulcs
                        End If
                    End If
                End If

                ' Domestic reverse charge is checked only after the rate blocks, so it applies
                ' only to lines that have no rate yet.
                If aOsztetelek(n).nAfaKulcs = -1 Then
                    If Not IsNothing(xLines.Elements("line").ElementAt(n).Element("lineAmountsNormal")) Then
                        If Not IsNothing(xLines.Elements("line").
                                                 ElementAt(n).
                                                 Element("lineAmountsNormal").
                                                 Element("lineVatRate").
                                                 Element("vatDomesticReverseCharge")) Then
                            ' The element text, for example "true", is converted to Boolean. Only
                            ' a true value classifies the line as rate 0 with the name "FAD".
                            If xLines.Elements("line").
                                                 ElementAt(n).
                                                 Element("lineAmountsNormal").
                                                 Element("lineVatRate").
                                                 Element("vatDomesticReverseCharge").Value Then
                                aOsztetelek(n).nAfaKulcs = 0
                                aOsztetelek(n).cAfaNeve = "FAD"
                            End If
                        End If
                    End If
                End If
                ' A margin scheme marked SECOND_HAND gives rate 0 and the name "KAF". Other margin
                ' scheme values leave the line unclassified.
                If aOsztetelek(n).nAfaKulcs = -1 Then
                    If Not IsNothing(xLines.Elements("line").ElementAt(n).Element("lineAmountsNormal")) Then
                        If Not IsNothing(xLines.Elements("line").
                                                 ElementAt(n).
                                                 Element("lineAmountsNormal").
                                                 Element("lineVatRate").
                                                 Element("marginSchemeIndicator")) Then
                            ' The XElement is compared with the string "SECOND_HAND" through its
                            ' text value.
                            If xLines.Elements("line").
                                                 ElementAt(n).
                                                 Element("lineAmountsNormal").
                                                 Element("lineVatRate").
                                                 Element("marginSchemeIndicator") = "SECOND_HAND" Then
                                aOsztetelek(n).nAfaKulcs = 0
                                aOsztetelek(n).cAfaNeve = "KAF"
                            End If
                        End If
                    End If
                End If
                ' This last fallback covers simplified lines marked out of scope. The whole
                ' vatOutOfScope/case path is followed in the condition, so a simplified line
                ' without vatOutOfScope raises a NullReferenceException.
                If aOsztetelek(n).nAfaKulcs = -1 Then
                    If Not IsNothing(xLines.Elements("line").ElementAt(n).Element("lineAmountsSimplified")) Then
                        If Not IsNothing(xLines.Elements("line").
                                                    ElementAt(n).
                                                    Element("lineAmountsSimplified").
                                                    Element("lineVatRate").
                                                    Element("vatOutOfScope").
                                                    Element("case")) Then
                            aOsztetelek(n).nAfaKulcs = 0
                            aOsztetelek(n).cAfaNeve = xLines.Elements("line").
                                                    ElementAt(n).
                                                    Element("lineAmountsSimplified").
                                                    Element("lineVatRate").
                                                    Element("vatOutOfScope").
                                                    Element("case").Value
                        End If
                    End If
                End If
                ' Reports the 1-based line position, so the first line in the XML is "1".
                If aOsztetelek(n).nAfaKulcs = -1 Then
                    Err.Raise(1, Nothing, "Tétel ÁFA besorolása sikertelen. Tétel sorszáma a bionylaton: " & n + 1 & ".")
                End If

                ' Besorolási szám (vámtarifaszám): --------------------------------------------------------------
                Dim cBesorolasiSzam As String = ""

                ' Takes the first productCode's productCodeValue as the tariff number. Any missing
                ' step is swallowed and the value stays "".
                Try
                    cBesorolasiSzam = Strim(xLines.Elements("line").ElementAt(n).
                                                          Element("productCodes").
                                                          Element("productCode").
                                                          Element("productCodeValue").Value, "", False)
                Catch ex As Exception
                End Try

                ' Stored for every line, as "" when there is no product code.
                aOsztetelek(n).cBesorolasiSzam = cBesorolasiSzam

                ' Cikkszám és vonalkód besorolása: --------------------------------------------------------------
                Dim cCikkszam As String = ""
                Dim cVonalkod As String = ""
                Dim items As System.Collections.Generic.IEnumerable(Of XElement) = Nothing
                ' productCodes is optional; when it is missing, the Element call returns Nothing,
                ' the exception is swallowed and items stays Nothing.
                Try
                    items = xLines.Elements("line").ElementAt(n).Element("productCodes").Elements()
                Catch ex As Exception '--nem kell megjeleniteni itt egy hibauzenet ...
                End Try
                ' Értékek kiszedése a lista alapján
                If Not items Is Nothing Then
                    ' Only productCodeOwnValue children are considered, and the first match of
                    ' each kind wins. A 13-character value becomes the barcode, any other length
                    ' becomes the item number, and the loop stops once both are found. For
                    ' example, "5991234567890" and "ABC-1" give cVonalkod = the first and
                    ' cCikkszam = the second.
                    For Each item In items
                        Dim productCodeValue = item.Element("productCodeOwnValue")?.Value
                        ' Ellenőrzés és kategorizálás
                        If Not String.IsNullOrEmpty(productCodeValue) Then
                            If productCodeValue.Length = 13 AndAlso String.IsNullOrEmpty(cVonalkod) Then
                                cVonalkod = productCodeValue
                            ElseIf productCodeValue.Length <> 13 AndAlso String.IsNullOrEmpty(cCikkszam) Then
                                cCikkszam = productCodeValue
                            End If
                        End If

                        ' Ha mindkét érték megvan, kilépés a ciklusból
                        If Not String.IsNullOrEmpty(cCikkszam) AndAlso Not String.IsNullOrEmpty(cVonalkod) Then
                            ' Leaves the loop early once both values are set, so later product
                            ' codes cannot overwrite them.
                            Exit For
                        End If
                    Next
                End If

                aOsztetelek(n).cCikkszam = cCikkszam
                aOsztetelek(n).cVonalkod = cVonalkod

                ' Szolgáltatás:
                If Not IsNothing(xLines.Elements("line").ElementAt(n).Element("intermediatedService")) Then
                    ' An intermediated service line is flagged both as a service and as
                    ' intermediated. A false value leaves both flags unchanged.
                    Dim lKozvetitettSzolgaltatas As Boolean = BVal(xLines.Elements("line").
                                                                   ElementAt(n).
                                                                   Element("intermediatedService").Value)
                    If lKozvetitettSzolgaltatas Then
                        aOsztetelek(n).lSzolgaltatas = True
                        aOsztetelek(n).lKozvetitettSzolgaltatas = True
                    End If
                End If
                ' The indicator text goes through UA before the comparison with "SERVICE". This
                ' sets only lSzolgaltatas.
                If Not IsNothing(xLines.Elements("line").ElementAt(n).Element("lineNatureIndicator")) Then
                    If UA(xLines.Elements("line").
                         ElementAt(n).
                         Element("lineNatureIndicator").Value) = "SERVICE" Then
                        aOsztetelek(n).lSzolgaltatas = True
                    End If
                End If

                ' Defaults to 1 when quantity is absent, so the unit price times quantity below
                ' then equals the unit price.
                aOsztetelek(n).nMennyiseg = 1
                If Not IsNothing(xLines.Elements("line").ElementAt(n).Element("quantity")) Then
                    aOsztetelek(n).nMennyiseg = Convert.ToDouble(Sval(xLines.Elements("line").
                                                                 ElementAt(n).
                                                                 Element("quantity").Value))
                End If
                aOsztetelek(n).cMertekegyseg = ""
                ' The invoice's own unit text is preferred over the NAV unit code when both exist.
                ' With neither, the unit stays "".
                If Not IsNothing(xLines.Elements("line").ElementAt(n).Element("unitOfMeasureOwn")) Then
                    aOsztetelek(n).cMertekegyseg = xLines.Elements("line").
                                                              ElementAt(n).
                                                              Element("unitOfMeasureOwn").Value
                Else
                    If Not IsNothing(xLines.Elements("line").ElementAt(n).Element("unitOfMeasure")) Then
                        aOsztetelek(n).cMertekegyseg = xLines.Elements("line").
                                                                  ElementAt(n).
                                                                  Element("unitOfMeasure").Value
                    End If
                End If


                ' Without unitPrice, the line's net amount is used as the unit price, which
                ' requires lineAmountsNormal/lineNetAmountData.
                If Not IsNothing(xLines.Elements("line").ElementAt(n).Element("unitPrice")) Then
                    Dim lEgyszerusitettSzamla = False
                    If Not IsNothing(xSzamla.Element("InvoiceData").
                                      Element("invoiceMain").
                                      Element("invoice").
                                      Element("invoiceHead").
                                      Element("invoiceDetail").
                                      Element("invoiceCategory")) Then
                        If xSzamla.Element("InvoiceData").
                                   Element("invoiceMain").
                                   Element("invoice").
                                   Element("invoiceHead").
                                   Element("invoiceDetail").
                                   Element("invoiceCategory").Value.ToString = "SIMPLIFIED" Then lEgyszerusitettSzamla = True
                    End If

                    ' On SIMPLIFIED invoices the unit price is passed to Netto with the line's
                    ' rate in percent, for example 27 for 0.27. Other invoices use it as written.
                    If lEgyszerusitettSzamla Then
                        aOsztetelek(n).nNettoEgysegar = Netto(Convert.ToDouble(Sval(xLines.Elements("line").ElementAt(n).Element("unitPrice").Value)), aOsztetelek(n).nAfaKulcs * 100)
                    Else
                        aOsztetelek(n).nNettoEgysegar = Convert.ToDouble(Sval(xLines.Elements("line").ElementAt(n).Element("unitPrice").Value))
                    End If

                Else
                    aOsztetelek(n).nNettoEgysegar = Convert.ToDouble(Sval(
                                                     xLines.Elements("line").
                                                           ElementAt(n).
                                                           Element("lineAmountsNormal").
                                                           Element("lineNetAmountData").
                                                           Element("lineNetAmount").Value))
                End If


                ' A normal-amount line takes its net value from the XML. Otherwise the net value
                ' is unit price times quantity, for example 500 × 2 = 1000.
                If Not IsNothing(xLines.Elements("line").ElementAt(n).Element("lineAmountsNormal")) Then
                    aOsztetelek(n).nNettoErtek = Convert.ToDouble(Sval(xLines.Elements("line").
                                                            ElementAt(n).
                                                            Element("lineAmountsNormal").
                                                            Element("lineNetAmountData").
                                                            Element("lineNetAmount").Value))
                Else
                    aOsztetelek(n).nNettoErtek = aOsztetelek(n).nNettoEgysegar * aOsztetelek(n).nMennyiseg
                End If

                ' Gross is net times one plus the rate, for example 1000 at 0.27 gives 1270.
                ' Exempt, out-of-scope, FAD and KAF lines have rate 0, so their gross equals their
                ' net.
                aOsztetelek(n).nBruttoErtek = aOsztetelek(n).nNettoErtek * (1 + aOsztetelek(n).nAfaKulcs)


            Next

            ' The filtered result is grown one element at a time from the function's own return
            ' variable, which starts as Nothing.
            If lSzolgaltatasokMellozese Then

                ' With zero lines the loop does not run and the function returns Nothing rather
                ' than an empty array.
                For n = 0 To UBound(aOsztetelek)
                    If Not aOsztetelek(n).lSzolgaltatas Then
                        If IsNothing(NavSzamlaXml2NavOszTetelek) Then
                            ReDim NavSzamlaXml2NavOszTetelek(0)
                        Else
                            ' ReDim Preserve adds one slot and keeps the lines already copied.
                            ReDim Preserve NavSzamlaXml2NavOszTetelek(UBound(NavSzamlaXml2NavOszTetelek) + 1)
                        End If
                        NavSzamlaXml2NavOszTetelek.SetValue(aOsztetelek(n), UBound(NavSzamlaXml2NavOszTetelek))
                    End If
                Next

                ' aOsztetelek is replaced by the filtered list, so later summary fallbacks see
                ' only non-service lines. If every line is a service, both are Nothing.
                aOsztetelek = NavSzamlaXml2NavOszTetelek
                Return aOsztetelek

            Else
                Return aOsztetelek
            End If

        End If
    End Function


    ''' <summary>
    ''' Opens the dialog for choosing an inbound invoice of a customer. On OK it returns True, with
    ''' the chosen XML in xKivalasztottSzamla and the dialog's new customer id in nRetUjUgfelId. On
    ''' any other result it returns False and leaves both ByRef values unchanged.
    ''' </summary>
    Function BejovoUgyfelEgySzamlajanakKivalasztasaHaVan(Optional ByVal nPt_t_ugyfel_id As Integer = -1,
                                                         Optional ByRef xKivalasztottSzamla As XDocument = Nothing,
                                                         Optional ByRef nRetUjUgfelId As Integer = 0) As Boolean

        Dim frmX As New most.frm_nav_BejovoUgyfelEgySzamlajanakKivalasztasaHaVan
        frmX.nPt_t_ugyfel_id = nPt_t_ugyfel_id
        ' A positive id loads that customer's tax number into the dialog. The customer row must
        ' exist, since Rows(0) is read without a check.
        If nPt_t_ugyfel_id > 0 Then
            Dim dtUgyfel As DataTable = SQL.Sql2DataTable("SELECT [Adószám] " &
                                                          "FROM pt_t_ugyfel WHERE [id]=" & nPt_t_ugyfel_id)
            frmX.cAdoszam = Strim(dtUgyfel.Rows(0).Item("Adószám"), "", False)
            dtUgyfel.Dispose()
        End If
        ' The dialog is shown modally; only DialogResult.OK copies the results back.
        If ShowForm(frmX, Nothing, Nothing, Nothing, True, True) = DialogResult.OK Then
            nRetUjUgfelId = frmX.nPt_t_ugyfel_id_uj
            xKivalasztottSzamla = frmX.xKivalasztottSzamla
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Fetches one invoice from NAV by its number and shows its XML in a viewer. For the "BE"
    ''' direction, the customer's tax number is used as the login tax number. Any other direction
    ''' leaves it Nothing. Both failure paths show a message.
    ''' </summary>
    Sub NavOnlineSzamlaEgySzamlaLekerEsMutat(ByVal nPt_t_ugyfel_id As Integer, ByVal cSzamlaSorszam As String, ByVal cIranyBeVagyKi As String)

        Dim nav2018Onlineszamla As cls_NAV_2018_onlineszamla
        ' The query object is built with fixed arguments; the only call made on it here is
        ' QueryInvoicedata.
        nav2018Onlineszamla = New cls_NAV_2018_onlineszamla("", "", "", "", False, "Nincs", "", "", "", False, "")

        Dim cXml As String = ""
        Dim cInvoiceInfo As String = ""
        Dim cLoginAdoszam As String = Nothing

        Dim frm As New most.frm_x_NavOnlineSzamlaEgySzamlaLekerEsMutat

        ' The direction is compared after UCase, so "be" and "Be" also count as inbound.
        If UCase(cIranyBeVagyKi) = "BE" Then
            Dim dtUgyfel As DataTable = SQL.Sql2DataTable("SELECT [Adószám] " &
                                                          "FROM pt_t_ugyfel WHERE [id]=" & nPt_t_ugyfel_id)
            cLoginAdoszam = Strim(dtUgyfel.Rows(0).Item("Adószám"), "", False)
            ' An inbound query needs the customer's tax number, so an empty one stops the query
            ' before NAV is called.
            If Strim(cLoginAdoszam) = "" Then
                MsgBox("Az ügyfél magyarországi belföldi adószáma nincs megadva. A NAV lekérdezés ezért nem lehetséges.", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        End If

        Dim XmlFileNev_CsakNevVanMegvaltoztatva As String = ""

        ' cXml, cInvoiceInfo and XmlFileNev_CsakNevVanMegvaltoztatva are passed as variables for
        ' QueryInvoicedata to fill.
        If nav2018Onlineszamla.QueryInvoicedata(cSzamlaSorszam, cXml, cInvoiceInfo, cLoginAdoszam, XmlFileNev_CsakNevVanMegvaltoztatva) Then

            ' A successful call can still return empty XML. That case gets the plain failure
            ' message, without the extra text.
            If Strim(cXml) <> "" Then

                ' The XML is parsed before the form opens, so malformed text raises from
                ' XDocument.Parse.
                frm.Usr_NavOnlineSzamlaXmlNezo1.Ini(XDocument.Parse(cXml))

                ShowForm(frm, Nothing, frm_Main_ref, Nothing, True, True)
            Else
                MsgBox("Nem sikerült a NAV Online Számla rendszeréből lekérni az adatokat.", MsgBoxStyle.Exclamation)
            End If
        Else
            ' The failure message adds the text returned in XmlFileNev_CsakNevVanMegvaltoztatva on
            ' a second line.
            MsgBox("Nem sikerült a NAV Online Számla rendszeréből lekérni az adatokat." & vbCrLf & XmlFileNev_CsakNevVanMegvaltoztatva, MsgBoxStyle.Exclamation)
        End If


    End Sub


    ''' <summary>
    ''' Rewrites XML text so element names lose their prefixes and the first namespace declaration
    ''' is dropped. This lets unqualified names like those used by the readers match.
    ''' </summary>
    Function NameSpaceKidob(ByVal cXml As String) As String
        Dim Ns2Ns21(7) As String
        Dim Ns2Ns22(7) As String

        ' Each pair maps an opening or closing tag prefix to a bare "<" or "</". The prefixes
        ' handled are ns2, ns3, ns4 and base; other prefixes are left as they are.
        Ns2Ns21(0) = "<ns2:"
        Ns2Ns22(0) = "<"
        Ns2Ns21(1) = "</ns2:"
        Ns2Ns22(1) = "</"

        Ns2Ns21(2) = "<ns3:"
        Ns2Ns22(2) = "<"
        Ns2Ns21(3) = "</ns3:"
        Ns2Ns22(3) = "</"

        Ns2Ns21(4) = "<ns4:"
        Ns2Ns22(4) = "<"
        Ns2Ns21(5) = "</ns4:"
        Ns2Ns22(5) = "</"

        Ns2Ns21(6) = "<base:"
        Ns2Ns22(6) = "<"
        Ns2Ns21(7) = "</base:"
        Ns2Ns22(7) = "</"

        Dim n As Integer
        ' Plain text replacement, so "<ns2:invoice>" becomes "<invoice>" and "</ns2:invoice>"
        ' becomes "</invoice>" anywhere in the text.
        For n = 0 To UBound(Ns2Ns21)
            cXml = Replace(cXml, Ns2Ns21(n), Ns2Ns22(n))
        Next

        Dim nS As Integer
        ' Only the first "xmlns" in the text is handled, and everything from it to the end of that
        ' tag is dropped.
        nS = InStr(cXml, "xmlns")

        If nS > 0 Then
            Dim nL As Integer = InStr(cXml, "<")
            ' Keeps the text up to the character before "xmlns", which is assumed to be a space,
            ' and closes the tag with ">". For example, `<InvoiceData xmlns="a" xmlns:b="c">`
            ' becomes `<InvoiceData>`.
            Dim cElsosor = Mid(cXml, 1, nS - 2) & ">"
            ' Takes the rest of the text from "xmlns" on, then skips past the first ">" so the
            ' removed attributes do not return.
            Dim cUtolsosor = Mid(cXml, nS)
            cUtolsosor = Mid(cUtolsosor, InStr(cUtolsosor, ">") + 1)
            cXml = cElsosor & cUtolsosor
        End If

        ' Removes one literal xsi:type attribute string together with its namespace declaration.
        ' It must match exactly, including the leading space and the attribute order.
        cXml = Replace(cXml, " xsi:type=""CustomerTaxNumberType"" xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance""", "")

        Return cXml

    End Function

    ''' <summary>
    ''' Returns -1 when inbound invoice entry is disabled or the NAV digest query returns Nothing.
    ''' Otherwise it returns the number of inbound invoices from the last month that NAV lists but
    ''' that are neither stored locally nor on the ignore list. Unless silent, a non-zero count is
    ''' also reported with the issue dates.
    ''' </summary>
    Public Function UjNemKonyveltSzamlakEllenorzese(Optional lSilent As Boolean = False) As Integer
        If Not frm_Main_ref.ÚjBejövőSzámlaRögzítéseToolStripMenuItem.Enabled Then Return -1

        ' The query object is built with the same fixed arguments as in
        ' NavOnlineSzamlaEgySzamlaLekerEsMutat.
        Dim nav2018Onlineszamla As New cls_NAV_2018_onlineszamla("", "", "", "", False, "Nincs", "", "", "", False, "")

        Dim aSzamlaSorszamok As String() = Nothing
        Dim aAdoszamok As String() = Nothing
        Dim aDatumok As String() = Nothing

        ' Asks NAV for inbound invoices from one month ago up to now. The invoice numbers are
        ' returned, and aAdoszamok and aDatumok are filled as parallel arrays with the same index.
        aSzamlaSorszamok = nav2018Onlineszamla.queryInvoiceDigest(Snow(False).AddMonths(-1), Snow(False), "", aAdoszamok, aDatumok, InvoiceDirectionType.INBOUND)
        ' Nothing is treated as a failed query, so -1 is returned rather than 0.
        If IsNothing(aSzamlaSorszamok) Then
            Return -1
        End If

        ' Loads every stored inbound invoice with the supplier's tax number and group id, not only
        ' those of the last month.
        Dim dtUtolsoIdoszakBejovoSzamlak As DataTable = SQL.Sql2DataTable("SELECT pt_bejovoszamla_fej.[Bizonylat sorszám], " &
                                                                          "pt_t_ugyfel.[Adószám],pt_t_ugyfel.[Csoportazonosító szám] " &
                                                                          "FROM pt_bejovoszamla_fej LEFT JOIN pt_t_ugyfel ON pt_t_ugyfel.[id]=pt_bejovoszamla_fej.[pt_t_ugyfel_id] ORDER BY [Kelt] DESC")
        ' The ignore list is loaded once here and passed to SzerepelBejovoszamlaNavNemkonyvel for
        ' each NAV invoice.
        Dim dtNavNemkonyvelesek As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_bejovoszamla_nav_nemkonyvel ORDER BY [id] DESC")

        Dim nDb As Integer = 0

        Dim cUjBejovoSzamlakKeltei As String = ""
        Dim aUjBP_number As String() = Nothing

        ' Each NAV invoice is checked against every stored row, so the cost grows with the digest
        ' size times the stored invoice count.
        For sor = 0 To UBound(aSzamlaSorszamok)
            Dim lVan As Boolean = False

            For sor2 = 0 To dtUtolsoIdoszakBejovoSzamlak.Rows.Count - 1
                ' A match needs the same invoice number after UA, and the NAV tax number equal to
                ' SLeft(...,8) of either the stored tax number or the stored group id, with both
                ' sides normalised by UA.
                If UA(aSzamlaSorszamok(sor), -1) = UA(dtUtolsoIdoszakBejovoSzamlak.Rows(sor2)("Bizonylat sorszám"), -1) And
                   (
                   UA(aAdoszamok(sor), -1) = SLeft(UA(Strim(dtUtolsoIdoszakBejovoSzamlak.Rows(sor2)("Adószám"), "", False), -1), 8) Or
                   UA(aAdoszamok(sor), -1) = SLeft(UA(Strim(dtUtolsoIdoszakBejovoSzamlak.Rows(sor2)("Csoportazonosító szám"), "", False), -1), 8)
                   ) Then
                    lVan = True : Exit For
                End If
            Next

            ' An invoice counts as new only if no stored row matched and it is not on the ignore
            ' list.
            If Not lVan And Not SzerepelBejovoszamlaNavNemkonyvel(aSzamlaSorszamok(sor), aAdoszamok(sor), dtNavNemkonyvelesek) Then
                nDb += 1
                If IsNothing(aUjBP_number) Then
                    ReDim aUjBP_number(0)
                Else
                    ReDim Preserve aUjBP_number(UBound(aUjBP_number) + 1)
                End If
                aUjBP_number(UBound(aUjBP_number)) = aSzamlaSorszamok(sor)
                ' Each issue date is added once. The InStr test on "date, " skips dates already in
                ' the list.
                If InStr(cUjBejovoSzamlakKeltei, aDatumok(sor) & ", ") = 0 Then
                    cUjBejovoSzamlakKeltei &= aDatumok(sor) & ", "
                End If
            End If

        Next

        ' A silent call or a zero count shows nothing but still returns the count.
        If Not lSilent AndAlso nDb > 0 Then
            Dim cUzenet As String = ""

            ' Drops the trailing ", " left by the last appended date.
            cUjBejovoSzamlakKeltei = SLeft(cUjBejovoSzamlakKeltei, cUjBejovoSzamlakKeltei.Length - 2)
            cUzenet &= "A NAV Online Számla rendszerében, időszak utóbbi egy hónap: " & Format(Snow(False).AddMonths(-1), "yyyy.MM.dd") & "-" & Format(Snow(False), "yyyy.MM.dd") & ", szerepel " & nDb & " olyan számla" &
                                        " ami még nincs onnét letöltve ide a MOST-ba: "
            ' Lists under 150 characters are shown in full. Longer ones are cut to their first 100
            ' characters and end with "... (stb).".
            If cUjBejovoSzamlakKeltei.Length < 150 Then
                cUzenet &= cUjBejovoSzamlakKeltei & "." & vbCrLf
            Else
                cUzenet &= Trim(SLeft(cUjBejovoSzamlakKeltei, 100)) & "... (stb)." & vbCrLf
            End If
            MsgBox(cUzenet,
                   MsgBoxStyle.Information,
                   "NAV Online Számla - bejövő számlák kezelése")
        End If

        ' Returns 0 when every NAV invoice was found or ignored.
        Return nDb

    End Function

    ''' <summary>
    ''' Decides whether an issued invoice of document type id 3 must be reported to NAV. It returns
    ''' False with a reason in cUzenet when any exclusion applies, shown in a message unless silent.
    ''' When it returns True, a missing transaction id is first set to "..." — except for the early
    ''' True in the branch for invoices on or after dKezdoDatum2.
    ''' </summary>
    Function NAV_OnlineSzamlaKuldendo(ByVal nPt_m_bizonylat_fej_id As Integer, ByVal lSilent As Boolean, Optional ByRef cUzenet As String = "") As Boolean
        Dim dt0 As DataTable
        ' The join with the lines can repeat the header, so DISTINCT and LIMIT 1 keep one row.
        ' Only headers of document type id 3 match.
        dt0 = SQL.Sql2DataTable("SELECT DISTINCT pt_m_bizonylat_fej.*, " &
                                    "pt_t_bizonylat_tombok.[Bizonylatnyilvántartó üzemmód] " &
                                    "FROM pt_m_bizonylat_fej " &
                                    "LEFT JOIN pt_t_bizonylat_tombok ON pt_t_bizonylat_tombok.[id]=pt_m_bizonylat_fej.[pt_t_bizonylat_tombok_id] " &
                                    "LEFT JOIN pt_m_bizonylat_tetel ON pt_m_bizonylat_tetel.[pt_m_bizonylat_fej_id]=pt_m_bizonylat_fej.[id] " &
                                    "WHERE pt_m_bizonylat_fej.[id]=" & nPt_m_bizonylat_fej_id & " " &
                                    "AND pt_m_bizonylat_fej.[pt_x_bizonylattipus_id]=" & 3 & " LIMIT 1")
        ' An unknown id or another document type gives False with cUzenet unchanged.
        If dt0.Rows.Count = 0 Then
            Return False
        End If


        ' Invoices recorded in the pad's bookkeeping-only mode are not reported.
        If BVal(dt0.Rows(0).Item("Bizonylatnyilvántartó üzemmód")) Then
            cUzenet = "A számla bizonylatnyilvántartó üzemmódban került rögzítésre, azaz nem a MOST szoftverrel lett kiállítva."
            If Not lSilent Then MsgBox(cUzenet, MsgBoxStyle.Information)
            Return False
        End If

        ' The closing text is converted from SQL to RTF to plain text before the search, so the
        ' marker phrase is found regardless of formatting.
        If InStr(Rtf2Txt(Sql2Rtf(Strim(dt0.Rows(0).Item("Bizonylatzáró szöveg")))), "EZ A BIZONYLAT NEM A ZALDAVIK MOST SZOFTVERÉVEL KÉSZÜLT") > 0 Then
            cUzenet = "EZ A BIZONYLAT NEM A ZALDAVIK MOST SZOFTVERÉVEL KÉSZÜLT" & vbCrLf & "A számla beküldése az eredeti szoftver feladata."
            If Not lSilent Then MsgBox(cUzenet, MsgBoxStyle.Information)
            Return False
        End If


        ' The tick-based value assigned on the next line is the one used in the comparison.
        Dim dKezdoDatum As New Date(2017, 7, 1)
        dKezdoDatum = New Date(636660000000000000)
        ' Invoices issued before dKezdoDatum are excluded.
        If dt0.Rows(0).Item("Kelt") < dKezdoDatum Then
            cUzenet = "A számla 2018.07.01 előtt készült!"
            If Not lSilent Then MsgBox(cUzenet, MsgBoxStyle.Information)
            Return False
        End If

        ' An invoice is excluded when all its lines have the OSS exemption reason; a single
        ' non-OSS line lets it through. An invoice with no line rows also counts as OSS here.
        If BizonylatOssAfas(nPt_m_bizonylat_fej_id) Then
            cUzenet = "A számla OSS szerint lett kiállítva."
            If Not lSilent Then MsgBox(cUzenet, MsgBoxStyle.Information)
            Return False
        End If

        Dim dKezdoDatum2 As New Date(2021, 1, 1)
        ' From dKezdoDatum2 on, every remaining invoice is reported. It returns True at once,
        ' skipping the tax number, country and VAT amount checks and the transaction id update
        ' below.
        If dt0.Rows(0).Item("Kelt") >= dKezdoDatum2 Then
            Return True
        End If


        ' The setting switches the rule. Off: the customer needs a Hungarian tax number. On: a
        ' customer with a Hungarian billing country is enough, even without a tax number.
        If Not BVal(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("chk_MaganszemelyekSzamlainakBekuldese", 0)) Then
            If Not MagyarAdoszam(dt0.Rows(0).Item("Ügyfél adószám")) Then
                cUzenet = "A számlán szereplő adószám nem magyarországi 12345678-1-12 formátumú vagy nincs megadva!"
                If Not lSilent Then MsgBox(cUzenet, MsgBoxStyle.Information)
                Return False
            End If
        Else
            If Not MagyarOrszag(dt0.Rows(0).Item("Ügyfél ország")) Then
                cUzenet = "A vevő nem magyararországi számlázási címmel rendelkezik."
                If Not lSilent Then MsgBox(cUzenet, MsgBoxStyle.Information)
                Return False
            End If
        End If

        ' The VAT amount threshold applies only to invoices dated before this date.
        If dt0.Rows(0).Item("Kelt") < New Date(2020, 7, 1) Then

            Dim nÁfaHuf As Double = 0

            ' Converts the VAT to HUF with the stored exchange rate. A rate of 0 counts as 1, so
            ' HUF invoices with no rate keep their value. For example, 300 at a rate of 400 gives
            ' 120000.
            nÁfaHuf = dt0.Rows(0).Item("Bizonylat ÁFA érték") * IIf(dt0.Rows(0).Item("Árfolyam") = 0, 1, dt0.Rows(0).Item("Árfolyam"))

            nÁfaHuf = Math.Abs(nÁfaHuf)

            ' A helyesbített számla ÁFA értéke is hozzáadódik:
            If Strim(dt0.Rows(0).Item("Helyesbített számla sorszáma"), "", False) <> "" Then
                ' The corrected invoice is looked up by its number and must exist, since Rows(0)
                ' is read without a check.
                Dim dtHelyesbitett As DataTable = SQL.Sql2DataTable("SELECT [Bizonylat ÁFA érték], [Árfolyam] " &
                                           "FROM pt_m_bizonylat_fej WHERE [Bizonylat sorszám]='" &
                                           SqlT(Strim(dt0.Rows(0).Item("Helyesbített számla sorszáma"), "", False)) & "'")
                ' Its absolute HUF VAT is added. For example, 30000 plus a corrected invoice's
                ' -80000 gives 110000, which passes the threshold.
                nÁfaHuf += Math.Abs(Sval(dtHelyesbitett.Rows(0).Item("Bizonylat ÁFA érték")) * IIf(Sval(dtHelyesbitett.Rows(0).Item("Árfolyam")) = 0, 1, Sval(dtHelyesbitett.Rows(0).Item("Árfolyam"))))
            End If

            ' Below 100000 HUF in total the invoice is not reported.
            If nÁfaHuf < 100000 Then
                cUzenet = "A számla és az esetleges előleg vagy helyesbítő számla ÁFA összértéke kevesebb mint 100000 HUF!"
                If Not lSilent Then MsgBox(cUzenet, MsgBoxStyle.Information)
                Return False
            End If

        End If


        Dim lEredmeny As Boolean = True

        ' An empty or "-" transaction id is replaced by "..." in the database. Any other value,
        ' including an earlier transaction id, is kept.
        If Strim(dt0.Rows(0).Item("NAV Online Számla TransactionID"), "", False) = "" Or
           Strim(dt0.Rows(0).Item("NAV Online Számla TransactionID"), "", False) = "-" Then
            SQL.Sql2Execute("UPDATE pt_m_bizonylat_fej SET [NAV Online Számla TransactionID]='...' WHERE [id] =" & nPt_m_bizonylat_fej_id, , , True)
        End If

        ' lEredmeny is never changed after its start value, so reaching this point always returns
        ' True.
        Return lEredmeny

    End Function
    ''' <summary>
    ''' Returns True only when "OSS" is among the distinct exemption reasons of the lines and at
    ''' least one other distinct value exists. For example, {"OSS", ""} gives True, while {"OSS"}
    ''' alone gives False.
    ''' </summary>
    Function BizonylatonKeverveVanOssEsMasAfa(ByVal nPt_m_bizonylat_fej_id As Integer) As Boolean
        Dim dt As DataTable = SQL.Sql2DataTable("SELECT DISTINCT [NAV OSZ30 ÁFA mentesség oka érték] " &
                                                "FROM pt_v_m_bizonylat_tetel WHERE pt_m_bizonylat_fej_id=" & nPt_m_bizonylat_fej_id)
        BizonylatonKeverveVanOssEsMasAfa = False
        For n As Integer = 0 To dt.Rows.Count - 1
            ' Because the values are DISTINCT, more than one row next to an OSS row means some
            ' line has a different reason or none.
            If Strim(dt.Rows(n).Item("NAV OSZ30 ÁFA mentesség oka érték"), "", False) = "OSS" And dt.Rows.Count > 1 Then
                BizonylatonKeverveVanOssEsMasAfa = True : Exit For
            End If
        Next
    End Function
    ''' <summary>
    ''' Starts from True and turns False at the first distinct reason that is not "OSS". An invoice
    ''' with no line rows therefore returns True.
    ''' </summary>
    Function BizonylatOssAfas(ByVal nPt_m_bizonylat_fej_id As Integer) As Boolean
        Dim dt As DataTable = SQL.Sql2DataTable("SELECT DISTINCT [NAV OSZ30 ÁFA mentesség oka érték] " &
                                                "FROM pt_v_m_bizonylat_tetel WHERE pt_m_bizonylat_fej_id=" & nPt_m_bizonylat_fej_id)
        BizonylatOssAfas = True
        For n As Integer = 0 To dt.Rows.Count - 1
            ' Strim maps a missing reason to "", which differs from "OSS", so a line without a
            ' reason makes the result False.
            If Strim(dt.Rows(n).Item("NAV OSZ30 ÁFA mentesség oka érték"), "", False) <> "OSS" Then
                BizonylatOssAfas = False : Exit For
            End If
        Next
    End Function
    ''' <summary>
    ''' Reports whether the invoice number and tax number pair is on the ignore list. Both inputs
    ''' and both table columns are normalised with UA before comparing. The table is only read,
    ''' despite being passed ByRef.
    ''' </summary>
    Function SzerepelBejovoszamlaNavNemkonyvel(ByVal cSzamlasorszam As String, ByVal cAdoszam As String, ByRef dtPt_bejovoszamla_nav_nemkonyvel As DataTable) As Boolean
        ' Normalising the parameters once here keeps the per-row comparison to the column side
        ' only.
        cSzamlasorszam = UA(cSzamlasorszam)
        cAdoszam = UA(cAdoszam)
        ' Linear scan; the first row matching both values returns True, and an empty table returns
        ' False.
        For sor = 0 To dtPt_bejovoszamla_nav_nemkonyvel.Rows.Count - 1
            If cSzamlasorszam = UA(dtPt_bejovoszamla_nav_nemkonyvel.Rows(sor)("Számla sorszám")) AndAlso
               cAdoszam = UA(dtPt_bejovoszamla_nav_nemkonyvel.Rows(sor)("Adószám")) Then
                Return True
            End If
        Next
        Return False
    End Function


End Module
