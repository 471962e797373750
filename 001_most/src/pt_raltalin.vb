Imports System.IO
Imports System.Data.SqlClient
Imports Devart.Data.PostgreSql

''' <summary>
''' Turns two tab-separated exports from a folder the user picks into invoice import files. One
''' export holds invoice headers and the other holds their lines, and each header with a non-empty
''' FCCNUM gets a tagged text file in a new timestamped IMPORT_ folder that holds the lines with the
''' same FCCNUM. When all files are written, the folder is passed to
''' pt_bizonylatok_keszitese_filebokbol.Start. Column names are resolved through M, and every error,
''' including the ones raised for missing files or columns, goes to a single handler.
''' </summary>
Module pt_raltalin

    Sub FileokOlvasasa()

        ' sw is declared before any file is opened so that the handler can close a writer left
        ' open by an error in the middle of an invoice.
        On Error GoTo hiba

        Dim dir As New System.Windows.Forms.FolderBrowserDialog
        Dim cFileCaption As String = "faccap.txt"
        Dim cFileLine As String = "faclin.txt"
        Dim sw As StreamWriter = Nothing

        ' The last folder used is read from the registry key RALTALIN_dir and is written back only
        ' after the user confirms.
        dir.SelectedPath = pt.RegRead("RALTALIN_dir")
        dir.Description = "A kiválasztott könyvtárban kell legyen " & cFileCaption & " és " & cFileLine & " elnevezésű állomány."

        If dir.ShowDialog() = Windows.Forms.DialogResult.OK Then

            ' The busy indicator is cleared on both exits, after Start on success and in the
            ' handler on error.
            pt.Dolgozom(pt.frm_Main_ref, True)

            pt.RegWrite("RALTALIN_dir", dir.SelectedPath)

            If IO.File.Exists(dir.SelectedPath & "\" & cFileCaption) = False Then
                Err.Raise(1, , "Fájl nem található: " & dir.SelectedPath & "\" & cFileCaption)
            End If

            If IO.File.Exists(dir.SelectedPath & "\" & cFileLine) = False Then
                Err.Raise(1, , "Fájl nem található: " & dir.SelectedPath & "\" & cFileLine)
            End If

            Dim dtCAP As DataTable
            Dim dtLIN As DataTable

            ' Both fixed names end in .txt, so the tab-separated text reader is the branch taken,
            ' and the DBF reader runs only if a name is changed.
            If IO.Path.GetExtension(cFileCaption) = ".txt" Then
                dtCAP = pt.Txt2DataTable(dir.SelectedPath & "\" & cFileCaption, vbTab)
            Else
                dtCAP = pt.Dbf2DataTable(dir.SelectedPath & "\" & cFileCaption)
            End If

            If IO.Path.GetExtension(cFileLine) = ".txt" Then
                dtLIN = pt.Txt2DataTable(dir.SelectedPath & "\" & cFileLine, vbTab)
            Else
                dtLIN = pt.Dbf2DataTable(dir.SelectedPath & "\" & cFileLine)
            End If

            Dim cTargetDir As String
            Dim cFajlNev As String

            ' The folder name is stamped to the second. CreateDirectory accepts an existing
            ' folder, so two runs in the same second write into one folder and overwrite files
            ' with equal names.
            cTargetDir = dir.SelectedPath & "\" & "IMPORT_" & Format(Now, "yyyyMMddHHmmss")

            Directory.CreateDirectory(cTargetDir)

            For nSor = 0 To dtCAP.Rows.Count - 1

                ' A header with a blank FCCNUM produces no file, and its lines are never written.
                If pt.Strim(dtCAP.Rows(nSor)(M(dtCAP, "FCCNUM")), "") <> "" Then

                    cFajlNev = cTargetDir & "\internal_amesnumber_invoice_" & dtCAP.Rows(nSor)(M(dtCAP, "FCCNUM")) & ".txt"

                    sw = New IO.StreamWriter(cFajlNev, False) With {.NewLine = vbCrLf}

                    sw.WriteLine("[FILE_ELEJE]")
                    sw.WriteLine("[BIZONYLAT_TIPUSA]SZÁMLA")
                    sw.WriteLine("[NYELV]ENG")
                    sw.WriteLine("[NYELV2]HUN")
                    sw.WriteLine("[_VEVONEVE]" & dtCAP.Rows(nSor)(M(dtCAP, "FCCNOMF")))
                    sw.WriteLine("[VEVOORSZAG]" & dtCAP.Rows(nSor)(M(dtCAP, "FCCPAISF")))

                    ' A "-" is written when the postcode cell is empty.
                    Dim cVevoIrszam As String = "-"
                    If dtCAP.Rows(nSor)(M(dtCAP, "FCCPOSF")) <> "" Then
                        cVevoIrszam = pt.Strim(dtCAP.Rows(nSor)(M(dtCAP, "FCCPOSF")), "")
                    End If

                    sw.WriteLine("[_VEVOIRSZAM]" & cVevoIrszam)
                    sw.WriteLine("[_VEVOTELEPULES]" & dtCAP.Rows(nSor)(M(dtCAP, "FCCPOBF")))
                    sw.WriteLine("[_VEVOCIM]" & dtCAP.Rows(nSor)(M(dtCAP, "FCCADEF")))
                    sw.WriteLine("[VEVOADOSZAM]" & dtCAP.Rows(nSor)(M(dtCAP, "FCCNIF")))
                    sw.WriteLine("[_FIZETESIMODNEVE]" & "Utalás")
                    sw.WriteLine("[WEBES_AZONOSITO]" & pt.Strim(dtCAP.Rows(nSor)(M(dtCAP, "FCCNUM")), ""))
                    sw.WriteLine("[NYOMTATAS_AZONNAL]" & "NEM")
                    Dim dMaxFizetesiHatarido As Date = dtCAP.Rows(nSor)(M(dtCAP, "FCCVMT"))
                    sw.WriteLine("[_FIZETESIHATARIDO]" & Format(pt.Str2DateTime(dMaxFizetesiHatarido), "yyyy.MM.dd"))

                    ' FCCDAT serves both as the performance date and as the date of the exchange
                    ' rate lookup below.
                    Dim dSzinkroDatuma As Date = dtCAP.Rows(nSor)(M(dtCAP, "FCCDAT"))
                    sw.WriteLine("[TELJESITES_DATUMA]" & Format(dSzinkroDatuma, "yyyy.MM.dd"))
                    sw.WriteLine("[_PENZNEM]" & pt.Strim(dtCAP.Rows(nSor)(M(dtCAP, "FCCDIV")), ""))
                    ' For a currency other than HUF, the rate for that currency and date comes
                    ' from the database. It is formatted with space-separated digit groups and two
                    ' decimals and then trimmed.
                    If pt.Strim(dtCAP.Rows(nSor)(M(dtCAP, "FCCDIV")), "") <> "HUF" Then sw.WriteLine("[ARFOLYAM]" & pt.Strim(Format(pt.ArfolyamAdatbazisbol(pt.Strim(dtCAP.Rows(nSor)(M(dtCAP, "FCCDIV")), ""), dSzinkroDatuma, True), "### ### ### ##0.00"), ""))

                    sw.WriteLine("[TERMEKEK_ELEJE]")

                    ' This is reset for each invoice. If any item gets the TAM rate, the exemption
                    ' text is put in front of the closing text.
                    Dim cTerkommentDN As String = ""

                    ' Every header scans all line rows, and a line is written only when its
                    ' FCCNUM, trimmed and passed through pt.UA, equals the header's FCCNUM passed
                    ' through pt.UA. Lines that match no written header are dropped.
                    For nSor_T = 0 To dtLIN.Rows.Count - 1

                        If pt.UA(dtCAP.Rows(nSor)(M(dtCAP, "FCCNUM")), -1) = pt.UA(pt.Strim(dtLIN.Rows(nSor_T)(M(dtLIN, "FCCNUM")), ""), -1) Then

                            sw.WriteLine("[TERMEK]")

                            Dim cMegnevezes As String = ""
                            cMegnevezes += pt.Strim(dtLIN.Rows(nSor_T)(M(dtLIN, "MATRIU")), "")
                            cMegnevezes += " "
                            cMegnevezes += pt.Strim(dtLIN.Rows(nSor_T)(M(dtLIN, "FCLDEN")), "")

                            ' Trimming after the join removes the separating space when MATRIU or
                            ' FCLDEN is blank.
                            cMegnevezes = pt.Strim(cMegnevezes, "")

                            sw.WriteLine("[_MEGNEVEZES]" & pt.SqlT(cMegnevezes))
                            ' A non-empty FCLALB becomes a remark prefixed with "DN:".
                            If pt.Strim(dtLIN.Rows(nSor_T)(M(dtLIN, "FCLALB")), "") <> "" Then sw.WriteLine("[MEGJEGYZES]" & "DN:" & pt.Strim(dtLIN.Rows(nSor_T)(M(dtLIN, "FCLALB")), ""))
                            sw.WriteLine("[CIKKSZAM]" & pt.Strim(dtLIN.Rows(nSor_T)(M(dtLIN, "FCLREF")), ""))

                            Dim cAfaKulcs As String

                            ' The VAT rate comes from the header, so all items of an invoice share
                            ' it. A number is written as the ÁFA neve of pt_t_afakulcs: 0 becomes
                            ' "TAM", 27 becomes "27%"; non-numeric text passes through trimmed.
                            If pt.EzSzam(dtCAP.Rows(nSor)(M(dtCAP, "FCCIVA")), 10) = True Then
                                If pt.Sval(dtCAP.Rows(nSor)(M(dtCAP, "FCCIVA"))) = 0 Then
                                    cAfaKulcs = "TAM"
                                Else
                                    cAfaKulcs = pt.Sval(dtCAP.Rows(nSor)(M(dtCAP, "FCCIVA"))) & "%"
                                End If
                            Else
                                cAfaKulcs = pt.Strim(dtCAP.Rows(nSor)(M(dtCAP, "FCCIVA")), "")
                            End If

                            sw.WriteLine("[_AFAKULCS]" & cAfaKulcs)

                            ' Once any line of the invoice sets the exemption text, it stays set
                            ' until the next header resets it.
                            If cAfaKulcs = "TAM" Then
                                cTerkommentDN = "Termék értékesítése, szolgáltatás nyújtása mentes az adó alól." & vbCrLf & vbCrLf
                            End If

                            Dim dEgysegarNetto As Double

                            ' A "%" unit is rewritten as "100db" with the quantity divided by 100,
                            ' so FCLQ 250 becomes 2.5. The unit price is FCLPRE unchanged in both
                            ' branches.
                            If pt.Strim(dtLIN.Rows(nSor_T)(M(dtLIN, "FCLDIV")), "") = "%" Then
                                dEgysegarNetto = pt.Sval(dtLIN.Rows(nSor_T)(M(dtLIN, "FCLPRE")))
                                sw.WriteLine("[_MERTEKEGYSEG]" & "100db")
                                sw.WriteLine("[_MENNYISEG]" & pt.Sval(dtLIN.Rows(nSor_T)(M(dtLIN, "FCLQ"))) / 100)
                            Else
                                dEgysegarNetto = pt.Sval(dtLIN.Rows(nSor_T)(M(dtLIN, "FCLPRE")))
                                sw.WriteLine("[_MERTEKEGYSEG]" & pt.Strim(dtLIN.Rows(nSor_T)(M(dtLIN, "FCLDIV")), ""))
                                sw.WriteLine("[_MENNYISEG]" & pt.Sval(dtLIN.Rows(nSor_T)(M(dtLIN, "FCLQ"))))
                            End If

                            sw.WriteLine("[_EGYSEGARNETTO] " & pt.Strim(pt.Sval(dEgysegarNetto), ""))

                        End If

                    Next

                    sw.WriteLine("[TERMEKEK_VEGE]")
                    ' The closing text is the exemption sentence and its two line breaks, if set,
                    ' followed by COMFIX.
                    sw.WriteLine("[BIZONYLATZARO_SZOVEG]" & cTerkommentDN & pt.Strim(dtCAP.Rows(nSor)(M(dtCAP, "COMFIX")), ""))

                    sw.WriteLine("[FILE_VEGE]")

                    sw.Close()

                End If

            Next

            ' Processing of the files starts only after every invoice file has been closed, and it
            ' receives the whole folder at once.
            pt_bizonylatok_keszitese_filebokbol.Start(pt.frm_Main_ref.BizonylatokKészítéseFájlbólToolStripMenuItem.Text, cTargetDir, True)

            pt.Dolgozom(pt.frm_Main_ref, False)

        End If

        ' This exit is also reached when the folder dialog is cancelled, which keeps normal flow
        ' out of the handler.
        Exit Sub
hiba:
        pt.Dolgozom(pt.frm_Main_ref, False)
        pt.HibaUz("Az számla adatállományok feldolgozása hibával megszakadt.", Err.GetException)
        ' This closes a writer that was still open when the error occurred.
        If sw IsNot Nothing Then sw.Close()

    End Sub

    ''' <summary>
    ''' Returns the caption of the first column that either equals the name exactly or, with spaces
    ''' removed, starts with the name followed by a comma. For example, "FCCNUM, C, 20" matches
    ''' FCCNUM, while "FCCNUMX" does not. The columns are scanned again on every call, and a missing
    ''' column raises error 1, which lands in the caller's handler.
    ''' </summary>
    Private Function M(dt As DataTable, cMezoNevPrefix As String) As String

        M = ""

        For nI = 0 To dt.Columns.Count - 1
            If dt.Columns(nI).Caption = cMezoNevPrefix Then
                M = dt.Columns(nI).Caption
                Exit For
            ElseIf pt.SLeft(Replace(dt.Columns(nI).Caption, " ", ""), cMezoNevPrefix.Length + 1) = cMezoNevPrefix & "," Then
                M = dt.Columns(nI).Caption
                Exit For
            End If
        Next

        If M = "" Then Err.Raise(1, , "Forás fájlban oszlopot nem találta: " & cMezoNevPrefix)

    End Function

End Module
