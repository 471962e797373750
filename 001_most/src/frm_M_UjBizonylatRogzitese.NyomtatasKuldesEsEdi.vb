' Checks EDI invoicing prerequisites and then finishes a saved document: numbering, tax authority
' reporting, stock, service linking, customer delivery, printing, petty cash and web follow-ups.
' Both main routines work on the header identified by nPt_m_bizonylat_fej_id and read delivery
' choices from the settings form f. When remote invoice or EDI sending fails, the code switches f
' back to printing before the print parameters are built, so the customer still gets a paper copy.
' The PDF list filled by the attach and remove links is the attachment set for e-invoice sending.
' One link handler also sets the offer validity date from a day count stored in the registry.
Imports System.IO

Partial Public Class frm_M_UjBizonylatRogzitese
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True at once when the EDI module is absent. Otherwise it returns False at the first
    ''' missing issuer code, customer code, tax number, delivery data, item code, transfer setting
    ''' or order date, showing a message or an error marker. It also writes missing item EDI codes
    ''' from the item master as a side effect.
    ''' </summary>
    Function EdiSzamlaEskornyezetRendben()
        If Not VanIlyenModul(Modul.EDI) Then Return True
        If Strim(drPt_t_cegadatok("EDI kód")) = "" Then
            MsgBox("EDI számla nem állítható ki, mert a Fájl / Cégadatok mentüpontban a számla kibocsátó EDI kódja nincs megadva.", MsgBoxStyle.Critical, Me.Text)
            Return False
        End If
        If Strim(dtPt_t_ugyfel.Rows(0)("EDI kód")) = "" Then
            MsgBox("EDI számla nem állítható ki, mert a Törzsadatok / Ügyfelek mentüpontban az aktuális ügyfélnek nincs EDI kód megadva.", MsgBoxStyle.Critical, Me.Text)
            Return False
        End If
        ' Passes if either the domestic or the community tax number is filled. It fails only when
        ' both are empty.
        If Strim(dtPt_t_ugyfel.Rows(0)("Adószám")) = "" And Strim(dtPt_t_ugyfel.Rows(0)("Adószám közösségi")) = "" Then
            MsgBox("EDI számla nem állítható ki, mert a Törzsadatok / Ügyfelek mentüpontban az aktuális ügyfélnek nincs adószám vagy közösségi adószám megadva.", MsgBoxStyle.Critical, Me.Text)
            Return False
        End If
        ' Index 0 is taken as no separate delivery address. Any later entry needs its address, EDI
        ' code and name fields filled.
        If Me.cmb_SzallitasiCim.SelectedIndex > 0 Then
            If txt_SzallCim.Text = "" Or txt_SzallEDIkod.Text = "" Or txt_SzallNev.Text = "" Then
                SetError(Me.cmb_SzallOrszag, ErrorProvider1, "Kérem válasszon ki egy szállítási címet, EDI kódot!")
                Return False
            End If
        End If
        ''JAEDI kód kell!, vizsgálni kell, hogy minden tételnek van-e EDI kódja
        Dim dr As DataTable = SQL.Sql2DataTable("SELECT [id],[pt_t_tetel_id] FROM pt_m_bizonylat_tetel WHERE [pt_m_bizonylat_fej_id]=" & nPt_m_bizonylat_fej_id & " AND ([EDI kód]='' OR COALESCE([EDI kód],'')='')")
        ' x starts as the number of document lines with an empty or NULL EDI code. It drops by one
        ' for each line that gets a code from the item master. Example: 3 lines lacking codes, 2
        ' filled from the master, so x = 1 and issuing is refused.
        Dim x As Integer = dr.Rows.Count
        If x > 0 Then '' Az alapértelmezett EDI kód hozzáadása
            For i = 0 To x - 1
                ' Assumes the referenced master item exists, because Rows(0) is read without a row
                ' count check.
                Dim draHJ As DataTable = SQL.Sql2DataTable("SELECT [EDI kód] FROM pt_t_tetel WHERE [id]=" & dr.Rows(i)("pt_t_tetel_id") & " LIMIT 1")
                If Strim(draHJ.Rows(0)("EDI kód")) <> "" Then
                    SQL.Sql2Execute("UPDATE pt_m_bizonylat_tetel SET [EDI kód]='" & SqlT(draHJ.Rows(0)("EDI kód")) & "' WHERE [id]=" & dr.Rows(i)("id"))
                    x -= 1
                End If
            Next
        End If
        If x > 0 Then
            MsgBox("EDI számla nem állítható ki, mert a számlán szereplő tételek közül " & x & " tétel nem rendelkezik EDI kóddal.." & vbCrLf & vbCrLf & "A tételekhez tartozó EDI kód a Törzsadatok / Tételek és szolgáltatások menüpont alatt állíthatóak be.", MsgBoxStyle.Critical, Me.Text)
            Return False
        End If
        dr.Dispose()

        ' Each enabled transfer mode is checked separately: the server mode needs a server name,
        ' and the folder mode needs a writable output folder.
        If BVal(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_rdo_Edi_Ediport_valasztasa")) Then
            If EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_txt_EdiSzerver") = "" Then
                MsgBox("Az EDI bizonylat feltöltéséhez szükséges paraéterek nincsenek beállítva a Fájl / Beállítások / EDI fülön.", MsgBoxStyle.Exclamation, Me.Text)
                Return False
            End If
        End If
        If BVal(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_rdo_Edi_EdiTel_valasztasa")) Then
            If Not IrhatoKonyvtar(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_txt_Edi_KimenoSzamlakEditel")) Then
                MsgBox("Az EDI bizonylat mentéséhez beállított könyvtár nem elérhető vagy nincs beállítva a Fájl / Beállítások / EDI fülön.", MsgBoxStyle.Exclamation, Me.Text)
                Return False
            End If
        End If
        ' A customer order number requires the order date picker to be checked.
        If txt_VevoirendelesSorszama.Text <> "" Then
            If Not dtp_VevoiRendelesDatuma.Checked Then
                SetError(dtp_VevoiRendelesDatuma, ErrorProvider1, "Kérem adja meg a dátumot!")
                Return False
            End If
        End If

        dr.Dispose()
        Return True
    End Function

#Region "Tömeges bizonylat készítés"
    ''' <summary>
    ''' Runs after the document header and lines are saved. It reports each step on frmD and closes
    ''' it at the end. The steps run in a fixed order: numbering and reporting first, then stock and
    ''' service, then the delivery channels, then printing, then follow-up tasks. Several steps
    ''' update flags on the same header row.
    ''' </summary>
    Sub BizonylatNyomtatasKuldes(ByRef frmD As frm_X_Dolgozom)
        Dim KovetkezoSorszam As String = ""
        ' Common prefix (document type name plus an in-progress text) for every progress message
        ' shown on frmD.
        Dim cFrmDkiir As String = dtPt_x_bizonylattipus.Rows(0)("Bizonylattípus megnevezése") & " " & pt_dic.x("rögzítése folyamatban") & ": " ''ebbe a range-be fog írni a másik szál

        frmD.Kiir(cFrmDkiir & pt_dic.x("Fejléc adatok rögzítése..."))
        ' Reloads the selected payment method. When it is set to mark invoices paid, a payment row
        ' for the full gross value dated on the issue date is inserted.
        Me.dtPt_t_fizetesimod = SQL.Sql2DataTable("SELECT * FROM pt_t_fizetesimod WHERE id=" & Sval(cmb_FizetesiMod.SelectedValue) & " LIMIT 1")
        If dtPt_v_t_fizetesimod.Rows.Count = 1 Then
            If SBool(dtPt_t_fizetesimod.Rows(0)("Számlát állítsa kifizetettre")) Then SQL.Sql2Execute("INSERT INTO pt_m_bizonylat_kifizetett_osszegek SET [Kifizetett összeg]=" & SqlSzam(0 + nBruttoErtek) & ",[Kifizetetés dátuma]='" & SQL.SqlDatum(dtp_Kelt.Value) & "',[pt_m_bizonylat_fej_id]=" & nPt_m_bizonylat_fej_id)
        End If

        ' In register mode, the header number is overwritten with the sequence text box value and
        ' the customer id in brackets, for example "A-12 (45)".
        If BVal(dtPt_t_bizonylat_tombok.Rows(0)("Bizonylatnyilvántartó üzemmód")) Then ''tombos üzemmód
            KovetkezoSorszam = KovetkezoBizonylatSorszamKiirasa(nPt_t_bizonylat_tombok_id, nPt_m_bizonylat_fej_id, dtp_Kelt.Value)
            SQL.Sql2Execute("UPDATE pt_m_bizonylat_fej SET [Bizonylat sorszám]='" & SqlT(txt_KovetkezoSorszam.Text) & " (" & SqlSzam(cmb_Ugyfel.SelectedValue) & ")' WHERE [id]=" & nPt_m_bizonylat_fej_id & " LIMIT 1")
        Else
            ' In normal mode, the next number is shown in the text box, which the web callback
            ' reads later. Only this branch reports to the tax authority.
            txt_KovetkezoSorszam.Text = KovetkezoBizonylatSorszamKiirasa(nPt_t_bizonylat_tombok_id, nPt_m_bizonylat_fej_id, dtp_Kelt.Value)

            ''NAV Online Számla Rendszer kommunikáció
            If lNavOnlineSzamlaJelentesKell Then
                frmD.Kiir(cFrmDkiir & pt_dic.x("NAV Online Számla Rendszer kommunikáció..."))
                Dim NavOnlineSzamla As New cls_NAV_2018_onlineszamla
                NavOnlineSzamla.Kuldes(nPt_m_bizonylat_fej_id)

            End If
        End If

        '' Készletmódosító kód!
        If lKellkeszletetModositani Then
            ' Stock is changed from the saved document lines when this document type requires it.
            pt_raktar.BizonylatTeleteivelKeszletModoitasa(nPt_m_bizonylat_fej_id) '' a t_bizonylat_tombok elemei azok kezelik majd ..
        End If

        If VanIlyenModul(Modul.szerviz) Then  ''Szervizes modul esetén ellenőrzés, vagy a bizonylat munkalaphoz kapcsolása, ha van munkalap, de nincs bizonylat
            ' With the service module, the invoice is linked to its worksheet, and the worksheet
            ' menu item is shown only then.
            pt_szerviz.SzervizesSzamlaKapcsolasaMunkalaphoz(nPt_m_bizonylat_fej_id)
            MunkalaprólToolStripMenuItem.Visible = True
        Else
            MunkalaprólToolStripMenuItem.Visible = False
        End If

        ' Printing to a virtual printer marks the header as an e-invoice, just like a successful
        ' provider upload.
        If EzEgyVirtualisPrinter(f.cmb_ElsoPldPrinter.Text) Then
            SQL.Sql2Execute("UPDATE pt_m_bizonylat_fej SET [E-számla]=TRUE WHERE [id]=" & nPt_m_bizonylat_fej_id & " LIMIT 1")
        End If

        ' Customer copy option 3 (e-invoice) is skipped when the first copy already goes to a
        ' virtual printer.
        If f.cmb_UgyfelPeldanyanakKezelese.SelectedIndex = 3 And Not EzEgyVirtualisPrinter(f.cmb_ElsoPldPrinter.Text) Then ''Elektrikus SzámlaSzerver e-számla levél küldése
            frmD.Kiir(cFrmDkiir & pt_dic.x("elektronikus számla...") & "")
            ' Stays Nothing when no PDFs are attached. Otherwise it holds one path per list entry,
            ' in list order.
            Dim eCsatolmany_X() As String = Nothing

            ' The provider is chosen by the stored settings text. A value matching neither case
            ' sends nothing.
            Select Case EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_cmb_Eszamla_HitelesitoSzolgaltato")
                Case "ZaltaVan Kft."
                    Dim ZaltaVan As New cls_EszamlaZaltaVan
                    If lst_CsatoltFajlok.Items.Count > 0 Then
                        ReDim eCsatolmany_X(lst_CsatoltFajlok.Items.Count - 1)
                        For i = 0 To lst_CsatoltFajlok.Items.Count - 1
                            eCsatolmany_X(i) = lst_CsatoltFajlok.Items(i)
                        Next
                    End If
                    If ZaltaVan.SzamlaKuldeseEszamlakent(nPt_m_bizonylat_fej_id, f.cmb_Email.Text, eCsatolmany_X) Then
                        SQL.Sql2Execute("UPDATE pt_m_bizonylat_fej SET [E-számla]=TRUE WHERE [id]=" & nPt_m_bizonylat_fej_id & " LIMIT 1")
                    Else
                        ' On failure, the invoice and its number are already stored. The user can
                        ' only choose to print a copy.
                        If MsgBox("Az e-számla nem készült el! A számla és sorszáma az adatbázisban már létezik. Szeretne erről másolatot nyomtatni?", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.Critical, Me.Text) = MsgBoxResult.Yes Then
                            EgyBizonylatNyomtatasa(nPt_m_bizonylat_fej_id)
                        End If
                    End If
                Case "ZaldaVik e-számla szerver"
                    Dim ZaldaVikEszamlak As New cls_ZaldaVikEszamla
                    If lst_CsatoltFajlok.Items.Count > 0 Then
                        ReDim eCsatolmany_X(lst_CsatoltFajlok.Items.Count - 1)
                        For i = 0 To lst_CsatoltFajlok.Items.Count - 1
                            eCsatolmany_X(i) = lst_CsatoltFajlok.Items(i)
                        Next
                    End If
                    ' The email field may hold several recipients separated by semicolons. Two
                    ' addresses give a two-element array.
                    Dim kuldes_cimei As String() = Split(f.cmb_Email.Text, ";")

                    ' Only the failure branch has an action here. This provider's own code handles
                    ' the success flag.
                    If ZaldaVikEszamlak.EszamlaElkeszitEsKuldEmalben(nPt_m_bizonylat_fej_id, kuldes_cimei, True, eCsatolmany_X) Then
                    Else
                        If MsgBox("Az e-számla nem készült el! A számla és sorszáma az adatbázisban már létezik. Szeretne erről papíron most másolatot nyomtatni?", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.Critical, Me.Text) = MsgBoxResult.Yes Then
                            EgyBizonylatNyomtatasa(nPt_m_bizonylat_fej_id)
                        End If
                    End If
            End Select
        End If

        Dim Nyomtatta_a_bizonylatot_Es_Kuldes_hibas As Boolean = False
        ' Option 2 is the remote invoice. On success, printing is turned off. On failure, the
        ' option is reset to print and printing is forced on, so the copy still comes out.
        If f.cmb_UgyfelPeldanyanakKezelese.SelectedIndex = 2 Then ''Távszámla küldése
            If TavszamlaKuldes(nPt_m_bizonylat_fej_id, f.cmb_Email.Text, False) Then
                SQL.Sql2Execute("UPDATE pt_m_bizonylat_fej SET [Távszámla]=TRUE WHERE [id]=" & nPt_m_bizonylat_fej_id & " LIMIT 1")
                f.chk_Nyomtassa.CheckState = CheckState.Unchecked ''ez kell!
            Else
                Nyomtatta_a_bizonylatot_Es_Kuldes_hibas = True
                f.cmb_UgyfelPeldanyanakKezelese.SelectedIndex = 0 ''Nyomtatás
                f.chk_Nyomtassa.CheckState = CheckState.Checked ''ez kell!
            End If
        End If

        Dim Nyomtatta_a_bizonylatot_Es_Edi_Kuldes_hibas As Boolean = False
        If f.cmb_UgyfelPeldanyanakKezelese.SelectedIndex = 4 Then ''EDI küldés
            frmD.Kiir(cFrmDkiir & "EDI...")
            Dim EDI As New cls_EDI
            ' The XML file takes the PDF file name with .pdf replaced by .xml. It is written to
            ' disk, sent, and then deleted.
            Dim BizonylatFilenevEDI As String = bizonylat_nyomtatas.PdfFileNeve(nPt_m_bizonylat_fej_id)
            BizonylatFilenevEDI = Replace(BizonylatFilenevEDI, ".pdf", ".xml")
            Dim cEdi_xml As String = EDI.Bizonylat2Xml(nPt_m_bizonylat_fej_id)
            String2File(cEdi_xml, BizonylatFilenevEDI)
            '' akkor kell kiküldeni, ha minden ok !
            Nyomtatta_a_bizonylatot_Es_Edi_Kuldes_hibas = cEdi_xml <> "" AndAlso EDI.SzamlaKuldese(nPt_m_bizonylat_fej_id, BizonylatFilenevEDI)
            File.Delete(BizonylatFilenevEDI) '' mindenképpen törölni kell, nem maradhat az adott mappában ( a mentési könyvtár engedélyezés vizsgálat fájl létezése miatt)
            ' A failed or skipped EDI send falls back to printing, just like a failed remote
            ' invoice.
            If Not Nyomtatta_a_bizonylatot_Es_Edi_Kuldes_hibas Then
                f.cmb_UgyfelPeldanyanakKezelese.SelectedIndex = 0 ''Nyomtatás
                f.chk_Nyomtassa.CheckState = CheckState.Checked ''ez kell!
            End If
        End If

        ' Built after the channel steps, so any fallback to printing made above is already
        ' reflected in the checkbox.
        Dim ParBe As New bizonylat_nyomtatas.NyomtatasParameterei
        With ParBe

            .lEzAzEredetiPeldany = True
            If f.chk_Nyomtassa.CheckState = CheckState.Checked Then
                ' The count is the own copies plus the customer original. For example, 2 own
                ' copies give 3.
                .nPeldanyszam = f.nud_SajatPeldanyokSzama.Value + 1
                .cElsoPld_Priner = f.cmb_ElsoPldPrinter.Text
                .cElsoPld_Talca = f.cmb_ElsoPldTalca.Text
                .cTobbiPld_Printer = f.cmb_TobbiPldPrinter.Text
                .cTobbiPld_Talca = f.cmb_TobbiPldTalca.Text

            Else
                .nPeldanyszam = f.nud_SajatPeldanyokSzama.Value + 1 ''Ez a D.N.S. rekord miatt kell.
                ' When print is not checked, the same count is passed but the first (customer)
                ' copy is marked as not printed.
                .lNemkellNyomtatomAzElsopeldanyt = True
                .cElsoPld_Priner = f.cmb_ElsoPldPrinter.Text
                .cElsoPld_Talca = f.cmb_ElsoPldTalca.Text
                .cTobbiPld_Printer = f.cmb_TobbiPldPrinter.Text
                .cTobbiPld_Talca = f.cmb_TobbiPldTalca.Text

            End If
        End With
        ' Printing runs when print is checked or when at least one own copy is requested.
        If Me.f.chk_Nyomtassa.CheckState = CheckState.Checked OrElse Me.f.nud_SajatPeldanyokSzama.Value > 0 Then
            frmD.Kiir(cFrmDkiir & pt_dic.x("első példány nyomtatása..."))
            bizonylat_nyomtatas.EgyBizonylatNyomtatasa(nPt_m_bizonylat_fej_id, ParBe, "", False, True) '' A sorban maradó bizonylatot kell nyomtatni. ! 
        End If

        If f.cmb_UgyfelPeldanyanakKezelese.SelectedIndex = 1 Then ''Email küldése
            frmD.Kiir(cFrmDkiir & pt_dic.x("másolat nyomtatása..."))
            bizonylat_nyomtatas.EgyBizonylatKuldeseEmailben(nPt_m_bizonylat_fej_id, New String() {Me.f.cmb_Email.Text})
        End If

        ' Only invoice-type documents refresh the invoice reminder list for the issue date.
        If dtPt_t_bizonylat_tombok.Rows(0)("pt_x_bizonylattipus_id") = Biztip.Szamla Then
            frmD.Kiir(cFrmDkiir & pt_dic.x("emlékeztető frissítése..."))
            EmlekeztetoToltese_Szamlak(dtp_Kelt.Value)  ''a padra
            frmD.Kiir(cFrmDkiir & pt_dic.x("emlékeztető kész..."))
        End If

        ' A petty cash voucher is created only when the petty cash group and combo are enabled and
        ' a cash desk is selected.
        If f.grp_Hazipenztar.Enabled AndAlso f.cmb_Hazipenztar.Enabled And f.cmb_Hazipenztar.SelectedIndex >= 0 Then
            frmD.Kiir(cFrmDkiir & pt_dic.x("házipénztár bizonylat előkészítése..."))
            Dim sUjPenztarBizFejlec As New pt_PenztarbizonylatNyomtatasa.sUjPenztarBizFejlec
            Dim sUjPenztarBizTetelek(0) As pt_PenztarbizonylatNyomtatasa.sUjPenztarBizTetelek
            ' The voucher date is the current time, not the document issue date.
            sUjPenztarBizFejlec.dKelt = Now
            sUjPenztarBizFejlec.nPt_t_hazipenztar_alapadatok_id = f.cmb_Hazipenztar.SelectedValue
            sUjPenztarBizFejlec.cBeKiFizetoNeve = dtPt_t_ugyfel.Rows(0)("Számlázási név")
            sUjPenztarBizTetelek(0).cJogcim = dtPt_x_bizonylattipus.Rows(0)("Bizonylattípus megnevezése")
            ' The account number field carries the invoice sequence number, so the voucher refers
            ' back to the invoice.
            sUjPenztarBizTetelek(0).cKonyvelesiSzamlaszam = pt_m_bizonylat_fej_id2BizonylatSorszama(nPt_m_bizonylat_fej_id)
            sUjPenztarBizTetelek(0).cSzoveg = "Készpénzes bizonylat alapján."
            Dim DrBizHej As DataTable = SQL.Sql2DataTable("SELECT [Bizonylat bruttó érték] FROM pt_m_bizonylat_fej WHERE [id]=" & nPt_m_bizonylat_fej_id & " LIMIT 1")
            ' The voucher amount is re-read from the stored header and rounded to 2 decimals. For
            ' example, 12700.456 becomes 12700.46.
            sUjPenztarBizTetelek(0).nErtek = SRound(DrBizHej.Rows(0)("Bizonylat bruttó érték"), 2)
            ' Voucher creation runs inside a transaction named by the cash desk combo tooltip, so
            ' its header and line are written together.
            SQL.BeginTransaction(f.ToolTip1.GetToolTip(f.cmb_Hazipenztar))
            Dim Pt_m_hazipenztar_bizonylat_fej_id As Integer = pt_PenztarbizonylatNyomtatasa.Letrehoz(sUjPenztarBizFejlec, sUjPenztarBizTetelek)
            SQL.EndTransaction()
            If f.chk_HazipenztarBizonylatNyomtatasa.CheckState = CheckState.Checked Then
                pt_PenztarbizonylatNyomtatasa.PenztarbizonylatNyomtatasa(Pt_m_hazipenztar_bizonylat_fej_id, False)
            End If
        End If

        ''Weboldal megerősítése
        If WebesBizonylat.SzamlaParameterek.cEmailSzovegeKuldeshez <> "" Then ''Email küldés és a weboldal visszatöltése
            ' When no web subject is set, a fixed confirmation subject is used. The body always
            ' comes from the web parameters.
            Dim cEmailTargy As String = ""
            If WebesBizonylat.SzamlaParameterek.cEmailTargyKuldeshez <> "" Then
                cEmailTargy = WebesBizonylat.SzamlaParameterek.cEmailTargyKuldeshez
            Else
                cEmailTargy = "Megérkezett befizetése, aktiváló kód küldése."
            End If
            frmD.Kiir(cFrmDkiir & pt_dic.x("email küldés..."))
            EmailKuldesEgy(New String() {dtPt_t_ugyfel.Rows(0)("Email")}, cEmailTargy, WebesBizonylat.SzamlaParameterek.cEmailSzovegeKuldeshez)
            frmD.Kiir(cFrmDkiir & pt_dic.x("email elküldve..."))
        End If

        If WebesBizonylat.SzamlaParameterek.lSorszamVisszajelzes Then ''Számlasorszám visszaírása
            frmD.Kiir(cFrmDkiir & pt_dic.x("weboldal visszahívása..."))
            Try
                Dim c As New System.Net.WebClient()
                ' Sends the issued number back to the requesting page by appending it as a query
                ' parameter. Any error is ignored, so the flow continues.
                Dim u As New Uri(WebesBizonylat.cLekertUrl & "&bizonylat_sorszama=" & txt_KovetkezoSorszam.Text)
                c.DownloadString(u)
            Catch ex As Exception : End Try
        End If

        ' An XML copy of the document is written only when an export folder is configured.
        Dim cBizonylatKiallitasUtanXmlExportIde As String = EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_reg_txt_BizonylatKiallitasUtanXmlExportIde")
        If cBizonylatKiallitasUtanXmlExportIde <> "" Then
            frmD.Kiir(cFrmDkiir & pt_dic.x("XML fájl létrehozása..."))
            BizonylatKimasolasaXmlFileba(nPt_m_bizonylat_fej_id)
        End If
        ''Urlap vége
        frmD.Kiir(cFrmDkiir & pt_dic.x("KÉSZ!"))
        ' Closing the progress form ends the flow, whatever the outcome of the earlier channels.
        frmD.Close()
    End Sub
#End Region
    Private Sub lnk_ErvenyesNapokbanAjanlat_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_ErvenyesNapokbanAjanlat.LinkClicked
        ' The default is the stored day count, or 0. Cancelling returns an empty string and
        ' changes nothing. Entering 15 sets the validity date to today plus 15 days and stores 15.
        Dim vissza As String = InputBox(ToolTip1.GetToolTip(sender), lnk_ErvenyesNapokbanAjanlat.Text, RegRead_AB("Ajánlat érvényessége napokban", 0))
        If vissza <> "" Then
            dtp_Ervenyes.Value = Now.AddDays(Sval(vissza))
            RegWrite_AB("Ajánlat érvényessége napokban", Sval(vissza))
            BuborekTipp(sender, pt_dic.x("Beállítás elmentve."))
        End If
    End Sub

    Private Sub lnk_Csatol_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_Csatol.LinkClicked
        ' Only PDFs can be chosen. The last folder used is stored in the registry and reopened
        ' next time.
        Dim [OF] As New OpenFileDialog
        [OF].InitialDirectory = RegRead("fajl_csatolas_bizonylathoz_dir")
        [OF].Filter = "PDF dokumentumok|*.pdf"
        If [OF].ShowDialog() = Windows.Forms.DialogResult.OK Then
            RegWrite("fajl_csatolas_bizonylathoz_dir", Path.GetDirectoryName([OF].FileName))
            ' Duplicates are rejected by exact path comparison. Adding the same file a second time
            ' leaves the list unchanged.
            For i = 0 To lst_CsatoltFajlok.Items.Count - 1
                If lst_CsatoltFajlok.Items(i) = [OF].FileName Then Return
            Next
            lst_CsatoltFajlok.Items.Add([OF].FileName)
        End If
    End Sub

    Private Sub LinkLabel2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_CsatoltFileEltavolit.LinkClicked
        ' With no selection the index is -1, so it returns without removing anything.
        If lst_CsatoltFajlok.SelectedIndex < 0 Then Return
        lst_CsatoltFajlok.Items.RemoveAt(lst_CsatoltFajlok.SelectedIndex)
    End Sub

    Private Sub Usr_Info_label_Szerzodesek_Click(sender As Object, e As EventArgs) Handles Usr_Info_label_Szerzodesek.Click
        ' Opens the customer master through the main menu only when that menu item is enabled for
        ' the user. Otherwise it shows a no-permission marker.
        If pt.frm_Main_ref.ÜgyfelekToolStripMenuItem.Enabled Then
            pt.frm_Main_ref.ÜgyfelekToolStripMenuItem.PerformClick()
        Else
            SetError(sender, ErrorProvider1, pt_dic.x("Nincs jogosultság."))
        End If

    End Sub

    Private Sub Usr_Info_label_Szerzodesek_Load(sender As Object, e As EventArgs) Handles Usr_Info_label_Szerzodesek.Load

    End Sub

    Private Sub frm_M_UjBizonylatRogzitese_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
    End Sub
End Class
