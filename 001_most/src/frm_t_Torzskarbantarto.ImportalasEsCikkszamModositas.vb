' Runs the master-data form's import jobs and a few item-related extra windows. The general import
' registers every grid element that can be imported as a field of cls_FileImport and lets that
' class do the work. The cross-reference, price and item-number imports each read a tab-separated
' text file line by line. They run as the Dolgozz handler of a frm_X_Dolgozom progress form, which
' is why the file name and note pass through form-level fields that the menu handlers set before
' showing it. In these loops a disabled cancel button on the progress form is read as a user
' cancel. The cross-reference and item-number imports write inside one transaction that is
' committed or cancelled at the end, while the price import sends each UPDATE on its own.
Partial Public Class frm_t_Torzskarbantarto
    Inherits System.Windows.Forms.Form

    Private Sub Importalas()
        Dim fi As New cls_FileImport

        Dim cT1 As String
        Dim cT2 As String
        Dim nI As Integer
        Dim l_nyelvGomb As Boolean = False
        ' Only elements that can be entered on the detail form are offered: the id, anything
        ' hidden from import or from the detail form, control type 6 and per-record custom fields
        ' are all skipped.
        For nI = 0 To k_mind.Count - 1
            If k_mind(nI).cText <> "id" And Not k_mind(nI).lElrejteniImportban And Not k_mind(nI).lElrejteniAdatlapon And k_mind(nI).cKontroll <> 6 And Not k_mind(nI).lEgyediMezo Then
                cT1 = ""
                cT2 = ""
                ' Control type 9 gets its lookup target from its search type: 0 looks up clients
                ' by billing name and 1 looks up items by name. Any other search type leaves the
                ' lookup empty.
                If k_mind(nI).cKontroll = 9 Then
                    Select Case k_mind(nI).cComboboxKeresovelTipus
                        Case 0
                            cT1 = "pt_t_ugyfel"
                            cT2 = "Számlázási név"
                        Case 1
                            cT1 = "pt_t_tetel"
                            cT2 = "Megnevezés"
                    End Select
                Else
                    ' For other combo-backed elements, the lookup table and the field to match are
                    ' taken from the combo's own SQL. The currency field is left without a lookup.
                    If k_mind(nI).cComboBox_SqlCommand <> "" And k_mind(nI).cText <> "Pénznem" And Not k_mind(nI).lEgyediMezo Then
                        cT1 = pt.SQL.TablaNeve(k_mind(nI).cComboBox_SqlCommand)
                        cT2 = pt.SQL.ElsoMezoNeve(k_mind(nI).cComboBox_SqlCommand)
                    End If
                End If
                ' This runs after the branch above, so the filing-register name gets its lookup
                ' even when its control type is 9.
                If k_mind(nI).cComboBox_SqlCommand <> "" And k_mind(nI).cText = "Iktatókönyv neve" Then
                    cT1 = pt.SQL.TablaNeve(k_mind(nI).cComboBox_SqlCommand)
                    cT2 = pt.SQL.ElsoMezoNeve(k_mind(nI).cComboBox_SqlCommand)
                End If
                Dim lBovitoMezo As Boolean = False
                If k_mind(nI).cKontroll = 3 Then
                    lBovitoMezo = True
                End If

                Dim lSzamMezo As Boolean = False
                If k_mind(nI).cKontroll = 8 Then
                    lSzamMezo = True
                End If
                If k_mind(nI).lNyelvekEngedve Then
                    l_nyelvGomb = True
                End If

                ' Control type 4 is passed as its own flag, type 3 as lBovitoMezo and type 8 as
                ' the number flag. The id target of the combo is passed unchanged.
                fi.EgyMezoFelvetele(k_mind(nI).cText, k_mind(nI).lKotelezo, k_mind(nI).lEgyediErtek, cT1, cT2, IIf(k_mind(nI).cKontroll = 4, True, False), lBovitoMezo, k_mind(nI).cComboBox_SqlIdCel, lSzamMezo)
            End If
        Next
        ' The five language columns are added once, at the end, when at least one imported element
        ' allows languages.
        If l_nyelvGomb Then
            fi.EgyMezoFelvetele("ENG", False, False, "", "", False, False, "", False)
            fi.EgyMezoFelvetele("GER", False, False, "", "", False, False, "", False)
            fi.EgyMezoFelvetele("ITA", False, False, "", "", False, False, "", False)
            fi.EgyMezoFelvetele("ROM", False, False, "", "", False, False, "", False)
            fi.EgyMezoFelvetele("SLK", False, False, "", "", False, False, "", False)
        End If

        fi.cSqlTableName = cSqlTableName
        fi.ImportalasStart()
        ' nDb holds the number of records inserted or changed. With none, the grid is not
        ' refreshed and CancelTransaction is called instead.
        If fi.nDb > 0 Then
            Usr_datagridview1.AdatFrissites(False)
            pt_MsgBox.MsgBox(pt_dic.x("Kész") & ": " & TételekÉsSzolgáltatásokImportálásaToolStripMenuItem1.Text & vbCrLf & pt_dic.x("Felvitt vagy módosított rekordok száma:") & " " & fi.nDb, MsgBoxStyle.Information, Me.Text)
        Else
            pt.SQL.CancelTransaction()
        End If
    End Sub

    Public Sub KeresztreferenciaCikkszámokImportálása_Do(ByRef frmDolgozom As frm_X_Dolgozom)
        ' The column used to find the item comes from a stored setting. With no setting it falls
        ' back to the item name.
        Dim cKulcsMezo As String = EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_cmb_TetelKivalasztasaUjBizonylatKeszitesekor", "")
        If cKulcsMezo = "" Then cKulcsMezo = "Megnevezés"
        pt.SQL.BeginTransaction(KeresztreferenciaCikkszámokImportálásaToolStripMenuItem1.Text, IsolationLevel.ReadCommitted, Nothing)
        Dim sSor As String
        Dim nKs() As String
        Dim cKs() As String
        Dim nDb As Integer = 0
        Dim sr As New System.IO.StreamReader(cKeresztreferenciaImportFileNeve)
        Dim lFej As Boolean = False

        Dim nI As Integer
        Dim dt As DataTable
        Dim dt1 As DataTable
        Dim cCikkszamElotag As String
        Dim cCikkszamUtotag As String
        Dim nFound As Integer = 0
        Dim nInsert As Integer = 0

        cCikkszamUtotag = ""

        ' The note is escaped and cut to 50 characters once, up front, so it can be put straight
        ' into each INSERT below.
        cKeresztreferenciaImportFileNeve_Megjegyzes = SLeft(SqlT(cKeresztreferenciaImportFileNeve_Megjegyzes, -1, -1), 50)

        ' A suffix pattern is used only when items are matched by item number. It is the first
        ' entry of the comma-separated separator setting.
        If cKulcsMezo = "Cikkszám" Then
            cCikkszamElotag = Strim(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_txt__CikkszamEloUtotagElvalaszto", ""), "", False)
            If cCikkszamElotag <> "" Then
                nKs = Strings.Split(cCikkszamElotag, ",")
                cCikkszamElotag = nKs(0)
            End If
            cCikkszamUtotag = cCikkszamElotag
        End If

        ' Reading and writing happen inside the transaction opened above, so a cancel or a failed
        ' commit leaves the database as it was.
        Do While sr.Peek <> -1
            nDb = nDb + 1
            sSor = sr.ReadLine()
            frmDolgozom.Usr_ProgressBar1.Lepj(1)
            ' Every fifth line, the UI is pumped and the cancel button is checked. On cancel, the
            ' reader is closed, the transaction is cancelled and the progress form is closed.
            If (nDb Mod 5) = 0 Then
                Application.DoEvents()
                Me.Refresh()
                If Not frmDolgozom.cmd_Megsem.Enabled Then
                    sr.Close()
                    pt.SQL.CancelTransaction()
                    frmDolgozom.Close()
                    Exit Sub
                End If
            End If

            If nDb > 1 Then
                nKs = Strings.Split(sSor, vbTab)
                cKs = Nothing

                ' Cells that are blank after trimming are dropped and the rest are packed
                ' together. So "A<tab><tab>X1" gives cKs = {"A","X1"}, and a blank key cell lets
                ' the next cell act as the key.
                For nI = 0 To UBound(nKs) Step 1
                    If Strim(nKs(nI), "", False) <> "" Then
                        If IsNothing(cKs) Then
                            ReDim cKs(0)
                        Else
                            ReDim Preserve cKs(UBound(cKs) + 1)
                        End If
                        cKs(UBound(cKs)) = nKs(nI)
                    End If
                Next

                If Not IsNothing(cKs) Then
                    ' A line needs a key plus at least one cross-reference number. A single
                    ' non-blank cell is ignored.
                    If UBound(cKs) >= 1 Then
                        ' Without a suffix the key must match exactly. With the separator "-" and
                        ' the key "ABC", the LIKE pattern is 'ABC-%', and the first match in key
                        ' order is taken.
                        If cCikkszamUtotag = "" Then
                            dt = pt.SQL.Sql2DataTableTranzakcioban("SELECT [id] FROM pt_t_tetel WHERE [" & cKulcsMezo & "]='" & SqlT(cKs(0), -1, -1) & "' LIMIT 1")
                        Else
                            dt = pt.SQL.Sql2DataTableTranzakcioban("SELECT [id] FROM pt_t_tetel WHERE [" & cKulcsMezo & "] like '" & SqlT(cKs(0), -1, -1) & cCikkszamUtotag & "%' ORDER BY [" & cKulcsMezo & "] LIMIT 1")
                        End If
                        If dt.Rows.Count = 1 Then
                            nFound = nFound + 1
                            ' Each further cell becomes one cross-reference row for the item
                            ' found, unless that item already has the same number.
                            For nI = 1 To UBound(cKs)
                                dt1 = pt.SQL.Sql2DataTableTranzakcioban("SELECT [id] FROM pt_t_tetel_keresztreferencia_cikkszam WHERE [pt_t_tetel_id]=" & dt.Rows(0)("id") & " " &
                                                                        "AND [Keresztreferencia cikkszám]='" & SqlT(cKs(nI), -1, -1) & "' " &
                                                                        "LIMIT 1")
                                If dt1.Rows.Count = 0 Then
                                    nInsert += 1
                                    pt.SQL.Add2Transaction("INSERT INTO pt_t_tetel_keresztreferencia_cikkszam SET [Keresztreferencia cikkszám]='" & SqlT(cKs(nI), -1, -1) & "',[Keresztreferencia megjegyzés]='" & cKeresztreferenciaImportFileNeve_Megjegyzes & "',[pt_t_tetel_id]=" & dt.Rows(0)("id"), -1, -1, False, "id")
                                End If
                            Next
                        End If
                    End If
                End If
            End If
        Loop

        ' The summary is shown and the progress form is closed with OK only when the commit
        ' succeeds. That OK is what makes the caller refill the grid.
        If pt.SQL.EndTransaction Then
            pt_MsgBox.MsgBox(pt_dic.x("Kész") & ": " & KeresztreferenciaCikkszámokImportálásaToolStripMenuItem1.Text & vbCrLf & pt_dic.x("Felismert tételek száma") & ": " & nFound & vbCrLf & pt_dic.x("Új keresztreferencia cikkszámok száma") & ": " & nInsert, MsgBoxStyle.Information, pt.R(cmd_Import.Text))
            frmDolgozom.DialogResult = Windows.Forms.DialogResult.OK
            frmDolgozom.Close()
        End If
    End Sub

    Public Sub KeresztreferenciaCikkszámokImportálása()
        Dim [cStr] As String = ""
        Dim cKulcsMezo As String = EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_cmb_TetelKivalasztasaUjBizonylatKeszitesekor", "")
        If cKulcsMezo = "" Then cKulcsMezo = "Megnevezés"
        [cStr] &= KeresztreferenciaCikkszámokImportálásaToolStripMenuItem1.Text & ":" & vbCrLf
        ' The prompt describes the expected file: a header line, then the key column followed by
        ' any number of cross-reference columns.
        [cStr] &= "Az import fájl formátuma tabulátorral tagolt UTF8 szöveges. Az első sor címsor, nem kerül feldolgozásra. A többi sorban az első oszlop a(z) " & cKulcsMezo & ", majd ezt követi korlátlan számú oszlop a keresztreferencia cikkszámokkal. A cikkszámot utókód nélkül kell megadni." & vbCrLf
        [cStr] &= vbCrLf
        [cStr] &= "Folytatás az importálandó fájl kiválasztásával?" & vbCrLf
        [cStr] &= vbCrLf
        [cStr] &= "Megjegyzés a keresztreferencia cikkszámok mellé:"

        Dim cMegjegyzés As String = ""
        ' An empty answer stops the import; InputBox also returns an empty string when the user
        ' presses Cancel. The default note is today's date.
        cMegjegyzés = InputBox([cStr], cmd_Import.Text, Format(Now, "yyyy.MM.dd"))

        If cMegjegyzés <> "" Then
            Dim OpenFileDialog1 As New OpenFileDialog
            If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
                Dim frm As New frm_X_Dolgozom
                ' The progress bar is sized to the line count of the file before the work starts.
                frm.ProgressBarIni(SorokSzamaTextfileban(OpenFileDialog1.FileName))
                frm.cmd_Megsem.Enabled = True
                AddHandler frm.Dolgozz, AddressOf KeresztreferenciaCikkszámokImportálása_Do
                If Not frm.Enabled Then frm.Enabled = True
                ' The handler receives only the progress form, so the file name and note are
                ' handed over through these fields and must be set before ShowDialog.
                cKeresztreferenciaImportFileNeve = OpenFileDialog1.FileName
                cKeresztreferenciaImportFileNeve_Megjegyzes = cMegjegyzés
                If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    Fillgrid()
                End If
            End If
        End If
    End Sub

    Private Sub LétezőTételekÁrmezőinekMódosításaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LétezőTételekÁrmezőinekMódosításaToolStripMenuItem.Click
        Dim [cStr] As String = LétezőTételekÁrmezőinekMódosításaToolStripMenuItem.Text & vbCrLf
        [cStr] &= pt_dic.x("Az import fájl formátuma tabulátorral tagolt szöveges és UTF8 kódolású.") & vbCrLf
        [cStr] &= pt_dic.x("Kötelező mezők") & ": '" & cTetelKulcsMezoneve & "', " & "'Pénznem'." & vbCrLf
        ' The web price column is listed only when module 105 is present.
        [cStr] &= pt_dic.x("Legalább egy ár oszlop ezek közül: 'Beszerzési nettó egységár' és/vagy 'Eladási nettó egységár'.") & vbCrLf & IIf(VanIlyenModul(105, False), "Webáruház esetében: 'Eladási nettó egységár weben'", "") & vbCrLf
        [cStr] &= vbCrLf
        [cStr] &= pt_dic.x("Folytatás a fájl kiválasztásával?")
        If pt_MsgBox.MsgBox([cStr], MsgBoxStyle.YesNo + MsgBoxStyle.Question, Me.Text) = MsgBoxResult.Yes Then
            Dim OpenFileDialog1 As New OpenFileDialog
            If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
                Dim frm As New frm_X_Dolgozom
                ' cFileName is shared with the item-number import and is read by the handler when
                ' the progress form runs it.
                cFileName = OpenFileDialog1.FileName
                AddHandler frm.Dolgozz, AddressOf LétezőTételekÁrmezőinekMódosítása_Dolgozz
                frm.ShowDialog()
            End If
        End If
    End Sub
    Private Sub LétezőTételekÁrmezőinekMódosítása_Dolgozz(ByRef frmD As frm_X_Dolgozom)
        ' The error handler is armed only outside development mode. When Fejlesztes() is true,
        ' errors are not caught here.
        If Not Fejlesztes() Then On Error GoTo hiba

        Dim nDb As Integer
        Dim cKs() As String
        Dim reader As System.IO.StreamReader
        Dim nI As Integer

        frmD.ProgressBarIni(SorokSzamaTextfileban(cFileName))
        frmD.cmd_Megsem.Enabled = True

        reader = My.Computer.FileSystem.OpenTextFileReader(cFileName, System.Text.Encoding.UTF8)
        nDb = 0

        Dim nEredmeny As Integer = 0
        Dim nModositot As Integer = 0
        Dim nCikkszamMezoeSorszam As Integer = -1
        Dim nPenznemMezoSorszam As Integer = -1
        Dim nArMezoESorszam As Integer = -1
        Dim nArMezoVSorszam As Integer = -1
        Dim nArMezoWebSorszam As Integer = -1
        Do While Not reader.EndOfStream
            frmD.ProgressBarIncrement()
            nDb = nDb + 1
            cKs = Strings.Split(reader.ReadLine(), vbTab)
            ' Header names are compared after both sides go through UA with the same argument, so
            ' the file's names and the expected names are normalized in the same way.
            If nDb = 1 Then 'Fejléc - a megadott mezőneveket várom
                ' At least three columns are needed, for example key, currency and one price,
                ' which gives UBound = 2.
                If UBound(cKs) < 2 Then Err.Raise(1, , pt_dic.x("A fájl túl kevés oszlopot tartalmaz."))
                For nI = 0 To UBound(cKs)
                    Select Case UA(cKs(nI), -1)
                        Case UA(cTetelKulcsMezoneve, -1)
                            nCikkszamMezoeSorszam = nI
                        Case UA("Pénznem", -1)
                            nPenznemMezoSorszam = nI
                        Case UA("Beszerzési nettó egységár", -1)
                            nArMezoESorszam = nI
                        Case UA("Eladási nettó egységár", -1)
                            nArMezoVSorszam = nI
                        Case UA("Eladási nettó egységár weben", -1)
                            nArMezoWebSorszam = nI
                    End Select
                Next
                ' The key and the currency are required, along with at least one of the three
                ' price columns. Columns that are not recognized are ignored.
                If (nArMezoESorszam = -1 And nArMezoVSorszam = -1 And nArMezoWebSorszam = -1) Or nPenznemMezoSorszam = -1 Or nCikkszamMezoeSorszam = -1 Then
                    Err.Raise(1, , "Legalább egy kötelező oszlop hiányzik!")
                End If
            Else
                Dim cQuery As String = ""
                ' The SET list holds only the prices present in the header. A selling price also
                ' sets its gross price from the item's VAT rate: a net price of 1000 with a 27
                ' rate gives 1000 * (1 + 27/100.00) = 1270.
                If nArMezoESorszam > -1 Then
                    cQuery = "[Beszerzési nettó egységár]=" & SqlSzam(Sval(cKs(nArMezoESorszam)), False) & " "
                End If
                If nArMezoVSorszam > -1 Then
                    If cQuery <> "" Then cQuery &= ","
                    cQuery &= "[Eladási nettó egységár]=" & SqlSzam(Sval(cKs(nArMezoVSorszam)), False) & ","
                    cQuery &= "[Eladási bruttó egységár]=" & SqlSzam(Sval(cKs(nArMezoVSorszam)), False) & " * (1+(Pt_t_afakulcs_id2Kulcs([pt_t_afakulcs_id])/100.00)) "
                End If
                If nArMezoWebSorszam > -1 Then
                    If cQuery <> "" Then cQuery &= ","
                    cQuery &= "[Eladási nettó egységár weben]=" & SqlSzam(Sval(cKs(nArMezoWebSorszam)), False) & ","
                    cQuery &= "[Eladási bruttó egységár weben]=" & SqlSzam(Sval(cKs(nArMezoWebSorszam)), False) & " * (1+(Pt_t_afakulcs_id2Kulcs([pt_t_afakulcs_id])/100.00)) "
                End If
                ' The rows are matched on both the key and the currency. nEredmeny returns the
                ' affected row count, so one line can count for more than one item.
                pt.SQL.Sql2Execute("UPDATE pt_t_tetel SET " & cQuery & "WHERE [" & cTetelKulcsMezoneve & "]='" & SqlT(cKs(nCikkszamMezoeSorszam), -1, -1) & "' AND [Pénznem]='" & SqlT(cKs(nPenznemMezoSorszam), -1, -1) & "' ", False, -1, True, 60, nEredmeny, "", "id")
                nModositot += nEredmeny
            End If
            ' Each hundred lines the UI is pumped. The cancel button is checked after every line,
            ' and a cancel ends the loop early.
            If (nDb Mod 100) = 0 Then Application.DoEvents()
            If Not frmD.cmd_Megsem.Enabled Then Exit Do
        Loop

        frmD.Close()
        ' This method opens no transaction of its own, so the summary only reports the lines read
        ' and the rows matched up to the point of stopping.
        If frmD.cmd_Megsem.Enabled Then
            pt_MsgBox.MsgBox(pt_dic.x("Kész:") & " " & LétezőTételekÁrmezőinekMódosításaToolStripMenuItem.Text & vbCrLf & pt_dic.x("Beolvasott sorok száma:") & " " & nDb & vbCrLf & pt_dic.x("Módosított és/vagy megtalált tételek száma:") & " " & nModositot & ".", MsgBoxStyle.Information, Me.Text)
        Else
            pt_MsgBox.MsgBox(pt_dic.x("Megszakítva:") & " " & LétezőTételekÁrmezőinekMódosításaToolStripMenuItem.Text & vbCrLf & pt_dic.x("Beolvasott sorok száma:") & " " & nDb, MsgBoxStyle.Exclamation, Me.Text)
        End If
        Exit Sub
' The message carries nDb, the number of the line being read when the error happened.
hiba:   pt.HibaUz("Fájl beolvasása közben hiba történt. Sor=" & nDb, Err.GetException(), False, True, False, "")
    End Sub

    Private Sub cmd_Extra7_Click(sender As Object, e As EventArgs) Handles cmd_Extra7.Click
        Dim frm As New frm_t_TelelTorzs_Szotaraz
        ' The dictionary window is opened for the selected item. The grid is reloaded only when it
        ' closes with OK.
        frm.nPt_t_tetel_id = Usr_datagridview1.GetID("id")
        If ShowForm(frm, ToolTip1, Me, sender, True, True) = Windows.Forms.DialogResult.OK Then
            Usr_datagridview1.AdatFrissites(False)
        End If
    End Sub

    Private Sub Usr_lbl_leiras_Load(sender As Object, e As EventArgs)
    End Sub

    ''' <summary>
    ''' The description text is shown as an info label in the grid's status area, which is hidden
    ''' when the text is empty.
    ''' </summary>
    Private Sub Usr_lbl_leiras_TextChanged()
        If Usr_lbl_leiras.Szoveg <> "" Then
            Usr_datagridview1.tsl_info.Visible = True
            Usr_datagridview1.tsl_info.ToolTipText = Usr_lbl_leiras.Szoveg
            Usr_datagridview1.tsl_info.Text = Usr_lbl_leiras.Szoveg
        Else
            Usr_datagridview1.tsl_info.Visible = False
        End If
    End Sub

    Private Sub cmb_Webaruhazak_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_Webaruhazak.SelectedIndexChanged
        ' The grid is refilled only for a positive web shop id, so the Fillgrid filter on that id
        ' never gets an empty selection.
        If Sval(cmb_Webaruhazak.SelectedValue) > 0 Then
            Fillgrid()
        End If
    End Sub

    Private Sub KeresztreferenciaCikkszámokImportálásaToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles KeresztreferenciaCikkszámokImportálásaToolStripMenuItem1.Click
        KeresztreferenciaCikkszámokImportálása()
    End Sub

    Private Sub cmnu_teteltorzsImportok_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cmnu_teteltorzsImportok.Opening
    End Sub

    Private Sub TételekÉsSzolgáltatásokImportálásaToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles TételekÉsSzolgáltatásokImportálásaToolStripMenuItem1.Click
        Importalas()
    End Sub


    Public Sub frmDolgozomCikkszamModositas_Dolgozz(ByRef frmD As frm_X_Dolgozom)
        If Not Fejlesztes() Then On Error GoTo hiba
        Dim nDb As Integer
        Dim cSor As String
        Dim cKs() As String
        Dim reader As System.IO.StreamReader
        Dim nI As Integer

        Dim nEredmeny As Integer = 0
        Dim nModositot As Integer = 0
        Dim nCikkszamMezoeSorszam As Integer = -1
        Dim nUjCikkszamMezoSorszam As Integer = -1
        Dim dt As DataTable = pt.SQL.Sql2DataTable("SELECT * FROM pt_t_tetel_csoport LIMIT 1", False, Nothing)
        Dim cTetelCsoportMezoImportalas As String = ""

        frmD.ProgressBarIni(SorokSzamaTextfileban(cFileName))
        frmD.cmd_Megsem.Enabled = True
        ' Every change made from the file goes into one transaction. The transaction is committed
        ' or cancelled only after the whole file has been read.
        pt.SQL.BeginTransaction("Adatbázis művelet", IsolationLevel.ReadCommitted, Nothing)
        reader = My.Computer.FileSystem.OpenTextFileReader(cFileName, System.Text.Encoding.UTF8)
        nDb = 0
        Do While Not reader.EndOfStream
            frmD.ProgressBarIncrement()
            nDb = nDb + 1
            cSor = reader.ReadLine()
            cKs = Strings.Split(cSor, vbTab)
            If nDb = 1 Then 'Fejléc - a megadott mezőneveket várom
                ' The header needs at least two columns: the current and the new item number.
                If UBound(cKs) < 1 Then Err.Raise(1, , pt_dic.x("A fájl túl kevés oszlopot tartalmaz."))
                For nI = 0 To UBound(cKs)
                    Select Case UA(cKs(nI), -1)
                        Case UA("Jelenlegi cikkszám", -1)
                            nCikkszamMezoeSorszam = nI
                        Case UA("Új cikkszám", -1)
                            nUjCikkszamMezoSorszam = nI
                    End Select
                Next
                ' Both named columns must exist. Their order in the file does not matter, and
                ' other columns are ignored.
                If nCikkszamMezoeSorszam = -1 Or nUjCikkszamMezoSorszam = -1 Then
                    Err.Raise(1, , pt_dic.x("Kötelező oszlopok hiányoznak! Első sor:") & cSor)
                End If
            Else
                ' Every item with the current number gets the new one, and its last-modified time
                ' is set to NOW(). nEredmeny adds up the matched rows.
                pt.SQL.Add2Transaction("UPDATE pt_t_tetel SET " & cTetelCsoportMezoImportalas & "[Cikkszám]='" & SqlT(cKs(nUjCikkszamMezoSorszam), -1, -1) & "', " &
                "[Utolsó módosítás időpontja]=NOW() WHERE [Cikkszám]='" & SqlT(cKs(nCikkszamMezoeSorszam), -1, -1) & "' ", -1, nEredmeny, False, "id")
                nModositot += nEredmeny
            End If
            If (nDb Mod 100) <> 0 Then Application.DoEvents()
        Loop

        reader.Close()

        frmD.Close()
        ' The loop does not stop on cancel. The cancel state is read once, after the last line, to
        ' choose between commit with a grid refresh and rollback.
        If frmD.cmd_Megsem.Enabled Then
            pt.SQL.EndTransaction()
            Usr_datagridview1.AdatFrissites(False)
            ' nDb - 1 leaves out the header line.
            pt_MsgBox.MsgBox(pt_dic.x("Kész:") & " " & CikkszámokÉsTételcsoportokMódosításaToolStripMenuItem.Text & vbCrLf & pt_dic.x("Beolvasott cikkszámok száma:") & " " & nDb - 1 & vbCrLf & pt_dic.x("Módosított tételek száma:") & " " & nModositot & ".", MsgBoxStyle.Information, Me.Text)
        Else
            If Not IsNothing(reader) Then reader.Close()
            pt.SQL.CancelTransaction() 'Itt kérdezhetnénk, hogy mentse-e, stb.
            pt_MsgBox.MsgBox(pt_dic.x("Megszakítva:") & " " & CikkszámokÉsTételcsoportokMódosításaToolStripMenuItem.Text & vbCrLf & pt_dic.x("Beolvasott sorok száma:") & " " & nDb, MsgBoxStyle.Exclamation, Me.Text)
        End If
        Exit Sub
' On an error, the reader is closed and the whole transaction is cancelled, so no change from the
' file is kept.
hiba:
        If Not IsNothing(reader) Then reader.Close()
        pt.SQL.CancelTransaction()
        pt.HibaUz("Fájl beolvasása közben hiba történt.", Err.GetException(), False, True, False, "")
    End Sub

    Private Sub CikkszámokÉsTételcsoportokMódosításaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CikkszámokÉsTételcsoportokMódosításaToolStripMenuItem.Click
        Dim [cStr] As String = CikkszámokÉsTételcsoportokMódosításaToolStripMenuItem.Text & vbCrLf
        [cStr] &= pt_dic.x("Az import fájl formátuma tabulátorral tagolt szöveges UTF-8 BOM nélkül kódolással.") & vbCrLf
        [cStr] &= vbCrLf
        [cStr] &= pt_dic.x("Kötelező mezők") & ": 'Jelenlegi cikkszám', 'Új cikkszám'" & vbCrLf
        [cStr] &= vbCrLf
        [cStr] &= pt_dic.x("Folytatás a fájl kiválasztásával?")
        If pt_MsgBox.MsgBox([cStr], MsgBoxStyle.YesNo + MsgBoxStyle.Question, Me.Text) = MsgBoxResult.Yes Then
            Dim OpenFileDialog1 As New OpenFileDialog
            If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
                Dim frm As New frm_X_Dolgozom
                cFileName = OpenFileDialog1.FileName
                AddHandler frm.Dolgozz, AddressOf frmDolgozomCikkszamModositas_Dolgozz
                frm.ShowDialog()
            End If
        End If
    End Sub

    Private Sub TételtAzonosítóVonalkódokMegadásaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TételtAzonosítóVonalkódokMegadásaToolStripMenuItem.Click
        ' A valid item must be selected, so the barcode window is not opened for an id of zero or
        ' below.
        If Usr_datagridview1.GetID("id") <= 0 Then Exit Sub
        Dim frm As New frm_t_Torzskarbantarto_Vonalkodok
        frm.Text = cmd_Extra6.Text
        frm.nPt_t_tetel_id = Usr_datagridview1.GetID("id")
        ShowForm(frm, ToolTip1, Me, sender, True, True)
    End Sub

    Private Sub MercedeszÁrlistaImportálásQuaviNixToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MercedeszÁrlistaImportálásQuaviNixToolStripMenuItem.Click
        Dim frm As New frm_quavinix_mercedestetelesarlistaimport
        ShowForm(frm, ToolTip1, Me, MercedeszÁrlistaImportálásQuaviNixToolStripMenuItem, True, True)
    End Sub
End Class
