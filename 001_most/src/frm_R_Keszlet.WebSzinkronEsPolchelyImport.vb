' Event handlers for the stock form. Filter controls reload the grid through FillGrid, and the
' buttons and links act on the rows selected in Usr_datagridview1. They can assign or bulk-import
' shelf locations, send free quantity and net price to a configured web API, start web shop
' quantity or price updates, place items on order, and compute the sliding net average purchase
' price. Batch handlers share one pattern: confirm with the user, set Dolgozom to True, drive the
' frm_Main_ref progress bar over the selection, then reset both. Handlers that act on the
' selection first call HaNincsKijelolveSorDeVanEgySoraAkkorJeloljeKiAzAktualist and stop if still
' nothing is selected.
Imports System.Web.Script.Serialization
Partial Public Class frm_R_Keszlet
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each filter change reloads the grid with the current filter settings; the handlers below
    ''' that only call FillGrid follow the same rule.
    ''' </summary>
    Private Sub rdo_AE_Osszes_CheckedChanged(sender As Object, e As EventArgs) Handles rdo_AE_Osszes.CheckedChanged
        FillGrid()
    End Sub

    Private Sub rdo_AE_DragabbanJott_CheckedChanged(sender As Object, e As EventArgs) Handles rdo_AE_DragabbanJott.CheckedChanged
        FillGrid()
    End Sub

    Private Sub rdo_AE_OlcsobbanJott_CheckedChanged(sender As Object, e As EventArgs) Handles rdo_AE_OlcsobbanJott.CheckedChanged
        FillGrid()
    End Sub

    ''' <summary>
    ''' Moves the current stock row to another shelf location of its own warehouse. It stops
    ''' silently without a stock row id or warehouse id, and with an error mark when the warehouse
    ''' has no shelf locations at all.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ErrorProvider1.Clear()

        Dim Ft_id As Integer = Sval(Usr_datagridview1.GetID("id"))
        If Ft_id <= 0 Then Exit Sub

        Dim rId As Integer = Usr_datagridview1.GetID("Raktár ID")
        If rId = 0 Then Exit Sub

        Dim Raktar_Polchely_nem_lista As Boolean = False
        ' Only checks that at least one shelf location exists, because the picker below would
        ' otherwise offer nothing to choose.
        Dim sSql As String = "SELECT * FROM pt_t_raktarak_polchely WHERE [pt_t_raktarak_id]=" & rId
        Dim DT As DataTable = SQL.Sql2DataTable(sSql, Raktar_Polchely_nem_lista)
        If DT.Rows.Count = 0 Then
            SetError(sender, ErrorProvider1, pt_dic.x("A raktárban nincs létrehozva polchely."))
            Exit Sub
        End If

        ' The row's current shelf location id is passed to the picker as its last argument, next
        ' to the "Összes" text.
        Dim Raktar_PolchelyId As Integer = Usr_datagridview1.GetID("pt_t_raktarak_polchely_id")
        Dim Raktar_PolchelyId_uj As Integer = 0

        Dim Van As Boolean = ComboFormalValaszt("SELECT [Polchely],[id] FROM pt_t_raktarak_polchely WHERE [pt_t_raktarak_id]=" & rId, "Polchely",
                                                "Válassza ki a polchelyet ahol ezentúl ezt a tételt ebben a raktárban tárolják.", "", Raktar_PolchelyId_uj, False,
                                                "Összes", True, Raktar_PolchelyId)
        ' The update runs only when the picker returns True, with Raktar_PolchelyId_uj as the
        ' value written to the stock row.
        If Van Then
            sSql = "UPDATE pt_raktar_keszlet SET [pt_t_raktarak_polchely_id]=" & Raktar_PolchelyId_uj & " WHERE [id]=" & Ft_id
            SQL.Sql2Execute(sSql)
            Usr_datagridview1.AdatFrissites()
        End If
    End Sub

    Private Sub cmb_DatumMezo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_DatumMezo.SelectedIndexChanged
        FillGrid()
    End Sub

    Private Sub Usr_DatumTolIg1_Load(sender As Object, e As EventArgs) Handles Usr_DatumTolIg1.Load

    End Sub

    Private Sub Usr_DatumTolIg1_Valtoztatva() Handles Usr_DatumTolIg1.Valtoztatva
        FillGrid()
    End Sub

    Private Sub chk_WebaruhazbanMegjelenik_CheckedChanged(sender As Object, e As EventArgs) Handles chk_WebaruhazbanMegjelenik.CheckedChanged
        FillGrid()
    End Sub

    Private Sub cmb_MinimumKeszlet_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_MinimumKeszlet.SelectedIndexChanged
        FillGrid()
    End Sub

    ''' <summary>
    ''' Sends each selected row's free quantity, net sale price and any current promotional price to
    ''' the API stored under PARKETT_API_URL, one GET request per row. It then reports how many rows
    ''' the API confirmed. Both the URL and the per-item merged view are required first.
    ''' </summary>
    Private Sub cmb_Maxpaketta_KeszletSzinkron_Click(sender As Object, e As EventArgs) Handles cmd_Maxpaketta_KeszletSzinkron.Click
        Usr_datagridview1.HaNincsKijelolveSorDeVanEgySoraAkkorJeloljeKiAzAktualist()
        If Usr_datagridview1.DataGridView1.SelectedRows.Count = 0 Then Exit Sub

        Dim MaxpakettaUrl As String = RegRead_AB("PARKETT_API_URL", "", True)
        If MaxpakettaUrl = "" Then
            SetError(lnk_Maxpaketta_KeszletSzinkron, ErrorProvider1, "Az adatátvételhez szükésges webes API címe nincs megadva.")
            Exit Sub
        End If
        ' The check requires chk_TetelreOsszevon to be anything but Unchecked, so an indeterminate
        ' state also passes.
        If chk_TetelreOsszevon.CheckState = CheckState.Unchecked Then
            SetError(chk_TetelreOsszevon, ErrorProvider1, "A webes szinkron csak tételre összevont készlettel használható, jelölje be ezt a négyztet.")
            Exit Sub
        End If

        If MsgBox(K(ToolTip1.GetToolTip(sender)), vbYesNo + vbQuestion, cmd_Maxpaketta_KeszletSzinkron.Text) <> vbYes Then Exit Sub
        Dolgozom(Me, True)
        Dim OssznDb As Integer = 0
        frm_Main_ref.ProgressBarStart(Usr_datagridview1.DataGridView1.SelectedRows.Count, cmd_Maxpaketta_KeszletSzinkron.Text)
        ' The progress bar advances once per selected row, including rows skipped later for an
        ' empty article number.
        For i As Integer = 0 To Usr_datagridview1.DataGridView1.SelectedRows.Count - 1
            frm_Main_ref.ProgressBarLepj()
            Dim SzabadMenny As Integer = Usr_datagridview1.DataGridView1.SelectedRows.Item(i).Cells("Szabad mennyiség").Value
            ' EladAr is what Netto returns for the row's gross unit price and VAT rate cells;
            ' empty cells go through Sval before the Double conversion.
            Dim EladAr As Double = Netto(Convert.ToDouble(Sval(Usr_datagridview1.DataGridView1.SelectedRows.Item(i).Cells("Eladási bruttó egységár").Value)), Convert.ToDouble(Sval(Usr_datagridview1.DataGridView1.SelectedRows.Item(i).Cells("ÁFA kulcs").Value)))
            Dim AkcsAr As Double = 0
            ' Only a promotion whose start and end times enclose the current database time is
            ' used. If several match, LIMIT 1 takes whichever the database returns first.
            Dim DTakc As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_t_tetel_akciosar WHERE [pt_t_tetel_id]=" & Usr_datagridview1.DataGridView1.SelectedRows.Item(i).Cells("Tétel ID").Value & " " &
                                                       "AND [Kezdő időpont]<=NOW() " &
                                                       "AND [Befejező időpont]>=NOW() " &
                                                       "LIMIT 1")
            ' AkcsAr stays 0 when no promotion is running, and that 0 also decides later that no
            ' promotion parameters are sent.
            If DTakc.Rows.Count = 1 Then AkcsAr = DTakc.Rows(0).Item("Akciós ár nettó")



            ' Prices are sent with exactly four decimals and a dot separator whatever the local
            ' culture, e.g. 1234.5 formatted as "1234,5000" in a comma culture becomes
            ' "1234.5000".
            Dim WebAkcsAr As String = Format(Math.Round(AkcsAr, 4), "0.0000")
            WebAkcsAr = Replace(WebAkcsAr, " ", "")
            WebAkcsAr = Replace(WebAkcsAr, ",", ".")

            Dim WebEladAr As String = Format(Math.Round(EladAr, 4), "0.0000")
            WebEladAr = Replace(WebEladAr, " ", "")
            WebEladAr = Replace(WebEladAr, ",", ".")

            ' An empty article number skips the row entirely: no request, no message, and it is
            ' not counted as updated.
            Dim WebCikksz As String = Strim(Usr_datagridview1.DataGridView1.SelectedRows.Item(i).Cells("Cikkszám").Value, "", False)


            ' Negative free quantity is sent as 0.
            If SzabadMenny < 0 Then SzabadMenny = 0
            If WebCikksz <> "" Then

                Dim URL As String = ""
                URL &= MaxpakettaUrl
                URL &= "&"
                ' The stored URL must already carry a query string, because parameters are
                ' appended after a literal "&". Only the article number is escaped; the prices are
                ' plain digits and a dot, and the quantity is a plain integer.
                URL &= "model=" & Uri.EscapeDataString(WebCikksz) & "&price=" & WebEladAr & "&quantity=" & SzabadMenny
                ' DTakc is known to have a row here, since AkcsAr is only set above 0 when exactly
                ' one promotion row was found.
                If AkcsAr > 0 Then
                    URL &= "&price_action=" & WebAkcsAr
                    ' Promotion start and end are sent as "yyyy.MM.dd HH:mm" text, escaped because
                    ' of the space and colon.
                    URL &= "&price_action_start=" & Uri.EscapeDataString(Format(DTakc.Rows(0).Item("Kezdő időpont"), "yyyy.MM.dd HH:mm"))
                    URL &= "&price_action_end=" & Uri.EscapeDataString(Format(DTakc.Rows(0).Item("Befejező időpont"), "yyyy.MM.dd HH:mm"))

                End If


                Dim Json_String_Valasz As String = ReadUrl2String(URL)

                Dim Serializer As New JavaScriptSerializer()
                ' The response must be a JSON object. A row counts as updated
                ' only when "status" equals "success".
                Dim dct As Dictionary(Of String, Object) = Serializer.Deserialize(Of Dictionary(Of String, Object))(Json_String_Valasz)

                If dct IsNot Nothing AndAlso dct.ContainsKey("status") AndAlso Convert.ToString(dct("status")) = "success" Then
                    OssznDb += 1
                Else
                    ' A failed row's raw response is shown only when a single row is selected; in
                    ' a batch, failures appear only as a lower count in the final summary.
                    If Usr_datagridview1.DataGridView1.SelectedRows.Count = 1 Then
                        MsgBox("A kijelölt tétel webes frissítése nem sikerült:" & vbNewLine & vbNewLine & Json_String_Valasz, vbExclamation, cmd_Maxpaketta_KeszletSzinkron.Text)

                    End If
                End If


            End If

        Next

        frm_Main_ref.ProgressBarStop()
        Dolgozom(Me, False)

        ' The summary compares the number of selected rows with the number confirmed as updated,
        ' so skipped and failed rows both show up as the difference.
        MsgBox("Kész: " & ToolTip1.GetToolTip(cmd_Maxpaketta_KeszletSzinkron) & vbNewLine & vbNewLine &
               "Összes kijelölt tétel: " & Usr_datagridview1.DataGridView1.SelectedRows.Count & vbNewLine &
               "Weben sikeresen frissített tételek: " & OssznDb,
               vbInformation, cmd_Maxpaketta_KeszletSzinkron.Text)


    End Sub

    Private Sub cmd_Maxpaketta_KeszletSzinkron_VisibleChanged(sender As Object, e As EventArgs) Handles cmd_Maxpaketta_KeszletSzinkron.VisibleChanged
        ' The link that edits the API URL is shown and hidden together with the sync button.
        lnk_Maxpaketta_KeszletSzinkron.Visible = cmd_Maxpaketta_KeszletSzinkron.Visible
    End Sub

    Private Sub lnk_Maxpaketta_KeszletSzinkron_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_Maxpaketta_KeszletSzinkron.LinkClicked
        ' The input box is prefilled with the stored URL. An empty answer, which is also what
        ' Cancel returns, leaves the stored value unchanged.
        Dim MaxpakettaUrl As String = InputBox(ToolTip1.GetToolTip(sender), lnk_Maxpaketta_KeszletSzinkron.Text, RegRead_AB("PARKETT_API_URL", "", True))
        If MaxpakettaUrl <> "" Then
            RegWrite_AB("PARKETT_API_URL", MaxpakettaUrl, True)
        End If
    End Sub

    ''' <summary>
    ''' Lists the reservations of the current row's item, newest first, through SqlMutat, titled
    ''' with the link's tooltip.
    ''' </summary>
    Private Sub lnk_FoglalasokMegtekintese_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_FoglalasokMegtekintese.LinkClicked
        ErrorProvider1.Clear()

        Dim Tetel_id As Integer = Usr_datagridview1.GetID("pt_t_tetel_id")
        If Tetel_id <= 0 Then Exit Sub

        Dim sSql As String = ""
        sSql &= "SELECT [Kelt],[Lefoglalt mennyiség],[Lefoglalva eddig],[Raktár elnevezése],[Számlázási név],[Név],[Megjegyzés] "
        sSql &= "FROM pt_v_gy_keszlet_foglalas "
        sSql &= "WHERE [pt_t_tetel_id]=" & Usr_datagridview1.GetID("pt_t_tetel_id") & " "
        sSql &= "ORDER BY [Kelt] DESC"
        SqlMutat(sSql, ToolTip1.GetToolTip(sender))

    End Sub

    Private Sub Usr_datagridview1_Load(sender As Object, e As EventArgs) Handles Usr_datagridview1.Load

    End Sub

    ''' <summary>
    ''' Opens the web sync menu, but only while the web shop filter is fully checked and the
    ''' configured web shop type is Webaruhazak.Unas. The menu items below then work on the selected
    ''' rows.
    ''' </summary>
    Private Sub cmd_WebSzinkron_Click(sender As Object, e As EventArgs) Handles cmd_WebSzinkron.Click
        If chk_WebaruhazbanMegjelenik.CheckState <> CheckState.Checked Then

            MsgBox("Ez a funkció csak akkor használható, ha a '" & chk_WebaruhazbanMegjelenik.Text & "' szűrő be van kapcsolva.", MsgBoxStyle.OkOnly, Text)
            Exit Sub
        End If

        If WebaruhazTipusa() <> Webaruhazak.Unas Then

            MsgBox("Ezek a funkciók csak UNAS webáruházzal működnek!", MsgBoxStyle.OkOnly, Text)
            Exit Sub
        End If

        ' The menu is shown before the selection check below runs.
        GombhozTartozoMenuMegjelenitese(sender, mnu_Webszinkron, True)

        Usr_datagridview1.HaNincsKijelolveSorDeVanEgySoraAkkorJeloljeKiAzAktualist()
        If Usr_datagridview1.DataGridView1.SelectedRows.Count = 0 Then Exit Sub


    End Sub


    Private Sub Usr_ComboKeresovel1_Load(sender As Object, e As EventArgs)

    End Sub

    Private Sub Usr_ComboKeresovel1_SelectedValueChanged(sender As Object, e As EventArgs)
        FillGrid()
    End Sub

    ''' <summary>
    ''' Places each selected item on order one at a time through TeteltKirendelesbeTeszRaktarra,
    ''' keyed by the row's "Tétel ID". The dialog text states that the ordered amount follows from
    ''' free quantity and the minimum or suggested stock.
    ''' </summary>
    Private Sub cmd_Rendelesre_Click(sender As Object, e As EventArgs) Handles cmd_Rendelesre.Click
        Usr_datagridview1.HaNincsKijelolveSorDeVanEgySoraAkkorJeloljeKiAzAktualist()
        If Usr_datagridview1.DataGridView1.SelectedRows.Count = 0 Then Exit Sub

        Dim S As String = ""
        S &= "Kijelölt sorok száma: " & Usr_datagridview1.DataGridView1.SelectedRows.Count & vbNewLine
        S &= "A kirendelt mennyiség megállapítása a szabad mennyiség alapján történik. A feltöltés minimum készlet mennyiségére, vagy ha meg van adva javasolt mennyiség, akkor arra történik." & vbNewLine
        S &= vbNewLine
        S &= K(ToolTip1.GetToolTip(cmd_Rendelesre))

        If MsgBox(S, vbQuestion + vbYesNo, cmd_Rendelesre.Text) <> MsgBoxResult.Yes Then Exit Sub
        Dolgozom(Me, True)

        frm_Main_ref.ProgressBarStart(Usr_datagridview1.DataGridView1.SelectedRows.Count, ToolTip1.GetToolTip(cmd_Rendelesre))

        For i As Integer = 0 To Usr_datagridview1.DataGridView1.SelectedRows.Count - 1
            ' The same item can be passed more than once if several selected rows carry the same
            ' "Tétel ID".
            TeteltKirendelesbeTeszRaktarra(Usr_datagridview1.GetIDFromSelectedRows(i, "Tétel ID"))

        Next

        frm_Main_ref.ProgressBarStop()


        Dolgozom(Me, False)

        MsgBox("Kész: " & ToolTip1.GetToolTip(cmd_Rendelesre), vbInformation, cmd_Rendelesre.Text)

    End Sub

    ''' <summary>
    ''' Collects the item ids of all selected rows and sends their quantities to the web shop in a
    ''' single TetelMennyisegBeallitasWeben call.
    ''' </summary>
    Private Sub MennyiségekBeállításaWebenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MennyiségekBeállításaWebenToolStripMenuItem.Click
        If MsgBox(K(MennyiségekBeállításaWebenToolStripMenuItem.Text) & vbNewLine & "Összesen " & Usr_datagridview1.DataGridView1.SelectedRows.Count & " sor van kijelölve." & vbNewLine & vbNewLine & "Indulhat?", vbYesNo + vbQuestion, cmd_WebSzinkron.Text) <> MsgBoxResult.Yes Then Exit Sub
        frm_Main_ref.ProgressBarStart(Usr_datagridview1.DataGridView1.SelectedRows.Count, MennyiségekBeállításaWebenToolStripMenuItem.Text)

        ' The global flag is switched off for the duration of the call and then restored to its
        ' saved value; the done message appears only when the call returns True.
        Dim lMentettSzinkronKikapcsolas As Boolean = lWebesMennyisegSzinkronKikapcsolasaMertWebrolToltjukLeKeszletetVan
        lWebesMennyisegSzinkronKikapcsolasaMertWebrolToltjukLeKeszletetVan = False


        Dim TetelIdk As New List(Of Integer)
        For i As Integer = 0 To Usr_datagridview1.DataGridView1.SelectedRows.Count - 1
            ' The progress bar advances while the ids are collected, not during the upload itself.
            frm_Main_ref.ProgressBarLepj()

            Dim TetelId As Integer = Usr_datagridview1.GetIDFromSelectedRows(i, "Tétel ID")
            TetelIdk.Add(TetelId)

        Next


        If TetelMennyisegBeallitasWeben(TetelIdk.ToArray, True) Then MsgBox("Kész: " & MennyiségekBeállításaWebenToolStripMenuItem.Text, vbInformation, cmd_WebSzinkron.Text)
        lWebesMennyisegSzinkronKikapcsolasaMertWebrolToltjukLeKeszletetVan = lMentettSzinkronKikapcsolas
        frm_Main_ref.ProgressBarStop()
    End Sub


    ''' <summary>
    ''' Unlike the quantity sync, prices are sent with one TetelArBeallitasaWeben call per selected
    ''' row. The done message is shown regardless of the individual results.
    ''' </summary>
    Private Sub EladásiÁrakBeállításaWebenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EladásiÁrakBeállításaWebenToolStripMenuItem.Click
        If MsgBox(K(EladásiÁrakBeállításaWebenToolStripMenuItem.Text) & vbNewLine & "Összesen " & Usr_datagridview1.DataGridView1.SelectedRows.Count & " sor van kijelölve." & vbNewLine & vbNewLine & "Indulhat?", vbYesNo + vbQuestion, cmd_WebSzinkron.Text) <> MsgBoxResult.Yes Then Exit Sub
        frm_Main_ref.ProgressBarStart(Usr_datagridview1.DataGridView1.SelectedRows.Count, EladásiÁrakBeállításaWebenToolStripMenuItem.Text)

        For i As Integer = 0 To Usr_datagridview1.DataGridView1.SelectedRows.Count - 1
            frm_Main_ref.ProgressBarLepj()

            Dim TetelId As Integer = Usr_datagridview1.GetIDFromSelectedRows(i, "Tétel ID")

            TetelArBeallitasaWeben({TetelId})

        Next

        frm_Main_ref.ProgressBarStop()
        MsgBox("Kész: " & EladásiÁrakBeállításaWebenToolStripMenuItem.Text, vbInformation, cmd_WebSzinkron.Text)
    End Sub

    ''' <summary>
    ''' Imports shelf locations from a tab-separated UTF-8 file whose header row names the "Raktár
    ''' elnevezése", "Polchely" and "Cikkszám" columns, in any order. For each data row it finds the
    ''' warehouse and item, creates the shelf location if it is missing, and points the warehouse's
    ''' stock row for that item at it, creating the stock row if needed. All writes are collected in
    ''' one transaction.
    ''' </summary>
    Private Sub lnk_PolcHelyImport_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_PolcHelyImport.LinkClicked
