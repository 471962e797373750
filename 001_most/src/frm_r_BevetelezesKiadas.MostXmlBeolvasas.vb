' Imports warehouse receipt or issue items from an XML document file into the form's current
' movement, line by line rather than through an XML parser. The menu handler asks for
' confirmation, then BeolvasasMostXmlbol validates and saves the header and walks the chosen file,
' using GetXmlErtekHaVan to pick single-line tag values. At each closing item tag it checks the
' unit, group and VAT, finds or creates the item, adds cross-reference numbers and inserts a
' movement line. All inserts sit between BeginTransaction and EndTransaction, and any raised error
' jumps to a handler that cancels that transaction.
Partial Class frm_r_BevetelezesKiadas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Menu entry whose Click handler asks for confirmation before starting the XML import.
    ''' </summary>
    Friend WithEvents ZaldaVikMOSTDokumentumXMLFájlToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Each value must sit on one line with its opening and closing tag. An item is written only
    ''' when a line containing "&lt;/tetel&gt;" is reached, using whatever values were collected
    ''' since the last "&lt;tetel id=" line.
    ''' </summary>
    Private Sub BeolvasasMostXmlbol()
        Dim cTetel_a, cTetel_t, cTetel_mennyisegiegyseg, cAFA_t, cTetelcsoport_t As DataTable
        Dim cFajlsor, cPenznem, cTetelmegnevezes, cBesorszam, cTetelAFANeve, cTetelcsoportNev, cTetelMennyiegyseg, cCikkszam, cVonalkod, cKeresztreferenciaCikkszamok As String
        Dim nTetelnettoegysegar, nTetelmennyiseg, nBruttoEgysegar As Double
        Dim cKeresztreferenciaCikkszam() As String
        Dim nTetel_a, nTetelcsoport_id As Integer

        ' With the development flag set, no handler is installed, so errors stop at the faulting
        ' line instead of cancelling the transaction.
        If Not pt.Fejlesztes Then
            On Error GoTo hiba
        End If

        ' The header must pass validation and be saved first, because every inserted line refers
        ' to nPt_raktar_mozgas_fej_id.
        If Not FejlecOk(False) Then Exit Sub
        FejlecLetrehozasaVagyModositasa()

        Dim b As System.IO.StreamReader
        Dim fileDialogBox As New OpenFileDialog
        fileDialogBox.DefaultExt = "xml"

        ' Counts lines containing "<tetel id=", including any item whose closing tag never
        ' arrives; the count is shown in the final message.
        Dim nTetelSorokSzama As Integer = 0

        If fileDialogBox.ShowDialog() = DialogResult.OK Then
            pt.Dolgozom(Me, True)
            ' The transaction begins before the file is opened. Every Err.Raise below jumps to
            ' hiba, which cancels it, so a bad item leaves no rows from this import.
            pt.SQL.BeginTransaction(cmd_ImportFilebol.Text, IsolationLevel.ReadCommitted, Nothing)
            b = My.Computer.FileSystem.OpenTextFileReader(fileDialogBox.FileName)

            cPenznem = ""
            cTetelmegnevezes = ""
            cBesorszam = ""
            cTetelAFANeve = ""
            cTetelMennyiegyseg = ""
            nTetelmennyiseg = 0
            nTetelnettoegysegar = 0
            cCikkszam = ""
            cKeresztreferenciaCikkszamok = ""
            cTetelcsoportNev = ""
            cKeresztreferenciaCikkszam = Nothing
            cVonalkod = ""
            nTetel_a = 0

            Do While Not b.EndOfStream
                cFajlsor = b.ReadLine

                ' cPenznem is never reset. After the combo has been switched, its text matches and
                ' the block below is skipped on later lines.
                GetXmlErtekHaVan(cPenznem, cFajlsor, "penznem", False)

                If cPenznem <> "" Then
                    If cmb_Penznem.Text <> cPenznem Then
                        pt.CmbSelect(cmb_Penznem, cPenznem, False, False)
                        ' A currency other than the bookkeeping currency needs a nonzero exchange
                        ' rate on the form; otherwise the import stops and rolls back.
                        If cPenznem <> pt.drPt_t_cegadatok("Könyvvezetés pénznem") Then
                            If Usr_ArfolyamBeviteliMezo1.KonyvvezetesiArfolyamVissza = 0 Then
                                Err.Raise(999, , pt_dic.x("Árfolyam nélkül nem lehetséges az import."))
                            End If
                        End If
                        ' The header is saved again so it carries the newly selected currency.
                        FejlecLetrehozasaVagyModositasa()
                    End If
                End If

                ' A new item start clears the per-item values so nothing carries over from the
                ' previous item. nTetelcsoport_id is not cleared here.
                If InStr(cFajlsor, "<tetel id=") > 0 Then
                    nTetelSorokSzama = nTetelSorokSzama + 1
                    cTetelmegnevezes = ""
                    cBesorszam = ""
                    cTetelAFANeve = ""
                    cTetelMennyiegyseg = ""
                    nTetelmennyiseg = 0
                    nTetelnettoegysegar = 0
                    cCikkszam = ""
                    cKeresztreferenciaCikkszamok = ""
                    cTetelcsoportNev = ""
                    cVonalkod = ""
                End If

                ' Each call assigns only when its own tag appears on this line, so the tags of an
                ' item may come in any order. Matching includes the angle brackets, so "<menny>"
                ' does not hit "<mennyegys>".
                GetXmlErtekHaVan(cTetelmegnevezes, cFajlsor, "termeknev", False)
                GetXmlErtekHaVan(cBesorszam, cFajlsor, "besorszam", False)
                GetXmlErtekHaVan(cCikkszam, cFajlsor, "cikkszam", False)
                GetXmlErtekHaVan(cKeresztreferenciaCikkszamok, cFajlsor, "keresztreferenciacikkszam", False)
                GetXmlErtekHaVan(cTetelcsoportNev, cFajlsor, "tetelcsoport", False)
                GetXmlErtekHaVan(cTetelAFANeve, cFajlsor, "afaneve", False)
                GetXmlErtekHaVan(cTetelMennyiegyseg, cFajlsor, "mennyegys", False)
                GetXmlErtekHaVan(nTetelmennyiseg, cFajlsor, "menny", True)
                GetXmlErtekHaVan(nTetelnettoegysegar, cFajlsor, "nettoegysegar", True)

                ' The closing tag triggers all lookups and inserts for the collected item.
                If InStr(cFajlsor, "</tetel>") > 0 Then
                    '-- Mennyiségi egység ellenőrzése !--
                    cTetel_mennyisegiegyseg = pt.SQL.Sql2DataTable("SELECT * FROM pt_t_mennyisegiegyseg WHERE [Mértékegység]='" & pt.SqlT(cTetelMennyiegyseg, -1, -1) & "' LIMIT 1", False, Nothing)
                    ' The unit name must match a row of pt_t_mennyisegiegyseg exactly, or the
                    ' whole import is cancelled.
                    If cTetel_mennyisegiegyseg.Rows.Count = 0 Then Err.Raise(999, , pt_dic.x("Mennyiségi egység ismeretlen:") & cTetelMennyiegyseg)

                    '-- Tétel-csoport ellenőrzése --
                    If cTetelcsoportNev <> "" Then
                        cTetelcsoport_t = pt.SQL.Sql2DataTable("SELECT [id] FROM pt_t_tetel_csoport WHERE [Tétel csoport] ILIKE '" & pt.SqlT(cTetelcsoportNev, -1, -1) & "' LIMIT 1", False, Nothing)
                        If cTetelcsoport_t.Rows.Count = 0 Then
                            Err.Raise(999, , pt_dic.x("Tételcsoport ismeretlen:") & cTetelcsoportNev)
                        Else
                            nTetelcsoport_id = cTetelcsoport_t.Rows(0)("id")
                        End If
                    End If


                    '-- ÁFA ellenőrzése --
                    cAFA_t = pt.SQL.Sql2DataTable("SELECT * FROM pt_t_afakulcs WHERE [ÁFA neve]='" & pt.SqlT(cTetelAFANeve, -1, -1) & "' LIMIT 1", False, Nothing)
                    ' The VAT row supplies the id for a new item and the "ÁFA kulcs" rate used in
                    ' the price calculations below.
                    If cAFA_t.Rows.Count = 0 Then Err.Raise(999, , pt_dic.x("ÁFA megnevezés ismeretlen:") & cTetelAFANeve)

                    '-- Keresés a pttételek-tábla --
                    Dim csIdentification As String = "Megnevezés"
                    If pt.Strim(cCikkszam, "", False) <> "" Then
                        csIdentification = "Cikkszám"
                    ElseIf pt.Strim(cVonalkod, "", False) <> "" Then
                        csIdentification = "Vonalkód"
                    End If
                    Select Case csIdentification
                        Case "Cikkszám"
                            If cCikkszam = "" Then
                                Err.Raise(999, , pt_dic.x("A termékek azonosítása cikkszám alapú, de az XML nem tartalmaz cikkszámot."))
                            End If
                            cTetel_a = pt.SQL.Sql2DataTableTranzakcioban("SELECT * FROM pt_t_tetel WHERE [Cikkszám]='" & pt.SqlT(cCikkszam, -1, -1) & "' LIMIT 1")
                        Case "Vonalkód"
                            If cVonalkod = "" Then
                                Err.Raise(999, , pt_dic.x("A termékek azonosítása vonalkód alapú, de az XML nem tartalmaz vonalkódot."))
                            End If
                            cTetel_a = pt.SQL.Sql2DataTableTranzakcioban("SELECT * FROM pt_t_tetel WHERE [Vonalkód]='" & pt.SqlT(cVonalkod, -1, -1) & "' LIMIT 1")
                        Case Else
                            cTetel_a = pt.SQL.Sql2DataTableTranzakcioban("SELECT * FROM pt_t_tetel WHERE [Megnevezés]='" & pt.SqlT(cTetelmegnevezes, -1, -1) & "' LIMIT 1")
                    End Select


                    '-- Rögzítés az alaptábla-ba --
                    If cTetel_a.Rows.Count = 0 Then
                        pt.SQL.Add2Transaction("INSERT INTO pt_t_tetel SET " &
                                     "[pt_t_tetel_csoport_id]=" & nTetelcsoport_id & "," &
                                     "[Megnevezés]='" & pt.SqlT(cTetelmegnevezes, -1, -1) & "'," &
                                     "[Cikkszám]='" & pt.SqlT(cCikkszam, -1, -1) & "'," &
                                     "[Vonalkód]='" & pt.SqlT(cVonalkod, -1, -1) & "'," &
                                     "[pt_t_afakulcs_id]=" & cAFA_t.Rows(0)("id") & "," &
                                     "[pt_t_mennyisegiegyseg_id]=" & cTetel_mennyisegiegyseg.Rows(0)("id") & "," &
                                     "[Pénznem]='HUF'," &
                                     "[Beszerzési nettó egységár]=" & pt.SqlSzam(nTetelnettoegysegar, False) & " " &
                                     "", nTetel_a, -1, False, "id")
                        cTetel_a = pt.SQL.Sql2DataTableTranzakcioban("SELECT * FROM pt_t_tetel WHERE [id]=" & nTetel_a & " LIMIT 1")
                    Else
                        ' An existing item keeps its stored data; only its id is taken.
                        nTetel_a = cTetel_a.Rows(0)("id")
                    End If

                    '-- Keresztreferencia-cikkszámok feltöltése --
                    If cKeresztreferenciaCikkszamok <> "" Then
                        cKeresztreferenciaCikkszam = Split(cKeresztreferenciaCikkszamok, ",")
                        For nn As Integer = 0 To UBound(cKeresztreferenciaCikkszam)
                            cTetel_t = pt.SQL.Sql2DataTableTranzakcioban("SELECT * FROM pt_t_tetel_keresztreferencia_cikkszam WHERE [Keresztreferencia cikkszám]='" & pt.SqlT(UCase(Trim(cKeresztreferenciaCikkszam(nn))), -1, -1) & "' AND [pt_t_tetel_id]=" & nTetel_a & " LIMIT 1")
                            If cTetel_t.Rows.Count = 0 Then
                                pt.SQL.Add2Transaction("INSERT INTO pt_t_tetel_keresztreferencia_cikkszam SET [Keresztreferencia cikkszám]='" & pt.SqlT(UCase(Trim(cKeresztreferenciaCikkszam(nn))), -1, -1) & "',[pt_t_tetel_id]=" & nTetel_a & "", -1, -1, False, "id")
                            End If
                        Next
                    End If

                    ' Line values use net × quantity. For example, a net price of 100 and a
                    ' quantity of 3 give a net value of 300. The VAT is computed on that 300, and
                    ' the gross value is the gross unit price × 3. The label count is set equal to
                    ' the quantity.
                    nBruttoEgysegar = pt.Brutto(nTetelnettoegysegar, cAFA_t.Rows(0)("ÁFA kulcs"))
                    pt.SQL.Add2Transaction("INSERT INTO pt_raktar_mozgas_tetel SET " &
                                         "[pt_raktar_mozgas_fej_id]=" & nPt_raktar_mozgas_fej_id & "," &
                                         "[Tétel megnevezés]='" & pt.SqlT(cTetelmegnevezes, -1, -1) & "'," &
                                         "[pt_t_tetel_id]=" & nTetel_a & "," &
                                         "[Mértékegység]='" & pt.SqlT(cTetelMennyiegyseg, -1, -1) & "'," &
                                         "[Mennyiség]=" & pt.SqlSzam(nTetelmennyiseg, False) & "," &
                                         "[Nyomtatandó címkék száma]=" & pt.SqlSzam(nTetelmennyiseg, False) & "," &
                                         "[Cikkszám]='" & pt.SqlT(cTetel_a.Rows(0)("Cikkszám"), -1, -1) & "'," &
                                         "[Tétel nettó egységár]=" & pt.SqlSzam(nTetelnettoegysegar, False) & "," &
                                         "[Tétel bruttó egységár]=" & pt.SqlSzam(nBruttoEgysegar, False) & "," &
                                         "[Tétel nettó érték]=" & pt.SqlSzam(nTetelnettoegysegar * nTetelmennyiseg, False) & "," &
                                         "[Tétel ÁFA érték]=" & pt.SqlSzam(pt.Afa(nTetelnettoegysegar * nTetelmennyiseg, cAFA_t.Rows(0)("ÁFA kulcs")), False) & "," &
                                         "[Tétel bruttó érték]=" & pt.SqlSzam(nBruttoEgysegar * nTetelmennyiseg, False) & "," &
                                         "[Tétel megjegyzés]='" & pt.SqlT("", -1, -1) & "'," &
                                         "[ÁFA kulcs]=" & pt.SqlSzam(cAFA_t.Rows(0)("ÁFA kulcs"), False) & "," &
                                         "[ÁFA neve]='" & pt.SqlT(cAFA_t.Rows(0)("ÁFA neve"), -1, -1) & "' " &
                                         "", -1, -1, False, "id")
                End If
            Loop
            b.Close()

            '-- Raktárak / tárolási polc feltöltése --
            pt_raktar.RaktarMozgasTetel_RaktarakPolchelyId_Feltoltese(nPt_raktar_mozgas_fej_id)
            pt.SQL.EndTransaction()

            FillGrid()

            pt.Dolgozom(Me, False)

            pt_MsgBox.MsgBox(pt_dic.x("Kész: ") & ToolTip1.GetToolTip(cmd_ImportFilebol) & vbNewLine & pt_dic.x("Tételsorok száma:") & nTetelSorokSzama, MsgBoxStyle.Information, Nothing)
        End If
        ' Leaves before the handler so a successful or cancelled-dialog run does not cancel
        ' anything.
        Exit Sub
