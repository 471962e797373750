' Moves sales documents between the database and an EDI exchange in both directions. Incoming
' order XML is read from an FTP folder or a local folder and turned into order headers and lines
' inside one database transaction per order. Outgoing invoices are rendered to XML, then uploaded
' by FTP or copied to an outgoing folder. The constructor fixes eEdiKapcsolat from saved settings,
' and RendelesekEllenorzeseEsBeolvasasa uses it to pick the EdiPort or the EdiTel import path. On
' the way out, SzamlaFeltolteseFtpSzerverre calls Bizonylat2Xml, which picks one of three XML
' layouts from settings, then passes the written file to SzamlaKuldese, which delivers it and logs
' it through Naploz. Several routines catch their own errors with On Error, report them through
' HibaUz and return False or an empty string instead of throwing.
Imports System.Xml
Imports System.IO

''' <summary>
''' Holds one piece of state used by the import dispatcher: the transport chosen in New. Every other
''' value is read from settings, from the shared company row drPt_t_cegadatok or from the current
''' user table dtPt_v_t_felhasznalo at the moment it is needed.
''' </summary>
Public Class cls_EDI

    ''' <summary>
    ''' New leaves this at -1, outside every enum value, only when CegContextSzeged() is true;
    ''' otherwise an unset transport makes New raise. RendelesekEllenorzeseEsBeolvasasa sends -1 and
    ''' EdiFact to its error branch.
    ''' </summary>
    Public eEdiKapcsolat As EdiKapcsolat
    ''' <summary>
    ''' Set by XmlFile2Rendeles to the id of the order header it has just added to the transaction;
    ''' it stays 0 until an order has been read by this instance.
    ''' </summary>
    Private nBeolvasottUjRendeles_Pt_m_bizonylat_fej_id As Integer = 0

    Public Enum EdiKapcsolat
        EdiPort = 0
        EdiTel = 1
        EdiFact = 2
    End Enum

    ''' <summary>
    ''' EidUzenetFileNeveEleresiUtEsKiterjesztesNelkul puts the member name (DESADV or INVOIC) into
    ''' the generated file name, so renaming a member changes the names of uploaded files.
    ''' </summary>
    Public Enum EdiUzenetTipus
        DESADV = 0
        INVOIC = 1
    End Enum

    ''' <summary>
    ''' Checks that EDI can be used before any other member runs. A missing module or an unset
    ''' transport raises error 1 from New, so the caller gets no instance. SzamlaKuldese builds a
    ''' fresh cls_EDI too, so these checks run again on each EdiPort send.
    ''' </summary>
    Public Sub New()

        ' Module 100 must be present; Err.Raise ends the constructor with an exception.
        If Not VanIlyenModul(100, False) Then
            Err.Raise(1, Me, "Nincs érvényes EDI modul, az ezzel kapcsolatos funkciók nem működnek.")
            Exit Sub
        End If

        ' Sentinel meaning "no transport chosen yet", so the test below can tell whether any
        ' setting matched.
        eEdiKapcsolat = -1

        If Not CegContextSzeged() Then

            ' The three radio settings are read in this order, and each true one overwrites the
            ' previous result. If the EdiPort and EdiFact values were both stored as true, the
            ' result would be EdiFact.
            If BVal(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_rdo_Edi_Ediport_valasztasa", "")) Then eEdiKapcsolat = EdiKapcsolat.EdiPort
            If BVal(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_rdo_Edi_EdiTel_valasztasa", "")) Then eEdiKapcsolat = EdiKapcsolat.EdiTel
            If BVal(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_rdo_Edi_FACT_valasztasa", "")) Then eEdiKapcsolat = EdiKapcsolat.EdiFact

            ' Reached with -1 only when none of the three settings reads as true.
            If eEdiKapcsolat = -1 Then
                Err.Raise(1, Me, "EDI kapcsolat módja nincs beállítva a Fájl / Beállítás menüben.")
                Exit Sub
            End If

        Else
            ' Szegednek nem kell számla küldés EDI-n keresztül.
        End If

    End Sub

    ''' <summary>
    ''' Chooses the layout in a fixed order. First comes the V2 layout, when the EdiPort setting is
    ''' on and the version setting is exactly V2. Next comes the cls_Szamla2NavXml layout, when the
    ''' company tax-number check passes or the EdiTel setting is on. Otherwise a generic XML dumps
    ''' every queried column. Example: EdiPort on, version V1 and the tax number not in the list
    ''' ends in the generic layout.
    ''' </summary>
    Public Function Bizonylat2Xml(nPt_m_bizonylat_fej_id As Integer) As String
        'Készít egy XML-t a kiválasztott bizonylatról, az EDI portnak
        'Visszatérési érték az XML szövege
        'XML karakterkészlet UTF-8!

        Dim ediport_xml_verzio As String = EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_cmb_Ediport_XmlVerzio", "V1")

        ' The version setting defaults to V1, so an absent setting never selects V2, and any value
        ' other than V2 falls through to the checks below.
        If BVal(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_rdo_Edi_Ediport_valasztasa", "")) Then

            Select Case ediport_xml_verzio
                Case "V2"
                    Return Bizonylat2Xml_v2(nPt_m_bizonylat_fej_id)
            End Select

        End If

        ' The text returned by SzamlaKereseXmlben is returned unchanged, so none of the generic
        ' header or line building below runs for these companies or for EdiTel.
        If RegiEdiUgyfelel_2020_02_05() Or BVal(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_rdo_Edi_EdiTel_valasztasa", "")) Then
            Dim xSzla As New cls_Szamla2NavXml
            Dim cXmlStr = xSzla.SzamlaKereseXmlben(nPt_m_bizonylat_fej_id, "", True, True)
            Return cXmlStr
        End If

        Dim dt_Fej As DataTable

        ' The header query joins the document view with the customer and company tables. The AS
        ' aliases become element names through XmlElemNev, so renaming an alias changes the XML
        ' tag. Rows(0) below assumes the id exists: an unknown id leaves the table empty, and the
        ' access throws to the caller, since this function has no error handler.
        dt_Fej = SQL.Sql2DataTable("SELECT [Bizonylat sorszám],[Kelt],[Teljesítés dátuma],[Fizetési határidő],[Fizetési mód],[Pénznem],[Bizonylat nettó érték],[Bizonylat ÁFA érték],[Bizonylat bruttó érték],[Bizonylat nettó érték KV],[Bizonylat bruttó érték KV],[IBAN],[SWIFT],[Bankszámlaszám] AS [Eladó bankszámlaszám],[Bank neve, címe] AS [Eladó bank neve, címe],[Árfolyam],[Bizonylattípus megnevezése], [Bizonylat tárgya szöveg],[Érvénytelenített bizonylat sorszám], [pt_t_ugyfel_id], pt_v_t_ugyfel.[Ügyfélkód] AS [Vevő ügyfélkód],pt_v_t_ugyfel.[Számlázási név] AS [Vevő számlázási név],pt_v_t_ugyfel.[Adószám] AS [Vevő adószám],pt_v_t_ugyfel.[Adószám közösségi] AS [Vevő adószám közösségi],pt_v_t_ugyfel.[Számlázási település] AS [Vevő számlázási település],pt_v_t_ugyfel.[Számlázási irányítószám] AS [Vevő számlázási irányítószám],pt_v_t_ugyfel.[Számlázási cím] AS [Vevő számlázási cím],pt_v_t_ugyfel.[Számlázási ország] AS [Vevő számlázási ország],pt_v_t_ugyfel.[Cégjegyzék száma] AS [Vevő cégjegyzék száma],pt_v_t_ugyfel.[Árkategória],pt_t_cegadatok.[Név] AS [Eladó név], pt_t_cegadatok.[Adószám] AS [Eladó adószám], pt_t_cegadatok.[Adószám közösségi] AS [Eladó adószám közösségi], pt_t_cegadatok.[Székhely helység] AS [Eladó település], pt_t_cegadatok.[Székhely irányítószám] AS [Eladó irányítószám],pt_t_cegadatok.[Székhely cím] AS [Eladó cím], pt_t_cegadatok.[Székhely ország] AS [Eladó ország], pt_t_cegadatok.[EV nyilvántartási szám] AS [Eladó EV nyilvántartási szám],pt_t_cegadatok.[Cégjegyzék szám] AS [Eladó cégjegyzék szám],[Szerződés száma],[Megrendelő pt_t_ugyfel_id] FROM pt_v_m_bizonylat_fej LEFT JOIN pt_v_t_ugyfel ON pt_v_t_ugyfel.id=pt_v_m_bizonylat_fej.pt_t_ugyfel_id LEFT JOIN pt_t_cegadatok ON pt_t_cegadatok.id=pt_v_m_bizonylat_fej.pt_t_cegadatok_id WHERE pt_v_m_bizonylat_fej.[id]=" & nPt_m_bizonylat_fej_id & " LIMIT 1", False, Nothing)
        ' Lines come back ordered by Sorrend, which is also the order in which the tetel elements
        ' get their id attribute.
        Dim dt_Tetelek As DataTable = SQL.Sql2DataTable("SELECT [Tétel megnevezés],[Mértékegység],[Mennyiség],[Tétel nettó egységár],[Tétel bruttó egységár],[Tétel nettó érték],[Tétel ÁFA érték],[Tétel bruttó érték],[Megjegyzés],[ÁFA kulcs],[ÁFA neve],[Besorolási szám],[Cikkszám],[Vonalkód] FROM pt_m_bizonylat_tetel WHERE [pt_m_bizonylat_fej_id]=" & nPt_m_bizonylat_fej_id & " ORDER BY [Sorrend]", False, Nothing)
        Dim cXml As String = ""

        '------ Fej adatok -------------------------------
        cXml &= Replace("<?xml version=''1.0'' encoding=''UTF-8''?>", "''", Chr(34)) & vbCrLf
        cXml &= "<!--  Created by ZaldaVik MOST " & Verzio3() & " " & GetBuildDateString() & " -->" & vbCrLf

        ' The root element bizonylat wraps fejlec_adatok, with one element per header column, and
        ' tetel_adatok, with one tetel element per line.
        cXml &= "<bizonylat>" & vbCrLf
        cXml &= "<fejlec_adatok>" & vbCrLf
        ' One element per column of the header row, in the SELECT's column order.
        cXml &= DataRow2XmlString(dt_Fej.Rows(0))
        cXml &= "</fejlec_adatok>" & vbCrLf

        '------- Tétel adatok ------------------------------
        Dim i As Integer    'tétel sorszáma

        cXml &= "<tetel_adatok>" & vbCrLf


        ' i starts at the Integer default 0 and is raised before use, so ids run 1, 2, 3 in
        ' Sorrend order. With no lines, tetel_adatok stays empty.
        For Each drTetel As DataRow In dt_Tetelek.Rows
            i += 1
            ' Replace turns the doubled single quotes into double quotes, so the first line opens
            ' as a tetel element with id="1".
            cXml &= Replace("<tetel id=''" & i & "''>" & vbCrLf, "''", Chr(34))
            cXml &= DataRow2XmlString(drTetel)
            cXml &= "</tetel>"
        Next

        cXml &= "</tetel_adatok>" & vbCrLf
        '------------------------------------------------

        cXml &= "</bizonylat>" & vbCrLf

        Return cXml

    End Function

    ''' <summary>
    ''' Writes a row as a flat list of sibling elements, one per column. The column name passed
    ''' through XmlElemNev becomes the tag, and the value's ToString passed through XmlStr becomes
    ''' the content. DBNull.ToString gives an empty string, so a null column yields an empty element
    ''' such as an empty IBAN.
    ''' </summary>
    Public Function DataRow2XmlString(dt As DataRow) As String
        Dim cXml As String = ""
        For i As Integer = 0 To dt.Table.Columns.Count - 1
            cXml &= "<" & XmlElemNev(dt.Table.Columns(i).ColumnName) & ">"
            cXml &= XmlStr(dt(i).ToString, False)
            cXml &= "</" & XmlElemNev(dt.Table.Columns(i).ColumnName) & ">" & vbCrLf
        Next

        Return cXml

    End Function

    ''' <summary>
    ''' Turns a column name into a tag name by replacing spaces with underscores and dropping
    ''' parentheses and commas, then passes the result through XmlStr. Example: 'Eladó bank neve,
    ''' címe' becomes 'Eladó_bank_neve,_címe' and then 'Eladó_bank_neve_címe'.
    ''' </summary>
    Public Function XmlElemNev(cMezoNeve As String) As String
        'Kialakítja, hogy jó e az XML-ben használni az elem nevét, és ha nem akkor azt átalakítja.
        'Nem lehet az elem neve űrtartalmú pl.

        cMezoNeve = Replace(cMezoNeve, " ", "_")
        cMezoNeve = Replace(cMezoNeve, "(", "")
        cMezoNeve = Replace(cMezoNeve, ")", "")
        cMezoNeve = Replace(cMezoNeve, ",", "")

        XmlElemNev = XmlStr(cMezoNeve, False)
    End Function

    ''' <summary>
    ''' Reads every XML file from the MESSAGES_IN folder of the configured FTP server, turns each
    ''' into an order through XmlFile2Rendeles, and deletes it from the server once handled. Shows a
    ''' summary with the number of new orders and returns True after the loop. It returns False only
    ''' on the three early exits. It has no On Error handler, so FTP or download exceptions reach
    ''' its caller.
    ''' </summary>
    Private Function RendelesekEllenorzeseEsBeolvasasa_EdiPort() As Boolean
        'Beállojuk a ftp server-re, ellenőrizzük a MESSSAGE_IN mappát és beolvassuk az összes XML fájlt ahonnan rendeléseket generálunk.
        'Adatáramlás iránya bejövő.

        'Várjuk meg, hogy az eddig lefutott műveletek értelmes állapotba kerüljenek.
        Dim i As Integer
        ' Waits for a running transaction to finish, polling once a second for up to ten tries,
        ' with i counting the tries. Example: if SQL.lTransactionActive is still true after the
        ' tenth one-second wait, i is 10 and the import returns False without touching the server.
        While SQL.lTransactionActive And i < 10 : i += 1 : Delay(1000, Nothing) : End While
        If i = 10 Then Return False

        'Ha nincs jogosultsága a felhasználónak akkor kilépünk.
        If Not frm_Main_ref.BizonylatMűveletekToolStripMenuItem.Enabled Then
            ' This method closes ref_frm_X_Dolgozom but never opens it, so the caller is expected
            ' to have shown the progress form before calling.
            ref_frm_X_Dolgozom.Close()
            Return False
        End If

        ' SSL is switched on from a stored checkbox value. The server, user and password settings
        ' are read again for each List, Download and DeleteFile call.
        Dim ftps As New cls_FtpClient

        With ftps
            .lEnableSsl = BVal(EgyBeallitasVisszaolvasasaVezerloAlapjan("set_sql_chk_EdiPortSslEnable", 0))
        End With

        ' A Nothing result from List is taken as an empty folder by the check below.
        Dim cFileNevek() As String = ftps.List(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_txt_EdiSzerver", ""), "MESSAGES_IN", EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_txt_EdiFelhasznalo", ""), EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_txt_EdiJelszo", ""), "", False)

        If IsNothing(cFileNevek) Then
            'Ha nincs fájl a mappában akkor rögtön kilépünk.
            pt_MsgBox.MsgBox("Nincs egyetlen fájl sem a(z) MESSAGES_IN mappában az FTP szerveren.", MsgBoxStyle.Information, Nothing)
            RendelesekEllenorzeseEsBeolvasasa_EdiPort = False
            Exit Function
        End If

        Dim cTempFile As String
        Dim lVanAnnyiEAdatbazisban As Boolean
        Dim db As Integer
        Dim nUjRendeluis As Integer = 0

        ' The counter in the progress label counts every listed name, including non-XML ones that
        ' are skipped. Example: with five files where the second is not XML, the label shows 1/5
        ' and then 3/5.
        For db = 0 To cFileNevek.Length - 1

            ' Only names whose extension, after UA, equals .XML are processed; other files stay on
            ' the server untouched.
            If UA(Path.GetExtension(cFileNevek(db)), -1) = ".XML" Then

                ref_frm_X_Dolgozom.Label1.Text = CStr(db + 1) & "/" & cFileNevek.Length & " rendelés feldolgozása, kérem várjon..."
                ' DoEvents, Refresh and DoEvents again let the label repaint while this loop runs
                ' on the UI thread.
                Application.DoEvents()
                ref_frm_X_Dolgozom.Refresh()
                Application.DoEvents()
                ' Download returns the local path of the copy. XmlFile2Rendeles is told to delete
                ' that local copy, and the server copy is deleted below, under the same file name,
                ' only when that call returns True.
                cTempFile = ftps.Download(cFileNevek(db), EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_txt_EdiSzerver", ""), "MESSAGES_IN", EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_txt_EdiFelhasznalo", ""), EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_txt_EdiJelszo", ""))
                lVanAnnyiEAdatbazisban = False
                ' A True result covers both a stored order and a repeated order number, because
                ' XmlFile2Rendeles returns its duplicate flag from its error handler. Duplicates
                ' are therefore removed from the server but not counted. Any other failure returns
                ' False and leaves the file on the server for the next run.
                If XmlFile2Rendeles(cTempFile, lVanAnnyiEAdatbazisban, True) Then
                    If lVanAnnyiEAdatbazisban = False Then nUjRendeluis += 1
                    ftps.DeleteFile(Path.GetFileName(cTempFile), EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_txt_EdiSzerver", ""), "MESSAGES_IN", EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_txt_EdiFelhasznalo", ""), EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_txt_EdiJelszo", ""))
                End If

            End If

        Next

        'Ha elfogynak a rendelés fájlok, akkor itt eldől hogy találtunk e ezek közül új rendelést.
        ref_frm_X_Dolgozom.Close()

        If nUjRendeluis > 0 Then
            pt_MsgBox.MsgBox("Az EDI-n keresztül " & nUjRendeluis & " új rendelés érkezett.", MsgBoxStyle.Information, Nothing)
        Else
            pt_MsgBox.MsgBox("Az EDI-n keresztül nem érkezett új rendelés.", MsgBoxStyle.Information, Nothing)
        End If

        RendelesekEllenorzeseEsBeolvasasa_EdiPort = True

    End Function

    ''' <summary>
    ''' Dispatches on the transport fixed in New. EdiFact, and the -1 left when CegContextSzeged()
    ''' is true, raise error 1, which reaches the caller because this routine has no handler.
    ''' </summary>
    Public Function RendelesekEllenorzeseEsBeolvasasa() As Boolean

        Select Case eEdiKapcsolat

            Case EdiKapcsolat.EdiPort
                Return RendelesekEllenorzeseEsBeolvasasa_EdiPort()

            Case EdiKapcsolat.EdiTel

                Return RendelesekEllenorzeseEsBeolvasasa_EdiTel()

            Case Else
                Err.Raise(1, Nothing, "A beállított EDI kapcsolódásban a rendelések letöltése nem lehetséges.")

        End Select


    End Function

    'EDITEL:

    Public Function RendelesekEllenorzeseEsBeolvasasa_EdiTel(Optional aXmlFileokNevei As String() = Nothing) As Boolean
        'Ellenőrizzük a bejövő rendelések mappáját és beolvassuk az összes XML fájlt ahonnan rendeléseket generálunk.
        'Adatáramlás iránya bejövő.

        On Error GoTo hiba

        ' When the caller passes file names, the method skips the folder checks and does not move
        ' the files afterwards. Otherwise it takes every file in the configured incoming folder,
        ' whatever its extension. Each file gets its own transaction. Files before a failing one
        ' stay committed and moved, while the failing file and all after it are left in place,
        ' because the error handler ends the whole loop.
        Dim lHivoOlvasta As Boolean = False
        If Not IsNothing(aXmlFileokNevei) Then lHivoOlvasta = True

        Dim cXmlForras As String = ""
        ' The folder setting is also quoted in the duplicate-order messages, even when the caller
        ' supplied the files.
        Dim e_b_r_mappa As String = EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_txt_EditelEditel_BeerkezoRendelesekMappa", "")
        If Not lHivoOlvasta Then
            If Strim(e_b_r_mappa, "", False) = "" Then
                Err.Raise(1, Nothing, "Bejövő EDI rendelések mappája nincs beállítva a Fájl / Beállítások / EDI fülön.", 48)
            End If

            If Not Directory.Exists(e_b_r_mappa) Then
                Err.Raise(1, Nothing, "Nem elérhető a Fájl / Beállítások / EDI fülön beállított bejövő rendelések mappa: " & e_b_r_mappa, 48)
            End If

            ' GetFiles returns full paths, which XmlDocument.Load and File.Move below use
            ' directly. An empty folder gives an empty array, UBound is -1, the loop does not run,
            ' and the summary reports 0.
            aXmlFileokNevei = Directory.GetFiles(e_b_r_mappa)
        End If

        Dim db As Integer = 0

        For xsz As Integer = 0 To UBound(aXmlFileokNevei)

            cXmlForras = aXmlFileokNevei(xsz)

            Dim xXmlForras As New XmlDocument
            ' Element access by name returns Nothing for a missing element. Any missing step in
            ' the chains below therefore raises a NullReferenceException, which lands in hiba with
            ' this file's name.
            xXmlForras.Load(cXmlForras)

            ' The buyer code from megrendeles/fejlec/vevo/edikod is matched with ILIKE against
            ' either of the customer's two EDI code columns, and the first matching customer is
            ' used.
            Dim cBuyer As String = xXmlForras("megrendeles")("fejlec")("vevo")("edikod").InnerText
            Dim dt As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_v_t_ugyfel WHERE [EDI kód] ILIKE '" & SqlT(cBuyer, -1, -1) & "' OR [EDI kód fogadáshoz] ILIKE '" & SqlT(cBuyer, -1, -1) & "' LIMIT 1", False, Nothing)
            If dt.Rows.Count = 0 Then Err.Raise(1, Nothing, "Ismeretlen ügyfél, ügyféltörzsben EDI kódot nem találta: " & cBuyer)

            ' An empty currency falls back to the customer's default currency only when the
            ' customer's default currency-and-account id is above 0. Otherwise the empty value
            ' goes into the block lookup below.
            Dim cPenznem As String = xXmlForras("megrendeles")("fejlec")("megrendelesinfo")("penznem").InnerText
            If Strim(cPenznem, "", False) = "" Then
                If dt.Rows(0)("Alapértelmezett pt_t_penznemekesbankszamlak_id") > 0 Then cPenznem = dt.Rows(0)("Alapértelmezett pénznem")
            End If
            ' Orders are numbered in the first unmodified block whose name contains EDITEL and
            ' whose currency matches. The document type id set just below is fixed and not read
            ' from the block.
            Dim dt_t As DataTable = SQL.Sql2DataTable("SELECT [id] FROM pt_t_bizonylat_tombok WHERE [Pénznem] ILIKE '" & SqlT(cPenznem, -1, -1) & "' AND [Tömb elnevezése] ILIKE '%EDITEL%' AND [Módosítva]=FALSE LIMIT 1", False, Nothing)
            If dt_t.Rows.Count = 0 Then Err.Raise(1, Nothing, "Nem található bejövő rendelés tömb, aminek a megnevezése tartalmazza az EDITEL szót és a pénzneme '" & cPenznem & "'.")
            Dim pt_x_bizonylattipus_id As Integer = 5 'Rendelés

            Dim cVevoiRendelesSorszame As String = ""
            Dim cVevoiSzallitasiHely As String = ""
            cVevoiRendelesSorszame = Strim(xXmlForras("megrendeles")("fejlec")("megrendelesinfo")("sorszam").InnerText, "", False)
            cVevoiSzallitasiHely = Strim(xXmlForras("megrendeles")("fejlec")("vevo")("szallitasicim")("szalledikod").InnerText, "", False)
            ' A delivery code sent in the XML must already exist among this customer's delivery
            ' addresses. The same query runs again when the address is copied onto the order.
            If cVevoiSzallitasiHely <> "" Then
                Dim dt_UgyfelSzallitasiCim As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_t_ugyfel_szallitasicim WHERE [pt_t_ugyfel_id]=" & dt.Rows(0)("id") & " " &
                                                                 "AND [EDI kód]='" & SqlT(cVevoiSzallitasiHely, -1, -1) & "' " &
                                                                 "LIMIT 1", False, Nothing)
                If dt_UgyfelSzallitasiCim.Rows.Count = 0 Then
                    Err.Raise(1, Nothing, "Az ügyfél nem rendelkezik a rendelés XML-ben kapott szállítási EDI kóddal: " & cVevoiSzallitasiHely & ". A szállítási címek a Törzsadatok / Ügyfelek / Módosítás / Szállítási címek adatlapon állíthatóak be.")
                End If
            End If

            ' Looks for an earlier order with the same customer order number for this customer,
            ' joined with its delivery address. With a delivery code, an earlier order is rejected
            ' only when its stored delivery code equals the sent one, so the same number to
            ' another address is accepted. Without a delivery code, any earlier order with that
            ' number is rejected. LIMIT 1 makes the comparison use the first matched row only.
            Dim dt_Bizonylat As DataTable = SQL.Sql2DataTable("SELECT pt_m_bizonylat_fej.[id],pt_m_bizonylat_fej_szallitasicim.[EDI kód] FROM pt_m_bizonylat_fej " &
                                                              "LEFT JOIN pt_m_bizonylat_fej_szallitasicim ON pt_m_bizonylat_fej_szallitasicim.[pt_m_bizonylat_fej_id]=pt_m_bizonylat_fej.[id] " &
                                                              "WHERE [Vevői rendelés sorszáma] ILIKE '" & SqlT(cVevoiRendelesSorszame, -1, -1) & "' AND [pt_t_ugyfel_id]=" & dt.Rows(0)("id") & " " &
                                                              "LIMIT 1", False, Nothing)
            If dt_Bizonylat.Rows.Count <> 0 Then
                If cVevoiSzallitasiHely <> "" Then
                    If (Strim(dt_Bizonylat.Rows(0)("EDI kód"), "", False) = cVevoiSzallitasiHely) Then
                        Err.Raise(1, Nothing, "Már volt " & cVevoiRendelesSorszame & " sorszámú és szállítási című rendelés ugyanettől a vevőtől. Ellenőrizni és törölni kell ezt az XML-t a " & e_b_r_mappa & " mappából.")
                    End If
                Else
                    Err.Raise(1, Nothing, "Már volt " & cVevoiRendelesSorszame & " sorszámú rendelés ugyanettől a vevőtől. Ellenőrizni és törölni kell ezt az XML-t a " & e_b_r_mappa & " mappából.")
                End If
            End If


            '------------------------------------------------------------------------------------------------

            SQL.BeginTransaction("Egy bejövő rendelés létrehozása.", IsolationLevel.ReadCommitted, Nothing)
            ' All writes from here go through SQL.Add2Transaction inside the transaction opened
            ' just above, so an error before EndTransaction is rolled back by CancelTransaction in
            ' hiba.
            Dim SQL2 As String = ""
            ' Add2Transaction receives this variable together with the id column name. The
            ' delivery-address and line inserts below rely on it holding the new header's id.
            Dim nUjPt_m_bizonylat_fej_id As Integer = 0
            SQL2 &= "INSERT INTO pt_m_bizonylat_fej SET "
            SQL2 &= "[pt_x_bizonylattipus_id]=" & pt_x_bizonylattipus_id & ","
            ' DateTime.Parse uses the current culture, so kialldatum and teljdatum must be written
            ' in a format that culture accepts; a parse failure goes to hiba.
            Dim dKialldatum As DateTime = DateTime.Parse(xXmlForras("megrendeles")("fejlec")("megrendelesinfo")("kialldatum").InnerText)
            Dim dTeljdatum As DateTime = DateTime.Parse(xXmlForras("megrendeles")("fejlec")("megrendelesinfo")("teljdatum").InnerText)
            ' Kelt is the import time, while the XML issue date is stored as Vevői rendelés dátuma
            ' further down.
            SQL2 &= "[Kelt]='" & SQL.SqlDatum(Now, False, True) & "',"
            SQL2 &= "[Bizonylat megjegyzés]='',"
            SQL2 &= "[pt_t_ugyfel_id]=" & dt.Rows(0)("id") & ","
            SQL2 &= "[Ügyfél neve]='" & SqlT(dt.Rows(0)("Számlázási név"), -1, -1) & "',"
            SQL2 &= "[Ügyfél címe]='" & UgyfelcimeOrszaganakMegfeleloen(dt.Rows(0)("id")) & "',"
            SQL2 &= "[Pénznem]='" & SqlT(cPenznem, -1, -1) & "',"
            Dim nBizonylatNettoErteke As Double = 0
            Dim nBizonylatAfaErteke As Double = 0
            Dim nBizonylatBruttoErteke As Double = 0
            ' The first payment mode whose name contains 'utal' fills the plain, primary and
            ' secondary payment mode columns. It is read with the transaction-aware helper because
            ' the transaction is already open.
            Dim dt_FizModId As DataTable = SQL.Sql2DataTableTranzakcioban("SELECT * FROM pt_t_fizetesimod WHERE [Fizetési mód] ILIKE '%utal%' LIMIT 1")
            If dt_FizModId.Rows.Count = 0 Then Err.Raise(1, Nothing, "Nincs a törzsben olyan fizetési mód melynek nevében szerepelne az 'utal' szó.")
            SQL2 &= "[Fizetési mód]='" & SqlT(dt_FizModId.Rows(0)("Fizetési mód"), -1, -1) & "',"
            SQL2 &= "[pt_t_fizetesimod_id]=" & dt_FizModId.Rows(0)("id") & ","
            SQL2 &= "[Nyelv1]='HUN',"
            SQL2 &= "[Nyelv2]='',"
            SQL2 &= "[pt_t_bizonylat_tombok_id]=" & dt_t.Rows(0)("id") & ","
            ' The serial is 'tmp' followed by TmpSorszam(). KovetkezoBizonylatSorszamKiirasa is
            ' called for this header and block later, before EndTransaction.
            SQL2 &= "[Bizonylat sorszám]='tmp" & TmpSorszam() & "',"
            Dim cBizonylatTargya As String = ""
            ' The user id comes from the first row of the shared table dtPt_v_t_felhasznalo, and
            ' the company id from the shared row drPt_t_cegadatok.
            SQL2 &= "[pt_t_felhasznalo_id]=" & dtPt_v_t_felhasznalo.Rows(0)("id") & ","
            ' cBizonylatTargya is never changed from its empty start, so both subject columns get
            ' an empty text; the RTF one goes through Txt2Rtf and Rtf2Sql.
            SQL2 &= "[Bizonylat tárgya]='" & Rtf2Sql(Txt2Rtf(cBizonylatTargya, True)) & "',"
            SQL2 &= "[Fizetési mód elsődleges]='" & SqlT(dt_FizModId.Rows(0)("Fizetési mód"), -1, -1) & "',"
            SQL2 &= "[Fizetési mód másodlagos]='" & SqlT(dt_FizModId.Rows(0)("Fizetési mód"), -1, -1) & "',"
            SQL2 &= "[pt_t_cegadatok_id]=" & drPt_t_cegadatok("id") & ","
            SQL2 &= "[Ügyfél adószám]='" & SqlT(dt.Rows(0)("Adószám"), -1, -1) & "',"
            SQL2 &= "[Kapcsolattartó neve]='" & SqlT(dt.Rows(0)("Kapcsolattartó neve"), -1, -1) & "',"
            SQL2 &= "[Bizonylat tárgya szöveg]='" & SqlT(cBizonylatTargya, -1, -1) & "',"
            ' The deadline is set to seven days after the import, not to a date from the XML.
            SQL2 &= "[Határidő]='" & SQL.SqlDatum(Now.AddDays((7)), False, False) & "',"
            SQL2 &= "[Ügyfél település]='" & SqlT(dt.Rows(0)("Számlázási település"), -1, -1) & "',"
            SQL2 &= "[Ügyfél irányítószám]='" & SqlT(dt.Rows(0)("Számlázási irányítószám"), -1, -1) & "',"
            SQL2 &= "[Vevői rendelés sorszáma]='" & SqlT(cVevoiRendelesSorszame, -1, -1) & "',"
            SQL2 &= "[Vevői rendelés dátuma]='" & SQL.SqlDatum(dKialldatum, False, True) & "',"

            SQL2 &= "[Ügyfél ország]='" & SqlT(dt.Rows(0)("Számlázási ország"), -1, -1) & "',"
            SQL2 &= "[Ügyfél email]='" & SqlT(dt.Rows(0)("Email"), -1, -1) & "',"
            SQL2 &= "[Ügyfél telefon]='" & SqlT(dt.Rows(0)("Telefon"), -1, -1) & "',"
            ' This last column has no trailing comma, so adding a column after it needs a comma
            ' added here.
            SQL2 &= "[Ügyfél cím]='" & SqlT(dt.Rows(0)("Számlázási cím"), -1, -1) & "' "

            SQL.Add2Transaction(SQL2, nUjPt_m_bizonylat_fej_id, -1, False, "id")

            Dim dt_Sziv As DataTable
            ' Copies the customer's delivery address that has this EDI code into an address row
            ' owned by the order. Later edits to the customer's address list do not change the
            ' stored values.
            If cVevoiSzallitasiHely <> "" Then
                dt_Sziv = SQL.Sql2DataTable("SELECT * FROM pt_t_ugyfel_szallitasicim WHERE [pt_t_ugyfel_id]=" & dt.Rows(0)("id") & " " &
                                                                 "AND [EDI kód]='" & SqlT(cVevoiSzallitasiHely, -1, -1) & "' " &
                                                                 "LIMIT 1", False, Nothing)
                SQL.Add2Transaction("INSERT INTO pt_m_bizonylat_fej_szallitasicim " &
                                    "SET [pt_m_bizonylat_fej_id]=" & nUjPt_m_bizonylat_fej_id & "," &
                                    "[Ország]='" & SqlT(dt_Sziv.Rows(0)("Ország"), -1, -1) & "'," &
                                    "[Név]='" & SqlT(dt_Sziv.Rows(0)("Név"), -1, -1) & "'," &
                                    "[Helység]='" & SqlT(dt_Sziv.Rows(0)("Helység"), -1, -1) & "'," &
                                    "[Irányítószám]='" & SqlT(dt_Sziv.Rows(0)("Irányítószám"), -1, -1) & "'," &
                                    "[Cím]='" & SqlT(dt_Sziv.Rows(0)("Cím"), -1, -1) & "'," &
                                    "[EDI kód]='" & SqlT(dt_Sziv.Rows(0)("EDI kód"), -1, -1) & "'", -1, -1, False, "id")
            End If

            'Tételek feltöltése:
            Dim d_mgr_tgs As XmlNodeList = xXmlForras("megrendeles")("tetelek").GetElementsByTagName("tetel")
            Dim cRendeltCikkszamok As String = ""
            ' Each tetel element becomes one order line, with Sorrend numbered from 1 in XML
            ' order.
            For c As Integer = 0 To d_mgr_tgs.Count - 1

                ' The product is found by LIKE on its EDI code against termekkod. An unknown code
                ' raises, and because the transaction is open, hiba rolls back this order's header
                ' and its earlier lines.
                Dim dt_Tetel As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_v_t_tetel WHERE [EDI kód] LIKE '" & SqlT(d_mgr_tgs.Item(c)("termekkod").InnerText, -1, -1) & "' LIMIT 1", False, Nothing)
                If dt_Tetel.Rows.Count = 0 Then Err.Raise(1, Nothing, "Tételtörzsben nem található ez az EDI kód: " & d_mgr_tgs.Item(c)("termekkod").InnerText)
                Dim SQL3 As String = ""
                SQL3 &= "INSERT INTO pt_m_bizonylat_tetel SET "
                SQL3 &= "[pt_m_bizonylat_fej_id]=" & nUjPt_m_bizonylat_fej_id & ","
                SQL3 &= "[pt_t_tetel_id]=" & dt_Tetel.Rows(0)("id") & ","
                SQL3 &= "[Tétel megnevezés]='" & SqlT(dt_Tetel.Rows(0)("Megnevezés"), -1, -1) & "',"
                SQL3 &= "[Tétel megnevezés elsődleges]='" & SqlT(dt_Tetel.Rows(0)("Megnevezés"), -1, -1) & "',"
                SQL3 &= "[Tétel megnevezés másodlagos]='" & SqlT(dt_Tetel.Rows(0)("Megnevezés"), -1, -1) & "',"

                ' The unit is stored as Darab in all three unit columns whatever the product's own
                ' unit, while the unit id below still comes from the product.
                SQL3 &= "[Mértékegység]='Darab',"
                SQL3 &= "[Mértékegység elsődleges]='Darab',"
                SQL3 &= "[Mértékegység másodlagos]='Darab',"
                ' A zero or missing net unit price is replaced by UgyfelEgyediNettoAra for this
                ' customer, product and currency.
                Dim nEgysegarNetto As Double = Sval(d_mgr_tgs.Item(c)("nettoegysegar").InnerText)
                If nEgysegarNetto = 0 Then nEgysegarNetto = UgyfelEgyediNettoAra(dt.Rows(0)("id"), dt_Tetel.Rows(0)("id"), cPenznem)
                Dim nEgysegarBrutto As Double = Brutto(nEgysegarNetto, dt_Tetel.Rows(0)("ÁFA kulcs"))
                Dim nMennyisegElsodleges As Double = Sval(d_mgr_tgs.Item(c)("menny").InnerText)
                SQL3 &= "[Mennyiség]=" & SqlSzam(nMennyisegElsodleges, False) & ","
                SQL3 &= "[Tétel nettó egységár]=" & SqlSzam(nEgysegarNetto, False) & ","
                SQL3 &= "[Tétel bruttó egységár]=" & SqlSzam(nEgysegarBrutto, False) & ","
                ' Line values: net equals unit net times quantity, VAT comes from Afa on that net,
                ' and gross is net plus VAT. Example: a unit net of 200 and a quantity of 3 give a
                ' net of 600; if Afa returns 162 at rate 27, the gross is 762.
                Dim nTetelNettoErteke As Double = nEgysegarNetto * nMennyisegElsodleges
                Dim nTetelAfaErteke As Double = Afa(nTetelNettoErteke, dt_Tetel.Rows(0)("ÁFA kulcs"))
                Dim nTetelBruttoErteke As Double = nTetelNettoErteke + nTetelAfaErteke
                SQL3 &= "[Tétel nettó érték]=" & SqlSzam(nTetelNettoErteke, False) & ","
                SQL3 &= "[Tétel ÁFA érték]=" & SqlSzam(nTetelAfaErteke, False) & ","
                SQL3 &= "[Tétel bruttó érték]=" & SqlSzam(nTetelBruttoErteke, False) & ","
                SQL3 = SQL3 & "[ÁFA kulcs]=" & SqlSzam(dt_Tetel.Rows(0)("ÁFA kulcs"), False) & ","
                SQL3 = SQL3 & "[ÁFA neve]='" & SqlT(dt_Tetel.Rows(0)("ÁFA neve"), -1, -1) & "',"

                SQL3 = SQL3 & "[ÁFA neve elsődleges]='" & SqlT(dt_Tetel.Rows(0)("ÁFA neve"), -1, -1) & "',"
                SQL3 = SQL3 & "[ÁFA neve másodlagos]='" & SqlT(dt_Tetel.Rows(0)("ÁFA neve"), -1, -1) & "',"
                SQL3 = SQL3 & "[Sorrend]=" & SqlSzam(c + 1, False) & ","
                SQL3 &= "[pt_t_mennyisegiegyseg_id]=" & dt_Tetel.Rows(0)("pt_t_mennyisegiegyseg_id") & ","
                SQL3 &= "[pt_t_afakulcs_id]=" & dt_Tetel.Rows(0)("pt_t_afakulcs_id") & ""

                Dim nPt_m_bizonylat_tetel_id As Integer = 0
                SQL.Add2Transaction(SQL3, nPt_m_bizonylat_tetel_id, -1, False, "id")
            Next

            ' BizonylatNettoAfaBruttoErteke is called for the new header with True as its last
            ' argument, and its three output values stay local to this method. XmlFile2Rendeles
            ' instead passes False and writes the totals itself with an UPDATE.
            Dim nBizonylatNettoErtek As Double = 0
            Dim nBizonylatAfaErtek As Double = 0
            Dim nBizonylatord As Double = 0
            BizonylatNettoAfaBruttoErteke(nUjPt_m_bizonylat_fej_id, nBizonylatNettoErtek, nBizonylatAfaErtek, nBizonylatord, True)
            KovetkezoBizonylatSorszamKiirasa(dt_t.Rows(0)("id"), nUjPt_m_bizonylat_fej_id, DateTime.MinValue)

            ' The file is moved only when EndTransaction reports success; db is incremented either
            ' way.
            If SQL.EndTransaction() Then
                If Not lHivoOlvasta Then
                    ' Áthelyezzük a feldolgozott fájlokat tartalmazó mappába.
                    Dim cZmk As String = e_b_r_mappa & "\FELDOLGOZOTT"
                    If Not Directory.Exists(cZmk) Then Directory.CreateDirectory(cZmk)
                    File.Move(cXmlForras, cZmk & "\" & Path.GetFileName(cXmlForras))
                End If
            End If

            db += 1

        Next

        ' db counts the files that went through the loop. The message appears only once, after the
        ' last file.
        pt_MsgBox.MsgBox("Rendelések felolvasása lefutott, összesen " & db & " rendelés lett beolvasva.", MsgBoxStyle.Information, Nothing)

        RendelesekEllenorzeseEsBeolvasasa_EdiTel = True
        Exit Function

hiba:
        ' Only a transaction that is still open is cancelled, so orders committed for earlier
        ' files stay. cXmlForras names the file that was being processed when the error occurred.
        If SQL.lTransactionActive Then SQL.CancelTransaction()
        HibaUz("EDI rendelések felolvasása közben hiba történt. XML fájl neve: '" & cXmlForras & "'", Err.GetException(), False, True, False, "")
        RendelesekEllenorzeseEsBeolvasasa_EdiTel = False
    End Function

    ''' <summary>
    ''' Turns one order XML file into an order header, an optional delivery address and lines,
    ''' inside one transaction. The raw text is first logged in pt_edi_naplo as unsuccessful, and
    ''' the same transaction then marks that log row successful and links it to the new header.
    ''' Returns the EndTransaction result on success. On any error it rolls back and returns
    ''' lMarFelVanDolgozvaEzSorszam, which is True only for a repeated order number.
    ''' </summary>
    Public Function XmlFile2Rendeles(cXmlFileNeve As String, ByRef lMarFelVanDolgozvaEzSorszam As Boolean, Optional lForrasXmlFileTorlese As Boolean = True) As Boolean
        'Bemenő érték egy XML fájl amely rendelést tartalmaz.

        On Error GoTo hiba

        ' Reset here so that a caller reusing one variable never sees the flag left by a previous
        ' file.
        lMarFelVanDolgozvaEzSorszam = False

        ' Vevo holds the parsed dates, order number and lines in memory until the validation below
        ' has passed and the inserts are built.
        Dim Vevo As cls_WebesAdatatvetel.EgeszBizonylat
        ' These three stay 0 until BizonylatNettoAfaBruttoErteke fills them near the end. The
        ' header INSERT writes the zeros, and the later UPDATE replaces them.
        Dim nBizonylatNettoErtek As Double
        Dim nBizonylatAfaErtek As Double
        Dim nBizonylatBruttoErtek As Double

        ' Stays 0 unless the invoicee becomes the customer; then it holds the buyer's id. It is
        ' stored as Megrendelő pt_t_ugyfel_id, which Bizonylat2Xml_v2 compares with 0.
        Dim nPt_t_ugyfel_id As Integer = 0
        Dim cSenderGln As String = ""
        Dim BuyerGln As String = ""
        Dim cVatNumber As String = ""
        Dim cDeliveryParty_GLN As String = ""

        ' The file is read whole as text, with StreamReader's default UTF-8 handling. Every value
        ' below is cut out of this string by XmlErtek rather than parsed as XML.
        Dim f As New StreamReader(cXmlFileNeve)
        Vevo.SzamlaParameterek.cRendelesSorszama = ""
        Vevo.Tetelek = Nothing
        Dim cValue As String
        Dim dt_Vevo As DataTable = Nothing
        Dim dt_Buyer As DataTable = Nothing
        Dim dt_Vevo2 As DataTable = Nothing
        Dim dt_UgyfelSzallitasiCim As DataTable = Nothing
        Dim dt_Penznem As DataTable = Nothing
        Dim dt_t_Tetel As DataTable = Nothing

        Dim cAnyagok As String = f.ReadToEnd
        f.Close()

        Dim nId As Integer = 0
        ' Logs the raw file with Sikeres FALSE before any check and outside the transaction, so
        ' even a failing file leaves a log row. The UPDATE near the end relies on nId holding the
        ' id of this row.
        SQL.Sql2Execute("INSERT INTO pt_edi_naplo SET [Dokumentum]='ORDERS',[pt_m_bizonylat_fej_id]=0,[Fájl tartalma]='" & SqlT(cAnyagok, -1, -1) & "',[Sikeres]=FALSE", nId <> 0, nId, True, 60, -1, "", "id")

        ' Each XmlErtek call without an index returns the text between the first matching opening
        ' and closing tags, or an empty string when the tag is missing.
        cSenderGln = XmlErtek(cAnyagok, "Sender_GLN", -1)
        BuyerGln = XmlErtek(cAnyagok, "Buyer_GLN", -1)
        cVatNumber = XmlErtek(cAnyagok, "Buyer_VATNum", -1)
        cDeliveryParty_GLN = XmlErtek(cAnyagok, "DeliveryParty_GLN", -1)


        ' The buyer is looked up first by the buyer VAT number against either tax number column.
        ' When that yields no row, it is looked up by Buyer_GLN against the EDI code. dt_Buyer is
        ' still Nothing here when no VAT number was sent, and the GLN query then runs because
        ' RowCountInDt reports 0.
        If Strim(cVatNumber, "", False) <> "" Then
            dt_Buyer = SQL.Sql2DataTable("SELECT * FROM pt_v_t_ugyfel WHERE [Adószám]='" & SqlT(cVatNumber, -1, -1) & "' OR [Adószám közösségi]='" & SqlT(cVatNumber, -1, -1) & "' LIMIT 1", False, Nothing)
        End If

        If SQL.RowCountInDt(dt_Buyer) = 0 Then dt_Buyer = SQL.Sql2DataTable("SELECT * FROM pt_v_t_ugyfel WHERE [EDI kód]='" & SqlT(BuyerGln, -1, -1) & "' LIMIT 1", False, Nothing)
        If dt_Buyer.Rows.Count = 0 Then
            Err.Raise(1, Nothing, "A beérkező rendelés ügyfele sem Buyer_VATNum (" & cVatNumber & ") és Buyer_GLN (" & BuyerGln & ") adattal nem szerepel az ügyfél törzsben.")
        End If

        ' An Invoicee_GLN, when present, must match some customer's EDI code, or error 1 is
        ' raised.
        If Strim(XmlErtek(cAnyagok, "Invoicee_GLN"), "", False) <> "" Then
            dt_Vevo2 = SQL.Sql2DataTable("SELECT * FROM pt_v_t_ugyfel WHERE [EDI kód]='" & SqlT(Strim(XmlErtek(cAnyagok, "Invoicee_GLN"), "", False), -1, -1) & "' LIMIT 1", False, Nothing)
            If dt_Vevo2.Rows.Count = 0 Then
                Err.Raise(1, Nothing, "A beérkező rendelést számlafizetője (Invoicee_GLN) nem szerepel az ügyfél törzsben ezzel az EDI kóddal: " & Strim(XmlErtek(cAnyagok, "Invoicee_GLN"), "", False))
            End If
        End If

        ' When an invoicee row was found and GlnKodAlza is false for the sender's GLN, the
        ' invoicee becomes the document's customer and the buyer's id is kept as the ordering
        ' customer. In every other case the buyer is the customer and the ordering id stays 0.
        If Not IsNothing(dt_Vevo2) AndAlso dt_Vevo2.Rows.Count = 1 AndAlso Not GlnKodAlza(cSenderGln) Then
            dt_Vevo = dt_Vevo2
            nPt_t_ugyfel_id = dt_Buyer.Rows(0)("id")
        Else
            dt_Vevo = dt_Buyer
        End If

        If IsNothing(dt_Vevo) Then
            Err.Raise(1, Nothing, "Nem sikerült a bizonylat vevőjének a megállapítása mert nincs BUYER és INVOICEE adat sem.")
        End If

        ' A delivery GLN must exist in the delivery address table. The lookup is not limited to
        ' the chosen customer, and the first matching row is copied onto the order.
        If Strim(cDeliveryParty_GLN, "", False) <> "" Then
            dt_UgyfelSzallitasiCim = SQL.Sql2DataTable("SELECT * FROM pt_t_ugyfel_szallitasicim WHERE [EDI kód]='" & SqlT(cDeliveryParty_GLN, -1, -1) & "' LIMIT 1", False, Nothing)
            If dt_UgyfelSzallitasiCim.Rows.Count = 0 Then
                Err.Raise(1, Nothing, "A beérkező rendelést szállítási cím DeliveryParty_GLN nem szerepel az ügyfél szállítási címek törzsben ezzel az EDI kóddal: " & cDeliveryParty_GLN)
            End If
        End If

        '----------------------------------------------------

        cValue = XmlErtek(cAnyagok, "CreationTime")
        ' CreationTime is split into its first 10 and last 8 characters, so a value shaped like
        ' yyyy-MM-ddTHH:mm:ss yields the date part and the HH:mm:ss part.
        Vevo.SzamlaParameterek.dKelt = Str2DateTime(SLeft(cValue, 10), SRight(cValue, 8))

        'VEVŐVEL EGYEDI:
        '----------------------------------------------------
        Vevo.SzamlaParameterek.cRendelesSorszama = XmlErtek(cAnyagok, "PurchaseOrderNumber")

        ' The repeat check runs only when an order number was sent. It requires the same customer,
        ' the same number compared with ILIKE, and a stored delivery EDI code equal to
        ' DeliveryParty_GLN. An earlier order with the same number for the same customer therefore
        ' counts only when the delivery code also matches.
        If Strim(Vevo.SzamlaParameterek.cRendelesSorszama, "", False) <> "" Then
            Dim dt As DataTable = SQL.Sql2DataTable("SELECT pt_m_bizonylat_fej.[Kelt] FROM pt_m_bizonylat_fej " &
                                                    "LEFT JOIN pt_m_bizonylat_fej_szallitasicim ON pt_m_bizonylat_fej_szallitasicim.[pt_m_bizonylat_fej_id]=pt_m_bizonylat_fej.[id] " &
                                                    "WHERE pt_m_bizonylat_fej.[pt_t_ugyfel_id]=" & dt_Vevo.Rows(0)("id") & " " &
                                                    "AND pt_m_bizonylat_fej.[Vevői rendelés sorszáma] ILIKE '" & SqlT(Strim(Vevo.SzamlaParameterek.cRendelesSorszama, "", False), -1, -1) & "' " &
                                                    "AND pt_m_bizonylat_fej_szallitasicim.[EDI kód]='" & SqlT(cDeliveryParty_GLN, -1, -1) & "' " &
                                                    "LIMIT 1", False, Nothing)
            If dt.Rows.Count = 1 Then
                ' Setting the flag before raising makes the error handler return True, so the
                ' EdiPort caller deletes the file from the server without counting it as new.
                lMarFelVanDolgozvaEzSorszam = True
                Dim cHiba As String = "A beérkező rendelés sorszáma (PurchaseOrderNumber) nem egyedi. Már érkezett " & Strim(Vevo.SzamlaParameterek.cRendelesSorszama, "", False) & " sorszámú rendelés " & Format(dt.Rows(0)("Kelt"), "yyyy.MM.dd") & " kelt értékkel azonos ügyfél és szállítási címre."
                Err.Raise(1, Nothing, cHiba)
            End If
        End If
        '----------------------------------------------

        cValue = XmlErtek(cAnyagok, "DeliveryDate")
        ' The delivery deadline is DeliveryDate, else Earliest_DeliveryDate, else the current
        ' time, and a Latest_DeliveryDate, when present, overrides all of these. Only the first 10
        ' characters are used, at 00:00. Example: with no DeliveryDate and both Earliest and
        ' Latest given, the deadline is the Latest date.
        If cValue.Trim = "" Then cValue = XmlErtek(cAnyagok, "Earliest_DeliveryDate")
        If cValue <> "" Then
            Vevo.SzamlaParameterek.dSzallitasiHatarido = Str2DateTime(SLeft(cValue, 10), "00:00")
        Else
            Vevo.SzamlaParameterek.dSzallitasiHatarido = Now
        End If
        cValue = XmlErtek(cAnyagok, "Latest_DeliveryDate")
        If cValue <> "" Then Vevo.SzamlaParameterek.dSzallitasiHatarido = Str2DateTime(SLeft(cValue, 10), "00:00")

        ' EDI KODUNK ELLENŐRZÉSE:
        cValue = XmlErtek(cAnyagok, "Supplier_GLN")
        ' Supplier_GLN must equal the company's own EDI code after Strim, so an order addressed to
        ' another supplier code is rejected.
        If Strim(drPt_t_cegadatok("EDI kód"), "", False) <> cValue Then
            Err.Raise(1, Nothing, "A beérkezett rendelésben a Supplier_GLN kódja (ami=" & cValue & ") nem azonos a cégadatokban beállított (ami=" & Strim(drPt_t_cegadatok("EDI kód"), "", False) & ") EDI kóddal.")
        End If

        ' Deviza kód:

        cValue = XmlErtek(cAnyagok, "Currency")
        ' An empty Currency becomes the Pénznem of the default currency row, or HUF when no
        ' default row exists. Either value must then exist in the currency table.
        If Trim(cValue) = "" Then
            cValue = "HUF"
            Dim dt_penzn As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_t_penznemekesbankszamlak WHERE [Alapértelmezett]=TRUE LIMIT 1", False, Nothing)
            If dt_penzn.Rows.Count = 1 Then cValue = Trim(dt_penzn.Rows(0)("Pénznem"))
        End If

        dt_Penznem = SQL.Sql2DataTable("SELECT * FROM pt_t_penznemekesbankszamlak WHERE [Pénznem]='" & SqlT(cValue, -1, -1) & "' LIMIT 1", False, Nothing)
        If dt_Penznem.Rows.Count = 0 Then
            Err.Raise(1, Nothing, "A beérkezett rendelésben a pénznem ismeretlen: " & cValue)
        End If

        '----------------------------------------------------
        Dim nTetelekSzama As Integer = InStrCount(cAnyagok, "<Item>", 0, 0)

        ReDim Vevo.Tetelek(nTetelekSzama - 1)

        Dim cITEMGIgln As String
        ' The nth Item's values are read with index n, which makes XmlErtek skip the first n
        ' closing tags of that field. Each Item is therefore expected to carry every field read
        ' here, because the nth occurrence of a field is paired with the nth Item.
        For nItemSorszam As Integer = 0 To nTetelekSzama - 1
            cITEMGIgln = XmlErtek(cAnyagok, "Item_GLN", nItemSorszam)
            ' The product must match exactly one row by EDI code. Only its id is kept here, and
            ' the full row is read again by id when the line is written.
            dt_t_Tetel = SQL.Sql2DataTable("SELECT [id] FROM pt_t_tetel WHERE [EDI kód]='" & SqlT(cITEMGIgln, -1, -1) & "' LIMIT 1", False, Nothing)

            If Not dt_t_Tetel.Rows.Count = 1 Then
                Err.Raise(1, Nothing, "Ismeretlen tétel EDI kód (Item_GLN) a megrendelésben: " & cITEMGIgln)
            End If

            Vevo.Tetelek(nItemSorszam).nPt_t_tetel_id = dt_t_Tetel.Rows(0)("id")
            Vevo.Tetelek(nItemSorszam).cCikkszam = XmlErtek(cAnyagok, "ArticleNum_bySupplier", nItemSorszam)
            Vevo.Tetelek(nItemSorszam).cVevoOldaliCikkszam = XmlErtek(cAnyagok, "ArticleNum_byBuyer", nItemSorszam)
            Vevo.Tetelek(nItemSorszam).cMegjegyzes = XmlErtek(cAnyagok, "ProductDescription", nItemSorszam)
            Vevo.Tetelek(nItemSorszam).nMennyiseg = Sval(XmlErtek(cAnyagok, "Quantity", nItemSorszam))
            Vevo.Tetelek(nItemSorszam).nEgysegarNetto = Sval(XmlErtek(cAnyagok, "NetPrice_PerQuantityUnit", nItemSorszam))
            ' A zero price is replaced by the customer-specific net price in the order's currency.
            If Sval(Vevo.Tetelek(nItemSorszam).nEgysegarNetto) = 0 Then
                Vevo.Tetelek(nItemSorszam).nEgysegarNetto = UgyfelEgyediNettoAra(dt_Vevo.Rows(0)("id"), dt_t_Tetel.Rows(0)("id"), dt_Penznem.Rows(0)("Pénznem"))
            End If
        Next

        'Új rendelés beolvasása:
        If lForrasXmlFileTorlese Then
            ' The local source file is deleted here, before the transaction starts. In the EdiPort
            ' flow the server copy stays until this method returns True.
            File.Delete(cXmlFileNeve)
        End If

        ' The order block must be active, unmodified, of the order document type and in the
        ' order's currency.
        Dim dt_bizt As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_t_bizonylat_tombok WHERE [pt_x_bizonylattipus_id]=" & eBizonylatTipus.Rendeles & " AND [Pénznem]='" & SqlT(dt_Penznem.Rows(0)("Pénznem"), -1, -1) & "' AND [Aktív]=TRUE AND [Módosítva]=FALSE LIMIT 1", False, Nothing)
        If Not dt_bizt.Rows.Count = 1 Then
            Err.Raise(1, Nothing, "Nincs rendelés tömb létrehozva " & dt_Penznem.Rows(0)("Pénznem") & " pénznemhez.")
        End If

        SQL.BeginTransaction("Új bejövő EDI rendelés ...", IsolationLevel.ReadCommitted, Nothing)
        ' A random eight-digit number used for both the tmp serial and the Sorszám column.
        ' KovetkezoBizonylatSorszamKiirasa is then called for this header in the same transaction.
        Dim ccs As Integer = VeletlenSzam(11111111, 99999999)

        Dim SQL2 As String = ""
        ' Header values come from the chosen customer row dt_Vevo. The payment deadline is the
        ' delivery deadline plus the customer's default payment days: a delivery deadline 10 days
        ' out and 8 default days give 18 days out. The three totals are still 0 here.
        SQL2 = SQL2 & "INSERT INTO pt_m_bizonylat_fej " &
            "SET [tmp]=TRUE," &
            "[Bizonylat sorszám]='tmp" & ccs & "'," &
            "[Bizonylat tárgya szöveg]='" & SqlT(pt_dic.x("EDI megrendelés"), -1, -1) & "'," &
            "[Sorszám]=" & SqlSzam(ccs, False) & "," &
            "[pt_x_bizonylattipus_id]=" & eBizonylatTipus.Rendeles & "," &
            "[pt_t_fizetesimod_id]=" & Sval(dt_Vevo.Rows(0)("Alapértelmezett fizetési mód id")) & "," &
            "[Fizetési mód]='" & SqlT(dt_Vevo.Rows(0)("Alapértelmezett fizetési mód"), -1, -1) & "'," &
            "[Kelt]='" & SQL.SqlDatum(Vevo.SzamlaParameterek.dKelt, False, True) & "'," &
            "[pt_t_ugyfel_id]=" & dt_Vevo.Rows(0)("id") & "," &
            "[Megrendelő pt_t_ugyfel_id]=" & nPt_t_ugyfel_id & "," &
            "[Ügyfél neve]='" & SqlT(dt_Vevo.Rows(0)("Számlázási név"), -1, -1) & "'," &
            "[Ügyfél címe]='" & SqlT(dt_Vevo.Rows(0)("Számlázási cím"), -1, -1) & "'," &
            "[Pénznem]='" & SqlT(dt_Penznem.Rows(0)("Pénznem"), -1, -1) & "'," &
            "[Bizonylat nettó érték]=" & SqlSzam(nBizonylatNettoErtek, False) & "," &
            "[Bizonylat ÁFA érték]=" & SqlSzam(nBizonylatAfaErtek, False) & "," &
            "[Bizonylat bruttó érték]=" & SqlSzam(nBizonylatBruttoErtek, False) & "," &
            "[Tizedesek használata]=" & IIf(dt_Penznem.Rows(0)("Tizedesek használata"), "TRUE", "FALSE") & "," &
            "[Nyelv1]='HUN'," &
            "[Nyelv2]=''," &
            "[pt_t_bizonylat_tombok_id]=" & dt_bizt.Rows(0)("id") & "," &
            "[pt_t_felhasznalo_id]=" & dtPt_v_t_felhasznalo.Rows(0)("id") & "," &
            "[pt_t_cegadatok_id]=" & drPt_t_cegadatok("id") & "," &
            "[Ügyfél adószám]='" & SqlT(dt_Vevo.Rows(0)("Adószám"), -1, -1) & "'," &
            "[Ügyfél adószám közösségi]='" & SqlT(dt_Vevo.Rows(0)("Adószám közösségi"), -1, -1) & "'," &
            "[Kapcsolattartó neve]='" & SqlT(dt_Vevo.Rows(0)("Kapcsolattartó neve"), -1, -1) & "'," &
            "[Ügyfélkód]='" & SqlT(dt_Vevo.Rows(0)("Ügyfélkód"), -1, -1) & "'," &
            "[Aláírásra és bélyegzésre legyen hely]=" & IIf(dt_bizt.Rows(0)("Aláírásra és bélyegzésre legyen hely"), "TRUE", "FALSE") & "," &
            "[pt_t_bizonylat_tombok_eid]=" & dt_bizt.Rows(0)("eid") & "," &
            "[Határidő]='" & SQL.SqlDatum(Vevo.SzamlaParameterek.dSzallitasiHatarido, False, False) & "'," &
            "[Fizetési határidő]='" & SQL.SqlDatum(Vevo.SzamlaParameterek.dSzallitasiHatarido.AddDays(dt_Vevo.Rows(0)("Alapértelmezett fizetési határidő napokban")), False, False) & "'," &
            "[Ügyfél település]='" & SqlT(dt_Vevo.Rows(0)("Számlázási település"), -1, -1) & "'," &
            "[Ügyfél irányítószám]='" & SqlT(dt_Vevo.Rows(0)("Számlázási irányítószám"), -1, -1) & "'," &
            "[Ügyfél EDI kód]='" & SqlT(dt_Vevo.Rows(0)("EDI kód"), -1, -1) & "'," &
            "[Vevői rendelés sorszáma]='" & SqlT(Vevo.SzamlaParameterek.cRendelesSorszama, -1, -1) & "'," &
            "[Vevői rendelés dátuma]='" & SQL.SqlDatum(Vevo.SzamlaParameterek.dKelt, False, False) & "'," &
            "[Ügyfél ország]='" & SqlT(dt_Vevo.Rows(0)("Számlázási ország"), -1, -1) & "'"

        Dim nPt_m_bizonylat_fej_id As Integer = 0
        SQL.Add2Transaction(SQL2, nPt_m_bizonylat_fej_id, -1, False, "id")
        ' Records the new header id on the instance once Add2Transaction has filled
        ' nPt_m_bizonylat_fej_id.
        nBeolvasottUjRendeles_Pt_m_bizonylat_fej_id = nPt_m_bizonylat_fej_id

        ' dt_UgyfelSzallitasiCim was filled and checked whenever DeliveryParty_GLN is non-empty,
        ' so Rows(0) exists here.
        If Strim(cDeliveryParty_GLN, "", False) <> "" Then
            SQL.Add2Transaction("INSERT INTO pt_m_bizonylat_fej_szallitasicim SET [pt_m_bizonylat_fej_id]=" & nPt_m_bizonylat_fej_id & "," &
                                "[Ország]='" & SqlT(dt_UgyfelSzallitasiCim.Rows(0)("Ország"), -1, -1) & "'," &
                                "[Név]='" & SqlT(dt_UgyfelSzallitasiCim.Rows(0)("Név"), -1, -1) & "'," &
                                "[Helység]='" & SqlT(dt_UgyfelSzallitasiCim.Rows(0)("Helység"), -1, -1) & "'," &
                                "[Irányítószám]='" & SqlT(dt_UgyfelSzallitasiCim.Rows(0)("Irányítószám"), -1, -1) & "'," &
                                "[Cím]='" & SqlT(dt_UgyfelSzallitasiCim.Rows(0)("Cím"), -1, -1) & "'," &
                                "[EDI kód]='" & SqlT(dt_UgyfelSzallitasiCim.Rows(0)("EDI kód"), -1, -1) & "'", -1, -1, False, "id")
        End If

        ' Each parsed line is written with the product's name, unit, VAT data, codes and barcode,
        ' read again by id. The secondary name, unit and VAT-name columns are left empty. Example:
        ' a quantity of 4 at a net price of 250 stores a net value of 1000, with VAT and gross
        ' taken from Afa and Brutto on that 1000.
        For nItemSorszam As Integer = 0 To Vevo.Tetelek.Count - 1

            dt_t_Tetel = SQL.Sql2DataTable("SELECT * FROM pt_v_t_tetel WHERE [id]=" & Vevo.Tetelek(nItemSorszam).nPt_t_tetel_id & " LIMIT 1", False, Nothing)

            SQL.Add2Transaction("INSERT INTO pt_m_bizonylat_tetel " &
                    "SET " &
                    "[pt_m_bizonylat_fej_id]=" & nPt_m_bizonylat_fej_id & "," &
                    "[pt_t_tetel_id]=" & Vevo.Tetelek(nItemSorszam).nPt_t_tetel_id & "," &
                    "[Tétel megnevezés]='" & SqlT(dt_t_Tetel.Rows(0)("Megnevezés"), -1, -1) & "'," &
                    "[Tétel megnevezés elsődleges]='" & SqlT(dt_t_Tetel.Rows(0)("Megnevezés"), -1, -1) & "'," &
                    "[Tétel megnevezés másodlagos]=''," &
                    "[Megjegyzés]='" & SqlT(Vevo.Tetelek(nItemSorszam).cMegjegyzes, -1, -1) & "'," &
                    "[Mértékegység]='" & SqlT(dt_t_Tetel.Rows(0)("Mértékegység"), -1, -1) & "'," &
                    "[Mértékegység elsődleges]='" & SqlT(dt_t_Tetel.Rows(0)("Mértékegység"), -1, -1) & "'," &
                    "[Mértékegység másodlagos]=''," &
                    "[Mennyiség]=" & SqlSzam(Vevo.Tetelek(nItemSorszam).nMennyiseg, False) & "," &
                    "[Tétel nettó egységár]=" & SqlSzam(Vevo.Tetelek(nItemSorszam).nEgysegarNetto, False) & "," &
                    "[Tétel bruttó egységár]=" & SqlSzam(Brutto(Vevo.Tetelek(nItemSorszam).nEgysegarNetto, dt_t_Tetel.Rows(0)("ÁFA kulcs")), False) & "," &
                    "[Tétel nettó érték]=" & SqlSzam(Vevo.Tetelek(nItemSorszam).nEgysegarNetto * Vevo.Tetelek(nItemSorszam).nMennyiseg, False) & "," &
                    "[Tétel ÁFA érték]=" & SqlSzam(Afa(Vevo.Tetelek(nItemSorszam).nEgysegarNetto * Vevo.Tetelek(nItemSorszam).nMennyiseg, dt_t_Tetel.Rows(0)("ÁFA kulcs")), False) & "," &
                    "[Tétel bruttó érték]=" & SqlSzam(Brutto(Vevo.Tetelek(nItemSorszam).nEgysegarNetto * Vevo.Tetelek(nItemSorszam).nMennyiseg, dt_t_Tetel.Rows(0)("ÁFA kulcs")), False) & "," &
                    "[ÁFA kulcs]=" & SqlSzam(dt_t_Tetel.Rows(0)("ÁFA kulcs"), False) & "," &
                    "[ÁFA neve]='" & SqlT(dt_t_Tetel.Rows(0)("ÁFA neve"), -1, -1) & "'," &
                    "[ÁFA neve elsődleges]='" & SqlT(dt_t_Tetel.Rows(0)("ÁFA neve"), -1, -1) & "'," &
                    "[ÁFA neve másodlagos]=''," &
                    "[Sorrend]=" & (nItemSorszam + 1) & "," &
                    "[pt_t_mennyisegiegyseg_id]=" & dt_t_Tetel.Rows(0)("pt_t_mennyisegiegyseg_id") & "," &
                    "[pt_t_afakulcs_id]=" & dt_t_Tetel.Rows(0)("pt_t_afakulcs_id") & "," &
                    "[Besorolási szám]='" & SqlT(dt_t_Tetel.Rows(0)("Besorolási szám"), -1, -1) & "'," &
                    "[Cikkszám]='" & SqlT(dt_t_Tetel.Rows(0)("Cikkszám"), -1, -1) & "'," &
                    "[Partner oldali cikkszám]='" & SqlT(Vevo.Tetelek(nItemSorszam).cVevoOldaliCikkszam, -1, -1) & "'," &
                    "[Vonalkód]='" & SqlT(dt_t_Tetel.Rows(0)("Vonalkód"), -1, -1) & "'," &
                    "[EDI kód]='" & SqlT(dt_t_Tetel.Rows(0)("EDI kód"), -1, -1) & "'", -1, -1, False, "id")
        Next

        Dim nBizonylatBrutto As Double
        ' The totals for the new header id are computed with False as the last argument and
        ' written back by the UPDATE below. The log row is marked successful in the same
        ' transaction, so all three writes commit or roll back together.
        BizonylatNettoAfaBruttoErteke(nPt_m_bizonylat_fej_id, nBizonylatNettoErtek, nBizonylatAfaErtek, nBizonylatBrutto, False)

        SQL.Add2Transaction("UPDATE pt_m_bizonylat_fej SET [Bizonylat nettó érték]=" & SqlSzam(nBizonylatNettoErtek, False) & ",[Bizonylat ÁFA érték]=" & SqlSzam(nBizonylatAfaErtek, False) & ",[Bizonylat bruttó érték]=" & SqlSzam(nBizonylatBrutto, False) & " WHERE [id]=" & nPt_m_bizonylat_fej_id & " LIMIT 1", -1, -1, False, "id")
        SQL.Add2Transaction("UPDATE pt_edi_naplo SET [pt_m_bizonylat_fej_id]=" & nPt_m_bizonylat_fej_id & ",[Sikeres]=TRUE WHERE [id]=" & nId, -1, -1, False, "id")
        KovetkezoBizonylatSorszamKiirasa(dt_bizt.Rows(0)("id"), nPt_m_bizonylat_fej_id, DateTime.MinValue)
        ' The method's result on the normal path is the commit result.
        XmlFile2Rendeles = SQL.EndTransaction()

        Exit Function

hiba:
        ' The exception is taken from Err here and passed to HibaUz below.
        Dim er = Err.GetException

        ' CancelTransaction is called even when the error came before BeginTransaction, for
        ' example during validation.
        SQL.CancelTransaction()

        If lForrasXmlFileTorlese Then If File.Exists(cXmlFileNeve) Then FileDelete(cXmlFileNeve)

        Dim lNeedMailSend As Boolean = False
        ' Errors raised by this code carry number 1 and are reported with lNeedMailSend False. Any
        ' other number, such as one from a runtime exception, sets it to True.
        If Not Err.Number = 1 Then lNeedMailSend = True

        HibaUz("A beérkező EDI rendeléshez tartozó XML fájl feldolgozása nem sikerült. XML fájl neve " & cXmlFileNeve & ".", er, False, lNeedMailSend, False, cAnyagok)

        XmlFile2Rendeles = lMarFelVanDolgozvaEzSorszam

    End Function

    ''' <summary>
    ''' Cuts a tag's text out of a raw XML string by position instead of parsing it. InStr gives
    ''' 1-based positions and Substring takes 0-based ones, so the start is nPos plus the name
    ''' length plus 1. Example for '&lt;a&gt;xy&lt;/a&gt;' and name 'a': nPos is 1, the closing tag
    ''' is at 6, the start is 3 and the length is 6 - 4 = 2, giving 'xy'. A missing tag makes
    ''' Substring throw, and the handler returns "". A tag with attributes or a namespace prefix
    ''' does not match.
    ''' </summary>
    Private Function XmlErtek(cXml As String, cXmlMezoNeve As String, Optional nIndex As Integer = -1) As String
        'Az xml bemenő értékből kikeresi az XmlMezoNeve nevű címke közti értéket.

        On Error GoTo hiba

        Dim cRet As String = ""
        Dim nPos As Integer

        If nIndex = -1 Then
            'Alaphelyzet:
            nPos = InStr(cXml, "<" & cXmlMezoNeve & ">")
            Dim nPosVege As Integer = InStr(cXml, "</" & cXmlMezoNeve & ">")
            cRet = cXml.Substring(nPos + cXmlMezoNeve.Length + 1, (nPosVege - (nPos + cXmlMezoNeve.Length + 2)))
        Else

            ' For index n, the string is cut after the nth closing tag of the field, and the first
            ' remaining value is read, so n = 2 returns the third occurrence. The cut starts at
            ' nPos plus the name length plus 2, the 0-based index just past the closing tag.
            For nIdx As Integer = 1 To nIndex
                nPos = InStr(cXml, "</" & cXmlMezoNeve & ">")
                cXml = cXml.Substring(nPos + cXmlMezoNeve.Length + 2)
            Next

            ' The recursive call uses the default index -1 and so reaches the plain search above.
            Return XmlErtek(cXml, cXmlMezoNeve)

        End If

        Return cRet

hiba:
        Return ""

    End Function

    ''' <summary>
    ''' Returns True when the first 8 characters of the company's tax number occur anywhere in a
    ''' fixed string of identifiers. Bizonylat2Xml uses it to send these companies to the
    ''' cls_Szamla2NavXml layout.
    ''' </summary>
    Public Function RegiEdiUgyfelel_2020_02_05() As Boolean
        Dim cLista As String = ""
        cLista &= "19819583;"
        cLista &= "26189974;"
        cLista &= "13162254;"
        cLista &= "13237479;"
        cLista &= "25383663;"
        cLista &= "13604491;"
        cLista &= "22616517;"
        cLista &= "11740717;"
        cLista &= "DE323997395"
        cLista &= "143/136/41512"
        If InStr(cLista, SLeft(drPt_t_cegadatok("Adószám"), 8)) > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Writes one pt_edi_naplo row holding the whole file content read as UTF-8, the document type
    ''' and the success flag, with Kelt set by the database's NOW(), and returns the new row id. The
    ''' file must still exist when this runs, because it is read here.
    ''' </summary>
    Private Function Naploz(nPt_t_m_bizonylat_fej_id As Integer, cFileName As String, lSikeres As Boolean, cDokumentumTipus As String, nPt_x_irany_id As Integer) As Integer

        Dim nNaploBelsoId As Integer = 0

        SQL.Sql2Execute("INSERT INTO pt_edi_naplo SET " &
                        "[Kelt]=NOW()," &
                        "[Dokumentum]='" & cDokumentumTipus & "'," &
                        "[pt_m_bizonylat_fej_id]=" & nPt_t_m_bizonylat_fej_id & "," &
                        "[Fájl tartalma]='" & SqlT(File.ReadAllText(cFileName, System.Text.Encoding.UTF8), -1, -1) & "'," &
                        "[pt_x_irany_id]=" & nPt_x_irany_id & "," &
                        "[Sikeres]=" & IIf(lSikeres, "TRUE", "FALSE") & "", False, nNaploBelsoId, True, 60, -1, "", "id")

        Return nNaploBelsoId

    End Function

    ''' <summary>
    ''' Delivers an invoice XML file according to the transport settings. With the EdiPort setting
    ''' it uploads a renamed copy to MESSAGES_OUT. With the EdiTel setting instead, it copies the
    ''' file into the outgoing folder, overwriting a file of the same name. With neither setting on
    ''' it does nothing and returns False. The normal path and the error path both write an INVOIC
    ''' log row through Naploz, which reads cFileName.
    ''' </summary>
    Public Function SzamlaKuldese(nPt_t_m_bizonylat_fej_id As Integer, cFileName As String) As Boolean

        'Kijelöl egy bizonylat fájljának kimenő tételét és eljuttatja az Edi szerverhez

        'Visszatérési érték információs jellegű arról, hogy SIKERÜLT-E, nem arról, hogy megtörtént-e a végfelhasználó vevő általi paraméterezett továbbítása, feldolgozása.

        On Error GoTo hiba

        Dim lSikerult As Boolean = False

        Dim cErrorCelNev As String = ""
        If BVal(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_rdo_Edi_Ediport_valasztasa", "")) Then

            Dim ftps As New cls_FtpClient
            ftps.lEnableSsl = BVal(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_EdiPortSslEnable", 0))

            ' Creating a new cls_EDI runs the constructor checks again; a failure there raises and
            ' lands in hiba.
            Dim cEdi As New cls_EDI
            Dim dt As DataTable = SQL.Sql2DataTable("SELECT [pt_t_ugyfel_id] FROM pt_m_bizonylat_fej WHERE [id]=" & nPt_t_m_bizonylat_fej_id & " LIMIT 1", False, Nothing)
            ' The copy sits next to the source file, named from the customer's EDI code, INVOIC
            ' and a millisecond timestamp. File.Copy without overwrite throws if that name already
            ' exists.
            Dim cEdiTempMappaba_masolja As String = IO.Path.GetDirectoryName(cFileName) & "\" & cEdi.EidUzenetFileNeveEleresiUtEsKiterjesztesNelkul(dt.Rows(0)("pt_t_ugyfel_id"), EdiUzenetTipus.INVOIC) & ".xml"
            File.Copy(cFileName, cEdiTempMappaba_masolja)
            If lSikerult And Fejlesztes() Then
                lSikerult = True
            Else
                ' The upload result becomes the return value. The renamed copy is removed after
                ' Upload returns, whether it reports success or not, while the original file is
                ' left for the caller.
                lSikerult = ftps.Upload(cEdiTempMappaba_masolja, EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_txt_EdiSzerver", ""), "MESSAGES_OUT", EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_txt_EdiFelhasznalo", ""), EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_txt_EdiJelszo", ""), BVal(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_EdiPortSslEnable", "")), False, False)
                FileDelete(cEdiTempMappaba_masolja)
            End If

        Else
            ' The target is built before the EdiTel test so the error message can show it; in the
            ' EdiPort branch it stays empty.
            cErrorCelNev = EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_txt_Edi_KimenoSzamlakEditel", "") & "\" & Path.GetFileName(cFileName)
            If BVal(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_rdo_Edi_EdiTel_valasztasa", "")) Then
                File.Copy(cFileName, cErrorCelNev, True)
                lSikerult = True
            End If
        End If

        Naploz(nPt_t_m_bizonylat_fej_id, cFileName, lSikerult, "INVOIC", -1)
        SzamlaKuldese = lSikerult
        Exit Function
hiba:
        Naploz(nPt_t_m_bizonylat_fej_id, cFileName, False, "INVOIC", -1)
        HibaUz("EDI számla küldése nem sikerült." & vbCrLf &
               "Forrás file: " & cFileName & vbCrLf &
               "Cél file: " & cErrorCelNev, Err.GetException(), False, True, False, "")
        Return False
    End Function

    ''' <summary>
    ''' Uploads a message file that is already written to MESSAGES_OUT and logs it as DESADV only
    ''' when the upload succeeds. No return type is declared, so the Boolean comes back as Object.
    ''' Unlike SzamlaKuldese, a failed upload writes no log row.
    ''' </summary>
    Public Function EdiUzenetKuldeseEdiportra(cUzenetTipusa As String, cUzenetFajlNeve As String, nPt_t_m_bizonylat_fej_id As Integer)

        Dim lFtp_feltoltes_volt_siker As Boolean = False
        On Error GoTo hiba

        Dim ftps As New cls_FtpClient
        ftps.lEnableSsl = BVal(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_EdiPortSslEnable", 0))
        lFtp_feltoltes_volt_siker = ftps.Upload(cUzenetFajlNeve, EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_txt_EdiSzerver", ""), "MESSAGES_OUT", EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_txt_EdiFelhasznalo", ""), EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_txt_EdiJelszo", ""), BVal(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_EdiPortSslEnable", "")), False, False)

        If lFtp_feltoltes_volt_siker Then
            Naploz(nPt_t_m_bizonylat_fej_id, cUzenetFajlNeve, lFtp_feltoltes_volt_siker, "DESADV", -1)
        End If

        Return lFtp_feltoltes_volt_siker

hiba:
        HibaUz("FTP feltöltés EDI szerverre nem sikerült.", Err.GetException(), False, True, False, "")
        Return False
    End Function

    ''' <summary>
    ''' Builds the V2 invoice XML by string concatenation in a fixed element order: a Header with
    ''' references and parties, then Items with one Item per line, then a Trailer with totals and a
    ''' VAT breakdown. Any error, including the validation errors raised here, is reported and gives
    ''' an empty string, which SzamlaFeltolteseFtpSzerverre treats as failure.
    ''' </summary>
    Public Function Bizonylat2Xml_v2(nPt_m_bizonylat_fej_id As Integer) As String
        On Error GoTo hiba

        ' One header row carrying the customer's EDI fields and the company's fields. Rows(0) is
        ' used throughout, so an unknown id ends in the handler.
        Dim dt_Fej = SQL.Sql2DataTable("SELECT [Bizonylat sorszám],[Kelt],[Teljesítés dátuma],[Fizetési határidő],[Fizetési mód],[Pénznem],[Bizonylat nettó érték],[Bizonylat ÁFA érték],[Bizonylat bruttó érték],[Bizonylat nettó érték KV],[Bizonylat bruttó érték KV],[IBAN],[SWIFT],[Bankszámlaszám] AS [Eladó bankszámlaszám],[Bank neve, címe] AS [Eladó bank neve, címe],[Árfolyam],[Bizonylattípus megnevezése], [Bizonylat tárgya szöveg],[Érvénytelenített számla pt_m_bizonylat_fej_id],[Helyesbített számla sorszáma],[Vevői rendelés sorszáma],[Vevői rendelés dátuma],[Érvénytelenített bizonylat sorszám],[pt_t_ugyfel_id], [Szerződés száma],[Megrendelő pt_t_ugyfel_id],pt_v_t_ugyfel.[EDI teszt üzemmód],pt_v_t_ugyfel.[Ügyfélkód] AS [Vevő ügyfélkód],pt_v_t_ugyfel.[Számlázási név] AS [Vevő számlázási név],pt_v_t_ugyfel.[Adószám] AS [Vevő adószám],pt_v_t_ugyfel.[Adószám közösségi] AS [Vevő adószám közösségi],pt_v_t_ugyfel.[Számlázási település] AS [Vevő számlázási település],pt_v_t_ugyfel.[Számlázási irányítószám] AS [Vevő számlázási irányítószám],pt_v_t_ugyfel.[Számlázási cím] AS [Vevő számlázási cím],pt_v_t_ugyfel.[Számlázási ország] AS [Vevő számlázási ország],pt_v_t_ugyfel.[EDI kód],pt_v_t_ugyfel.[Számlabefogadó GLN],pt_v_t_ugyfel.[Szállító kód a partner rendszerében],pt_t_cegadatok.[Név] AS [Eladó név], pt_t_cegadatok.[Adószám] AS [Eladó adószám], pt_t_cegadatok.[Adószám közösségi] AS [Eladó adószám közösségi], pt_t_cegadatok.[Székhely helység] AS [Eladó település], pt_t_cegadatok.[Székhely irányítószám] AS [Eladó irányítószám],pt_t_cegadatok.[Székhely cím] AS [Eladó cím], pt_t_cegadatok.[Székhely ország] AS [Eladó ország], pt_t_cegadatok.[EV nyilvántartási szám] AS [Eladó EV nyilvántartási szám],pt_t_cegadatok.[Cégjegyzék szám] AS [Eladó cégjegyzék szám],pt_t_cegadatok.[Email] AS [Eladó email],pt_v_t_ugyfel.[Cégjegyzék száma] AS [Vevő cégjegyzék száma],pt_v_t_ugyfel.[Árkategória],pt_v_t_ugyfel.[Email] AS [Vevő email],pt_v_t_ugyfel.[Telefon] AS [Vevő telefon],pt_v_t_ugyfel.[Kapcsolattartó neve] AS [Vevő kapcsolattartó neve] FROM pt_v_m_bizonylat_fej LEFT JOIN pt_v_t_ugyfel ON pt_v_t_ugyfel.id=pt_v_m_bizonylat_fej.pt_t_ugyfel_id LEFT JOIN pt_t_cegadatok ON pt_t_cegadatok.id=pt_v_m_bizonylat_fej.pt_t_cegadatok_id WHERE pt_v_m_bizonylat_fej.[id]=" & nPt_m_bizonylat_fej_id & " LIMIT 1", False, Nothing)
        ' At most one delivery address row, written as DeliveryParty only when it exists.
        Dim dt_BizonylatSzallitasiCim As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_m_bizonylat_fej_szallitasicim WHERE [pt_m_bizonylat_fej_id]=" & nPt_m_bizonylat_fej_id & " LIMIT 1", False, Nothing)
        ' Lines come in Sorrend order, joined to the product for its service flag; LineNumber
        ' follows this order.
        Dim dt_tetelek As DataTable = SQL.Sql2DataTable("SELECT pt_m_bizonylat_tetel.[Tétel megnevezés],pt_m_bizonylat_tetel.[Mértékegység],pt_m_bizonylat_tetel.[Mennyiség],pt_m_bizonylat_tetel.[Tétel nettó egységár],pt_m_bizonylat_tetel.[Tétel bruttó egységár],pt_m_bizonylat_tetel.[Tétel nettó érték],pt_m_bizonylat_tetel.[Tétel ÁFA érték],pt_m_bizonylat_tetel.[Tétel bruttó érték],pt_m_bizonylat_tetel.[Megjegyzés],pt_m_bizonylat_tetel.[ÁFA kulcs],pt_m_bizonylat_tetel.[ÁFA neve],pt_m_bizonylat_tetel.[Besorolási szám],pt_m_bizonylat_tetel.[Cikkszám],pt_m_bizonylat_tetel.[Vonalkód],pt_m_bizonylat_tetel.[EDI kód],pt_m_bizonylat_tetel.[pt_t_tetel_id],pt_t_tetel.[Szolgáltatás] FROM pt_m_bizonylat_tetel LEFT JOIN pt_t_tetel ON pt_t_tetel.[id]=pt_m_bizonylat_tetel.[pt_t_tetel_id] WHERE [pt_m_bizonylat_fej_id]=" & nPt_m_bizonylat_fej_id & " ORDER BY [Sorrend]", False, Nothing)
        ' VAT breakdown: line values summed per pair of VAT rate and VAT name. Example: net lines
        ' of 100 and 50 at one rate and 200 at another give two rows, with nets of 150 and 200.
        Dim dt_AFAalapbontas As DataTable = SQL.Sql2DataTable("SELECT SUM([Tétel nettó érték]) AS [Nettó],SUM([Tétel ÁFA érték]) AS [ÁFA],SUM([Tétel bruttó érték]) AS [Bruttó],[ÁFA kulcs],[ÁFA neve] FROM pt_m_bizonylat_tetel WHERE [pt_m_bizonylat_fej_id]=" & nPt_m_bizonylat_fej_id & " GROUP BY [ÁFA kulcs],[ÁFA neve]", False, Nothing)
        Dim cXmlStr As String = ""

        '------ Fej adatok -------------------------------
        cXmlStr &= Replace("<?xml version='1.0' encoding='utf-8'?>", "'", Chr(34)) & vbCrLf
        cXmlStr &= "<!--  Created by ZaldaVik MOST " & Verzio3() & " " & GetBuildDateString() & " -->" & vbCrLf
        cXmlStr &= Replace("<ns0:Invoice xmlns:xsi='http://www.w3.org/2001/XMLSchema-instance' xmlns:xsd='http://www.w3.org/2001/XMLSchema' xmlns:ns0='http://schemas.ediport.hu/XML_Invoice/1.0'>", "'", Chr(34)) & vbCrLf
        cXmlStr &= "<Header xmlns="""">" & vbCrLf

        ' The company's EDI code is mandatory, because it is written as both Sender_GLN and
        ' Supplier_GLN.
        If Strim(drPt_t_cegadatok("EDI kód"), "", False) = "" Then Err.Raise(1, Nothing, pt_dic.x("A Fájl / Cégadatok menüpontban nincs beállítva a 'Számlabefogadó GLN'."))
        cXmlStr &= xt("Sender_GLN", drPt_t_cegadatok("EDI kód"), False, "") & vbCrLf  'Eladó számlabefogadó GLN kódja
        cXmlStr &= xt("Recipient_GLN", dt_Fej.Rows(0)("EDI kód"), False, "") & vbCrLf      'Vevő számlabefogadó GLN kódja
        cXmlStr &= xd("CreationTime", Now) & vbCrLf
        cXmlStr &= xt("InvoiceNumber", dt_Fej.Rows(0)("Bizonylat sorszám"), False, "") & vbCrLf
        ' CORRECTION when a corrected invoice serial exists; otherwise STORNO when the cancelled
        ' invoice id is non-zero, since Sval's number is used as a Boolean; otherwise NORMAL.
        ' These InvoiceType elements get no vbCrLf, so the next element follows on the same text
        ' line.
        If Strim(dt_Fej.Rows(0)("Helyesbített számla sorszáma"), "", False) <> "" Then
            cXmlStr &= xt("InvoiceType", "CORRECTION", False, "")
        Else
            If Sval(dt_Fej.Rows(0)("Érvénytelenített számla pt_m_bizonylat_fej_id")) Then
                cXmlStr &= xt("InvoiceType", "STORNO", False, "")
            Else
                cXmlStr &= xt("InvoiceType", "NORMAL", False, "")
            End If
        End If
        cXmlStr &= xdt("InvoiceCreationTime", dt_Fej.Rows(0)("Kelt"))
        If Not IsDBNull(dt_Fej.Rows(0)("Teljesítés dátuma")) Then cXmlStr &= xd("CompletionTime", dt_Fej.Rows(0)("Teljesítés dátuma")) 'A CompletionTime (Teljesítés ideje) mező a teljesítés dátumát tartalmazza.
        Dim cPaymentMethod As String = ""
        ' The payment mode, after UA and with spaces removed, is compared with fixed names for
        ' CASH and TRANSFER. Any value containing UTAL after UA is then set to TRANSFER, and
        ' anything still unmatched raises, so a new payment mode name needs a case here.
        Select Case Replace(UA(dt_Fej.Rows(0)("Fizetési mód"), -1), " ", "")
            Case "KÉSZPÉNZ", "KÉZPÉNZ", "CASH", "KP", "AZONNAL", "AZONNALI"
                cPaymentMethod = "CASH"
            Case "UTALÁS", "ELŐREUTALÁS", "TRANSFER"
                cPaymentMethod = "TRANSFER"
        End Select
        If InStrCount(UA(dt_Fej.Rows(0)("Fizetési mód"), -1), "UTAL", 0, 0) > 0 Then cPaymentMethod = "TRANSFER"
        If Strim(cPaymentMethod, "", False) = "" Then Err.Raise(1, Nothing, pt_dic.x("Fizetési mód ismeretlen:") & dt_Fej.Rows(0)("Fizetési mód"))
        cXmlStr &= xt("PaymentMethod", cPaymentMethod, False, "") & vbCrLf
        ' A customer price category is sent as a FreeText with TextType AAK.
        If Strim(dt_Fej.Rows(0)("Árkategória"), "", False) <> "" Then
            cXmlStr &= "<FreeText>" & vbCrLf
            cXmlStr &= "<TextType>AAK</TextType>" & vbCrLf
            cXmlStr &= "<Text>" & XmlStr(dt_Fej.Rows(0)("Árkategória"), False) & "</Text>" & vbCrLf
            cXmlStr &= "</FreeText>" & vbCrLf
        End If
        ' Up to four kinds of reference, each optional: the buyer's order number with its date,
        ' the latest delivery note the lines came from, the corrected or cancelled invoice, and
        ' the contract number.
        If Strim(dt_Fej.Rows(0)("Vevői rendelés sorszáma"), "", False) <> "" Then
            cXmlStr &= "<Reference>" & vbCrLf
            cXmlStr &= xt("RefType", "BUYERORDERNUMBER", False, "") & vbCrLf 'Vevő rendelésszám
            cXmlStr &= xt("Reference", dt_Fej.Rows(0)("Vevői rendelés sorszáma"), False, "") & vbCrLf
            If Not IsDBNull(dt_Fej.Rows(0)("Vevői rendelés dátuma")) Then cXmlStr &= xd("RefTime", dt_Fej.Rows(0)("Vevői rendelés dátuma")) & vbCrLf
            cXmlStr &= "</Reference>" & vbCrLf
        End If

        '----------------------
        ' Szállítólevél hivatkozás a forrás tételek alapján.
        Dim dt3 As DataTable = SQL.Sql2DataTable("SELECT pt_v_m_bizonylat_tetel.[Bizonylat sorszám],pt_v_m_bizonylat_tetel.[Kelt] FROM pt_m_bizonylat_tetel LEFT JOIN pt_v_m_bizonylat_tetel ON pt_v_m_bizonylat_tetel.[id]=pt_m_bizonylat_tetel.[Forrás pt_m_bizonylat_tetel_id] WHERE pt_m_bizonylat_tetel.[pt_m_bizonylat_fej_id]=" & nPt_m_bizonylat_fej_id & " AND pt_v_m_bizonylat_tetel.[Bizonylat sorszám]<>'' ORDER BY pt_v_m_bizonylat_tetel.[Kelt] DESC LIMIT 1", False, Nothing)
        If dt3.Rows.Count = 1 Then
            If Strim(dt3.Rows(0)("Bizonylat sorszám"), "", False) <> "" Then
                cXmlStr &= "<Reference>" & vbCrLf
                cXmlStr &= xt("RefType", "DESPATCHNOTENUMBER", False, "") & vbCrLf
                cXmlStr &= xd("RefTime", dt3.Rows(0)("Kelt")) & vbCrLf
                cXmlStr &= xt("Reference", Strim(dt3.Rows(0)("Bizonylat sorszám"), "", False), False, "") & vbCrLf
                cXmlStr &= "</Reference>" & vbCrLf
            End If
        End If
        '----------------------
        If Strim(dt_Fej.Rows(0)("Helyesbített számla sorszáma"), "", False) <> "" Or Strim(dt_Fej.Rows(0)("Érvénytelenített bizonylat sorszám"), "", False) <> "" Then
            cXmlStr &= "<Reference>" & vbCrLf
            cXmlStr &= xt("RefType", "REFINVOICENUMBER", False, "") & vbCrLf

            Dim dt As DataTable
            If Strim(dt_Fej.Rows(0)("Helyesbített számla sorszáma"), "", False) <> "" Then
                cXmlStr &= xt("Reference", Strim(dt_Fej.Rows(0)("Helyesbített számla sorszáma"), "", False), False, "") & vbCrLf
                dt = SQL.Sql2DataTable("SELECT [Kelt] FROM pt_v_m_bizonylat_fej WHERE [Bizonylat sorszám]='" & SqlT(Strim(dt_Fej.Rows(0)("Helyesbített számla sorszáma"), "", False), -1, -1) & "' LIMIT 1", False, Nothing)
            Else
                cXmlStr &= xt("Reference", dt_Fej.Rows(0)("Érvénytelenített bizonylat sorszám"), False, "") & vbCrLf
                dt = SQL.Sql2DataTable("SELECT [Kelt] FROM pt_v_m_bizonylat_fej WHERE [Bizonylat sorszám]='" & SqlT(Strim(dt_Fej.Rows(0)("Érvénytelenített bizonylat sorszám"), "", False), -1, -1) & "' LIMIT 1", False, Nothing)
            End If
            cXmlStr &= xd("RefTime", XmlDatum(dt.Rows(0)("Kelt"))) & vbCrLf
            cXmlStr &= "</Reference>" & vbCrLf
        End If

        Dim cSzerzodesSzam As String = Strim(dt_Fej.Rows(0)("Szerződés száma"), "", False)
        ' In the customer's test mode the contract number is forced to '0', so a DOCUMENTNUMBER
        ' reference is always written.
        If BVal(dt_Fej.Rows(0)("EDI teszt üzemmód")) Then cSzerzodesSzam = "0"
        If cSzerzodesSzam <> "" Then
            cXmlStr &= "<Reference>" & vbCrLf
            cXmlStr &= "<RefType>DOCUMENTNUMBER</RefType>" & vbCrLf
            cXmlStr &= "<Reference>" & XmlStr(cSzerzodesSzam, False) & "</Reference>" & vbCrLf
            cXmlStr &= "</Reference>" & vbCrLf
        End If

        cXmlStr &= "<Supplier>" & vbCrLf
        cXmlStr &= xt("Supplier_GLN", drPt_t_cegadatok("EDI kód"), False, "") & vbCrLf          '"Eladó számlabefogadó GLN kódja"
        cXmlStr &= xt("SupplierName", drPt_t_cegadatok("Név"), False, "") & vbCrLf              '"Eladó neve"
        cXmlStr &= xt("AddressLine", drPt_t_cegadatok("Székhely cím"), False, "") & vbCrLf 'Eladó címének sora
        cXmlStr &= xt("City", drPt_t_cegadatok("Székhely helység"), False, "") & vbCrLf    'eladó címének helysége
        cXmlStr &= xt("PostalCode", drPt_t_cegadatok("Székhely irányítószám"), False, "") & vbCrLf
        cXmlStr &= xt("Country", Orszag2Orszagkod(drPt_t_cegadatok("Székhely ország"), False, False), False, "") & vbCrLf
        cXmlStr &= "<!-- 2023.03.27:a következő mező az Ediport kérésére ha ki van töltve az IBAN akkor azt, ha nincs akkor a Bankszámlaszám mezőt tartalmazza. -->" & vbCrLf
        ' AccountNumber is the IBAN with spaces removed when one is set, otherwise the plain
        ' account number. BankCountry below takes the first two characters of the IBAN.
        If Strim(dt_Fej.Rows(0)("IBAN"), "", False) <> "" Then
            cXmlStr &= xt("AccountNumber", Replace(dt_Fej.Rows(0)("IBAN"), " ", ""), True, "") & vbCrLf
        Else
            cXmlStr &= xt("AccountNumber", dt_Fej.Rows(0)("Eladó bankszámlaszám"), True, "") & vbCrLf
        End If
        cXmlStr &= xt("BankName", dt_Fej.Rows(0)("Eladó bank neve, címe"), True, "") & vbCrLf
        cXmlStr &= xt("Currency", dt_Fej.Rows(0)("Pénznem"), False, "") & vbCrLf
        cXmlStr &= "<!-- 2023.03.27: a következő mező az Ediport kérésére nem a számla tulajdonos nevét, hanem a SWIFT kódot tartalmazza. -->" & vbCrLf
        cXmlStr &= xt("AccountHolderName", dt_Fej.Rows(0)("SWIFT"), True, "") & vbCrLf 'Bankszámla tulajdonosa
        cXmlStr &= xt("BankCountry", SLeft(dt_Fej.Rows(0)("IBAN"), 2), True, "") & vbCrLf 'Bank országa
        cXmlStr &= xt("SupplierVATNumber", Strim(dt_Fej.Rows(0)("Eladó adószám"), "", False), True, "") & vbCrLf
        cXmlStr &= xt("SupplierExciseNumber", Strim(dt_Fej.Rows(0)("Eladó adószám közösségi"), "", False), True, "") & vbCrLf
        cXmlStr &= xt("SupplierLicenseNumber", Strim(dt_Fej.Rows(0)("Eladó cégjegyzék szám"), "", False), True, "") & vbCrLf 'Eladó Cég Jegyzék száma
        cXmlStr &= xt("SupplierIDByBuyer", dt_Fej.Rows(0)("Szállító kód a partner rendszerében"), True, "") & vbCrLf 'A szállító azonosítása a vevő rendszerében Eladó azonosítója a Vevő törzsében
        If Strim(dt_Fej.Rows(0)("Eladó email"), "", False) <> "" Then
            cXmlStr &= "<!-- 2023.03.27: a következő mező az Ediport kérésére nem a FAX számot, hanem az email címet tartalmazza. -->" & vbCrLf
            cXmlStr &= xt("ContactFax", Strim(dt_Fej.Rows(0)("Eladó email"), "", False), True, "") & vbCrLf
        End If
        ' ContactName is the name of the current user from dtPt_v_t_felhasznalo, not a customer
        ' field.
        cXmlStr &= xt("ContactName", Strim(dtPt_v_t_felhasznalo.Rows(0)("Név"), "", False), True, "") & vbCrLf
        cXmlStr &= xt("ContactPhone", Strim(drPt_t_cegadatok("Telefon"), "", False), True, "") & vbCrLf

        cXmlStr &= "</Supplier>" & vbCrLf


        '----- Vevő adatai 4 típus lehet
        '- (BuyerHeadquarters) - Központ (ha a megrendelő neve más, mint a partner neve)
        '- (BuyerStore) - bolt, a megrendelő cégének egy egysége
        '- (BuyerShop) - Bolt, a vevő a boltból rendel
        '- (InvoiceeHQ) - A vevői számla címzettje. (a befogadó fél kell, hogy az adója legyen)
        '-----------------------------

        '----------------------
        'Vevő adatai:
        '----------------------

        Dim lVanMarEAdoszam As Boolean = False
        ' An optional invoice-payer row stored for this document; when present it adds its own
        ' Invoicee block below.
        Dim dtBizonylatSzamlafizeto As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_v_m_bizonylat_fej_szamlafizeto WHERE [pt_m_bizonylat_fej_id]=" & nPt_m_bizonylat_fej_id & " LIMIT 1", False, Nothing)

        ' When GlnKodAlza holds for the customer's EDI code, the customer whose EDI code matches
        ' this customer's Számlabefogadó GLN is written as an Invoicee. Its VAT number is written
        ' only when GlnKodAlza is false for that invoicee's own code.
        If GlnKodAlza(Strim(dt_Fej.Rows(0)("EDI kód"), "", False)) Then
            Dim dt2 As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_t_ugyfel WHERE [EDI kód] ILIKE '" & SqlT(dt_Fej.Rows(0)("Számlabefogadó GLN"), -1, -1) & "' LIMIT 1", False, Nothing)
            If dt2.Rows.Count = 1 Then
                cXmlStr &= "<Invoicee>" & vbCrLf
                cXmlStr &= xt("Invoicee_GLN", dt2.Rows(0)("EDI kód"), False, "") & vbCrLf
                cXmlStr &= xt("InvoiceeName", dt2.Rows(0)("Számlázási név"), False, "") & vbCrLf
                cXmlStr &= xt("AddressLine", dt2.Rows(0)("Számlázási cím"), False, "") & vbCrLf
                cXmlStr &= xt("City", dt2.Rows(0)("Számlázási település"), False, "") & vbCrLf
                cXmlStr &= xt("PostalCode", dt2.Rows(0)("Számlázási irányítószám"), False, "") & vbCrLf
                cXmlStr &= xt("Country", Orszag2Orszagkod(dt2.Rows(0)("Számlázási ország"), False, False), False, "") & vbCrLf
                If Not GlnKodAlza(Strim(dt2.Rows(0)("EDI kód"), "", False)) Then
                    If Strim(dt2.Rows(0)("Adószám"), "", False) <> "" Then
                        cXmlStr &= xt("InvoiceeVATNumber", Strim(dt2.Rows(0)("Adószám"), "", False), True, "") & vbCrLf
                    Else
                        cXmlStr &= xt("InvoiceeVATNumber", Strim(dt2.Rows(0)("Közösségi adószám"), "", False), True, "") & vbCrLf
                    End If
                    ' Once any Invoicee block has written a VAT number, the Buyer block below
                    ' leaves out its VAT, excise and licence numbers.
                    lVanMarEAdoszam = True
                End If
                cXmlStr &= "</Invoicee>" & vbCrLf
            End If
        End If

        If dtBizonylatSzamlafizeto.Rows.Count = 1 Then
            cXmlStr &= "<Invoicee>" & vbCrLf
            cXmlStr &= xt("Invoicee_GLN", dtBizonylatSzamlafizeto.Rows(0)("Számlafizető EDI kód"), False, "") & vbCrLf
            cXmlStr &= xt("InvoiceeName", dtBizonylatSzamlafizeto.Rows(0)("Számlafizető számlázási név"), False, "") & vbCrLf
            cXmlStr &= xt("AddressLine", dtBizonylatSzamlafizeto.Rows(0)("Számlafizető számlázási cím"), False, "") & vbCrLf
            cXmlStr &= xt("City", dtBizonylatSzamlafizeto.Rows(0)("Számlafizető számlázási település"), False, "") & vbCrLf
            cXmlStr &= xt("PostalCode", dtBizonylatSzamlafizeto.Rows(0)("Számlafizető számlázási irányítószám"), False, "") & vbCrLf
            cXmlStr &= xt("Country", Orszag2Orszagkod(dtBizonylatSzamlafizeto.Rows(0)("Számlafizető számlázási ország"), False, False), False, "") & vbCrLf
            If Not GlnKodAlza(Strim(dtBizonylatSzamlafizeto.Rows(0)("Számlafizető EDI kód"), "", False)) Then
                If Strim(dtBizonylatSzamlafizeto.Rows(0)("Számlafizető adószám"), "", False) <> "" Then
                    cXmlStr &= xt("InvoiceeVATNumber", Strim(dtBizonylatSzamlafizeto.Rows(0)("Számlafizető adószám"), "", False), True, "") & vbCrLf
                Else
                    cXmlStr &= xt("InvoiceeVATNumber", Strim(dtBizonylatSzamlafizeto.Rows(0)("Számlafizető közösségi adószám"), "", False), True, "") & vbCrLf
                End If
                lVanMarEAdoszam = True
            End If
            cXmlStr &= "</Invoicee>" & vbCrLf
        End If

        Dim dt_MegrendeloUgyfel As DataTable
        ' Megrendelő pt_t_ugyfel_id is 0 unless XmlFile2Rendeles made the invoicee the customer.
        ' With 0, the customer is the Buyer. Otherwise the customer is written as Invoicee and the
        ' ordering customer, read by id, as Buyer. Example: an order received from customer B
        ' naming customer A as Invoicee is stored with A as customer and B as ordering customer,
        ' and the invoice lists A as Invoicee and B as Buyer.
        If dt_Fej.Rows(0)("Megrendelő pt_t_ugyfel_id") = 0 Then
            cXmlStr &= "<Buyer>" & vbCrLf
            cXmlStr &= xt("Buyer_GLN", dt_Fej.Rows(0)("EDI kód"), False, "") & vbCrLf
            cXmlStr &= xt("BuyerName", dt_Fej.Rows(0)("Vevő számlázási név"), False, "") & vbCrLf
            cXmlStr &= xt("AddressLine", dt_Fej.Rows(0)("Vevő számlázási cím"), False, "") & vbCrLf
            cXmlStr &= xt("City", dt_Fej.Rows(0)("Vevő számlázási település"), False, "") & vbCrLf
            cXmlStr &= xt("PostalCode", dt_Fej.Rows(0)("Vevő számlázási irányítószám"), False, "") & vbCrLf
            cXmlStr &= xt("Country", Orszag2Orszagkod(dt_Fej.Rows(0)("Vevő számlázási ország"), False, False), False, "") & vbCrLf
            cXmlStr &= "<!-- 2023.03.27:a következő mező az Ediport kérésére ha nincs belföldi adószám, akkor a közösségi adószám kerül ide. -->" & vbCrLf
            If Not lVanMarEAdoszam Then
                If Strim(dt_Fej.Rows(0)("Vevő adószám"), "", False) <> "" Then
                    cXmlStr &= xt("BuyerVATNumber", Strim(dt_Fej.Rows(0)("Vevő adószám"), "", False), True, "") & vbCrLf
                Else
                    cXmlStr &= xt("BuyerVATNumber", Strim(dt_Fej.Rows(0)("Vevő adószám közösségi"), "", False), True, "") & vbCrLf
                End If
                ' BuyerExciseNumber repeats the community tax number even when that number was
                ' already used as BuyerVATNumber.
                cXmlStr &= xt("BuyerExciseNumber", Strim(dt_Fej.Rows(0)("Vevő adószám közösségi"), "", False), True, "") & vbCrLf
                cXmlStr &= xt("BuyerLicenseNumber", Strim(dt_Fej.Rows(0)("Vevő cégjegyzék száma"), "", False), True, "") & vbCrLf
            End If
            If Strim(dt_Fej.Rows(0)("Vevő email"), "", False) <> "" Then
                cXmlStr &= "<!-- 2023.03.27 a következő mező az Ediport kérésére nem a FAX számot, hanem az email címet tartalmazza. -->" & vbCrLf
                cXmlStr &= xt("ContactFax", dt_Fej.Rows(0)("Vevő email"), False, "") & vbCrLf
            End If
            cXmlStr &= xt("ContactPhone", dt_Fej.Rows(0)("Vevő telefon"), True, "") & vbCrLf
            cXmlStr &= xt("ContactName", dt_Fej.Rows(0)("Vevő kapcsolattartó neve"), True, "") & vbCrLf
            cXmlStr &= "</Buyer>" & vbCrLf
        Else
            cXmlStr &= "<Invoicee>" & vbCrLf
            cXmlStr &= xt("Invoicee_GLN", dt_Fej.Rows(0)("EDI kód"), False, "") & vbCrLf
            cXmlStr &= xt("InvoiceeName", dt_Fej.Rows(0)("Vevő számlázási név"), False, "") & vbCrLf
            cXmlStr &= xt("AddressLine", dt_Fej.Rows(0)("Vevő számlázási cím"), False, "") & vbCrLf
            cXmlStr &= xt("City", dt_Fej.Rows(0)("Vevő számlázási település"), False, "") & vbCrLf
            cXmlStr &= xt("PostalCode", dt_Fej.Rows(0)("Vevő számlázási irányítószám"), False, "") & vbCrLf
            cXmlStr &= xt("Country", Orszag2Orszagkod(dt_Fej.Rows(0)("Vevő számlázási ország"), False, False), False, "") & vbCrLf
            If Not GlnKodAlza(Strim(dt_Fej.Rows(0)("EDI kód"), "", False)) Then
                If Strim(dt_Fej.Rows(0)("Vevő adószám"), "", False) <> "" Then
                    cXmlStr &= xt("InvoiceeVATNumber", Strim(dt_Fej.Rows(0)("Vevő adószám"), "", False), True, "") & vbCrLf
                Else
                    cXmlStr &= xt("InvoiceeVATNumber", Strim(dt_Fej.Rows(0)("Vevő adószám közösségi"), "", False), True, "") & vbCrLf
                End If
                lVanMarEAdoszam = True
            End If
            cXmlStr &= xt("InvoiceeExciseNumber", Strim(dt_Fej.Rows(0)("Vevő adószám közösségi"), "", False), True, "") & vbCrLf
            cXmlStr &= xt("InvoiceeLicenseNumber", Strim(dt_Fej.Rows(0)("Vevő cégjegyzék száma"), "", False), True, "") & vbCrLf
            cXmlStr &= "</Invoicee>" & vbCrLf

            cXmlStr &= "<Buyer>" & vbCrLf
            dt_MegrendeloUgyfel = SQL.Sql2DataTable("SELECT * FROM pt_v_t_ugyfel WHERE [id]=" & dt_Fej.Rows(0)("Megrendelő pt_t_ugyfel_id") & " LIMIT 1", False, Nothing)
            cXmlStr &= xt("Buyer_GLN", dt_MegrendeloUgyfel.Rows(0)("EDI kód"), False, "") & vbCrLf
            cXmlStr &= xt("BuyerName", dt_MegrendeloUgyfel.Rows(0)("Számlázási név"), False, "") & vbCrLf
            cXmlStr &= xt("AddressLine", dt_MegrendeloUgyfel.Rows(0)("Számlázási cím"), False, "") & vbCrLf
            cXmlStr &= xt("City", dt_MegrendeloUgyfel.Rows(0)("Számlázási település"), False, "") & vbCrLf
            cXmlStr &= xt("PostalCode", dt_MegrendeloUgyfel.Rows(0)("Számlázási irányítószám"), False, "") & vbCrLf
            cXmlStr &= xt("Country", Orszag2Orszagkod(dt_MegrendeloUgyfel.Rows(0)("Számlázási ország"), False, False), False, "") & vbCrLf
            cXmlStr &= "<!-- 2023.03.27:a következő mező az Ediport kérésére ha nincs belföldi adószám, akkor a közösségi adószám kerül ide. -->" & vbCrLf
            If Not lVanMarEAdoszam Then
                If Strim(dt_MegrendeloUgyfel.Rows(0)("Adószám"), "", False) <> "" Then
                    cXmlStr &= xt("BuyerVATNumber", Strim(dt_MegrendeloUgyfel.Rows(0)("Adószám"), "", False), True, "") & vbCrLf
                Else
                    cXmlStr &= xt("BuyerVATNumber", Strim(dt_MegrendeloUgyfel.Rows(0)("Adószám közösségi"), "", False), True, "") & vbCrLf
                End If
                cXmlStr &= xt("BuyerExciseNumber", Strim(dt_MegrendeloUgyfel.Rows(0)("Adószám közösségi"), "", False), True, "") & vbCrLf
                cXmlStr &= xt("BuyerLicenseNumber", Strim(dt_MegrendeloUgyfel.Rows(0)("Cégjegyzék száma"), "", False), True, "") & vbCrLf
            End If
            If Strim(dt_MegrendeloUgyfel.Rows(0)("Email"), "", False) <> "" Then
                cXmlStr &= "<!-- 2023.03.27 a következő mező az Ediport kérésére nem a FAX számot, hanem az email címet tartalmazza. -->" & vbCrLf
                cXmlStr &= xt("ContactFax", dt_MegrendeloUgyfel.Rows(0)("Email"), False, "") & vbCrLf
            End If
            cXmlStr &= xt("ContactPhone", Strim(dt_MegrendeloUgyfel.Rows(0)("Telefon"), "", False), True, "") & vbCrLf
            cXmlStr &= xt("ContactName", Strim(dt_MegrendeloUgyfel.Rows(0)("Kapcsolattartó neve"), "", False), True, "") & vbCrLf
            cXmlStr &= "</Buyer>" & vbCrLf
        End If

        ' Delivery address data comes from the copy stored on the document, not from the
        ' customer's address list.
        If dt_BizonylatSzallitasiCim.Rows.Count = 1 Then
            cXmlStr &= "<DeliveryParty>" & vbCrLf
            cXmlStr &= xt("DeliveryParty_GLN", dt_BizonylatSzallitasiCim.Rows(0)("EDI kód"), False, "") & vbCrLf
            cXmlStr &= xt("DeliveryPartyName", dt_BizonylatSzallitasiCim.Rows(0)("Név"), True, "") & vbCrLf
            cXmlStr &= xt("AddressLine", dt_BizonylatSzallitasiCim.Rows(0)("Cím"), True, "") & vbCrLf
            cXmlStr &= xt("City", dt_BizonylatSzallitasiCim.Rows(0)("Helység"), False, "") & vbCrLf
            cXmlStr &= xt("PostalCode", dt_BizonylatSzallitasiCim.Rows(0)("Irányítószám"), False, "") & vbCrLf
            cXmlStr &= xt("Country", Orszag2Orszagkod(dt_BizonylatSzallitasiCim.Rows(0)("Ország"), False, False), False, "") & vbCrLf
            cXmlStr &= xt("ContactPhone", dt_BizonylatSzallitasiCim.Rows(0)("Telefon"), True, "") & vbCrLf
            cXmlStr &= xt("ContactFax", dt_BizonylatSzallitasiCim.Rows(0)("Email(ek)"), True, "") & vbCrLf
            cXmlStr &= xt("ContactName", dt_BizonylatSzallitasiCim.Rows(0)("Kapcsolattartó neve"), True, "") & vbCrLf
            cXmlStr &= "</DeliveryParty>" & vbCrLf
        End If


        cXmlStr &= xt("Currency", dt_Fej.Rows(0)("Pénznem"), False, "") & vbCrLf

        '----- Fizetési feltételek ----------------------------------------
        cXmlStr &= "<PaymentTerms>" & vbCrLf
        ' Payment terms are always FIX, with the header's payment deadline as DueDate.
        cXmlStr &= xt("PaymentTermType", "FIX", False, "") & vbCrLf
        cXmlStr &= xd("DueDate", dt_Fej.Rows(0)("Fizetési határidő")) & vbCrLf
        cXmlStr &= "</PaymentTerms>" & vbCrLf

        cXmlStr &= "</Header>" & vbCrLf

        '------- Tétel adatok ------------------------------
        Dim i As Integer    'tétel sorszáma

        ' Header, Items and Trailer carry xmlns="", so they and their unprefixed children are in
        ' no namespace; only the root element is in the ns0 namespace.
        cXmlStr &= "<Items xmlns="""">"

        For i = 0 To dt_tetelek.Rows.Count - 1  'Mindegyik tétel kimenetére
            cXmlStr &= "<Item>" & vbCrLf
            cXmlStr &= xn("LineNumber", i + 1, 0) & vbCrLf
            Dim cXZ As String = ""
            ' GTIN is the barcode when filled, otherwise the line's EDI code. When both are empty,
            ' error 1 is raised and the whole XML comes back empty. Example: an empty barcode and
            ' EDI code 'A1' give GTIN A1.
            If Strim(dt_tetelek.Rows(i)("Vonalkód"), "", False) <> "" Then cXZ = Strim(dt_tetelek.Rows(i)("Vonalkód"), "", False)
            If Strim(dt_tetelek.Rows(i)("Vonalkód"), "", False) = "" Then cXZ = Strim(dt_tetelek.Rows(i)("EDI kód"), "", False)
            If cXZ = "" Then
                Err.Raise(1, Nothing, "Tétel 'Vonalkód' és 'EDI kód' mező értéke közül valamelyiket ki kell tölteni. Tétel megnevezése: " & dt_tetelek.Rows(i)("Tétel megnevezés"))
                Exit Function
            End If
            cXmlStr &= xt("GTIN", cXZ, False, "") & vbCrLf 'Termékazonosító (EAN) kód (GTIN kód)
            cXmlStr &= xt("SupplierArticleNumber", dt_tetelek.Rows(i)("Cikkszám"), True, "") & vbCrLf
            ' BuyerArticleNumber comes from the partner item-number table for this customer and
            ' product, and is left out when there is no row.
            Dim dt_p_tc As DataTable = SQL.Sql2DataTable("SELECT [Partner oldali cikkszám] FROM pt_t_tetel_partner_cikkszam WHERE [pt_t_ugyfel_id]=" & dt_Fej.Rows(0)("pt_t_ugyfel_id") & " AND [pt_t_tetel_id]=" & dt_tetelek.Rows(i)("pt_t_tetel_id") & " LIMIT 1", False, Nothing)
            If dt_p_tc.Rows.Count = 1 Then
                cXmlStr &= xt("BuyerArticleNumber", Strim(dt_p_tc.Rows(0)("Partner oldali cikkszám"), "", False), False, "") & vbCrLf
            End If

            cXmlStr &= xt("ItemDescription", dt_tetelek.Rows(i)("Tétel megnevezés"), False, "") & vbCrLf
            Dim cF_kod As String = ""
            ' ReturnBulk is S for products flagged as a service and Z for all others.
            If BVal(dt_tetelek.Rows(i)("Szolgáltatás")) Then cF_kod = "S" Else cF_kod = "Z"
            cXmlStr &= xt("ReturnBulk", cF_kod, False, "") & vbCrLf
            cXmlStr &= "<Quantity>" & vbCrLf
            cXmlStr &= xt("Qualifier", "47", False, "") & vbCrLf
            ' The last argument of each numeric element is 2 for quantities and amounts and 0 for
            ' percentages and counts.
            cXmlStr &= xn("Quantity", dt_tetelek.Rows(i)("Mennyiség"), 2) & vbCrLf
            ' The line's unit text is converted by Metekegyseg2Quantity_Unit for both
            ' Quantity_Unit and PriceUnit.
            cXmlStr &= xt("Quantity_Unit", Metekegyseg2Quantity_Unit(dt_tetelek.Rows(i)("Mértékegység")), False, "") & vbCrLf
            cXmlStr &= "</Quantity>" & vbCrLf
            cXmlStr &= xn("GrossAmount", dt_tetelek.Rows(i)("Tétel bruttó érték"), 2) & vbCrLf 'Tétel bruttó értéke
            cXmlStr &= xn("NetAmount", dt_tetelek.Rows(i)("Tétel nettó érték"), 2) & vbCrLf 'Tétel nettó értéke
            cXmlStr &= xn("ItemAmount", dt_tetelek.Rows(i)("Mennyiség"), 2) & vbCrLf 'Tétel mennyisége
            cXmlStr &= "<Price>" & vbCrLf
            cXmlStr &= xt("Qualifier", "AAA", False, "") & vbCrLf
            cXmlStr &= xn("Price", dt_tetelek.Rows(i)("Tétel nettó egységár"), 2) & vbCrLf
            cXmlStr &= xt("PriceUnit", Metekegyseg2Quantity_Unit(dt_tetelek.Rows(i)("Mértékegység")), False, "") & vbCrLf
            cXmlStr &= "</Price>" & vbCrLf
            cXmlStr &= "<Tax>" & vbCrLf
            cXmlStr &= xt("TaxType", "VAT", False, "") & vbCrLf
            cXmlStr &= xn("Percent", dt_tetelek.Rows(i)("ÁFA kulcs"), 0) & vbCrLf
            ' The tax category is always S, whatever the VAT rate.
            cXmlStr &= xt("Category", "S", False, "") & vbCrLf
            cXmlStr &= xn("Amount", dt_tetelek.Rows(i)("Tétel ÁFA érték"), 2) & vbCrLf
            cXmlStr &= "</Tax>" & vbCrLf
            '-- Engedmény tétel szinten
            cXmlStr &= "<Allowance>" & vbCrLf & "<AllowanceCharge></AllowanceCharge>" & vbCrLf & "</Allowance>" & vbCrLf
            cXmlStr &= "</Item>" & vbCrLf
        Next

        cXmlStr &= "</Items>" & vbCrLf
        '-------------------------------------------
        cXmlStr &= "<Trailer xmlns="""">" & vbCrLf
        ' Trailer totals come from the stored header, not from summing the lines. PayTotal repeats
        ' the gross total, and NumberOfItems is the number of line rows.
        cXmlStr &= xn("NetTotal", dt_Fej.Rows(0)("Bizonylat nettó érték"), 2) & vbCrLf 'Összegek. Bizonylat nettó értéke
        cXmlStr &= xn("GrossTotal", dt_Fej.Rows(0)("Bizonylat bruttó érték"), 2) & vbCrLf
        cXmlStr &= xn("VATTotal", dt_Fej.Rows(0)("Bizonylat ÁFA érték"), 2) & vbCrLf 'Adó összesen
        cXmlStr &= xn("PayTotal", dt_Fej.Rows(0)("Bizonylat bruttó érték"), 2) & vbCrLf 'Fizetendő összeg
        cXmlStr &= xn("NumberOfItems", dt_tetelek.Rows.Count, 0) & vbCrLf 'Összes tétel.

        ' One Tax block per group in dt_AFAalapbontas, each with category S.
        For i = 0 To dt_AFAalapbontas.Rows.Count - 1
            cXmlStr &= "<Tax>" & vbCrLf
            cXmlStr &= xt("TaxType", "VAT", False, "") & vbCrLf
            cXmlStr &= xn("Percent", dt_AFAalapbontas.Rows(i)("ÁFA kulcs"), 0) & vbCrLf
            cXmlStr &= xt("Category", "S", False, "") & vbCrLf
            cXmlStr &= xn("NetAmount", dt_AFAalapbontas.Rows(i)("Nettó"), 2) & vbCrLf
            cXmlStr &= xn("VATAmount", dt_AFAalapbontas.Rows(i)("ÁFA"), 2) & vbCrLf
            cXmlStr &= xn("GrossAmount", dt_AFAalapbontas.Rows(i)("Bruttó"), 2) & vbCrLf
            cXmlStr &= "</Tax>" & vbCrLf
        Next

        cXmlStr &= "</Trailer>" & vbCrLf
        cXmlStr &= "</ns0:Invoice>" & vbCrLf

        Return cXmlStr

hiba:
        ' Any error in building the XML, including a missing reference date or a line without a
        ' code, ends here with an empty result.
        HibaUz("A bizonylat adatai alapján nem sikerült XML létrehozása." & vbCrLf &
               "pt_m_bizonylat_fej=" & nPt_m_bizonylat_fej_id, Err.GetException(), False, True, False, "")
        Return ""
    End Function

    ''' <summary>
    ''' Converts the unit after UA: DARAB or DB give PCE, KILO or KG give KGM, and anything else,
    ''' such as 'Liter', falls to the default.
    ''' </summary>
    Private Function Metekegyseg2Quantity_Unit(cMertekegyseg As String) As String
        Select Case UA(cMertekegyseg, -1)
            Case "DARAB", "DB"
                Return "PCE"
            Case "KILO", "KG"
                Return "KGM"
            Case Else
                Return "PCE"                            'Ha nem tudja miből alakítson, akkor van alapérték.
        End Select
    End Function

    ''' <summary>
    ''' Joins the customer's EDI code, the message kind name and a 15-digit timestamp from year to
    ''' millisecond with underscores. Example: code '123' and INVOIC give '123_INVOIC_' followed by
    ''' the timestamp. No folder or extension is added; SzamlaKuldese adds both. The customer must
    ''' exist, or Rows(0) throws.
    ''' </summary>
    Public Function EidUzenetFileNeveEleresiUtEsKiterjesztesNelkul(nPt_t_ugyfel_id As Integer, eEdiUzenetTipus As EdiUzenetTipus) As String

        Dim cOutstr As String = ""
        Dim dt As DataTable = SQL.Sql2DataTable("SELECT [EDI kód] FROM pt_t_ugyfel WHERE [id]=" & nPt_t_ugyfel_id & " LIMIT 1", False, Nothing)

        cOutstr &= Strim(dt.Rows(0)("EDI kód"), "", False) & "_"
        cOutstr &= [Enum].GetName(GetType(EdiUzenetTipus), eEdiUzenetTipus) & "_"
        cOutstr &= DateTime.Now.ToString("yyMMddHHmmssfff")
        dt.Dispose()

        Return cOutstr
    End Function

    ''' <summary>
    ''' Sends an invoice from start to finish. It names a temp file after the PDF file name with
    ''' .xml, builds the XML with Bizonylat2Xml, writes it, hands it to SzamlaKuldese, and then
    ''' deletes it. An empty XML or a failed send raises error 1, which the handler reports before
    ''' returning False.
    ''' </summary>
    Public Function SzamlaFeltolteseFtpSzerverre(nPt_m_bizonylat_fej_id As Integer) As Boolean
        On Error GoTo hiba

        ' The name comes from PdfFileNeve with .pdf replaced by .xml, placed in the folder given
        ' by the TEMP environment variable.
        Dim cFileName As String = Environ("TEMP") & "\" & Replace(bizonylat_nyomtatas.PdfFileNeve(nPt_m_bizonylat_fej_id, "", "", True, False), ".pdf", ".xml")

        Dim cSzamlaXml As String = Bizonylat2Xml(nPt_m_bizonylat_fej_id)
        If cSzamlaXml = "" Then
            Err.Raise(1, Nothing, "Nem sikerült a számla XML létrehozása.")
        End If
        ' WriteAllText without an encoding writes UTF-8 without a byte order mark, matching the
        ' UTF-8 read in Naploz.
        IO.File.WriteAllText(cFileName, cSzamlaXml)

        Dim lErvesUploadVolt = SzamlaKuldese(nPt_m_bizonylat_fej_id, cFileName)

        If Not lErvesUploadVolt Then
            Err.Raise(1, Nothing, "EDI feltöltés közben FTP hiba.")
        End If

        ' A one-second pause before the temp file is deleted. SzamlaKuldese has already read its
        ' content into the log, so the file is no longer needed.
        Delay(1000, Nothing)

        File.Delete(cFileName)

        SzamlaFeltolteseFtpSzerverre = True

        Exit Function
hiba:

        HibaUz("Számla feltöltése FTP szerverre nem sikerült.", Err.GetException(), False, True, False, "")

        SzamlaFeltolteseFtpSzerverre = False
    End Function

End Class