' Any runtime error, including the Err.Raise calls for an unknown warehouse or item, jumps to
' Hiba. The import then stops at that row.
On Error GoTo Hiba

        Dim sCounter As Integer = 0

        Dim sMsg As String = ""
        sMsg &= ToolTip1.GetToolTip(lnk_PolcHelyImport) & vbNewLine
        sMsg &= "Kötelező oszlopok: Raktár elnevezése, Polchely, Cikkszám" & vbNewLine
        sMsg &= "Fájlformátum: UTF-8, mezőelválasztó tabulátor" & vbNewLine

        sMsg &= "A feldolgozás az első hibás sornál hibaüzenettel megszakad, csak hibátlan fájl kerül beolvasásra. A nem létező polchelyek létrehozásra kerülnek." & vbNewLine

        sMsg &= vbNewLine
        sMsg &= "Folytatás a fájl kiválasztásával?"

        If MsgBox(sMsg, vbQuestion + vbYesNo, lnk_PolcHelyImport.Text) <> MsgBoxResult.Yes Then Exit Sub
        Dim FileOpenDialog As New OpenFileDialog


        If FileOpenDialog.ShowDialog <> DialogResult.OK Then Exit Sub
        Dolgozom(Me, True)
        ' The progress bar total comes from SorokSzamaTextfileban, counted before the file is
        ' opened for reading.
        frm_Main_ref.ProgressBarStart(SorokSzamaTextfileban(FileOpenDialog.FileName), ToolTip1.GetToolTip(lnk_PolcHelyImport))
        Dim sr As IO.StreamReader = IO.File.OpenText(FileOpenDialog.FileName)
        Dim ImportSor() As String


        Dim DTraktar As DataTable = Nothing
        Dim DTpolchely As DataTable
        Dim DTtetel As DataTable

        Dim Erintett As Integer = 0

        Dim Polchely_id As Integer

        ' The first line is the header; TombenKeres finds each required column's position, and
        ' later rows are indexed by those positions.
        ImportSor = Split(sr.ReadLine, vbTab)

        Dim RakTNEvSzama As Integer = TombenKeres(ImportSor, "Raktár elnevezése")
        Dim PolchelyEvSzama As Integer = TombenKeres(ImportSor, "Polchely")
        Dim CikkszamEvSzama As Integer = TombenKeres(ImportSor, "Cikkszám")

        ' Read-ahead loop: ImportSor is set to Nothing at end of stream, so a file with only a
        ' header never enters the loop.
        If sr.EndOfStream Then ImportSor = Nothing Else ImportSor = Split(sr.ReadLine, vbTab)


        SQL.BeginTransaction()
        Do Until ImportSor Is Nothing

            ' The warehouse lookup is cached and repeated only when the row's warehouse name
            ' differs from the cached one as compared through UA. Consecutive rows for the same
            ' warehouse therefore need one query.
            If IsNothing(DTraktar) Then
                DTraktar = SQL.Sql2DataTable("SELECT [Raktár elnevezése],[id] FROM pt_t_raktarak WHERE [Raktár elnevezése] LIKE '" & SqlT(ImportSor(RakTNEvSzama)) & "' LIMIT 1")
            ElseIf UA(DTraktar.Rows(0).Item("Raktár elnevezése")) <> UA(ImportSor(RakTNEvSzama)) Then
                DTraktar = SQL.Sql2DataTable("SELECT [Raktár elnevezése],[id] FROM pt_t_raktarak WHERE [Raktár elnevezése] LIKE '" & SqlT(ImportSor(RakTNEvSzama)) & "' LIMIT 1")
            End If


            ' A warehouse with no match raises before any later row is read, so the cached table
            ' used in the comparison above always has a row.
            If DTraktar.Rows.Count = 0 Then
                Err.Raise(1, , "Raktár nem létezik a törzsben: " & ImportSor(RakTNEvSzama))

            End If


            ' The shelf location is looked up inside the transaction so that one inserted by an
            ' earlier row of the same file is found instead of being inserted twice. The name is
            ' cut to 50 characters in both the lookup and the insert so the two match.
            DTpolchely = SQL.Sql2DataTableTranzakcioban("SELECT [id] FROM pt_t_raktarak_polchely WHERE [pt_t_raktarak_id]=" & DTraktar.Rows(0).Item("id") & " " &
                                                   "AND [Polchely]='" & SqlT(SLeft(ImportSor(PolchelyEvSzama), 50)) & "' " &
                                                   "LIMIT 1")
            If DTpolchely.Rows.Count = 0 Then
                ' For a new shelf location, Polchely_id is passed to Add2Transaction, and the
                ' stock update below uses that variable.
                SQL.Add2Transaction("INSERT INTO pt_t_raktarak_polchely SET [pt_t_raktarak_id]=" & DTraktar.Rows(0).Item("id") & "," &
                                    "[Polchely]='" & SqlT(SLeft(ImportSor(PolchelyEvSzama), 50)) & "'", Polchely_id)
            Else
                Polchely_id = DTpolchely.Rows(0).Item("id")
            End If

            ' Items are matched on the exact article number, unlike warehouses, which are matched
            ' with LIKE.
            DTtetel = SQL.Sql2DataTable("SELECT [id] FROM pt_t_tetel WHERE [Cikkszám] ='" & SqlT(ImportSor(CikkszamEvSzama)) & "' LIMIT 1")
            If DTtetel.Rows.Count = 0 Then
                Err.Raise(1, , "Tétel nem létezik a törzsben: " & ImportSor(CikkszamEvSzama))

            End If

            ' Erintett is reset on every row because it is reused across iterations. The UPDATE's
            ' affected-row count decides whether the INSERT below is needed.
            Erintett = 0
            SQL.Add2Transaction("UPDATE pt_raktar_keszlet SET [pt_t_raktarak_polchely_id]=" & Polchely_id & " WHERE [pt_t_raktarak_id]=" & DTraktar.Rows(0).Item("id") & " " &
                                "AND [pt_t_tetel_id]=" & DTtetel.Rows(0).Item("id"), , Erintett)


            ' No stock row existed yet for this warehouse and item, so one is created already
            ' pointing at the shelf location.
            If Erintett = 0 Then

                SQL.Add2Transaction("INSERT INTO pt_raktar_keszlet SET [pt_t_raktarak_id]=" & DTraktar.Rows(0).Item("id") & "," &
                                    "[pt_t_tetel_id]=" & DTtetel.Rows(0).Item("id") & "," &
                                    "[pt_t_raktarak_polchely_id]=" & Polchely_id, , Erintett)

            End If

            If sr.EndOfStream Then ImportSor = Nothing Else ImportSor = Split(sr.ReadLine, vbTab)


            frm_Main_ref.ProgressBarLepj()
            ' sCounter counts finished data rows, so in the error message it equals the zero-based
            ' position of the failing data row.
            sCounter += 1
        Loop

        sr.Close()

        ' The grid is refreshed and completion reported only when EndTransaction returns True;
        ' otherwise only the busy state and progress bar are reset.
        If SQL.EndTransaction Then
            frm_Main_ref.ProgressBarStop()
            FillGrid()
            Dolgozom(Me, False)
            MsgBox("Kész: " & ToolTip1.GetToolTip(lnk_PolcHelyImport), vbInformation, Me.Text)
        Else
            frm_Main_ref.ProgressBarStop()
            Dolgozom(Me, False)
        End If


        Exit Sub
