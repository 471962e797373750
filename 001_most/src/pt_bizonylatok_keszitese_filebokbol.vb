''' <summary>
''' Turns a batch of text files into business documents in the database, one file at a time. Start
''' gets the file list from a dialog or from a given directory, then runs Dolgozz either through the
''' progress form's Dolgozz event or directly when silent. Dolgozz parses each file, then inside one
''' transaction per file it upserts the customer, writes the document header and items, and stores
''' totals and the serial number. After a commit it moves the file to the SIKERES subfolder,
''' reports, prints or emails the document. Failures are logged by HibaLogFajlba, which moves the
''' file to HIBAS. The module-level fields carry the file list, the current index and the folder
''' paths between these methods.
''' </summary>
Module pt_bizonylatok_keszitese_filebokbol
    ''' <summary>
    ''' Index of the file being processed; it is module-level so HibaLogFajlba can name the current
    ''' file in the log and in the HIBAS move.
    ''' </summary>
    Private nFile As Integer
    ''' <summary>
    ''' Full paths of the files to process, set by Start and sorted in place by Dolgozz before the
    ''' loop.
    ''' </summary>
    Private aFileNames() As String
    ''' <summary>
    ''' The HIBAS and SIKERES folder paths and the log path are derived in Dolgozz from the
    ''' directory of the first file, so every file must come from that one directory.
    ''' </summary>
    Private cHibasKonyvtarNeve As String
    Private cHibasNaploNeve As String
    Private cSikeresKonyvtarNeve As String
    Private lPdfbeMasolatotTenni As Boolean
    Private lNemKellNyomtatniSemmitSzamlatSem As Boolean
    ''' <summary>
    ''' Path of the file currently being processed, used by HibaLogFajlba to move it to HIBAS. It is
    ''' not cleared after a successful move; the existence check in HibaLogFajlba keeps a moved file
    ''' from being moved twice.
    ''' </summary>
    Private cFeldolgozasAlattiFileNeve As String
    ''' <summary>
    ''' Public counters read back after a run. Both are reset at the start of Dolgozz, and
    ''' nHibakSzama is also reset here in Start.
    ''' </summary>
    Public nHibakSzama As Integer = 0
    Public nKiallitottSzamlakSzama As Integer = 0
    Private lRobotHivta As Boolean = False
    ''' <summary>
    ''' Entry point. An empty directory argument means the user picks files interactively and
    ''' confirms the count. lSilent skips the progress form and message boxes and processes at once.
    ''' The two flags control a PDF copy into SIKERES and emailing instead of printing.
    ''' </summary>
    Public Sub Start(cMenuText As String, Optional cTxtFileokKonyvtara As String = "", Optional _lPdfbeMasolatotTenni As Boolean = False, Optional lSilent As Boolean = False, Optional _lNemKellNyomtatniSemmitSzamlatSem As Boolean = False, Optional _lRobotHivta As Boolean = False)
        lPdfbeMasolatotTenni = _lPdfbeMasolatotTenni
        lNemKellNyomtatniSemmitSzamlatSem = _lNemKellNyomtatniSemmitSzamlatSem
        lRobotHivta = _lRobotHivta
        nHibakSzama = 0
        ' Interactive path: several files may be chosen, and the dialog opens in the folder
        ' remembered in the registry from the last confirmed import.
        If cTxtFileokKonyvtara = "" Then
            Dim fDlg As New OpenFileDialog
            fDlg.Multiselect = True
            fDlg.Title = R(cMenuText)
            fDlg.Filter = "*.txt|*.txt|*.*|*.*"
            fDlg.InitialDirectory = RegRead("BIZONYLAT_IMPORT_MAPPA")
            ' Cancelling the dialog or declining the confirmation ends Start before any processing
            ' or registry write.
            If fDlg.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
            ' Only the first selected file's directory is taken, which matches Dolgozz's folder
            ' derivation because a multi-select dialog returns files from one directory.
            cTxtFileokKonyvtara = IO.Path.GetDirectoryName(fDlg.FileName)
            aFileNames = fDlg.FileNames
            ' UBound gives the last index, so +1 is the number of files, e.g. 3 selected files
            ' give UBound 2 and show 3.
            If MsgBox(K(cMenuText) & vbCrLf & pt_dic.x("Fájlok száma") & ": " & UBound(aFileNames) + 1, vbQuestion + vbYesNo) <> vbYes Then Exit Sub
            RegWrite("BIZONYLAT_IMPORT_MAPPA", cTxtFileokKonyvtara)
        Else
            ' Non-interactive path: every file directly in the directory is taken, whatever its
            ' extension. Subfolders such as SIKERES and HIBAS are not searched.
            aFileNames = System.IO.Directory.GetFiles(cTxtFileokKonyvtara)
        End If
        ' An empty directory produces no run, no form and no summary message.
        If aFileNames.Count = 0 Then Exit Sub
        If Not lSilent Then
            fD = New frm_X_Dolgozom
            ' The progress bar is sized to the file count; Dolgozz advances it once per file.
            fD.Usr_ProgressBar1.Start(UBound(aFileNames) + 1)
            ' The cancel button is enabled here, and the loop in Dolgozz ends after the current
            ' file once the button has been disabled.
            fD.cmd_Megsem.Visible = True
            fD.cmd_Megsem.Enabled = True
            ' Processing is driven by the form: its Dolgozz event runs this module's Dolgozz,
            ' which closes the form when it finishes.
            AddHandler fD.Dolgozz, AddressOf Dolgozz
            ShowForm(fD, frm_Main_ref.ToolTip1, frm_Main_ref, frm_Main_ref.BizonylatokKészítéseFájlbólToolStripMenuItem, True)
        Else
            fD = Nothing
            ' In silent mode fD is set to Nothing first because Dolgozz checks fD before every UI
            ' access.
            Dolgozz()
        End If
        ' Interactive runs get a summary box, with a warning icon when there was at least one
        ' error. Silent runs show a tray balloon for 3000 ms with the number of documents made.
        If Not lSilent Then MsgBox(pt_dic.x("Kész") & ": " & R(frm_Main_ref.BizonylatokKészítéseFájlbólToolStripMenuItem.Text) & vbCrLf & "Kiállított bizonylatok száma: " & nKiallitottSzamlakSzama & vbCrLf & "Hibák száma: " & nHibakSzama, vbOKOnly + IIf(nHibakSzama = 0, vbInformation, vbExclamation)) Else frm_Main_ref.nti_PtRobot.ShowBalloonTip(3000, "A robot jelenti!", "Elkészítettem " & nKiallitottSzamlakSzama & " számlát.", ToolTipIcon.Info)
    End Sub
    ''' <summary>
    ''' Processes every file in aFileNames, in name order.
    ''' </summary>
    Private Sub Dolgozz()
        ' Any runtime error, including the Err.Raise checks below, jumps to HIBA. That logs the
        ' current file, rolls back its transaction and ends the whole run, so later files stay
        ' unprocessed in the source folder.
        On Error GoTo HIBA
        nHibakSzama = 0
        nKiallitottSzamlakSzama = 0
        ' Folder paths use aFileNames(0) before sorting; this is only correct because all files
        ' share one directory.
        cSikeresKonyvtarNeve = IO.Path.GetDirectoryName(aFileNames(0)) & "\SIKERES"
        cHibasKonyvtarNeve = IO.Path.GetDirectoryName(aFileNames(0)) & "\HIBAS"
        ' The error log is kept inside HIBAS, beside the failed files.
        cHibasNaploNeve = cHibasKonyvtarNeve & "\_hibas.txt"
        ' Both output folders are created on demand, so a first run in a new folder works without
        ' preparation.
        If Not System.IO.Directory.Exists(cSikeresKonyvtarNeve) Then System.IO.Directory.CreateDirectory(cSikeresKonyvtarNeve)
        If Not System.IO.Directory.Exists(cHibasKonyvtarNeve) Then System.IO.Directory.CreateDirectory(cHibasKonyvtarNeve)
        ' Sorting by full path makes the processing order, and so the order of the serial numbers
        ' assigned, follow the file names.
        aFileNames = (From x As String In aFileNames Order By x).ToArray
        Dim nVegig As Integer = UBound(aFileNames)
        For nFile = 0 To nVegig
            If Not IsNothing(fD) Then
                fD.Usr_ProgressBar1.Lepj()
                ' Shows the path of the file being processed under the progress bar.
                fD.lbl_EgyebInfo.Text = aFileNames(nFile) & " ..."
            End If
            ' A fresh parser object per file, so no data carries over from the previous file.
            Dim Bizonylat As New cls_WebesAdatatvetel
            Dim cHibaszoveg As String = ""
            ' Random number for the temporary serial, written as 'tmp' followed by it, e.g.
            ' tmp12345678, while the header carries [tmp]=TRUE.
            Dim nTmpBizonylatSorszam As Integer = VeletlenSzam(11111111, 99999999)
            ' Recorded before parsing so that both a parse failure and a runtime error move the
            ' right file to HIBAS.
            cFeldolgozasAlattiFileNeve = aFileNames(nFile)
            ' Parses the whole file text into Bizonylat.Bizonylat. On failure the reason comes
            ' back in cHibaszoveg and no transaction is opened.
            If Bizonylat.SzamlaSztring2Strikturaba(System.IO.File.ReadAllText(aFileNames(nFile)), True, cHibaszoveg) Then
                ' One transaction per file, labelled with its path. All writes made through
                ' Add2Transaction for this file commit or roll back together.
                SQL.BeginTransaction(aFileNames(nFile) & "...")
                Dim cWhere As String
                ' Customer matching order: customer code if given, else tax number, else billing
                ' name. Each comparison uses ILIKE, so case does not matter.
                If Strim(Bizonylat.Bizonylat.Vevo.EgyebVevoAdatok.cUgyfelkod, "") <> "" Then
                    cWhere = "[Ügyfélkód] ILIKE '" & SqlT(Strim(Bizonylat.Bizonylat.Vevo.EgyebVevoAdatok.cUgyfelkod, "")) & "' "
                Else
                    If Strim(Bizonylat.Bizonylat.Vevo.EgyebVevoAdatok.cAdoszam, "") <> "" Then
                        cWhere = "[Adószám] ILIKE '" & SqlT(Strim(Bizonylat.Bizonylat.Vevo.EgyebVevoAdatok.cAdoszam, "")) & "' "
                    Else
                        cWhere = "[Számlázási név] ILIKE'" & SqlT(Strim(Bizonylat.Bizonylat.Vevo.SzamlazasiCim.cNev, "")) & "' "
                    End If
                End If
                ' Only the newest match, by highest id, is used when several customers fit.
                Dim dt As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_v_t_ugyfel WHERE " & cWhere & "ORDER BY [id] DESC LIMIT 1")
                Dim cSql As String = ""
                Dim nUgyfelId As Integer = 0
                ' No match inserts a new customer with fixed defaults and a note stamped with the
                ' current time. A match updates the found row.
                If dt.Rows.Count = 0 Then
                    cSql &= "INSERT INTO pt_t_ugyfel SET "
                    cSql &= "[Megjegyzés megjelenítése bizonylat készítésekor]=FALSE,"
                    cSql &= "[Megjegyzés]='Webes számlázás során létrehozva: " & Now & ".',"
                    cSql &= "[Ügyfél példány küldése emailben]=FALSE,"
                    cSql &= "[Elektronikus számla kiállítása]=FALSE,"
                    cSql &= "[Kedvezmény százaléka]=0,"
                    cSql &= "[Alapértelmezett fizetési mód kötelező használata]=FALSE,"
                    cSql &= "[Alapértelmezett fizetési mód id]=0,"
                    cSql &= "[Alapértelmezett fizetési határidő napokban]=0,"
                    cSql &= "[Aktív]=TRUE,"
                Else
                    ' nUgyfelId stays 0 for a new customer and is filled in after the insert.
                    nUgyfelId = dt.Rows(0)("id")
                    cSql &= "UPDATE pt_t_ugyfel SET "
                End If
                ' The same column list is appended to both the INSERT and the UPDATE. Phone and
                ' email are written only when non-empty, so an update never blanks out stored
                ' values for them.
                With Bizonylat.Bizonylat.Vevo
                    cSql += (
                        "[Ügyfélkód]='" & SqlT(.EgyebVevoAdatok.cUgyfelkod) & "'," &
                        "[Adószám]='" & SqlT(.EgyebVevoAdatok.cAdoszam) & "'," &
                        "[Adószám közösségi]='" & SqlT(.EgyebVevoAdatok.cAdoszam_kozossegi) & "'," &
                        "[Számlázási név]='" & SqlT(.SzamlazasiCim.cNev) & "'," &
                        "[Számlázási település]='" & SqlT(.SzamlazasiCim.cTelepules) & "'," &
                        "[Számlázási irányítószám]='" & SqlT(.SzamlazasiCim.cIrszam) & "'," &
                        "[Számlázási ország]='" & SqlT(.SzamlazasiCim.cOrszag) & "'," &
                        "[Számlázási cím]='" & SqlT(.SzamlazasiCim.cCim) & "'," &
                        "[Postázási név]='" & SqlT(.PostazasiCim.cNev) & "'," &
                        "[Postázási település]='" & SqlT(.PostazasiCim.cTelepules) & "'," &
                        "[Postázási irányítószám]='" & SqlT(.PostazasiCim.cIrszam) & "'," &
                        "[Postázási ország]='" & SqlT(.PostazasiCim.cOrszag) & "'," &
                        "[Postázási cím]='" & SqlT(.PostazasiCim.cCim) & "'," &
                        "[Kapcsolattartó neve]='" & SqlT(.EgyebVevoAdatok.cKapcsolattarto) & "'," &
                        IIf(.EgyebVevoAdatok.cTel <> "", "[Telefon]='" & SqlT(.EgyebVevoAdatok.cTel) & "',", "") &
                        "[Fax]='" & SqlT(.EgyebVevoAdatok.cFax) & "'," &
                        IIf(.EgyebVevoAdatok.cEmail <> "", "[Email]='" & SqlT(.EgyebVevoAdatok.cEmail) & "',", "") &
                        "[Ügyfél bankszámla száma]='" & SqlT(.EgyebVevoAdatok.cBankszamlaszam) & "'," &
                        "[Ügyfél bank neve]='" & SqlT(.EgyebVevoAdatok.cBankNeveEsCime) & "'," &
                        "[Ügyfél bank SWIFT]='" & SqlT(.EgyebVevoAdatok.cSWIFT) & "'," &
                        "[Utolsó módosítás időpontja]=NOW()," &
                        "[Ügyfél bank IBAN]='" & SqlT(.EgyebVevoAdatok.cIBAN) & "' "
                    )
                End With
                ' The WHERE clause is added only in the update case; the insert needs none.
                If dt.Rows.Count = 1 Then cSql &= "WHERE [id]=" & dt.Rows(0)("id") & " "
                Dim nUjUgyfelId As Integer = 0
                ' For an insert, the value coming back in nUjUgyfelId is used as the new
                ' customer's id on the next line.
                SQL.Add2Transaction(cSql, nUjUgyfelId)
                If nUgyfelId = 0 Then nUgyfelId = nUjUgyfelId
                ' The customer is re-read inside the transaction so an uncommitted new row is
                ' visible. The header fields below are copied from this row, not from the file.
                dt = SQL.Sql2DataTableTranzakcioban("SELECT * FROM pt_v_t_ugyfel WHERE [id]=" & nUgyfelId & " LIMIT 1")
                Dim nBizonylatTipus As Integer
                ' Maps the type text to a type id, e.g. "DÍJBEKÉRŐ" gives 1 and "KIMENŐ RENDELÉS"
                ' gives 6. Anything unrecognised, including an empty text, becomes 3 and is
                ' relabelled "SZÁMLA" for later messages.
                Select Case UA(Bizonylat.Bizonylat.SzamlaParameterek.cBizonylatTipusa)
                    Case "SZÁLLÍTÓLEVÉL"
                        nBizonylatTipus = 2
                    Case "ÁRAJÁNLAT"
                        nBizonylatTipus = 4
                    Case "DÍJBEKÉRŐ"
                        nBizonylatTipus = 1
                    Case "BEJÖVŐ RENDELÉS", "BEJÖVŐ MEGRENDELÉS"
                        nBizonylatTipus = 5
                    Case "MEGRENDELÉS", "KIMENŐ RENDELÉS", "KIMENŐ MEGRENDELÉS"
                        nBizonylatTipus = 6
                    Case Else
                        nBizonylatTipus = 3
                        Bizonylat.Bizonylat.SzamlaParameterek.cBizonylatTipusa = "SZÁMLA"
                End Select

                'Fizetési mód ellenőrzése:
                Dim dtFizetesimodok As DataTable = SQL.Sql2DataTableTranzakcioban("SELECT * FROM pt_t_fizetesimod WHERE [Fizetési mód] ILIKE '" & SqlT(Bizonylat.Bizonylat.SzamlaParameterek.cFizetesiMod) & "' OR [Megjegyzés] ILIKE '%" & SqlT(Bizonylat.Bizonylat.SzamlaParameterek.cFizetesiMod) & "%' LIMIT 2")
                ' The query matches the payment method by exact name or as a substring of the
                ' note, and LIMIT 2 is enough to tell zero, one or several matches apart. Anything
                ' other than exactly one match stops the run.
                If dtFizetesimodok.Rows.Count <> 1 Then Err.Raise(1, Description:="Nem található egyértelmű fizetésimód: '" & Bizonylat.Bizonylat.SzamlaParameterek.cFizetesiMod & "'")
                'Pénznem és bankszámla ellenőrzése:
                Dim dtPenznemsor As DataTable = SQL.Sql2DataTableTranzakcioban("SELECT * FROM pt_t_penznemekesbankszamlak WHERE [Pénznem]='" & SqlT(Bizonylat.Bizonylat.SzamlaParameterek.cPenznem) & "' LIMIT 1")
                'Bizonylat tömb ellenőrzése
                Dim dtBizonylatTomb As DataTable
                ' The block name filter is optional; without it, any active, unmodified block of
                ' the right currency and type is accepted.
                Dim cTombWhere As String = ""
                If Bizonylat.Bizonylat.SzamlaParameterek.cTombElnevezese <> "" Then cTombWhere = "AND [Tömb elnevezése] ILIKE '" & SqlT(Bizonylat.Bizonylat.SzamlaParameterek.cTombElnevezese) & "' "
                dtBizonylatTomb = (SQL.Sql2DataTable("SELECT * FROM pt_t_bizonylat_tombok WHERE [Pénznem]='" & SqlT(Bizonylat.Bizonylat.SzamlaParameterek.cPenznem) & "' AND [pt_x_bizonylattipus_id]=" & nBizonylatTipus & " " & cTombWhere & "AND [Módosítva]=FALSE AND [Aktív]=TRUE LIMIT 1"))
                ' With no usable block the document cannot be numbered, so the run stops here.
                If dtBizonylatTomb.Rows.Count = 0 Then Err.Raise(1, Description:="Nem található ebben a pénznemben " & Bizonylat.Bizonylat.SzamlaParameterek.cBizonylatTipusa & " bizonylat tömb: " & Bizonylat.Bizonylat.SzamlaParameterek.cPenznem)


                ' Builds the header INSERT. Every fragment ends with a comma, which is trimmed
                ' once at the end.
                cSql = ""
                cSql &= "INSERT INTO pt_m_bizonylat_fej SET "
                cSql &= "[tmp]=TRUE,"
                cSql &= "[Bizonylat sorszám]='tmp" & nTmpBizonylatSorszam & "',"
                cSql &= "[Bizonylat tárgya szöveg]='',"
                cSql &= "[Sorszám]=" & SqlSzam(nTmpBizonylatSorszam) & ","
                cSql &= "[pt_x_bizonylattipus_id]=" & nBizonylatTipus & ","
                ' The payment method id is looked up by name, while the name itself is also stored
                ' as text in two columns.
                cSql &= "[pt_t_fizetesimod_id]=" & Megnevezes2Id(Bizonylat.Bizonylat.SzamlaParameterek.cFizetesiMod, "pt_t_fizetesimod", "Fizetési mód") & ","
                cSql &= "[Fizetési mód]='" & SqlT(Bizonylat.Bizonylat.SzamlaParameterek.cFizetesiMod) & "',"
                ' In this branch the web identifier is taken from the file name without its
                ' extension instead of the field in the file.
                If CegZaldavik() Then
                    cSql &= "[Webes azonosító]='" & SqlT(IO.Path.GetFileNameWithoutExtension(aFileNames(nFile))) & "',"
                Else
                    cSql &= "[Webes azonosító]='" & SqlT(Bizonylat.Bizonylat.SzamlaParameterek.cWebesAzonosito) & "',"
                End If
                cSql &= "[Fizetési mód elsődleges]='" & SqlT(Bizonylat.Bizonylat.SzamlaParameterek.cFizetesiMod) & "',"
                ' The issue date is always the time of import, not a date from the file.
                cSql &= "[Kelt]='" & SQL.SqlDatum(Now, False, True) & "',"
                If Bizonylat.Bizonylat.SzamlaParameterek.lEszamla Then cSql &= "[E-számla]=TRUE,"
                ' The billing period dates are written only when their year is above 1, so an
                ' unset Date, whose year is 1, leaves the columns out.
                If Not IsNothing(Bizonylat.Bizonylat.SzamlaParameterek.dSZAMLAZOTT_IDOSZAK_TOL) Then If Bizonylat.Bizonylat.SzamlaParameterek.dSZAMLAZOTT_IDOSZAK_TOL.Year > 1 Then cSql &= "[Számlázott időszak kezdete]='" & SQL.SqlDatum(Bizonylat.Bizonylat.SzamlaParameterek.dSZAMLAZOTT_IDOSZAK_TOL) & "'," Else Else
                If Not IsNothing(Bizonylat.Bizonylat.SzamlaParameterek.dSZAMLAZOTT_IDOSZAK_IG) Then If Bizonylat.Bizonylat.SzamlaParameterek.dSZAMLAZOTT_IDOSZAK_IG.Year > 1 Then cSql &= "[Számlázott időszak vége]='" & SQL.SqlDatum(Bizonylat.Bizonylat.SzamlaParameterek.dSZAMLAZOTT_IDOSZAK_IG) & "'," Else Else
                ' For a non-cash payment method with no bank name in the file, the default bank
                ' details of the document's currency are copied into the parameters and written to
                ' the header below.
                If Not dtFizetesimodok.Rows(0)("Befizetés pénztárba") And Bizonylat.Bizonylat.SzamlaParameterek.cBANK_NEVE = "" Then
                    'Ha van nem készpénzes fizetési mód, akkor a kiválaszott pénznem alapértelmezett bankszámlaszámát tesszük láblécbe, ha az XML-ben nincs bankszámlaszám beállítva:
                    Bizonylat.Bizonylat.SzamlaParameterek.cBANK_SZAMLASZAM = Strim(dtPenznemsor.Rows(0)("Bankszámlaszám"))
                    Bizonylat.Bizonylat.SzamlaParameterek.cBANK_IBAN = Strim(dtPenznemsor.Rows(0)("IBAN"))
                    Bizonylat.Bizonylat.SzamlaParameterek.cBANK_SWIFT = Strim(dtPenznemsor.Rows(0)("SWIFT"))
                    Bizonylat.Bizonylat.SzamlaParameterek.cBANK_NEVE = Strim(dtPenznemsor.Rows(0)("Bank neve, címe"))
                End If
                Dim dTeljesitesDatuma As Date
                Dim dFizetesiHatarido As Date
                ' Fulfilment date and payment deadline depend on the first 8 characters of the
                ' issuing company's own tax number.
                Select Case SLeft(drPt_t_cegadatok("Adószám"), 8) 'Ha saját adatait állítjuk be, akkor itt tesszük be az eltérő esetet:
                    ' For this prefix both dates are the last day of the current month.
                    Case "64197759"
                        ' DateSerial with day 0 of the next month gives the last day of the current
                        ' month, for example 31 March or 30 April.
                        dTeljesitesDatuma = DateSerial(Year(Today), Month(Today) + 1, 0)
                        dFizetesiHatarido = dTeljesitesDatuma
                    ' For this prefix both dates are taken from the file unchanged.
                    Case "24325668"
                        dTeljesitesDatuma = Bizonylat.Bizonylat.SzamlaParameterek.dTeljesitesDatuma
                        dFizetesiHatarido = Bizonylat.Bizonylat.SzamlaParameterek.dFizetesiHatarido
                    Case Else
                        If IsNothing(Bizonylat.Bizonylat.SzamlaParameterek.dTeljesitesDatuma) Then dTeljesitesDatuma = Now
                        If Not IsNothing(Bizonylat.Bizonylat.SzamlaParameterek.dTeljesitesDatuma) Then dTeljesitesDatuma = Bizonylat.Bizonylat.SzamlaParameterek.dTeljesitesDatuma
                        ' An unset deadline, with year 1, becomes now plus the payment method's
                        ' default number of days, e.g. 8 days gives today + 8.
                        If Bizonylat.Bizonylat.SzamlaParameterek.dFizetesiHatarido.Year = 1 Then
                            dFizetesiHatarido = Now.AddDays(dtFizetesimodok.Rows(0)("Alapértelmezett fizetési határidő napokban"))
                        Else
                            dFizetesiHatarido = Bizonylat.Bizonylat.SzamlaParameterek.dFizetesiHatarido
                        End If
                End Select
                cSql &= "[IBAN]='" & SqlT(Bizonylat.Bizonylat.SzamlaParameterek.cBANK_IBAN) & "',"
                cSql &= "[SWIFT]='" & SqlT(Bizonylat.Bizonylat.SzamlaParameterek.cBANK_SWIFT) & "',"
                cSql &= "[Bankszámlaszám]='" & SqlT(Bizonylat.Bizonylat.SzamlaParameterek.cBANK_SZAMLASZAM) & "',"
                cSql &= "[Bank neve, címe]='" & SqlT(Bizonylat.Bizonylat.SzamlaParameterek.cBANK_NEVE) & "',"
                cSql &= "[Fizetési határidő]='" & SQL.SqlDatum(dFizetesiHatarido) & "',"
                cSql &= "[Teljesítés dátuma]='" & SQL.SqlDatum(dTeljesitesDatuma, True) & "',"
                ' The customer columns on the header are snapshots of the re-read customer row.
                cSql &= "[pt_t_ugyfel_id]=" & dt.Rows(0)("id") & ","
                cSql &= "[Ügyfél neve]='" & SqlT(dt.Rows(0)("Számlázási név")) & "',"
                cSql &= "[Ügyfél cím]='" & SqlT(dt.Rows(0)("Számlázási cím")) & "',"
                cSql &= "[Ügyfél címe]='" & SqlT(UgyfelcimeOrszaganakMegfeleloen(dt.Rows(0)("id"))) & "',"
                cSql &= "[Ügyfél email]='" & SqlT(dt.Rows(0)("Email")) & "',"
                cSql &= "[Ügyfél telefon]='" & SqlT(dt.Rows(0)("Telefon")) & "',"
                cSql &= "[pt_x_sargacsekknyomtatasimodok_id]=1,"
                cSql &= "[Bizonylatkibocsátó adata alatt kinyomtatandó egyéb szöveg]='" & SqlT(Strim(dtBizonylatTomb.Rows(0)("Bizonylatkibocsátó adata alatt kinyomtatandó egyéb szöveg"))) & "',"
                cSql &= "[Pénznem]='" & SqlT(Bizonylat.Bizonylat.SzamlaParameterek.cPenznem) & "',"
                cSql &= "[Tizedesek használata]=" & IIf(dtPenznemsor.Rows(0)("Tizedesek használata"), "TRUE", "FALSE") & ","
                ' A positive exchange rate from the file is written to both rate columns;
                ' otherwise both are set to 1.
                If Sval(Bizonylat.Bizonylat.SzamlaParameterek.nArfolyam) > 0 Then cSql &= "[Árfolyam]=" & Strim(SqlSzam(Bizonylat.Bizonylat.SzamlaParameterek.nArfolyam)) & ",[Árfolyam HUF]=" & Strim(SqlSzam(Bizonylat.Bizonylat.SzamlaParameterek.nArfolyam)) & "," Else cSql &= "[Árfolyam]=1,[Árfolyam HUF]=1,"
                ' Without a primary language the document is Hungarian only; otherwise both
                ' language codes come from the file.
                If Bizonylat.Bizonylat.SzamlaParameterek.cElsodlegesNyelv = "" Then
                    cSql &= "[Nyelv1]='HUN',"
                    cSql &= "[Nyelv2]='',"
                Else
                    cSql &= "[Nyelv1]='" & SqlT(Bizonylat.Bizonylat.SzamlaParameterek.cElsodlegesNyelv) & "',"
                    cSql &= "[Nyelv2]='" & SqlT(Bizonylat.Bizonylat.SzamlaParameterek.cMasodlagosNyelv) & "',"
                End If
                cSql &= "[pt_t_bizonylat_tombok_id]=" & dtBizonylatTomb.Rows(0)("id") & ","
                ' The document is attributed to the first row of the user table. In the branch
                ' below, a user named robot takes its place when one exists.
                Dim nFelhasznaloId As Integer = dtPt_v_t_felhasznalo.Rows(0)("id")
                If CegZaldavik() Then
                    Dim dt1 As DataTable = SQL.Sql2DataTable("SELECT [id] FROM pt_t_felhasznalo WHERE [Név] ILIKE 'robot' LIMIT 1")
                    If dt1.Rows.Count = 1 Then nFelhasznaloId = dt1.Rows(0)("id")
                End If
                cSql &= "[pt_t_felhasznalo_id]=" & nFelhasznaloId & ","
                cSql &= "[pt_t_cegadatok_id]=" & drPt_t_cegadatok("id") & ","
                cSql &= "[Ügyfél adószám]='" & SqlT(dt.Rows(0)("Adószám")) & "',"
                cSql &= "[Ügyfél adószám közösségi]='" & SqlT(dt.Rows(0)("Adószám közösségi")) & "',"
                cSql &= "[Kapcsolattartó neve]='" & SqlT(dt.Rows(0)("Kapcsolattartó neve")) & "',"
                cSql &= "[Ügyfélkód]='" & SqlT(dt.Rows(0)("Ügyfélkód")) & "',"
                cSql &= "[Aláírásra és bélyegzésre legyen hely]=FALSE,"
                cSql &= "[pt_t_bizonylat_tombok_eid]=" & dtBizonylatTomb.Rows(0)("eid") & ","
                cSql &= "[Határidő]='" & SQL.SqlDatum(Bizonylat.Bizonylat.SzamlaParameterek.dSzallitasiHatarido) & "',"
                cSql &= "[Ügyfél település]='" & SqlT(dt.Rows(0)("Számlázási település")) & "',"
                cSql &= "[Ügyfél irányítószám]='" & SqlT(dt.Rows(0)("Számlázási irányítószám")) & "',"
                cSql &= "[Ügyfél EDI kód]='" & SqlT(dt.Rows(0)("EDI kód")) & "',"
                cSql &= "[Vevői rendelés sorszáma]='" & SqlT(Bizonylat.Bizonylat.SzamlaParameterek.cRendelesSorszama) & "',"
                cSql &= "[Vevői rendelés dátuma]='" & SQL.SqlDatum(Bizonylat.Bizonylat.SzamlaParameterek.dKelt) & "',"
                cSql &= "[Ügyfél ország]='" & SqlT(dt.Rows(0)("Számlázási ország")) & "',"
                ' Closing text for this tax-number prefix: the type's default text, with the
                ' file's text prepended on its own line when given. Without a default, the file's
                ' text alone is used. Assigning Text to the RichTextBox replaces the default's
                ' formatting with plain text, and the Rtf property then gives the stored RTF form.
                If SLeft(drPt_t_cegadatok("Adószám"), 8) = "64197759" Then
                    Dim dtBizonylatzaroszoveg As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_t_bizonylatzaroszovegek WHERE [pt_x_bizonylattipus_id]=" & nBizonylatTipus & " AND [Alapértelmezett]=TRUE LIMIT 1")
                    If dtBizonylatzaroszoveg.Rows.Count = 1 Then
                        Dim u As New usr_RichTextBox
                        u.RichTextBox1.Rtf = Sql2Rtf(dtBizonylatzaroszoveg.Rows(0)("Szöveg"))
                        If Strim(Bizonylat.Bizonylat.SzamlaParameterek.cBizonylatZaroSzoveg) <> "" Then
                            Dim cSzov As String = ""
                            cSzov &= Bizonylat.Bizonylat.SzamlaParameterek.cBizonylatZaroSzoveg & vbCrLf
                            cSzov &= u.RichTextBox1.Text
                            u.RichTextBox1.Text = cSzov
                        End If
                        cSql &= "[Bizonylatzáró szöveg]='" & Rtf2Sql(u.RichTextBox1.Rtf) & "',"
                        cSql &= "[Bizonylatzáró szöveg szöveg]='" & SqlT(u.RichTextBox1.Text) & "',"
                    Else
                        Dim u As New usr_RichTextBox
                        u.RichTextBox1.Text = Bizonylat.Bizonylat.SzamlaParameterek.cBizonylatZaroSzoveg
                        cSql &= "[Bizonylatzáró szöveg]='" & Rtf2Sql(u.RichTextBox1.Rtf) & "',"
                        cSql &= "[Bizonylatzáró szöveg szöveg]='" & SqlT(u.RichTextBox1.Text) & "',"
                    End If
                Else
                    ' Other companies: the file's closing text wins. Only when it is empty is the
                    ' type's default used. When neither exists, the closing text columns are left
                    ' out.
                    If Strim(Bizonylat.Bizonylat.SzamlaParameterek.cBizonylatZaroSzoveg) <> "" Then
                        Dim u As New usr_RichTextBox
                        u.RichTextBox1.Text = Bizonylat.Bizonylat.SzamlaParameterek.cBizonylatZaroSzoveg
                        cSql &= "[Bizonylatzáró szöveg]='" & Rtf2Sql(u.RichTextBox1.Rtf) & "',"
                        cSql &= "[Bizonylatzáró szöveg szöveg]='" & SqlT(u.RichTextBox1.Text) & "',"
                    Else
                        Dim dtBizonylatzaroszoveg As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_t_bizonylatzaroszovegek WHERE [pt_x_bizonylattipus_id]=" & nBizonylatTipus & " AND [Alapértelmezett]=TRUE LIMIT 1")
                        If dtBizonylatzaroszoveg.Rows.Count = 1 Then
                            Dim u As New usr_RichTextBox
                            u.RichTextBox1.Rtf = Sql2Rtf(dtBizonylatzaroszoveg.Rows(0)("Szöveg"))
                            If Strim(Bizonylat.Bizonylat.SzamlaParameterek.cBizonylatZaroSzoveg) <> "" Then
                                Dim cSzov As String = ""
                                cSzov &= Bizonylat.Bizonylat.SzamlaParameterek.cBizonylatZaroSzoveg & vbCrLf
                                cSzov &= u.RichTextBox1.Text
                                u.RichTextBox1.Text = cSzov
                            End If
                            cSql &= "[Bizonylatzáró szöveg]='" & Rtf2Sql(u.RichTextBox1.Rtf) & "',"
                            cSql &= "[Bizonylatzáró szöveg szöveg]='" & SqlT(u.RichTextBox1.Text) & "',"
                        End If
                    End If
                End If
                ' Removes the final comma left by the last appended fragment.
                cSql = Mid(cSql, 1, cSql.Length - 1) 'Vessző elől
                Dim nBizonylatId As Integer = 0
                ' nBizonylatId receives the new header's id, which every item row and later step
                ' refers to.
                SQL.Add2Transaction(cSql, nBizonylatId)
                ' Sets the language fields for the header; the zeros are the header form of the
                ' call used for each item below.
                NyelvmezokbeallitasaBizonylaton(nBizonylatId, 0, 0)
                Dim nTetelId As Integer = 0
                Dim nTranzakcioTételId As Integer = 0
                ' One item row per entry in the file; an empty item array gives a document with no
                ' items.
                For nTetel As Integer = 0 To Bizonylat.Bizonylat.Tetelek.Length - 1
                    Dim cSql1 As String = ""
                    ' The VAT rate must match by exact name; an unknown name stops the run.
                    Dim dtAfaK As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_t_afakulcs WHERE [ÁFA neve]='" & SqlT(Bizonylat.Bizonylat.Tetelek(nTetel).cAfaKulcs) & "' LIMIT 1")
                    If dtAfaK.Rows.Count = 0 Then Err.Raise(1, Description:="Ismeretlen ÁFA kulcs: " & Bizonylat.Bizonylat.Tetelek(nTetel).cAfaKulcs)
                    Dim dtTetel As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_v_t_tetel WHERE [Megnevezés]='" & SqlT(Bizonylat.Bizonylat.Tetelek(nTetel).cMegnevezes) & "' LIMIT 1")
                    ' Items are matched to the item master by exact name. A new master row gets
                    ' the VAT rate and currency, while an existing one keeps them. Both cases set
                    ' name, unit, classification number and article number and mark the row
                    ' active.
                    If dtTetel.Rows.Count = 0 Then
                        cSql1 &= "INSERT INTO pt_t_tetel SET [ENG]='',[GER]='',[SLK]='',[ROM]='',[ITA]='',[Szolgáltatás]=FALSE,[pt_t_afakulcs_id]=" & dtAfaK.Rows(0)("id") & "," &
                            "[Pénznem]='" & SqlT(dtPenznemsor.Rows(0)("Pénznem")) & "',"
                    Else
                        cSql1 &= "UPDATE pt_t_tetel SET "
                        nTetelId = dtTetel.Rows(0)("id")
                    End If
                    cSql1 &= "[Megnevezés]='" & SqlT(Bizonylat.Bizonylat.Tetelek(nTetel).cMegnevezes) & "',[pt_t_mennyisegiegyseg_id]=" & Megnevezes2Id(Bizonylat.Bizonylat.Tetelek(nTetel).cMertekegyseg, "pt_t_mennyisegiegyseg", "Mértékegység", "id", True) & ",[Besorolási szám]='" & SqlT(Bizonylat.Bizonylat.Tetelek(nTetel).cVtszSzj) & "',[Cikkszám]='" & SqlT(Bizonylat.Bizonylat.Tetelek(nTetel).cCikkszam) & "',[Aktív]=TRUE "
                    If dtTetel.Rows.Count = 1 Then cSql1 &= "WHERE [id]=" & dtTetel.Rows(0)("id")
                    SQL.Add2Transaction(cSql1, nTranzakcioTételId)
                    ' A newly created master item is read back by its new id so the item row below
                    ' can copy its stored columns.
                    If dtTetel.Rows.Count = 0 Then
                        System.Windows.Forms.Application.DoEvents()
                        nTetelId = nTranzakcioTételId
                        dtTetel = SQL.Sql2DataTable("SELECT * FROM pt_v_t_tetel WHERE [id]=" & nTetelId & " LIMIT 1")
                    End If
                    Dim nUjTetelId As Integer = 0
                    ' Name, unit, VAT and codes come from the master item, while quantity, unit
                    ' price and note come from the file. Net value is unit price times quantity,
                    ' e.g. 1000 × 3 = 3000. VAT and gross come from Afa and Brutto with the master
                    ' item's VAT rate. Sorrend is 1-based.
                    Dim cSqlMB As String = "INSERT INTO pt_m_bizonylat_tetel SET [pt_m_bizonylat_fej_id]=" & nBizonylatId & "," &
                    "[pt_t_tetel_id]=" & nTetelId & "," &
                    "[Tétel megnevezés]='" & SqlT(dtTetel.Rows(0)("Megnevezés")) & "'," &
                    "[Tétel megnevezés elsődleges]='" & SqlT(dtTetel.Rows(0)("Megnevezés")) & "'," &
                    "[Tétel megnevezés másodlagos]='',[Megjegyzés]='" & SqlT(Bizonylat.Bizonylat.Tetelek(nTetel).cMegjegyzes) & "'," &
                    "[Mértékegység]='" & SqlT(dtTetel.Rows(0)("Mértékegység")) & "',[Mértékegység elsődleges]='" & SqlT(dtTetel.Rows(0)("Mértékegység")) & "',[Mértékegység másodlagos]=''," &
                    "[Mennyiség]=" & SqlSzam(Bizonylat.Bizonylat.Tetelek(nTetel).nMennyiseg) & "," &
                    "[Tétel nettó egységár]=" & SqlSzam(Bizonylat.Bizonylat.Tetelek(nTetel).nEgysegarNetto) & "," &
                    "[Tétel bruttó egységár]=" & SqlSzam(Brutto(Bizonylat.Bizonylat.Tetelek(nTetel).nEgysegarNetto, dtTetel.Rows(0)("ÁFA kulcs"))) & "," &
                    "[Tétel nettó érték]=" & SqlSzam(Bizonylat.Bizonylat.Tetelek(nTetel).nEgysegarNetto * Bizonylat.Bizonylat.Tetelek(nTetel).nMennyiseg) & "," &
                    "[Tétel ÁFA érték]=" & SqlSzam(Afa(Bizonylat.Bizonylat.Tetelek(nTetel).nEgysegarNetto * Bizonylat.Bizonylat.Tetelek(nTetel).nMennyiseg, dtTetel.Rows(0)("ÁFA kulcs"))) & "," &
                    "[Tétel bruttó érték]=" & SqlSzam(Brutto(Bizonylat.Bizonylat.Tetelek(nTetel).nEgysegarNetto * Bizonylat.Bizonylat.Tetelek(nTetel).nMennyiseg, dtTetel.Rows(0)("ÁFA kulcs"))) & "," &
                    "[ÁFA kulcs]=" & SqlSzam(dtTetel.Rows(0)("ÁFA kulcs")) & "," &
                    "[ÁFA neve]='" & SqlT(dtTetel.Rows(0)("ÁFA neve")) & "',[ÁFA neve elsődleges]='" & SqlT(dtTetel.Rows(0)("ÁFA neve")) & "',[ÁFA neve másodlagos]=''," &
                    "[Sorrend]=" & nTetel + 1 & "," &
                    "[pt_t_mennyisegiegyseg_id]=" & dtTetel.Rows(0)("pt_t_mennyisegiegyseg_id") & "," &
                    "[pt_t_afakulcs_id]=" & dtTetel.Rows(0)("pt_t_afakulcs_id") & "," &
                    "[Besorolási szám]='" & SqlT(dtTetel.Rows(0)("Besorolási szám")) & "'," &
                    "[Cikkszám]='" & SqlT(dtTetel.Rows(0)("Cikkszám")) & "'," &
                    "[Vonalkód]='" & SqlT(dtTetel.Rows(0)("Vonalkód")) & "'," &
                    "[EDI kód]='" & SqlT(dtTetel.Rows(0)("EDI kód")) & "'"
                    SQL.Add2Transaction(cSqlMB, nUjTetelId)
                    ' Sets the language fields for this item, passing its row id and 1-based
                    ' position.
                    NyelvmezokbeallitasaBizonylaton(nBizonylatId, nUjTetelId, nTetel + 1)
                Next
                Dim dBizonylatNettoErtek As Double, dBizonylatAfaErtek As Double, dBizonylatBruttoErtek As Double
                ' Totals are computed from the item rows just written and then stored on the
                ' header, so they always match the items.
                BizonylatNettoAfaBruttoErteke(nBizonylatId, dBizonylatNettoErtek, dBizonylatAfaErtek, dBizonylatBruttoErtek)
                SQL.Add2Transaction("UPDATE pt_m_bizonylat_fej SET [Bizonylat nettó érték]=" & SqlSzam(dBizonylatNettoErtek) & ",[Bizonylat ÁFA érték]=" & SqlSzam(dBizonylatAfaErtek) & ",[Bizonylat bruttó érték]=" & SqlSzam(dBizonylatBruttoErtek) & " WHERE [id]=" & nBizonylatId & " LIMIT 1")
                'Bizonylatsorszám kiírása:
                KovetkezoBizonylatSorszamKiirasa(dtBizonylatTomb.Rows(0)("id"), nBizonylatId)
                'ha kell kifizetettre állítás
                If BVal(dtFizetesimodok.Rows(0)("Számlát állítsa kifizetettre")) Then
                    ' When the payment method marks documents as paid, a payment of the full gross
                    ' total dated now is recorded.
                    SQL.Add2Transaction("INSERT INTO pt_m_bizonylat_kifizetett_osszegek SET [pt_m_bizonylat_fej_id]=" & nBizonylatId & ",[Kifizetett összeg]=" & SqlSzam(dBizonylatBruttoErtek) & ",[Kifizetetés dátuma]=NOW()")
                End If

                ' Everything below runs only after a successful commit. When it returns false, the
                ' file stays in the source folder and neither counter changes.
                If SQL.EndTransaction Then
                    ' File.Move fails if the target exists, so a file of the same name from an
                    ' earlier import is deleted first and thus overwritten.
                    If System.IO.File.Exists(cSikeresKonyvtarNeve & "\" & IO.Path.GetFileName(aFileNames(nFile))) Then System.IO.File.Delete(cSikeresKonyvtarNeve & "\" & IO.Path.GetFileName(aFileNames(nFile)))
                    System.IO.File.Move(aFileNames(nFile), cSikeresKonyvtarNeve & "\" & IO.Path.GetFileName(aFileNames(nFile)))
                    UjBizonylat2Foglalas(nBizonylatId, True)
                    nKiallitottSzamlakSzama += 1
                    ' Optional PDF copy saved next to the moved text file in SIKERES.
                    If lPdfbeMasolatotTenni Then bizonylat_nyomtatas.EgyBizonylatNyomtatasa(nBizonylatId, New bizonylat_nyomtatas.NyomtatasParameterei, cSikeresKonyvtarNeve & "\" & bizonylat_nyomtatas.PdfFileNeve(nBizonylatId), False, False)
                    If 1 = 1 Or Not Fejlesztes() Then
                        'JELENTÉS AZ ONLINE SZÁMLARENDSZERBE:
                        If pt_nav.NAV_OnlineSzamlaKuldendo(nBizonylatId, True) Then
                            Dim nav As New cls_NAV_2018_onlineszamla("", "", "", "", False)
                            Dim cHibaszoveg1 As String = ""
                            If nav.Kuldes(nBizonylatId, cHibaszoveg1) Then
                                If Bizonylat.Bizonylat.SzamlaParameterek.lEszamla Then
                                    Dim ESz As New cls_ZaldaVikEszamla
                                    ESz.EszamlaElkeszitEsKuldEmalben(nBizonylatId, {SqlT(dt.Rows(0)("Email"))}, True, , False)
                                Else
                                    ' With the no-print flag the document goes by email to the
                                    ' customer's address; otherwise it is printed.
                                    If lNemKellNyomtatniSemmitSzamlatSem Then bizonylat_nyomtatas.EgyBizonylatKuldeseEmailben(nBizonylatId, {dt.Rows(0)("Email")}, True, "", True, False, "", 0) Else bizonylat_nyomtatas.EgyBizonylatNyomtatasa(nBizonylatId, New bizonylat_nyomtatas.NyomtatasParameterei, "", False, True)
                                End If
                                Dim cInvoiceStatus As String = ""
                                ' The status is stored only when the query returned text. This
                                ' runs outside the committed transaction.
                                cInvoiceStatus = nav.queryTransactionStatus(cHibaszoveg1)
                                If cInvoiceStatus <> "" Then
                                    SQL.Sql2Execute("UPDATE pt_m_bizonylat_fej SET [NAV Online Számla invoiceStatus]='" & SqlT(cInvoiceStatus) & "',[NAV Online Számla invoiceStatus utoljára frissítve]=NOW() WHERE [id]=" & nBizonylatId)
                                End If
                            End If
                        Else
                            If Bizonylat.Bizonylat.SzamlaParameterek.lEszamla Then
                                Dim ESz As New cls_ZaldaVikEszamla
                                ESz.EszamlaElkeszitEsKuldEmalben(nBizonylatId, {dt.Rows(0)("Email")}, True, , False)
                            Else
                                ' Unreported paper documents are printed only when the block asks
                                ' for at least one copy.
                                If Sval(dtBizonylatTomb.Rows(0)("Nyomtatandó példányok száma")) > 0 Then bizonylat_nyomtatas.EgyBizonylatNyomtatasa(nBizonylatId, New bizonylat_nyomtatas.NyomtatasParameterei, "", False, True)
                            End If
                        End If
                    End If
                    ' An extra email is sent when the file supplies a body. Its subject comes from
                    ' the file or falls back to a fixed text.
                    If Strim(Bizonylat.Bizonylat.SzamlaParameterek.cEmailSzovegeKuldeshez) <> "" Then
                        Dim cTargy As String = "Megérkezett befizetése, aktiváló kód küldése."
                        If Bizonylat.Bizonylat.SzamlaParameterek.cEmailTargyKuldeshez <> "" Then cTargy = Bizonylat.Bizonylat.SzamlaParameterek.cEmailTargyKuldeshez
                        EmailKuldesEgy({dt.Rows(0)("Email")}, cTargy, Bizonylat.Bizonylat.SzamlaParameterek.cEmailSzovegeKuldeshez)
                    End If
                End If
            Else
                ' Parse failures count as errors but, unlike runtime errors, do not stop the loop.
                nHibakSzama += 1
                HibaLogFajlba("A szövegfájl tartalma hibás. " & cHibaszoveg)
            End If
            ' A disabled cancel button ends the loop after the current file has been fully
            ' handled.
            If Not IsNothing(fD) Then If Not fD.cmd_Megsem.Enabled Then Exit For
        Next
        fD?.Close()
        Exit Sub
HIBA:
        ' An error after the commit, for example while printing, also lands here. The file is
        ' already in SIKERES, so HibaLogFajlba only logs it.
        nHibakSzama += 1
        HibaLogFajlba("A szövegfájl feldolgozása közben hiba: " & Err.GetException.Message)
        ' Rolls back the open transaction of the current file, so its partial writes are
        ' discarded.
        SQL.CancelTransaction()
        fD?.Close()
    End Sub
    ''' <summary>
    ''' Appends one line, file name then a tab then the message, to the HIBAS log, then moves the
    ''' current file into HIBAS if it is still at its original path.
    ''' </summary>
    Private Sub HibaLogFajlba(cSzoveg As String)
        ' AppendText creates the log file when it does not exist yet.
        Dim Sw As System.IO.StreamWriter = IO.File.AppendText(cHibasNaploNeve)
        Sw.WriteLine(IO.Path.GetFileName(aFileNames(nFile)) & vbTab & cSzoveg)
        Sw.Close()
        ' A file already moved to SIKERES no longer exists at its old path, so it is not moved
        ' again. A file of the same name already in HIBAS is overwritten.
        If cFeldolgozasAlattiFileNeve <> "" And System.IO.File.Exists(cFeldolgozasAlattiFileNeve) Then
            If System.IO.File.Exists(cHibasKonyvtarNeve & "\" & IO.Path.GetFileName(aFileNames(nFile))) Then System.IO.File.Delete(cHibasKonyvtarNeve & "\" & IO.Path.GetFileName(aFileNames(nFile)))
            System.IO.File.Move(cFeldolgozasAlattiFileNeve, cHibasKonyvtarNeve & "\" & IO.Path.GetFileName(aFileNames(nFile)))
        End If
    End Sub
    ''' <summary>
    ''' Progress form shared by Start and Dolgozz; it is Nothing in silent mode.
    ''' </summary>
    Private fD As frm_X_Dolgozom
End Module
