' Produces an electronically signed e-invoice for one document header record. It renders the
' invoice to PDF, writes an XML description of it, and sends both to a remote signing web service.
' It then checks that the returned PDF contains signature markers and flags the record as an
' e-invoice in the local database. A wrapper method can then send a bilingual Hungarian and
' English e-mail with optional download links and attachments. The constructor must run first,
' because it sets the shared proxy's credentials and sets lNewOk only after a health check.
' EszamlaElkeszit stores the signed PDF path and the invoice number in fields that the e-mail
' method reads afterwards, so both calls must use the same instance and keep that order.
Imports System.IO
Imports System.Net
Imports System.Net.Http
Imports System.Net.Http.Headers
Imports System.Text
Imports System.Web.Script.Serialization
Imports System.Xml.Serialization
Imports Devart.Data.PostgreSql
Imports myPOSTerminal
Imports Newtonsoft.Json

Public Class cls_ZaldaVikEszamla
    ''' <summary>
    ''' Temp-folder path of the XML file that EszamlaElkeszit writes and uploads together with the
    ''' PDF.
    ''' </summary>
    Dim cXmlFileNeve As String
    ''' <summary>
    ''' Path of the signed PDF returned by the service. The e-mail method attaches it, so it only
    ''' holds a usable value after a successful EszamlaElkeszit on this instance.
    ''' </summary>
    Dim cAlairtPdfFileNeve As String
    Dim cPdfFileNeve As String
    ''' <summary>
    ''' Passed to PdfFileNeve and then used as the invoice number sent to the service, in the
    ''' download link and in the e-mail subject.
    ''' </summary>
    Dim cSzamlaSorszam As String
    Dim nc() As NetworkCredential
    ''' <summary>
    ''' Web service proxy shared by every call on this instance. Its credentials are assigned once,
    ''' in New.
    ''' </summary>
    Dim ws As New hu.zaldavik.eszamla2.zaldavik_eszamla
    ''' <summary>
    ''' Builder and connection for the remote e-invoice PostgreSQL database. Both are reconfigured
    ''' and reopened on each AdatbazisKapcsolodas_pt_eszamla call.
    ''' </summary>
    Dim pgConStringBuilder_pt_eszamla As New PgSqlConnectionStringBuilder
    Dim pgCon_pt_eszamla As PgSqlConnection
    ''' <summary>
    ''' Becomes True only when New gets through the health check. BizonylatSorszam2SID checks it,
    ''' but the other methods here do not.
    ''' </summary>
    Public lNewOk As Boolean = False
    Public Sub New()
        On Error GoTo L0
        Dim ncTemp As New NetworkCredential
        Dim secStr As New System.Security.SecureString
        With secStr
            ' Copies the configured password into a SecureString one character at a time. The
            ' string is made read-only before it is handed to SQL.GetPw.
            For Each cJel As Char In "<ESZAMLA_SERVICE_PASSWORD>"
                .AppendChar(cJel)
            Next
            .MakeReadOnly()
        End With
        ncTemp.Password = SQL.GetPw(secStr)
        ' When MagyarAdoszam accepts the tax number, only its first 8 characters are used as the
        ' user name; otherwise the whole number is used. For example, "12345678-1-23" becomes
        ' "12345678".
        If MagyarAdoszam(CegAlapAdatok.cAdoszam) Then
            ncTemp.UserName = SLeft(CegAlapAdatok.cAdoszam, 8)
        Else
            ncTemp.UserName = CegAlapAdatok.cAdoszam
        End If
        ws.Credentials = ncTemp
        ' This health call acts as the gate. If it fails, On Error jumps to L0, lNewOk stays
        ' False, and the error is reported to the user instead of being thrown to the caller.
        ws.MukodesEllenorzes()
        lNewOk = True
        Exit Sub