Hiba:
        ' The message reports how many data rows were processed before the error, together with
        ' the exception.
        HibaUz("A fájl feldolgozása közben hiba történt. Sor=" & sCounter, Err.GetException)
        If sr IsNot Nothing Then sr.Close()

        frm_Main_ref.ProgressBarStop()
        Dolgozom(Me, False)

    End Sub

    Private Sub chk_Aktiv_CheckStateChanged(sender As Object, e As EventArgs) Handles chk_Aktiv.CheckStateChanged
        FillGrid()
    End Sub

    Private Sub UsrCmb_Beszallito_Load(sender As Object, e As EventArgs) Handles UsrCmb_Beszallito.Load

    End Sub


    Private Sub UsrCmb_Beszallito_SelectedValueChanged(sender As Object, e As EventArgs) Handles UsrCmb_Beszallito.SelectedValueChanged
        FillGrid()
    End Sub

    ''' <summary>
    ''' Fills the sliding net average purchase price for the chosen warehouse through
    ''' Pt_raktar.CsusztatottNettoBeszerzesiAtlagarKezdoertekFeltoltese. It requires the
    ''' per-warehouse view (not merged per item) and a selected warehouse, and reloads the grid only
    ''' when that call returns True.
    ''' </summary>
    Private Sub CsúsztatottNettóBeszerzésiÁtlagárKiszámolásaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CsúsztatottNettóBeszerzésiÁtlagárKiszámolásaToolStripMenuItem.Click
        ErrorProvider1.Clear()

        If chk_TetelreOsszevon.CheckState = CheckState.Checked Then
            ErrorProvider1.SetError(txt_Raktar, "Tételre összevont módban nem használható.")
            Exit Sub
        End If

        If cmb_Raktar.SelectedValue <= 0 Then
            ErrorProvider1.SetError(txt_Raktar, "Raktárat kell választani.")
            Exit Sub
        End If

        ' The confirmation shows the number of selected rows, but the call below receives the
        ' warehouse id and 0 rather than the selected rows.
        If MsgBox(K(Me.CsúsztatottNettóBeszerzésiÁtlagárKiszámolásaToolStripMenuItem.ToolTipText) & vbNewLine & vbNewLine &
               pt_dic.x("Kijelölt sorok száma") & ": " & Usr_datagridview1.DataGridView1.SelectedRows.Count, vbQuestion + vbYesNo, Me.CsúsztatottNettóBeszerzésiÁtlagárKiszámolásaToolStripMenuItem.Text) <> vbYes Then
            Exit Sub
        End If


        If Pt_raktar.CsusztatottNettoBeszerzesiAtlagarKezdoertekFeltoltese(cmb_Raktar.SelectedValue, 0, True) Then FillGrid()

    End Sub

    ''' <summary>
    ''' Shows the recalculation menu for this button, but only once at least one row is selected,
    ''' selecting the only row automatically when there is just one.
    ''' </summary>
    Private Sub cmd_Ujraszamol_Click(sender As Object, e As EventArgs) Handles cmd_Ujraszamol.Click
        Usr_datagridview1.HaNincsKijelolveSorDeVanEgySoraAkkorJeloljeKiAzAktualist()
        If Usr_datagridview1.DataGridView1.SelectedRows.Count = 0 Then Exit Sub

        GombhozTartozoMenuMegjelenitese(sender, cmnu_Ujraszamol, False)

    End Sub
End Class