hiba:
        pt.Dolgozom(Me, False)
        ' b is still Nothing when the error happened before the file was opened.
        If Not IsNothing(b) Then b.Dispose()
        pt.SQL.CancelTransaction()
        pt.HibaUz("XML fájl beolvasása nem sikerült.", Err.GetException, False, False, False, "")

    End Sub
    ''' <summary>
    ''' Assigns through the ByRef Object only when "&lt;name&gt;" occurs in cSor; otherwise the
    ''' caller's value is left unchanged. Only the two tags are removed, so indentation or other
    ''' text on the line stays in the result. For example, "
    ''' &lt;termeknev&gt;Csavar&lt;/termeknev&gt;" yields "  Csavar". Entities such as &amp;amp; are
    ''' not decoded.
    ''' </summary>
    Public Sub GetXmlErtekHaVan(ByRef cValtozo As Object, cSor As String, cXmlNev As String, lNumerikus As Boolean)
        '------------------------------------------------------------------------------------------
        ' Az XML-ben lévő értéket megpróbálja kiolvasni... 
        '------------------------------------------------------------------------------------------
        Dim cEredmeny As String

        If InStr(cSor, "<" & cXmlNev & ">") > 0 Then
            cEredmeny = Replace(cSor, "<" & cXmlNev & ">", "")
            cEredmeny = Replace(cEredmeny, "</" & cXmlNev & ">", "")
            If lNumerikus Then
                cValtozo = pt.Sval(cEredmeny)
            Else
                cValtozo = cEredmeny
            End If
        End If

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub chk_BevetelezesSzamlaAlapjan_CheckedChanged(sender As Object, e As EventArgs) Handles chk_BevetelezesSzamlaAlapjan.CheckedChanged

    End Sub

    Private Sub chk_BevetelezesSzamlaAlapjan_CheckStateChanged(sender As Object, e As EventArgs) Handles chk_BevetelezesSzamlaAlapjan.CheckStateChanged
        ' Saves the check state as its integer text under the key "formName_checkboxName": "0" for
        ' unchecked, "1" for checked and "2" for indeterminate.
        pt.RegWrite(Me.Name & "_" & chk_BevetelezesSzamlaAlapjan.Name, CStr(CInt(chk_BevetelezesSzamlaAlapjan.CheckState)))
    End Sub

    Private Sub cmd_ImportFilebol_Click(sender As Object, e As EventArgs) Handles cmd_ImportFilebol.Click
        ' The button itself does not import; it opens the context menu that lists the import
        ' formats.
        pt.GombhozTartozoMenuMegjelenitese(sender, cmnu_ImportFilebol, True)
    End Sub

    Private Sub cmnu_ImportFilebol_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cmnu_ImportFilebol.Opening

    End Sub

    Private Sub ZaldaVikMOSTDokumentumXMLFájlToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ZaldaVikMOSTDokumentumXMLFájlToolStripMenuItem.Click
        Dim cUzenet As String
        ' The menu item's tooltip text serves as the description shown in the confirmation
        ' question.
        cUzenet = ZaldaVikMOSTDokumentumXMLFájlToolStripMenuItem.ToolTipText & vbNewLine &
                pt_dic.x("Folytatás a fájl kiválasztásával?")

        If pt_MsgBox.MsgBox(cUzenet, vbYesNo Or vbQuestion, ZaldaVikMOSTDokumentumXMLFájlToolStripMenuItem.Text) = vbYes Then
            BeolvasasMostXmlbol()
        End If
    End Sub

End Class
