' Imports price catalogue (PRICAT) EDIFACT messages that arrive by POP3 mail into the item table,
' and writes sales (SLSRPT) and inventory (INVRPT) report files. The import starts in
' UzenetekLetoltese, which shows a modal wait form whose Dolgozz event runs the download.
' Downloaded .message files are unpacked, each PRICAT .edi attachment goes through BeolvasPRICAT,
' and the message file is then moved to ARCHIVE. BeolvasPRICAT splits a file into segments, builds
' one sTermek per LIN segment with Edi2Termek, prices it with EladasiArSzamol, and inserts or
' updates the item by barcode inside one transaction. Module-level fields carry the wait form,
' exchange rate, markup and supplier code between these calls.
Imports Devart.Data
Imports Devart.Data.PostgreSql
Imports System.Data
Imports System.Text
Imports ICSharpCode.SharpZipLib.Core
Imports ICSharpCode.SharpZipLib.Zip
Imports System.IO


Module pt_galdevik

    ''' <summary>
    ''' EDIFACT service characters. BeolvasPRICAT uses only the segment terminator and data element
    ''' separator constants. Edi2Termek splits on its own literal "+" and ":", so changing these
    ''' constants does not change how it parses.
    ''' </summary>
    Private Const cEF_ComponentElementSeparator As String = ":"
    Private Const cEF_DataElementSeparator As String = "+"
    Private Const cEF_DecimalMark As String = "."
    Private Const cEF_RelaseChar As String = "?"
    Private Const cEF_Reversed As String = " "
    Private Const cEF_SegmentTerminator As String = "'"

    ''' <summary>
    ''' Set by both report generators just before they query. SLSRPT filters sales rows on the
    ''' item's supplier EDI code using this value.
    ''' </summary>
    Public cPartnerEdiKod As String = ""
    ''' <summary>
    ''' Shared wait dialog. UzenetekLetoltese replaces it, the download worker closes it, and
    ''' LetoltottUzenetekFeldolgozasa writes progress text into its label in between.
    ''' </summary>
    Private frmD As New frm_X_Dolgozom
    ''' <summary>
    ''' The EUR fixed selling rate. It defaults to 1 and is reloaded from pt_t_rogzitett_arfolyam at
    ''' the start of every PRICAT import. Every incoming EUR price is multiplied by it.
    ''' </summary>
    Private nRogzitettEladasiArfolyam As Single = 1
    ''' <summary>
    ''' Markup percentage passed to EladasiArSzamol. With the default 0 the computed selling price
    ''' is 0, so updates keep the stored selling prices.
    ''' </summary>
    Private nAlapertelmezettArres As Single = 0

    ''' <summary>
    ''' Written into the supplier EDI code field of every item that the PRICAT import inserts. An
    ''' empty setting aborts the import.
    ''' </summary>
    Private cTetelBeszallitoEDIkod As String = ""


    ''' <summary>
    ''' Asks for confirmation, then hands the work to the wait dialog. ShowDialog blocks until
    ''' UzenetekLetoltese_Csinad closes frmD.
    ''' </summary>
    Public Sub UzenetekLetoltese()

        If (MsgBox("Galdevik EDI üzenetek ellenőrzése és letöltése indulhat?", vbQuestion + vbYesNo, Nothing) <> MsgBoxResult.Yes) Then Exit Sub

        frmD = New frm_X_Dolgozom
        ' The handler is attached to the freshly created form, so each run has exactly one handler
        ' on its own dialog.
        AddHandler frmD.Dolgozz, AddressOf UzenetekLetoltese_Csinad
        frmD.Label1.Text = "Galdevik EDI üzenetek letöltése és feldolgozása, kérem várjon..."
        frmD.ShowDialog()

    End Sub

    ''' <summary>
    ''' Connects with the POP3 settings from the registry; the stored password is decrypted first
    ''' and the port defaults to 110. On success it downloads mail and imports the saved messages.
    ''' frmD is closed whether or not the connection succeeded, which releases the modal dialog.
    ''' </summary>
    Public Sub UzenetekLetoltese_Csinad()

        Dim pop3 As New cls_pop3

        If (pop3.Kapcsolodas(RegRead_AB("GALDEVIK_POP_szerver", "", True, 0), RegRead_AB("GALDEVIK_POP_bejelentkezonev", "", True, 0), DecryptData(RegRead_AB("GALDEVIK_POP_jelszo", "", True, 0)), CInt(RegRead_AB("GALDEVIK_POP_port", 110, True, 0)), False, 999999, -1)) Then

            ' Only mail from the last month is fetched, filtered on the PRICAT_ prefix and saved
            ' into the configured message directory.
            Dim dMagsag As Date = Now.AddMonths(-1)

            pop3.EmailekLetolteseFajlba(True, RegRead_AB("GALDEVIK_DIR", "", False, 0), "", "PRICAT_", dMagsag)
            LetoltottUzenetekFeldolgozasa()

        End If

        frmD.Close()

    End Sub

    ''' <summary>
    ''' Takes every *.message file in the directory in name order and extracts its attachments. Each
    ''' attachment that passes EzEgyPRICAT is imported, and the message file is moved into ARCHIVE
    ''' afterwards.
    ''' </summary>
    Private Sub LetoltottUzenetekFeldolgozasa()

        Dim cMessage() As String
        Dim nI As Integer
        Dim nJ As Integer

        Dim cFiles() As String
        Dim pop3 As New cls_pop3
        cFiles = Directory.GetFiles(RegRead_AB("GALDEVIK_DIR", "", False, 0), "*.message")
        ' Name order gives a repeatable import sequence. When two catalogues update the same
        ' barcode, the later file name wins.
        cFiles = cFiles.OrderBy(Function(x) x).ToArray

        ' ARCHIVE must exist before the first File.Move below.
        If (Not Directory.Exists(RegRead_AB("GALDEVIK_DIR", "", False, 0) & "\ARCHIVE")) Then Directory.CreateDirectory(RegRead_AB("GALDEVIK_DIR", "", False, 0) & "\ARCHIVE")

        If (Not IsNothing(cFiles)) Then
            For nI = 0 To UBound(cFiles)

                cMessage = pop3.CsatoltFileokKicsatolasa(cFiles(nI))

                ' A message is archived only when extraction returned an array. A message that
                ' yields Nothing stays in the directory and is read again on the next run.
                If (Not IsNothing(cMessage)) Then
                    For nJ = 0 To UBound(cMessage)

                        If (EzEgyPRICAT(cMessage(nJ))) Then

                            frmD.Label1.Text = "PRICAT: " & Path.GetFileName(cMessage(nJ))
                            frmD.Refresh()
                            ' DoEvents lets the modal dialog repaint while the import blocks the
                            ' UI thread.
                            Application.DoEvents()

                            BeolvasPRICAT(cMessage(nJ), True)

                        End If

                    Next

                    Dim cArchiveFile As String = RegRead_AB("GALDEVIK_DIR", "", False, 0) & "\ARCHIVE\" & Path.GetFileName(cFiles(nI))
                    ' File.Move fails if the target already exists, so an older archived copy with
                    ' the same name is deleted first.
                    If (System.IO.File.Exists(cArchiveFile)) Then System.IO.File.Delete(cArchiveFile)
                    System.IO.File.Move(cFiles(nI), cArchiveFile)

                End If

            Next
        End If

    End Sub

    ''' <summary>
    ''' Accepts a path only when its extension is .edi (in any case) and its name contains PRICAT_.
    ''' For example, PRICAT_01.EDI passes, while PRICAT_01.txt and order.edi do not.
    ''' </summary>
    Private Function EzEgyPRICAT(cFileneve As String) As Boolean

        If (UCase(System.IO.Path.GetExtension(cFileneve)) <> ".EDI") Then Return False
        If (InStr(cFileneve, "PRICAT_") <= 0) Then Return False

        Return True

    End Function

    ''' <summary>
    ''' Imports one PRICAT file. It needs the EUR fixed rate and a supplier EDI code, and exits with
    ''' an error message before touching the database if either is missing. After the transaction
    ''' commits, it can offer label printing for stocked items whose purchase price changed. lSilent
    ''' suppresses the final count message.
    ''' </summary>
    Public Sub BeolvasPRICAT(cFileNeve As String, Optional lSilent As Boolean = True)

        ' Parallel arrays: item ids and the stock quantity to print labels for, kept at the same
        ' index.
        Dim estTetel() As Integer = Nothing
        Dim estMennyiseg() As Integer = Nothing
        Dim Tetel As sTermek

        Dim cTxt As String = System.IO.File.ReadAllText(cFileNeve)
        Dim cSeg() As String = Split(cTxt, cEF_SegmentTerminator)
        Dim cDat() As String
        Dim irm As StreamWriter = Nothing
        Dim nUjTetelekSzama As Integer = 0
        Dim nModositottTetelekSzama As Integer = 0
        Dim i As Integer

        Dim dtRogzitettArfolyam As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_t_rogzitett_arfolyam WHERE [Pénznem]='EUR' LIMIT 1", False, Nothing)
        Dim dtTetel As DataTable
        Dim cSQL As String

        ' The LIMIT 1 query returns 0 or 1 rows, so this test only checks that a EUR rate exists.
        If (dtRogzitettArfolyam.Rows.Count = 1) Then
            nRogzitettEladasiArfolyam = dtRogzitettArfolyam.Rows(0)("Rögzített eladási árfolyam")
        Else
            HibaUz("Nincs beállítva rögzített árfolyam az EUR pénznemhez a törzsadatokban. PRICAT fbeolvasás sikertelen.", Nothing, False, True, False, "")
            Exit Sub
        End If

        nAlapertelmezettArres = Sval(RegRead_AB("GALDEVIK_TETELKEZELES_AlapertelmezettArres", 0, True, 0))
        dtRogzitettArfolyam.Dispose()

        cTetelBeszallitoEDIkod = RegRead_AB("GALDEVIK_TETELKEZELES_BeszallitoGlnKod", "", True, 0)
        If (cTetelBeszallitoEDIkod = "") Then
            HibaUz("Nincs beállítva tétel beszállító EDI kód a Fájl menüpont alatt. PRICAT fbeolvasás sikertelen.", Nothing, False, True, False, "")
            Exit Sub
        End If

        ' All inserts and updates from this file are added to one transaction, committed by
        ' EndTransaction after the loop.
        SQL.BeginTransaction("PRICAT beolvasás", System.Data.IsolationLevel.ReadCommitted, Nothing)
        Dim cProzessString As String = ""
        Dim nArak As Single = 0

        frm_Main_ref.ProgressBarStart(UBound(cSeg), "PRICAT fájl feldolgozása folyamatban.", False)

        For i = 0 To UBound(cSeg)

            frm_Main_ref.ProgressBarLepj()
            If (i Mod 10 = 0) Then Application.DoEvents()

            cDat = Split(cSeg(i), cEF_DataElementSeparator)

            ' Only segments whose tag is exactly LIN start an item. Edi2Termek then reads forward
            ' from that segment.
            If (cDat(0) = "LIN") Then

                Tetel = Edi2Termek(cSeg, i)
                ' The selling price comes from the effective price (AAA) times the rate, while the
                ' stored purchase price uses the list price (AAB). The rounding step and the
                ' nine-ending flag are read from the registry on every item.
                nArak = EladasiArSzamol(Tetel.nEffectivePurchasePrice * nRogzitettEladasiArfolyam, nAlapertelmezettArres, RegRead_AB("GALDEVIK_TETELKEZELES_EgeszreszKerekitese", 1, True, 0), IIf(RegRead_AB("GALDEVIK_TETELKEZELES_KilencreVegzodoAr", 0, True, 0) = 0, False, True))

                ' Items are matched on barcode only, and the first match wins.
                dtTetel = SQL.Sql2DataTable("SELECT [id],[Eladási nettó egységár],[Beszerzési nettó egységár] FROM pt_t_tetel WHERE [Vonalkód]='" & SqlT(Tetel.cEanOrUpc, -1, -1) & "' LIMIT 1", False, Nothing)

                ' Unknown barcode: the item is inserted with unit id 1, VAT id 7, currency HUF and
                ' gross price computed at 27, and the barcode also serves as its EDI code.
                If (dtTetel.Rows.Count = 0) Then

                    nUjTetelekSzama += 1

                    cSQL = ""
                    cSQL += "INSERT INTO pt_t_tetel SET "
                    cSQL += "[Megnevezés]='" & SqlT(TetelTeljesMegnevezes(Tetel), -1, -1) & "',"
                    cSQL += "[pt_t_mennyisegiegyseg_id]=1,"
                    cSQL += "[Vonalkód]='" & SqlT(Tetel.cEanOrUpc, -1, -1) & "',"
                    cSQL += "[Beszerzési nettó egységár]=" & SqlSzam(Tetel.nListOfPurchasePrice * nRogzitettEladasiArfolyam, False) & ","
                    cSQL += "[Eladási nettó egységár]=" & SqlSzam(nArak, False) & ","
                    cSQL += "[Eladási bruttó egységár]=" & SqlSzam(Brutto(nArak, 27), False) & ","
                    cSQL += "[pt_t_afakulcs_id]=7,"
                    cSQL += "[pt_t_tetel_csoport_id]=" & Tetel.nPt_t_tetel_csoport_id & ","
                    cSQL += "[Pénznem]='HUF',"
                    cSQL += "[Utolsó módosítás időpontja]=NOW(),"
                    cSQL += "[EDI kód]='" & SqlT(Tetel.cEanOrUpc, -1, -1) & "',"
                    cSQL += "[Tétel beszállító EDI kód]='" & SqlT(cTetelBeszallitoEDIkod, -1, -1) & "' "

                Else

                    nModositottTetelekSzama += 1

                    cSQL = ""
                    cSQL += "UPDATE pt_t_tetel SET "
                    cSQL += "[Megnevezés]='" & SqlT(TetelTeljesMegnevezes(Tetel), -1, -1) & "',"
                    cSQL += "[Beszerzési nettó egységár]=" & SqlSzam(Tetel.nListOfPurchasePrice * nRogzitettEladasiArfolyam, False) & ","
                    cSQL += "[pt_t_tetel_csoport_id]=" & Tetel.nPt_t_tetel_csoport_id & ","
                    cSQL += "[Utolsó módosítás időpontja]=NOW(),"

                    ' When the computed selling price is 0, for example with a markup of 0, the
                    ' existing selling prices are left unchanged. The name, group and purchase
                    ' price are still overwritten.
                    If (nArak <> 0) Then
                        cSQL += "[Eladási nettó egységár]=" & SqlSzam(nArak, False) & ","
                        cSQL += "[Eladási bruttó egységár]=" & SqlSzam(Brutto(nArak, 27), False) & ","
                    End If

                    cSQL += "[Pénznem]='HUF' "
                    cSQL += "WHERE [id]=" & dtTetel.Rows(0)("id")

                    ' The stored purchase price is compared with the new converted list price
                    ' before the UPDATE is committed. A difference marks the item for label
                    ' printing only when some stock row has a positive quantity.
                    If (dtTetel.Rows(0)("Beszerzési nettó egységár") <> Tetel.nListOfPurchasePrice * nRogzitettEladasiArfolyam) Then

                        Dim dtTetelKeszlete As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_raktar_keszlet WHERE [pt_t_tetel_id]=" & dtTetel.Rows(0)("id") & " " &
                                                                             "AND [Mennyiség]>0 " &
                                                                             "LIMIT 1", False, Nothing)
                        If (dtTetelKeszlete.Rows.Count > 0) Then

                            ' The arrays start as Nothing, so the first hit creates them with one
                            ' slot and later hits grow both arrays by one.
                            If (IsNothing(estTetel)) Then
                                ReDim estTetel(0)
                                ReDim estMennyiseg(0)
                            Else
                                ReDim Preserve estTetel(UBound(estTetel) + 1)
                                ReDim Preserve estMennyiseg(UBound(estMennyiseg) + 1)
                            End If

                            estTetel(UBound(estTetel)) = dtTetel.Rows(0)("id")
                            ' The quantity comes from the first stock row found with a positive
                            ' amount, not from a total across rows.
                            estMennyiseg(UBound(estMennyiseg)) = dtTetelKeszlete.Rows(0)("Mennyiség")

                        End If

                    End If

                End If

                SQL.Add2Transaction(cSQL, -1, -1, False, "id")

            End If

        Next

        frm_Main_ref.ProgressBarStop("", False)

        ' The summary and label prompt run only when the commit reports success.
        If (SQL.EndTransaction()) Then

            If (Not IsNothing(estTetel)) Then

                If (MsgBox((UBound(estTetel) + 1).ToString & " tétel ára megváltozott melyből készlet is van. Cimkenyomtatás indulhat az új árakkal?", vbQuestion + vbYesNo, Nothing) = MsgBoxResult.Yes) Then

                    Dolgozom(frm_Main_ref, True)
                    ' Copies of the id and quantity arrays, sized to match, are what
                    ' TermekCimkenyomtatas2018 receives.
                    Dim estTetelCimkenyomtatas(UBound(estTetel)) As Integer
                    Dim estMennyisegCimkenyomtatas(UBound(estTetel)) As Integer

                    For i = 0 To UBound(estTetel)
                        Dim frmCCN As New cls_VonalkodCimkeNyomtato
                        estTetelCimkenyomtatas(i) = estTetel(i)
                        estMennyisegCimkenyomtatas(i) = estMennyiseg(i)
                    Next

                    Dolgozom(frm_Main_ref, False)

                    TermekCimkenyomtatas2018(estTetelCimkenyomtatas, estMennyisegCimkenyomtatas)

                End If
            End If

            If (Not lSilent) Then MsgBox("Fájl beolvasása kész. Új tételek száma " & nUjTetelekSzama & ", módosítva " & nModositottTetelekSzama & ".", vbInformation, "PRICAT")
        End If
    End Sub

    ''' <summary>
    ''' Builds one product from the segments starting at nPos. It keeps scanning and overwriting
    ''' fields until the first CUX segment, so every value comes from the segments between this LIN
    ''' and that CUX. Fields that no segment supplies stay Nothing or 0; for example, the group id
    ''' stays 0 without an IMD+F+TPE segment.
    ''' </summary>
    Private Function Edi2Termek(ByRef aSegment() As String, nPos As Integer) As sTermek

        Dim i As Integer
        Dim cFieldValues() As String
        Dim cComponentValues() As String

        Edi2Termek = Nothing

        For i = nPos To UBound(aSegment)

            cFieldValues = Split(aSegment(i), "+")

            If (cFieldValues(0) = "LIN") Then
                ' Example: "LIN+1++123:EN" splits on + into LIN, 1, empty and "123:EN". Element 3
                ' split on ":" gives the barcode 123.
                cComponentValues = Split(cFieldValues(3), ":")
                Edi2Termek.cEanOrUpc = cComponentValues(0)
            End If

            If (cFieldValues(0) = "PRI") Then
                cComponentValues = Split(cFieldValues(1), ":")
                ' "PRI+AAA:12.5" sets the effective price to 12.5, while AAB sets the list price.
                ' Any other qualifier is ignored.
                Select Case cComponentValues(0)
                    Case "AAA" : Edi2Termek.nEffectivePurchasePrice = Sval(cComponentValues(1))
                    Case "AAB" : Edi2Termek.nListOfPurchasePrice = Sval(cComponentValues(1))
                End Select
            End If

            If (cFieldValues(0) = "CUX") Then
                cComponentValues = Split(cFieldValues(1), ":")
                Edi2Termek.cCurrency = cComponentValues(1)
                ' CUX ends the item, so segments after it are never read for this product.
                Exit For
            End If

            If (cFieldValues(0) = "IMD") Then
                If (cFieldValues(1) = "F" And cFieldValues(2) = "TPE") Then
                    cComponentValues = Split(cFieldValues(3), ":")
                    ' The fourth component of an IMD+F+TPE description is looked up by name in the
                    ' item group table.
                    Edi2Termek.nPt_t_tetel_csoport_id = Megnevezes2Id(cComponentValues(3), "pt_t_tetel_csoport", "Tétel csoport", "id", True, False)
                End If
            End If

            If (cFieldValues(0) = "IMD") Then
                If (cFieldValues(1) = "F" And cFieldValues(2) = "35") Then
                    cComponentValues = Split(cFieldValues(3), ":")
                    Edi2Termek.cSzin = cComponentValues(3)
                End If
            End If

            If (cFieldValues(0) = "IMD") Then
                ' For size, the first component is used rather than the fourth, unlike the other
                ' IMD cases.
                If (cFieldValues(1) = "C" And cFieldValues(2) = "98") Then
                    cComponentValues = Split(cFieldValues(3), ":")
                    Edi2Termek.cMeret = cComponentValues(0)
                End If
            End If

            If (cFieldValues(0) = "IMD") Then
                If (cFieldValues(1) = "F" And cFieldValues(2) = "STE") Then
                    cComponentValues = Split(cFieldValues(3), ":")
                    Edi2Termek.cMegnevezes = cComponentValues(3)
                End If
            End If

        Next

    End Function

    ''' <summary>
    ''' Joins name, colour and size with spaces and trims the ends. For example, "Shirt", "Red" and
    ''' an empty size give " Shirt Red " and then "Shirt Red".
    ''' </summary>
    Private Function TetelTeljesMegnevezes(oTermek As sTermek)

        Dim cRetVal As String = ""

        cRetVal &= " " & oTermek.cMegnevezes
        cRetVal &= " " & oTermek.cSzin
        cRetVal &= " " & oTermek.cMeret

        Return Trim(cRetVal)

    End Function

    ''' <summary>
    ''' Writes an SLSRPT file of outgoing movements with partner id 0 for the fixed partner code
    ''' between dTol and dIg. It returns the file path, or "" when there are no sales or no
    ''' directory is set. Unset dates arrive as Date Nothing, whose Year is 1.
    ''' </summary>
    Public Function LetrehozFiletSLSRPT(Optional dTol As Date = Nothing, Optional dIg As Date = Nothing) As String

        If (dTol.Year = 1) Then

            ' The default start is the latest logged SLSRPT date, then the latest outgoing
            ' movement (Irány -1), then one year before now.
            Dim dtMaxErtekesitesKelt As DataTable = SQL.Sql2DataTable("SELECT MAX([Kelt]) AS [Kelt] FROM pt_galdevik_edi_naplo WHERE [Üzenet neve]='SLSRPT'", False, Nothing)

            If (IsDBNull(dtMaxErtekesitesKelt.Rows(0)("Kelt"))) Then
                dtMaxErtekesitesKelt = SQL.Sql2DataTable("SELECT MAX([Kelt]) AS [Kelt] FROM pt_raktar_mozgas_fej WHERE [Irány]=-1", False, Nothing)
                If (IsDBNull(dtMaxErtekesitesKelt.Rows(0)("Kelt"))) Then
                    dTol = Now.AddYears(-1)
                Else
                    dTol = dtMaxErtekesitesKelt.Rows(0)("Kelt")
                End If
            Else
                dTol = dtMaxErtekesitesKelt.Rows(0)("Kelt")
            End If

        End If

        If (dIg.Year = 1) Then dIg = Now

        cPartnerEdiKod = "5990081009007"
        Dim dt As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_v_raktar_mozgas_tetel WHERE [Tétel beszállító EDI kód]='" & SqlT(cPartnerEdiKod, -1, -1) & "' AND [Kelt]<='" & SQL.SqlDatum(dIg, False, True) & "' AND [Kelt]>='" & SQL.SqlDatum(dTol, False, True) & "' AND [Partner pt_t_ugyfel_id]=0 AND [Irány]=-1 ORDER BY [id]", False, Nothing)

        If (dt.Rows.Count = 0) Then
            MsgBox("A megadott időszakban nem volt értékesítés, nem kell SLSRPT-t küldeni.", vbInformation, Nothing)
            Return ""
        End If

        Dim sw As StreamWriter
        Dim nSorszamSLSRPT As Integer = Sval(RegRead_AB("SLSRPT_SN", "0", True, 0))
        Dim cFileWithPath As String

        nSorszamSLSRPT += 1

        cFileWithPath = RegRead_AB("GALDEVIK_DIR", "", False, 0) & "\" & DatumOraPercMp(Date.MinValue) & "_SLSRPT.edi"

        Dim sfd As SaveFileDialog

        ' An empty directory setting stops here before any file is created.
        If (Strim(RegRead_AB("GALDEVIK_DIR", "", False, 0), "", False) <> "") Then
            sfd = New SaveFileDialog
            sfd.FileName = DatumOraPercMp(Date.MinValue) & "_SLSRPT.edi"
        Else
            HibaUz("GALDEVIK interface a Fájl menüpont alatt nincs megfelelően beállíta (fájlok útvonala).", Nothing, False, True, False, "")
            Return ""
        End If

        sw = New StreamWriter(cFileWithPath, False, System.Text.Encoding.UTF8)

        sw.WriteLine("UNA:+.? '")
        sw.WriteLine("UNB+UNOC:3+5990081009007:14+4043374000005:14+" & Format(Now, "yyMMdd") & ":0605+4456'")
        sw.WriteLine("UNH+1+SLSRPT:D:96A:UN:EAN004'")

        ' The document number is the stored counter plus one. It is saved to the registry only
        ' after the file is closed, so a failure while writing does not use up a number.
        Dim nBGM As Integer = RegRead_AB("SLSRPT_BGM", 7746, True, 0) : nBGM += 1

        sw.WriteLine("BGM+73E::9+" & nBGM & "+9'")
        sw.WriteLine("DTM+137:" & Format(Now, "yyyyMMdd") & ":102'")
        sw.WriteLine("DTM+90:" & Format(dTol, "yyyyMMdd") & ":102'")
        sw.WriteLine("DTM+91:" & Format(dIg, "yyyyMMdd") & ":102'")
        sw.WriteLine("NAD+SU+4043374000005::9'")
        sw.WriteLine("NAD+BY+5990081009007::9'")
        sw.WriteLine("CUX+2:EUR:10'")

        Dim cErtekesitesKelt As String = ""
        Dim nTetel As Integer = 0
        ' Counts the segments already written from UNH through CUX: UNH, BGM, three DTM, two NAD
        ' and CUX make 8.
        Dim nSzegmensek As Integer = 8
        Dim cNettoAr As String = ""

        For i As Integer = 0 To dt.Rows.Count - 1

            ' A new LOC/DTM pair starts whenever the date differs from the previous row's. Rows
            ' come in id order, so each group is a run of consecutive rows with the same date, and
            ' line numbers restart at 1 in each group.
            If (cErtekesitesKelt <> Format(dt.Rows(i)("Kelt"), "yyyyMMdd")) Then
                cErtekesitesKelt = Format(dt.Rows(i)("Kelt"), "yyyyMMdd")
                sw.WriteLine("LOC+162+5990081009007::9'")
                sw.WriteLine("DTM+356:" & cErtekesitesKelt & ":102'")
                nTetel = 0
                nSzegmensek += 2
            End If

            nTetel += 1
            sw.WriteLine("LIN+" + nTetel.ToString + "++" & dt.Rows(i)("EDI kód") & ":EN'")
            cNettoAr = SqlSzam(SRound(dt.Rows(i)("Beszerzési nettó egységár tételtörzsben") / 315, 2), False)
            sw.WriteLine("QTY+153:" & Trim(SRound(dt.Rows(i)("Mennyiség"), 0).ToString) & ":PCE'")
            nSzegmensek += 2

        Next

        ' UNT counts itself as well. For example, one date with two rows gives 8 + 2 + 4 = 14
        ' segments, and UNT+15 is written.
        sw.WriteLine("UNT+" & (nSzegmensek + 1) & "+1'")
        sw.WriteLine("UNZ+1+4456'")

        sw.Close()

        RegWrite_AB("SLSRPT_SN", nSorszamSLSRPT, True, 0)
        RegWrite_AB("SLSRPT_BGM", nBGM, True, 0)

        Return (cFileWithPath)

    End Function

    ''' <summary>
    ''' Writes an INVRPT file listing current stock summed per non-empty EDI code, and returns its
    ''' path. No directory check is made here.
    ''' </summary>
    Public Function LetrehozFiletINVRPT() As String

        cPartnerEdiKod = "5990081009007"

        Dim sw As StreamWriter
        Dim nSorszamINVRPT As Integer = Sval(RegRead_AB("INVRPT_SN", "0", True, 0))
        Dim cFileWithPath As String

        nSorszamINVRPT += 1

        cFileWithPath = RegRead_AB("GALDEVIK_DIR", "", False, 0) & "\" & DatumOraPercMp(Date.MinValue) & "_INVRPT.edi"
        sw = New StreamWriter(cFileWithPath, False, System.Text.Encoding.UTF8)

        sw.WriteLine("UNA:+.? '")
        sw.WriteLine("UNB+UNOC:3+5990081009007:14+4043374000005:14+" & Format(Now, "yyMMdd") & ":1335+34647741'")
        sw.WriteLine("UNH+1+INVRPT:D:96A:UN:EAN004'")

        ' Unlike SLSRPT, the incremented document number is written back to the registry before
        ' the file is complete.
        Dim nBGM As Integer = RegRead_AB("INVRPT_BGM", 7746, True, 0) : nBGM += 1 : RegWrite_AB("INVRPT_BGM", nBGM, True, 0)

        sw.WriteLine("BGM+35+" & nBGM & "+9'")

        sw.WriteLine("DTM+137:" & Format(Now, "yyyyMMdd") & ":102'")
        sw.WriteLine("DTM+366:" & Format(Now, "yyyyMMdd") & ":102'")
        sw.WriteLine("DTM+194:" & Format(Now, "yyyyMMdd") & ":102'")
        sw.WriteLine("DTM+206:" & Format(Now, "yyyyMMdd") & ":102'")
        sw.WriteLine("NAD+BY+5990081009007::9'")
        sw.WriteLine("NAD+SU+4043374000005::9'")
        sw.WriteLine("NAD+SN+5990081009007::9'")

        Dim dt As DataTable = SQL.Sql2DataTable("SELECT SUM([Mennyiség]) AS [Mennyiség],[EDI kód] FROM pt_v_raktar_keszlet WHERE [EDI kód]<>'' GROUP BY [EDI kód]", False, Nothing)

        For i As Integer = 0 To dt.Rows.Count - 1

            sw.WriteLine("LIN+" & (i + 1) & "++" & dt.Rows(i)("EDI kód") & ":EN'")

            sw.WriteLine("QTY+145:" & Strim(Format(dt.Rows(i)("Mennyiség"), "### ### ### ##0"), "", False) & "'")

        Next

        ' Fixed segments UNH, BGM, four DTM, three NAD and UNT make 10, plus LIN and QTY for each
        ' row. For example, 3 codes give UNT+16.
        sw.WriteLine("UNT+" & (10 + 2 * dt.Rows.Count) & "+1'")
        sw.WriteLine("UNZ+1+34647741'")

        sw.Close()

        Return (cFileWithPath)

    End Function

    ''' <summary>
    ''' Logs an EDI message with the current time, computer name, the user id from the first row of
    ''' dtPt_v_t_felhasznalo, and the content. Rows named SLSRPT set the default start date in
    ''' LetrehozFiletSLSRPT.
    ''' </summary>
    Private Sub EdiUzenetNaploz(cUzenetNeve As String, ByRef cUzenetTartalma As String)

        SQL.Sql2Execute("INSERT INTO pt_galdevik_edi_naplo SET " &
                        "[Kelt]=NOW()," &
                        "[Számítógép neve]='" & SqlT(Environ("COMPUTERNAME"), -1, -1) & "'," &
                        "[pt_t_felhasznalo_id]=" & dtPt_v_t_felhasznalo.Rows(0)("id") & "," &
                        "[Üzenet neve]='" & SqlT(cUzenetNeve, -1, -1) & "'," &
                        "[Üzenet tartalma]='" & SqlT(cUzenetTartalma, -1, -1) & "'", False, -1, True, 60, -1, "", "id")

    End Sub

    ''' <summary>
    ''' Applies nArres as a percentage of the purchase price, computes the gross value at 27,
    ''' optionally rounds that gross value, and returns the net value. The purchase price arrives as
    ''' an Integer, so the Single passed by BeolvasPRICAT is converted to a whole number first. With
    ''' nKerekites of 1 or less, no rounding is done and the unrounded net is returned.
    ''' </summary>
    Public Function EladasiArSzamol(nBeszerzesNettoiAr As Integer, nArres As Single, nKerekites As Integer, lKilencreVegzodik As Boolean) As Single

        Dim nRetVal As Single = 0
        Dim nBeszerzesiAr As Single = 0

        nBeszerzesiAr = nBeszerzesNettoiAr * (nArres / 100)
        nRetVal = Brutto(nBeszerzesiAr, 27)

        If (lKilencreVegzodik) Then
            If (nKerekites > 1) Then
                ' Rounds the gross value to a multiple of ten steps, then subtracts one step. For
                ' example, with step 10, a gross value of 1234 becomes 12.34, then 12, then 1200,
                ' then 1190.
                nRetVal = SRound(nRetVal / (nKerekites * 10), 0) * (nKerekites * 10)
                nRetVal -= nKerekites
                nBeszerzesiAr = Netto(nRetVal, 27)
            End If
        Else
            If (nKerekites > 1) Then
                ' Rounds the gross value to the nearest multiple of the step. For example, with
                ' step 5, a gross value of 1234 becomes 246.8, then 247, then 1235.
                nRetVal = SRound(nRetVal / nKerekites, 0) * nKerekites
                nBeszerzesiAr = Netto(nRetVal, 27)
            End If
        End If

        Return nBeszerzesiAr

    End Function

    ''' <summary>
    ''' One catalogue line as read by Edi2Termek. Prices are in the catalogue currency and are
    ''' converted with the fixed rate by BeolvasPRICAT.
    ''' </summary>
    Public Structure sTermek

        Dim cEanOrUpc As String
        Dim nEffectivePurchasePrice As Single
        Dim nListOfPurchasePrice As Single
        Dim cCurrency As String
        Dim nPt_t_tetel_csoport_id As Integer
        Dim cSzin As String
        Dim cMeret As String
        Dim cMegnevezes As String

    End Structure

End Module
