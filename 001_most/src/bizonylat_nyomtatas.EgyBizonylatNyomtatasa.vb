' Prints one document, given its header id, by one of three routes. A narrow paper size goes to
' the POS printer module. An e-invoice is downloaded as a PDF from the web. Anything else is
' printed through cls_printing. For the third route, EgyBizonylatNyomtatasa loads the header,
' items, block settings and company data into module-level tables. It also builds the print
' parameters (ny, ny2), then calls PeldanyokNyomtatasa. That method creates the printer object and
' wires its page and begin-print events to module handlers, which read those shared tables and
' flags. The tables must therefore be filled before any copy is printed.
Imports Devart.Data.PostgreSql
Imports vb14 = most.ComFunc.vb14
Imports System.IO
Imports System.Windows.Forms
Imports System.Drawing
Imports MigraDoc
Imports MigraDoc.DocumentObjectModel
Imports MigraDoc.Rendering
Imports MigraDoc.RtfRendering
Imports MigraDoc.DocumentObjectModel.Tables
Imports PdfSharp.Drawing
Imports PdfSharp.Fonts
Imports PdfSharp.Pdf

Partial Module bizonylat_nyomtatas


        ''' <summary>
        ''' Returns True after printing, previewing or producing the PDF. Returns False when the POS
        ''' printer is unset, the NAV warning is declined or an error occurs. cPdfFilename is ByRef
        ''' and may come back rewritten to a full temp-folder path.
        ''' </summary>
        Function EgyBizonylatNyomtatasa(nPt_m_bizonylat_fej_id As Integer, Optional ny As NyomtatasParameterei = Nothing, Optional ByRef cPdfFilename As String = "", Optional _lElonezet As Boolean = False, Optional lEzAzEredetiPeldany As Boolean = False, Optional lNemKellUgyfelPeldany As Boolean = False, Optional lNemKellSajatPeldany As Boolean = False, Optional lKeskenyLegyen As Boolean = False, Optional _lFeltetelNelkulMasolatLegyen As Boolean = False) As Boolean
            ' These module-level fields are read by the page handlers, so they are set first. The
            ' logo, the footnote text and the copy counter are cleared so nothing from a previous
            ' document leaks into this one.
            lElonezet = _lElonezet
            lFeltetelNelkulMasolatLegyen = _lFeltetelNelkulMasolatLegyen
            cLogoFileName = ""
            imgLogo = Nothing
            imgLablecLogo = Nothing
            cEredetilegKeskenySzamlaVoltSzovege = ""
            nPeldanyAkt = 0
                ' A small query that only decides the route before the full header is loaded.
                Dim dt As DataTable = pt.SQL.Sql2DataTable("SELECT [pt_x_bizonylat_papirmeret_id],[E-számla],[Bizonylat sorszám] FROM pt_v_m_bizonylat_fej WHERE [id]=" & nPt_m_bizonylat_fej_id & " LIMIT 1")

                If dt.Rows.Count = 1 Then
                    ' Paper size id 5, or a caller forcing narrow output, hands the whole job to
                    ' the POS module and returns its result. Nothing below runs in that case.
                    If dt.Rows(0)("pt_x_bizonylat_papirmeret_id") = 5 OrElse lKeskenyLegyen Then
                        If pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_reg_cmb_POS_Nyomtato") = "" Then
                            pt_MsgBox.MsgBox("Nincs beállítva POS nyomtató a Fájl / Beállítások menüben!", MsgBoxStyle.Exclamation)
                            Return False
                        Else
                            Return bizonylat_nyomtatas_pos.BizonylatNyomtatasa(nPt_m_bizonylat_fej_id, lEzAzEredetiPeldany)
                        End If
                    End If
                End If

                ' For an e-invoice the PDF comes from the web. With no name given, the file goes
                ' into the TMP folder under PdfFileNeve. A bare name such as "a.pdf" becomes
                ' TMP\a.pdf.
                If pt.BVal(dt.Rows(0)("E-számla")) Then
                    Dim eszla As New cls_ZaldaVikEszamla
                    Dim lNincsPdfFilename As Boolean = (cPdfFilename = "")
                    If cPdfFilename = "" Then
                        cPdfFilename = Environ("TMP") & "\" & PdfFileNeve(nPt_m_bizonylat_fej_id)
                    Else
                        If System.IO.Path.GetDirectoryName(cPdfFilename) = "" Then
                            cPdfFilename = Environ("TMP") & "\" & System.IO.Path.GetFileName(cPdfFilename)
                        End If
                    End If
                    ' On success, preview opens the file in the shell's default viewer. On
                    ' failure, execution falls through to normal printing.
                    Dim lSikeres As Boolean = eszla.EszamlaLetolteseWebrol("", cPdfFilename, nPt_m_bizonylat_fej_id)
                    If lSikeres Then
                        If lElonezet Then
                            Process.Start(cPdfFilename)
                        End If
                        Return True
                    End If
                    ' Clears the name again when the caller gave none, so the fallback prints on
                    ' paper instead of producing a PDF.
                    If lNincsPdfFilename Then cPdfFilename = ""
                Else
                    ' Applies the same bare-name-to-TMP rule as the e-invoice branch.
                    If Not cPdfFilename = "" Then
                        If System.IO.Path.GetDirectoryName(cPdfFilename) = "" Then
                            cPdfFilename = Environ("TMP") & "\" & System.IO.Path.GetFileName(cPdfFilename)
                        End If
                    End If
                End If
                dt.Dispose()



                ' With 3 quantity decimals this gives "### ### ### ##0.000".
                cNumFormatMennyiseg = "### ### ### ##0." & pt.Repeat("0", pt.nMennyisegTizedeseinekSzáma)
                ' The Static value survives between calls. When the requested id differs from it,
                ' the cached tables are dropped so that each IsNothing check below reloads them.
                Static nRegi_nbizonylat_id As Integer = -1  'Ciklusban folyamatosan 1 db bizonylatot nyomunk ki. Ha váltas van a bizonylat id-ben, akkor törlődnek a tároló változók!
                If nRegi_nbizonylat_id <> nPt_m_bizonylat_fej_id Then
                    dtFej = Nothing
                    dtTetel = Nothing
                    dtPt_t_cegadatok = Nothing
                    dtPt_t_bizonylat_tombok = Nothing
                    dtPt_t_bizonylat_tombok_EID = Nothing
                End If


                ' In development mode no handler is installed, so errors reach the debugger.
                ' Otherwise they jump to Hiba.
                If Not pt.Fejlesztes Then
                    On Error GoTo Hiba
                End If

                ' Fills the label, line and background brushes that the page drawing uses.
                pt.NyomtatasiSzinekIni(brushCimkekEsAdatok, brushVonalak, brushHatter)

                If IsNothing(dtFej) Then dtFej = pt.SQL.Sql2DataTable("SELECT * FROM pt_v_m_bizonylat_fej WHERE id=" & nPt_m_bizonylat_fej_id & " LIMIT 1")
                ' The check is skipped in demo mode, for issuers not subject to NAV online
                ' reporting, and for users whose name contains ROBOT. It warns only for a
                ' non-temporary invoice whose transaction id contains "...". Answering No returns
                ' False.
                If Not pt.lDemo AndAlso pt.SzamlakibocstoNavOnlineSzamlaAlanya AndAlso Not pt.UA(pt.drPt_v_t_felhasznalo_akt.Item("Név")).Contains("ROBOT") Then
                    If Not pt.BVal(dtFej.Rows(0)("TMP")) And pt.UA(pt.Strim(dtFej.Rows(0)("NAV Online Számla TransactionID"))).Contains("...") AndAlso dtFej.Rows(0)("pt_x_bizonylattipus_id") = pt.Biztip.Szamla Then
                        If pt_MsgBox.MsgBox("A(z) " & dtFej.Rows(0)("Bizonylat sorszám") & " sorszámú számla valamilyen hiba miatt NINCS beküldve a NAV Online Számla rendszerébe. Az elmaradt adatszolgáltatásról ÖNNEK kell gondoskodnia. Ennek ellenére kinyomtatja/feldolgozza a számlát?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, "FONTOS FIGYELMEZTETÉS") = MsgBoxResult.No Then
                            Return False
                        End If
                    End If
                End If

                If IsNothing(dtPt_t_bizonylat_tombok) Then
                    ' A block with paper size 0 is set to 1 in the database before the read, so
                    ' the join below finds a paper size name.
                    pt.SQL.Sql2Execute("UPDATE pt_t_bizonylat_tombok SET [pt_x_bizonylat_papirmeret_id]=1 WHERE [id]=" & dtFej.Rows(0)("pt_t_bizonylat_tombok_id") & " AND [pt_x_bizonylat_papirmeret_id]=0")
                    dtPt_t_bizonylat_tombok = pt.SQL.Sql2DataTable("SELECT pt_t_bizonylat_tombok.*, pt_x_bizonylat_papirmeret.[Papírméret] FROM pt_t_bizonylat_tombok LEFT JOIN pt_x_bizonylat_papirmeret ON pt_x_bizonylat_papirmeret.id=pt_t_bizonylat_tombok.pt_x_bizonylat_papirmeret_id WHERE pt_t_bizonylat_tombok.[id]=" & dtFej.Rows(0)("pt_t_bizonylat_tombok_id") & " LIMIT 1")

                    ' The net-price format takes its decimal count from the block settings.
                    cNumFormatXtizedes = "### ### ### ##0." & pt.Repeat("0", CInt(dtPt_t_bizonylat_tombok.Rows(0)("Nyomtatásban nettó ár tizedeseinek száma")))

                    'Jelenleg az utolsó EID mező szerint dönti el, hogy melyik számítógépen legyen a nyomtatás????
                    dtPt_t_bizonylat_tombok_EID = pt.SQL.Sql2DataTable("SELECT * FROM pt_t_bizonylat_tombok WHERE [eid]=" & dtPt_t_bizonylat_tombok.Rows(0)("eid") & " ORDER BY id DESC")
                End If

                If IsNothing(dtTetel) Then
                    ' When merging is on, rows matching in every descriptive column become one
                    ' row. Quantities and values are summed and the smallest Sorrend keeps the
                    ' order. Example: two rows of one item with quantities 2 and 3 print as one
                    ' row of 5.
                    If dtPt_t_bizonylat_tombok.Rows(0)("Azonos tételek összevonása nyomtatásban") Then
                        Dim cGroupBy As String = "[Adattörlő kódok],[Tétel megnevezés elsődleges],[Tétel megnevezés másodlagos],[Egységsúly],[Mértékegység elsődleges],[Mértékegység másodlagos],[Besorolási szám],[Cikkszám],[Partner oldali cikkszám],[Vonalkód],[ÁFA neve elsődleges],[ÁFA neve másodlagos],[pt_m_bizonylat_tetel_id kedvezménye],[Mennyiség módosítva],[Megjegyzés],[Tétel nettó egységár],[Kedvezmény szövege],[ÁFA neve],[ÁFA kulcs],[Lejárati dátum],[LOT szám],[EDI kód],pt_v_m_bizonylat_tetel_gyariszamok.[Gyári számok],[Forrás pt_t_raktarak_id],[pt_t_tetel_id] "
                        dtTetel = pt.SQL.Sql2DataTable("SELECT " & cGroupBy _
                                                   & ", SUM([Mennyiség]) AS [Mennyiség],  SUM([Tétel bruttó egységár]) AS [Tétel bruttó egységár],SUM([Tétel nettó érték]) AS [Tétel nettó érték],SUM([Tétel ÁFA érték]) AS [Tétel ÁFA érték],SUM([Tétel bruttó érték]) AS [Tétel bruttó érték],MIN([Sorrend]) AS [Sorrend],MAX([pt_sz_bejelentetthiba_raforditas_id]) AS [pt_sz_bejelentetthiba_raforditas_id] FROM pt_m_bizonylat_tetel LEFT JOIN pt_v_m_bizonylat_tetel_gyariszamok ON pt_v_m_bizonylat_tetel_gyariszamok.pt_m_bizonylat_tetel_id = pt_m_bizonylat_tetel.id WHERE pt_m_bizonylat_fej_id=" & nPt_m_bizonylat_fej_id & " GROUP BY " & cGroupBy & " ORDER BY [Sorrend]")
                    Else
                        ' Without merging, each item row is printed, joined with its serial
                        ' numbers.
                        dtTetel = pt.SQL.Sql2DataTable("SELECT * FROM pt_m_bizonylat_tetel LEFT JOIN pt_v_m_bizonylat_tetel_gyariszamok ON pt_v_m_bizonylat_tetel_gyariszamok.pt_m_bizonylat_tetel_id=pt_m_bizonylat_tetel.id WHERE pt_m_bizonylat_fej_id=" & nPt_m_bizonylat_fej_id & " ORDER BY [Sorrend]")
                    End If
                End If

                ' A sequence number starting with "tmp" on a header not flagged temporary raises
                ' an error. That error goes to Hiba, or to the caller in development mode.
                If pt.SLeft(dtFej.Rows(0)("Bizonylat sorszám"), 3) = "tmp" AndAlso dtFej.Rows(0)("tmp") = False Then
                    Err.Raise(1, , "Bizonylat rögzítése/nyomtatása közben hiba történt. Átmeneti státuszban végleges számla nem nyomtatható.")
                End If

                dtPt_x_bizonylattipus = pt.SQL.Sql2DataTable("SELECT * FROM pt_x_bizonylattipus WHERE [id]=" & dtFej.Rows(0)("pt_x_bizonylattipus_id"))

                ' Loads the company row by id. If none matches, the highest-id company row is used
                ' instead.
                If IsNothing(dtPt_t_cegadatok) Then dtPt_t_cegadatok = pt.SQL.Sql2DataTable("SELECT * FROM pt_t_cegadatok WHERE [id]=" & dtFej.Rows(0)("pt_t_cegadatok_id") & " LIMIT 1")
                If dtPt_t_cegadatok.Rows.Count = 0 Then dtPt_t_cegadatok = pt.SQL.Sql2DataTable("SELECT * FROM pt_t_cegadatok ORDER BY [id] DESC LIMIT 1")

                ' Money amounts print with 2 decimals when the header uses decimals, otherwise
                ' with 0.
                nPenzTizedesekSzama = IIf(pt.BVal(dtFej.Rows(0)("Tizedesek használata")), 2, 0)

                nPt_x_bizonylattipus_id = CInt(dtPt_t_bizonylat_tombok.Rows(0)("pt_x_bizonylattipus_id"))

                ' This flag, read by the page handlers, prints prices as zero.
                lNullaArral = CBool(dtPt_t_bizonylat_tombok.Rows(0)("Nyomtatásban az ár 0 legyen"))

                ' Parameters are generated only when no first-copy printer is set. The document
                ' name is the type name plus "_" plus the sequence number, with "/", "." and "-"
                ' replaced by "_". For example "Számla" and "A/12" give "Számla_A_12".
                If IsNothing(ny.cElsoPld_Priner) Then
                    'Bizonylat generált paraméterei összeillesztése
                    '----------------------------------------------------
                    If IsNothing(ny) Then ny = New NyomtatasParameterei
                    ny.cDokumentumNeve = Trim(dtPt_x_bizonylattipus.Rows(0)("Bizonylattípus megnevezése")) & "_" & dtFej.Rows(0)("Bizonylat sorszám")
                    ny.cDokumentumNeve = Replace(ny.cDokumentumNeve, "/", "_")
                    ny.cDokumentumNeve = Replace(ny.cDokumentumNeve, ".", "_")
                    ny.cDokumentumNeve = Replace(ny.cDokumentumNeve, "-", "_")

                    ' The copy count comes from the highest-id block row sharing this eid, because
                    ' that query sorts by id descending.
                    ny.nPeldanyszam = CInt(dtPt_t_bizonylat_tombok_EID.Rows(0)("Nyomtatandó példányok száma"))
                    If lNemKellSajatPeldany Then ny.lNemKellNyomtatomAMasodPeldanyt = lNemKellSajatPeldany
                    If lNemKellUgyfelPeldany Then ny.lNemkellNyomtatomAzElsopeldanyt = lNemKellUgyfelPeldany

                    ' PDF output prints one copy and leaves the trays empty. Both printer slots
                    ' take the first installed printer whose name contains PDF but not ADOBE. If
                    ' there is none, both stay empty strings.
                    If Not cPdfFilename = "" Then
                        ny.cPdfFileNeve = cPdfFilename
                        ny.nPeldanyszam = 1
                        ny.cElsoPld_Priner = ""
                        ny.cElsoPld_Talca = ""
                        ny.cTobbiPld_Printer = ""
                        ny.cTobbiPld_Talca = ""
                        Dim lVanPdfNyomtato As Boolean = False

                        For Each cPrinter As String In System.Drawing.Printing.PrinterSettings.InstalledPrinters
                            If InStr(UCase(cPrinter), "PDF") > 0 And InStr(UCase(cPrinter), "ADOBE") = 0 Then
                                ny.cElsoPld_Priner = cPrinter
                                ny.cTobbiPld_Printer = cPrinter
                                lVanPdfNyomtato = True
                                Exit For
                            End If
                        Next
                    Else
                        ' Otherwise printers and trays for the first and later copies come from
                        ' the block settings.
                        ny.cElsoPld_Priner = Trim(dtPt_t_bizonylat_tombok_EID.Rows(0)("Első példányt nyomtatása ezen a nyomtatón"))
                        ny.cElsoPld_Talca = Trim(dtPt_t_bizonylat_tombok_EID.Rows(0)("Első példány tálcája"))
                        ny.cTobbiPld_Printer = Trim(dtPt_t_bizonylat_tombok_EID.Rows(0)("További példányok nyomtatása ezen a nyomtatón"))
                        ny.cTobbiPld_Talca = Trim(dtPt_t_bizonylat_tombok_EID.Rows(0)("További példányok tálcája"))
                    End If
                Else
                    ' Caller-supplied printers are kept. Only the document name is regenerated, by
                    ' the same rule as above.
                    ny.cDokumentumNeve = Trim(dtPt_x_bizonylattipus.Rows(0)("Bizonylattípus megnevezése")) & "_" & dtFej.Rows(0)("Bizonylat sorszám")
                    ny.cDokumentumNeve = Replace(ny.cDokumentumNeve, "/", "_")
                    ny.cDokumentumNeve = Replace(ny.cDokumentumNeve, ".", "_")
                    ny.cDokumentumNeve = Replace(ny.cDokumentumNeve, "-", "_")

                End If
                ny.lEzAzEredetiPeldany = lEzAzEredetiPeldany
                ' ny2 is the module-level copy that the event handlers read.
                ny2 = ny

                ' The header's two languages are set globally for the translated labels in pt.
                pt.cT_Nyelv1 = dtFej.Rows(0)("Nyelv1")
                pt.cT_Nyelv2 = dtFej.Rows(0)("Nyelv2")

                If IsNothing(ny) Then
                    Dim cUzenet As String
                    cUzenet = "Alapértelmezett nyomtatási paraméterek (ny) üres!"
                    pt_MsgBox.MsgBox(cUzenet, MsgBoxStyle.Critical)
                    Return False
                End If

                ' Prints copies 1 to nPeldanyszam. For PDF output it then waits up to 30 (in
                ' VarakozasAmigVegreElerhetoFile's units) for the file, and raises an error if the
                ' file still does not exist.
                PeldanyokNyomtatasa(1, ny.nPeldanyszam, ny, lElonezet)
                If Not cPdfFilename = "" Then
                    pt.VarakozasAmigVegreElerhetoFile(cPdfFilename, 30)
                    If Not File.Exists(cPdfFilename) Then Err.Raise(1, , "PDF állomány nem jött létre (bizonylat_nyomtatas): " & cPdfFilename)
                End If
            Return True

' Shows the message with the exception details and returns False.
Hiba:
            pt.HibaUz("Bizonylat nyomtatása közben hiba történt.", Err.GetException)
            Return False
        End Function

        ''' <summary>
        ''' Builds the printer object from the block's paper size and margins, then previews or
        ''' prints the range of copies. nPeldanyAkt tells the page handler which copy is being
        ''' drawn.
        ''' </summary>
        Private Sub PeldanyokNyomtatasa(nElsoPeldany As Integer, nUtolsoPeldany As Integer, ny As NyomtatasParameterei,
                                        Optional lElonezet As Boolean = False)

            cPaperSize = dtPt_t_bizonylat_tombok.Rows(0)("Papírméret")

            p = New cls_printing(cPaperSize, False, Nothing)
            p.lLablecNyomtatasaAutomata = False

            ' The top margin is converted by p.Cm at once. The bottom margin is kept in cm as well
            ' as converted.
            p.nTmargoEgyediPlusz = p.Cm(pt.Sval(dtPt_t_bizonylat_tombok.Rows(0)("Egyedi felső margó (cm)")))
            p.nBmargoEgyediPluszCm = pt.Sval(dtPt_t_bizonylat_tombok.Rows(0)("Egyedi alsó margó (cm)"))
            p.nBmargoEgyediPlusz = p.Cm(p.nBmargoEgyediPluszCm)

            ' cls_printing raises these events, and the module's handlers draw the page content.
            AddHandler p.OldaltartalmanakNyomtatasa, AddressOf OldaltartalmanakNyomtatasa
            AddHandler p.BeginPrint, AddressOf PrintDocument_BeginPrint

            ' Preview shows the document once, without the per-copy loop.
            If lElonezet Then
                p.NyomtatasiNezet("", "", ny.cDokumentumNeve)
            Else
                ' Example: copies 1 to 3 print copy 1 to the first-copy printer as name_1, then
                ' copies 2 and 3 to the other printer as name_2 and name_3.
                Dim nPeldanyszam As Integer = nUtolsoPeldany - nElsoPeldany + 1
                Dim cMegmaradtNev As String = ny.cDokumentumNeve
                If Not ny.lNemkellNyomtatomAzElsopeldanyt Then
                    ny.cDokumentumNeve = cMegmaradtNev & "_1"
                    nPeldanyAkt = 1
                    p.Nyomtass(ny.cElsoPld_Priner, ny.cElsoPld_Talca, ny.cPdfFileNeve, ny.cDokumentumNeve, 1)
                End If
                ' A multi-part continuous form makes its copies physically, so only the first copy
                ' is sent and the loop is skipped.
                If dtPt_t_bizonylat_tombok.Rows(0)("Több példányos leporelló használata") Then nPeldanyszam = 1
                If Not dtPt_t_bizonylat_tombok.Rows(0)("Több példányos leporelló használata") Then
                    If Not ny.lNemKellNyomtatomAMasodPeldanyt Then
                        ' nPeldanyAkt is set before each Nyomtass call so the handler can mark
                        ' which copy it is drawing.
                        For nActPeldanyszam As Integer = 2 To nPeldanyszam

                            ny.cDokumentumNeve = cMegmaradtNev & "_" & nActPeldanyszam
                            nPeldanyAkt = nActPeldanyszam
                            p.Nyomtass(ny.cTobbiPld_Printer, ny.cTobbiPld_Talca, ny.cPdfFileNeve, ny.cDokumentumNeve, 1)

                        Next

                    End If
                End If
            End If

        End Sub


    End Module