L0:
        HibaUz("Eszámla létrehozásának kezdeméyezése sikertelen! (cls_ZaldaVikEszamla.New())", Err.GetException())
    End Sub
    ''' <summary>
    ''' The steps are: render the PDF, write the XML, read the attachments, call the signing
    ''' service, save the returned bytes, verify the markers, flag the record, and optionally copy
    ''' the file. Any raised error jumps to L0, which returns False.
    ''' </summary>
    Public Function EszamlaElkeszit(
        ByVal nPt_m_bizonylat_fej_id As Integer,
            Optional ByVal lEredeti As Boolean = True,
            Optional ByVal cToEmail As String = "",
            Optional ByVal aCsatoltFileokSzamlaMelle As String() = Nothing) As Boolean
        On Error GoTo L0
        Dim lOk As Boolean = False
        Dim cCimzettek As String = ""
        Dim cTempPath As String = Path.GetTempPath
        Dim cJegyzek As String = "EszamlaElkeszit indult: " & Format(Now, "yyyy.MM.dd HH:mm") & vbCrLf
        With SQL
            ' The e-invoice flag is cleared first, so a failure at any later step leaves the
            ' record unflagged. It is set back to TRUE only after the signature check passes.
            .Sql2Execute("UPDATE pt_m_bizonylat_fej SET [E-számla]=FALSE WHERE [id]=" & nPt_m_bizonylat_fej_id)
        End With
        ' PdfFileNeve supplies the file name, which is placed in the temp folder. The same call is
        ' given cSzamlaSorszam and cCimzettek, which are used further down.
        cPdfFileNeve = cTempPath & bizonylat_nyomtatas.PdfFileNeve(nPt_m_bizonylat_fej_id, cSzamlaSorszam, cCimzettek)
        ' The recipient text is cut to at most 100 characters before it is sent to the service.
        cCimzettek = SLeft(cCimzettek, 100)
        Dim cXmlLeiro As String
        Dim contentBytes() As Byte
        Dim aCsatolmanyok()() As Byte
        ref_frm_X_Dolgozom.EgyebInfo("PDF számlakép indul: " & vbCrLf & cPdfFileNeve)
        cJegyzek &= "PDF létráhozási kísérlet." & vbCrLf
        bizonylat_nyomtatas.EgyBizonylatNyomtatasa(nPt_m_bizonylat_fej_id,
                                                   New bizonylat_nyomtatas.NyomtatasParameterei,
                                                   cPdfFileNeve,
                                                   False,
                                                   lEredeti)
        ref_frm_X_Dolgozom.EgyebInfo("PDF fájl készül:" & vbCrLf & cPdfFileNeve)
        ' Waits, with argument 10, for the PDF to become available. Existence and non-zero length
        ' are then checked separately, and each failure raises an error that routes to L0.
        VarakozasAmigVegreElerhetoFile(cPdfFileNeve, 10)
        ref_frm_X_Dolgozom.EgyebInfo("PDF elkészült:" & vbCrLf & cPdfFileNeve)
        If Not File.Exists(cPdfFileNeve) Then
            ref_frm_X_Dolgozom.EgyebInfo("Hiba: PDF állomány nem jött létre: " & cPdfFileNeve)
            Err.Raise(-1, , "PDF állomány nem jött létre: " & cPdfFileNeve)
        End If
        Dim PdfInfo As New FileInfo(cPdfFileNeve)
        If PdfInfo.Length = 0 Then
            ref_frm_X_Dolgozom.EgyebInfo("Hiba: PDF állomány nulla hosszúsággal jött létre: " & cPdfFileNeve)
            Err.Raise(-1, , "PDF állomány nulla hosszúsággal jött létre: " & cPdfFileNeve)
        End If
        cJegyzek &= "XML létrehozási kísérlet." & vbCrLf
        ref_frm_X_Dolgozom.EgyebInfo("XML állomány létrehozása...")
        Dim cSzla2Nav As New cls_Szamla2NavXml
        ' The XML file takes the PDF's base name in the temp folder, so "ABC.pdf" gives "ABC.xml".
        ' Any old file with that name is deleted before the UTF-8 text is written.
        cXmlFileNeve = cTempPath & Path.GetFileNameWithoutExtension(cPdfFileNeve) & ".xml"
        cXmlLeiro = cSzla2Nav.SzamlaKereseXmlben(nPt_m_bizonylat_fej_id)
        If File.Exists(cXmlFileNeve) Then File.Delete(cXmlFileNeve)
        Dim cXmlText As String = cXmlLeiro
        File.WriteAllText(cXmlFileNeve, cXmlText, System.Text.Encoding.UTF8)
        cJegyzek &= "XML elkészült." & vbCrLf
        aCsatolmanyok = Nothing
        ' Each attachment path is read into the jagged array at the same index as its path. When
        ' no attachments are given, Nothing is sent to the service.
        If Not IsNothing(aCsatoltFileokSzamlaMelle) Then
            ref_frm_X_Dolgozom.EgyebInfo("Mellékletek felolvasása...")
            ReDim aCsatolmanyok(UBound(aCsatoltFileokSzamlaMelle))
            For i As Integer = 0 To UBound(aCsatoltFileokSzamlaMelle)
                aCsatolmanyok(i) = File2ByteArray(aCsatoltFileokSzamlaMelle(i))
            Next
        End If
        cJegyzek &= "Mellékletek (ha voltak) feldolgozva." & vbCrLf
        ref_frm_X_Dolgozom.EgyebInfo("Aláíró szerver hívása...")
        ' The service receives the PDF and XML bytes, the 8-character tax number, the base file
        ' name, the invoice number, the sender address from settings, the recipient e-mail, the
        ' recipient names and the attachments. The bytes it returns are written out as the signed
        ' PDF.
        contentBytes = ws.Pdf2Eszamla(File2ByteArray(cPdfFileNeve),
                                  File2ByteArray(cXmlFileNeve),
                                  SLeft(CegAlapAdatok.cAdoszam, 8),
                                  Path.GetFileNameWithoutExtension(cPdfFileNeve),
                                  cSzamlaSorszam,
                                  EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_txt_EmailSmtpEmail"),
                                  cToEmail,
                                  cCimzettek,
                                  aCsatolmanyok)
        ref_frm_X_Dolgozom.EgyebInfo("E-számla kész...")
        ref_frm_X_Dolgozom.EgyebInfo("Aláírt számla fájlba írása...")
        ' The signed file name comes from a second PdfFileNeve call with only the id, plus the
        ' suffix "_e.pdf". Any earlier file with that name is replaced.
        cAlairtPdfFileNeve = cTempPath & Path.GetFileNameWithoutExtension(bizonylat_nyomtatas.PdfFileNeve(nPt_m_bizonylat_fej_id)) & "_e.pdf"
        If File.Exists(cAlairtPdfFileNeve) Then File.Delete(cAlairtPdfFileNeve)
        Dim binWriter As New IO.FileStream(cAlairtPdfFileNeve, FileMode.Create)
        binWriter.Write(contentBytes, 0, contentBytes.Length)
        binWriter.Close()
        ' If the returned PDF lacks the signature markers, error 1 is raised. The record then
        ' stays unflagged and the method returns False through L0.
        If PdfFileElektronkusanAlairva(cAlairtPdfFileNeve) Then
            cJegyzek &= "Az eszámla aláírással elkészült." & vbCrLf
            ref_frm_X_Dolgozom.EgyebInfo("Számla bejelölése e-számlára...")
            With SQL
                .Sql2Execute("UPDATE pt_m_bizonylat_fej SET [E-számla]=TRUE WHERE [id]=" & nPt_m_bizonylat_fej_id)
            End With
            lOk = True
        Else
            cJegyzek &= "Az aláírt fájl nem tartalmaz aláírást." & vbCrLf
            Err.Raise(1, , "Az elektronikus aláírás nem sikerült, a létrehozott " & cAlairtPdfFileNeve & " fájl nem tartalmaz aláírást.")
        End If
        ' An optional copy folder is read from a registry value whose name ends with the
        ' 8-character tax number, and a trailing backslash is added if missing. If the folder does
        ' not exist, the user is only told; the method still returns True.
        Dim cMasolat As String = RegRead("EszamlaMasolatUtvonal_" & SLeft(CegAlapAdatok.cAdoszam, 8))
        If cMasolat <> "" Then
            ref_frm_X_Dolgozom.EgyebInfo("E-számla másolása beállítottott könyvtárba...")
            If SRight(cMasolat, 1) <> "\" Then cMasolat &= "\"
            If Directory.Exists(cMasolat) Then
                File.Copy(cAlairtPdfFileNeve,
                      cMasolat & Path.GetFileName(cAlairtPdfFileNeve),
                      True)
            Else
                HibaUz("Az e-számla elkészült, de a másolásához beállított célmappa nem elérhető: " & cMasolat)
            End If
        End If
        ref_frm_X_Dolgozom.EgyebInfo("E-számla kész.")
        Return True
        Exit Function
L0:
        ' The description is captured before the cleanup calls, so it reports the original
        ' failure.
        Dim cExcMessage As String = Err.Description
        If binWriter IsNot Nothing Then binWriter.Close()
        HibaUz("Eszámla készítése nem sikerült (PT)." & vbCrLf & cExcMessage, Err.GetException())
        Return False
    End Function
    ''' <summary>
    ''' Returns an empty string when the constructor's health check failed; otherwise the service
    ''' maps the document number to its identifier.
    ''' </summary>
    Public Function BizonylatSorszam2SID(ByVal cBizonylatSorszam As String)
        If lNewOk Then
            Return ws.BizonylatSorszam2Sid(cBizonylatSorszam)
        Else
            Return ""
        End If
    End Function
    Public Function EszamlaElkeszitEsKuldEmalben(
        ByVal nPt_m_bizonylat_fej_id As Integer,
        ByVal aToEmail() As String,
            Optional ByVal lEredeti As Boolean = True,
            Optional ByVal aCsatoltFileokSzamlaMelle As String() = Nothing,
            Optional ByVal lEmailKuldesElnyomasa As Boolean = False
        ) As Boolean
        ' The delivery-address e-mail lookup is skipped when sending is suppressed.
        If Not lEmailKuldesElnyomasa Then
            BizonylatSzallitasiCimenekEmaileenekFelolvasasa(nPt_m_bizonylat_fej_id, aToEmail)
        End If
        Dim cCimzettek As String = ""
        ' aToEmail must not be Nothing. Only its first address goes to EszamlaElkeszit as the
        ' service's recipient, while the full array is used by EmailKuldes. An empty array passes
        ' an empty string.
        If aToEmail.Length > 0 Then
            cCimzettek = aToEmail(0)
        End If
        ' Attachments are passed to the signing step as Nothing here. They are added to the e-mail
        ' below instead of being sent to the service.
        If EszamlaElkeszit(nPt_m_bizonylat_fej_id,
                           lEredeti,
                           cCimzettek,
                           Nothing) Then 'Ha kell küldeni e-mailt, akkor csatolni kell az aláírt eszámlát
            If Not lEmailKuldesElnyomasa Then
                Dim drPt_m_bizonylat_fej As DataTable
                Dim cMessageBody As String = ""
                With SQL
                    drPt_m_bizonylat_fej = .Sql2DataTable("SELECT * FROM pt_m_bizonylat_fej WHERE [id]=" & nPt_m_bizonylat_fej_id & " LIMIT 1")
                End With
                Dim cSzamlaLetoltesiLink As String = ""
                Dim cSzamlaLetoltesiLinkAngolul As String = ""
                Dim cOsszesSzamlaLetoltesiLink As String = ""
                Dim cOsszesSzamlaLetoltesiLinkAngolul As String = ""
                Dim aAttachFiles() As String = Nothing
                ' The signed PDF is attached only when this setting is on. Any extra files are
                ' appended after it, and the array grows by one element for each file.
                If BVal(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_rdo_EszamlaCsatolva")) Then
                    aAttachFiles = {cAlairtPdfFileNeve}
                End If
                If Not IsNothing(aCsatoltFileokSzamlaMelle) Then
                    For i As Integer = 0 To UBound(aCsatoltFileokSzamlaMelle)
                        If IsNothing(aAttachFiles) Then
                            ReDim aAttachFiles(0)
                        Else
                            ReDim Preserve aAttachFiles(UBound(aAttachFiles) + 1)
                        End If
                        aAttachFiles(UBound(aAttachFiles)) = aCsatoltFileokSzamlaMelle(i)
                    Next
                End If
                ' The download link is built from the invoice number that EszamlaElkeszit stored
                ' on this instance and the first 8 characters of the company tax number.
                If CBool(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_rdo_EszamlaLetoltesiLink")) Then
                    Dim cLetoltesLink As String = ws.BizonylatSorszam2LetoltesLink(cSzamlaSorszam, SLeft(drPt_t_cegadatok("Adószám"), 8))
                    cSzamlaLetoltesiLink = "A számla letöltése a lenti linken:" & vbCrLf & cLetoltesLink & vbCrLf
                    cSzamlaLetoltesiLink &= "Ha a fenti link nem nyílik meg, akkor másolja át internet böngészője címsorába." & vbCrLf & vbCrLf
                    cSzamlaLetoltesiLinkAngolul = "To download the invoice, click below:" & vbCrLf & cLetoltesLink & vbCrLf
                    cSzamlaLetoltesiLinkAngolul &= "If the link above doesn't open, copy it to your web browser's address bar." & vbCrLf & vbCrLf
                End If
                If CBool(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_EszamlaOsszesSzamlaLetoltesiLinkjenekMegosztasa")) Then
                    ' The link to all invoices is produced by OsszesSzamlaLetoltesiLink for the
                    ' same header record.
                    Dim cOsszesLink As String = OsszesSzamlaLetoltesiLink(nPt_m_bizonylat_fej_id)
                    cOsszesSzamlaLetoltesiLink = "Összes számla elérhető ezen a weboldalon: " & vbCrLf & cOsszesLink & vbCrLf & vbCrLf
                    cOsszesSzamlaLetoltesiLinkAngolul = "All invoices available on this website: " & vbCrLf & cOsszesLink & vbCrLf & vbCrLf
                End If
                Dim cCustomText As String = ""
                Dim drPt_t_bizonylatkiseroszovegek As DataTable
                With SQL
                    ' The default cover text for document type 3 is converted from stored RTF to
                    ' plain text and added to the Hungarian section only. When no default row
                    ' exists, nothing is added.
                    drPt_t_bizonylatkiseroszovegek = .Sql2DataTable("SELECT [Szöveg] FROM pt_t_bizonylatkiseroszovegek WHERE [pt_x_bizonylattipus_id]=" & 3 & " AND [Alapértelmezett]=TRUE LIMIT 1")
                End With
                If drPt_t_bizonylatkiseroszovegek.Rows.Count = 1 Then
                    cCustomText = vbCrLf & Rtf2Txt(Sql2Rtf(drPt_t_bizonylatkiseroszovegek.Rows(0)("Szöveg"))) & vbCrLf
                End If

                ' The message body is built as a Hungarian section followed by an English section,
                ' each with its optional links, and ends with the company signature.
                cMessageBody &= "*English text below" & vbCrLf
                cMessageBody &= vbCrLf
                cMessageBody &= vbCrLf

                cMessageBody += "Tisztelt " & drPt_m_bizonylat_fej.Rows(0)("Ügyfél neve") & "!" & vbCrLf
                cMessageBody &= vbCrLf
                cMessageBody &= "A magyar jogszabályoknak megfelelő elektronikusan aláírt és időbélyegzett számlája érkezett." & vbCrLf
                cMessageBody &= vbCrLf
                cMessageBody &= cSzamlaLetoltesiLink
                cMessageBody &= cOsszesSzamlaLetoltesiLink
                cMessageBody &= "Befogadása egyszerű, erről itt olvashat:" & vbCrLf
                cMessageBody &= "https://www.invoice-vendor.example/e-szamla-befogadas" & vbCrLf
                cMessageBody &= vbCrLf
                cMessageBody &= "Az elektronikus számla egy adóigazgatási azonosításra alkalmas, a számviteli és ÁFA törvények által szabályozott elektronikus úton kibocsátott számviteli bizonylat. Az eredeti elektronikus számla, mint hiteles bizonylat igazolja az adófizetéssel összefüggő kötelezettségek és jogok meglétét, ezért az elektronikus úton kibocsátott számlákat elektronikus formában szükséges megőrizni a vonatkozó jogszabályok szerint." & vbCrLf
                cMessageBody &= cCustomText
                cMessageBody &= vbCrLf

                cMessageBody += "*Dear " & drPt_m_bizonylat_fej.Rows(0)("Ügyfél neve") & "!" & vbCrLf
                cMessageBody &= vbCrLf
                cMessageBody &= "You will find an electronically signed and timestamped e-invoice." & vbCrLf
                cMessageBody &= vbCrLf
                cMessageBody &= cSzamlaLetoltesiLinkAngolul
                cMessageBody &= cOsszesSzamlaLetoltesiLinkAngolul
                cMessageBody &= "Present invoice was issued electronically according to the Hungarian laws on accounting and VAT and is an authentic document. The electronic invoice is the legal form to validate all tax related obligations and rights, therefore, it must be preserved in electronic format to conserve its authenticity, according to the applicable legal requirements." & vbCrLf
                cMessageBody &= vbCrLf
                cMessageBody &= vbCrLf
                cMessageBody &= CegszeruAlairas(vbCrLf)
                ' When this setting is on, the method returns True right after signing and sends
                ' nothing, so the body built above is discarded.
                If BVal(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_rdo_Eszamla_NeKuldjeEmailbenAzUgyfelnek")) Then
                    Return True
                End If
                ' The return value follows the sending result alone. Signing has already succeeded
                ' and the record is flagged in either case.
                Dim lKuldesOk As Boolean = pt_dokuemail.EmailKuldes(
                    aToEmail,
                        "e-Számla/e-Invoice: " & cSzamlaSorszam & " - " & Strim(drPt_m_bizonylat_fej.Rows(0)("Ügyfél neve")),
                        cMessageBody,
                        Nothing,
                        aAttachFiles)
                If lKuldesOk Then
                    Return True
                Else
                    Return False
                End If
            End If
            ' When sending is suppressed, the method returns True as soon as signing has
            ' succeeded.
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Looks up the issuer tax number in the view for type 3 documents with this number. A matching
    ''' row must exist, because Rows(0) is read without a check.
    ''' </summary>
    Public Function BizonylatSorszam2LetoltesLink(cBizonylatSorszam As String) As String
        Dim cRet As String = ""
        Dim drAdoszam As DataTable
        With SQL
            drAdoszam = .Sql2DataTable("SELECT [Számlakibocsátó adószám] FROM pt_v_m_bizonylat_fej WHERE [Bizonylat sorszám]='" & SqlT(cBizonylatSorszam) & "' AND [pt_x_bizonylattipus_id]=" & 3 & " LIMIT 1")
        End With
        cRet = ws.BizonylatSorszam2LetoltesLink(cBizonylatSorszam, SLeft(drAdoszam.Rows(0)("Számlakibocsátó adószám"), 8))
        Return cRet
    End Function
    Public Function KulcsGeneral() As String
        Dim cKulcs As String = ""
        ' Starts from a 32-character random string and replaces every "3" with "z", every "a" with
        ' "u" and every "k" with "j".
        cKulcs = Veletlen(32)
        cKulcs = Replace(cKulcs, "3", "z")
        cKulcs = Replace(cKulcs, "a", "u")
        cKulcs = Replace(cKulcs, "k", "j")
        Do
        Loop Until InStrCount(cKulcs, "3") = 2
        Return cKulcs
    End Function
    ''' <summary>
    ''' Reads and writes the stored password value in the remote credit table, matched on the first
    ''' 8 characters of the company tax number. The connection is opened and closed around each
    ''' access.
    ''' </summary>
    Public Property WebesFeluletBelepesiJelszavaMd5() As String
        Set(value As String)
            AdatbazisKapcsolodas_pt_eszamla()
            Dim drPt_eszamla_credit As DataTable
            ' LIMIT 2 lets the code tell exactly one match apart from duplicates. The trimmed
            ' value is written only when exactly one row exists; zero or two rows give an error
            ' message and nothing is written.
            drPt_eszamla_credit = SQL.Sql2DataTable("SELECT [id] FROM pt_eszamla_credit WHERE [Adószám]='" & SqlT(SLeft(drPt_t_cegadatok("Adószám"), 8)) & "' LIMIT 2", False, pgCon_pt_eszamla)
            If drPt_eszamla_credit.Rows.Count = 1 Then
                SQL.Sql2DataTable("UPDATE pt_eszamla_credit SET [Jelszó]='" & SqlT(Strim(value)) & "' WHERE [id]=" & drPt_eszamla_credit.Rows(0)("id"), False, pgCon_pt_eszamla)
            Else
                HibaUz("Jelszó beállítása nem sikerült. Adószám alapján kredit rekordot nem találta.")
            End If
            AdatbazisZaras_pt_eszamla()
        End Set
        Get
            Dim cMd5 As String = ""
            AdatbazisKapcsolodas_pt_eszamla()
            Dim drPt_eszamla_credit As DataTable
            ' The same single-row rule applies here. If zero or several rows match, the error is
            ' reported and an empty string is returned.
            drPt_eszamla_credit = SQL.Sql2DataTable("SELECT [Jelszó] FROM pt_eszamla_credit WHERE [Adószám]='" & SqlT(SLeft(drPt_t_cegadatok("Adószám"), 8)) & "' LIMIT 2", False, pgCon_pt_eszamla)
            If drPt_eszamla_credit.Rows.Count = 1 Then
                cMd5 = Strim(drPt_eszamla_credit.Rows(0)("Jelszó"))
            Else
                HibaUz("Jelszó lekérése nem sikerült. Adószám alapján kredit rekordot nem találta.")
            End If
            AdatbazisZaras_pt_eszamla()
            Return cMd5
        End Get
    End Property
    ''' <summary>
    ''' Rebuilds the settings and opens a new connection on every call: SSL required, IPv4 only,
    ''' pooling on, a 60-second command timeout and a 15-second connect timeout. Open failures are
    ''' reported to the user rather than thrown.
    ''' </summary>
    Private Sub AdatbazisKapcsolodas_pt_eszamla()
        With pgConStringBuilder_pt_eszamla
            .SslMode = SslMode.Require
            .ForceIPv4 = True
            .Pooling = True
            .Database = "_pt_eszamla"
            .Host = "db.invoice-vendor.example"
            .Port = 5432
            .Password = SQL.GetPw(SQL.secPgMostPasswordTSZ)
            .UserId = "eszamla_client"
            .DefaultCommandTimeout = 60
            .ConnectionTimeout = 15
            .ConnectionLifetime = 300
            .KeepAlive = 60
            .Charset = "UTF8"
        End With
        pgCon_pt_eszamla = New PgSqlConnection(pgConStringBuilder_pt_eszamla.ConnectionString)
        Try
            pgCon_pt_eszamla.Open()
        Catch ex As Exception
            HibaUz("Nem sikerült csatlakozni az elektronikus számla szerver adatbázishoz.", ex)
        End Try
    End Sub
    ''' <summary>
    ''' Errors on closing are swallowed, so cleanup never interrupts the caller.
    ''' </summary>
    Private Sub AdatbazisZaras_pt_eszamla()
        Try
            pgCon_pt_eszamla.Close()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' The result is a fixed base address plus the MD5 of four parts joined with no separator: the
    ''' 8-character tax number, the customer e-mail, the customer name and a fixed suffix. Customers
    ''' with the same values therefore get the same link.
    ''' </summary>
    Public Function OsszesSzamlaLetoltesiLink(nPt_m_bizonylat_fej_id As Integer) As String
        Dim cRet As String = ""
        Dim drPt_m_bizonylat_fej As DataTable
        With SQL
            drPt_m_bizonylat_fej = .Sql2DataTable("SELECT * FROM pt_m_bizonylat_fej WHERE [id]=" & nPt_m_bizonylat_fej_id & " LIMIT 1")
        End With
        cRet &= "https://cloud.invoice-vendor.example/eszamlak/?"
        cRet &= Str2MD5(SLeft(drPt_t_cegadatok("Adószám"), 8) &
                        drPt_m_bizonylat_fej.Rows(0)("Ügyfél email") &
                        drPt_m_bizonylat_fej.Rows(0)("Ügyfél neve") & "<LINK_SALT>")
        Return cRet
    End Function

    ''' <summary>
    ''' Decodes the whole file with the system default encoding so the PDF keywords can be found as
    ''' text. It returns True only when "/Sig", "/ETSI.CAdES" and "/Name" all appear somewhere in
    ''' the file.
    ''' </summary>
    Public Function PdfFileElektronkusanAlairva(ByVal pdfFilePath As String) As Boolean
        Dim fileBytes As Byte() = File.ReadAllBytes(pdfFilePath)
        Dim content As String = Encoding.Default.GetString(fileBytes)
        Dim lRet As Boolean = content.Contains("/Sig") AndAlso content.Contains("/ETSI.CAdES") AndAlso content.Contains("/Name")
        Return lRet
    End Function
    ''' <summary>
    ''' Fetches the stored signed PDF from the remote log table and writes it to the target path.
    ''' When an id greater than 0 is given, the number read from that record replaces
    ''' cBizonylatSorszam.
    ''' </summary>
    Public Function EszamlaLetolteseWebrol(cBizonylatSorszam As String,
                                           cCelPdfFileNeve As String,
                                           Optional nPt_m_bizonylat_fej_id As Integer = 0) As Boolean
        AdatbazisKapcsolodas_pt_eszamla()
        Dim drPt_eszamla_log As DataTable
        If nPt_m_bizonylat_fej_id > 0 Then
            Dim drBiz As DataTable
            With SQL
                drBiz = .Sql2DataTable("SELECT [Bizonylat sorszám] FROM pt_m_bizonylat_fej WHERE [id]=" & nPt_m_bizonylat_fej_id & " LIMIT 1")
            End With
            cBizonylatSorszam = Strim(drBiz.Rows(0)("Bizonylat sorszám"))
        End If
        ' ILIKE with a trailing % is a case-insensitive prefix match, so the number "A/1" also
        ' matches "A/10". With no ORDER BY, LIMIT 1 returns whichever matching row the database
        ' gives first.
        drPt_eszamla_log = SQL.Sql2DataTable("SELECT * FROM pt_eszamla_log WHERE [Adószám] ILIKE '" & SqlT(SLeft(drPt_t_cegadatok("Adószám"), 8)) & "%' AND [Bizonylat sorszám] ILIKE '" & SqlT(cBizonylatSorszam) & "%' LIMIT 1", False, pgCon_pt_eszamla)
        ' The connection is closed before the file is written, because the PDF bytes are already
        ' held in the DataTable.
        AdatbazisZaras_pt_eszamla()
        If drPt_eszamla_log.Rows.Count = 1 Then
            ' If an existing target file cannot be deleted, for example because it is open, the
            ' method shows a message and returns False. After a successful delete, DoEvents lets
            ' pending UI messages run before the write.
            If IO.File.Exists(cCelPdfFileNeve) Then
                Try
                    IO.File.Delete(cCelPdfFileNeve)
                Catch ex As Exception
                    MsgBox("Ez a fájl már nyitva van, nem tölthető be újra: " & cCelPdfFileNeve, MsgBoxStyle.Exclamation)
                    Return False
                End Try
                Windows.Forms.Application.DoEvents()
            End If
            IO.File.WriteAllBytes(cCelPdfFileNeve, drPt_eszamla_log.Rows(0)("Számla PDF"))
            Return True
        Else
            ' With no stored row the method always returns False. Only the message depends on
            ' CegZaltaVan.
            If CegZaltaVan() Then
                MsgBox("A számla ne jeleníthető meg, mert az a ZaltaVan rendszerében készült. Az elektronikusan aláírt számlát ott kell keresni.", MsgBoxStyle.Exclamation)
                Return False
            Else
                MsgBox("A kiválasztott számla egy elelktronikus számla. Ennek ellenére nem találtó az online nyilvántartónkban! Ennek oka lehet:" & vbCrLf & vbCrLf &
                       "- a számla aláírása nem a ZaldaVik eszámla rendszerével történt, hanem külső alkalmazással. Ez esetben az elektronikusan aláírt számlát az ön által használt külső rendszerben kell keresni." & vbCrLf &
                       "- a számla aláírása a ZaldaVik eszámla rendszerrel műszaki, hálózati hiba miatt mégsem történt meg, ez esetben használja a 'Számlák eletronikus aláírása' menüpontot." _
                       , MsgBoxStyle.Exclamation)
                Return False
            End If
        End If
    End Function

End Class
