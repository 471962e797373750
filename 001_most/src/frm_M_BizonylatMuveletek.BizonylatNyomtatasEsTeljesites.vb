' Prints documents from the document-operations form and records their completion or payment. The
' print handler gets the selected header id through Get_pt_m_bizonylat_fej_id and reads that
' header from pt_v_m_bizonylat_fej. It may ask whether to print a copy or an original, sends
' e-invoices to a web download or a copy print, and otherwise prints one document or a batch
' through bizonylat_nyomtatas.EgyBizonylatNyomtatasa. The completion button opens a payment form
' for one invoice, or calls KijeloltSzamlakKifizetettreAllitasa, which inserts the outstanding
' balance of each selected invoice inside one transaction. The id helpers read the grid of the
' active tab, so every result depends on which tab is selected, and pt.Dolgozom(Me, True) is
' paired with a reset on every later exit path.
Partial Public Class frm_M_BizonylatMuveletek
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prints the current document or every selected one. On Error GoTo HIBA sends any runtime
    ''' error to the handler at the end, which clears the busy state before reporting, so a failed
    ''' print does not leave the form marked as working.
    ''' </summary>
    Private Sub AktuálisBizonylatNyomtatásaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AktuálisBizonylatNyomtatásaToolStripMenuItem.Click
        Dim sEszamlaFajlneve As String = ""
        On Error GoTo HIBA
        ' Lets a grid holding a single unselected row count as one selection, so the
        ' SelectedRows.Count checks below see 1 instead of 0.
        UsrGrd_Bizonylatok.HaNincsKijelolveSorDeVanEgySoraAkkorJeloljeKiAzAktualist()
        ' With more than one row selected, the handler stops unless
        ' pt.FunkcioEzekenFulekenHasznalhato accepts the current tab against tp_Bizonylatok.
        If UsrGrd_Bizonylatok.DataGridView1.SelectedRows.Count > 1 AndAlso Not pt.FunkcioEzekenFulekenHasznalhato(TabControl1.SelectedTab, tp_Bizonylatok) Then Exit Sub
        ' Returns -1 when neither grid tab is active, and the next line then exits before any busy
        ' state is set.
        Dim nPt_m_bizonylat_fej_id As Integer = Get_pt_m_bizonylat_fej_id()
        If nPt_m_bizonylat_fej_id <= 0 Then Exit Sub
        pt.Dolgozom(Me, True)
        Dim bNyomtatasEredetiVagyMasolat As Boolean = False
        ' Only Rows(0) is read. Its "Példányok megkülönböztetése" and "E-számla" flags decide
        ' which of the print paths below runs.
        Dim dt As DataTable = pt.SQL.Sql2DataTable("SELECT * FROM pt_v_m_bizonylat_fej WHERE id=" & nPt_m_bizonylat_fej_id, False, Nothing)
        ' Starts as True, the same value the Yes answer gives, so the flag stays True whenever the
        ' question is not asked.
        Dim bPeldanyokMegkulonboztetese As Boolean = True
        'szállítólevél esetén a bizonylaton szerepel a példányok megkülönböztetése.
        If (cmb_BizonylatTipusok.SelectedValue = pt.Biztip.Szallito Or cmb_BizonylatTipusok.SelectedValue = pt.Biztip.Szamla) And pt.BVal(dt.Rows(0)("Példányok megkülönböztetése")) And Not pt.BVal(dt.Rows(0)("E-számla")) Then
            ' Traced: Yes sets True (copy), No sets False (original), and Cancel resets the busy
            ' state and leaves. Any other result, such as Abort, Retry or Ignore, keeps the
            ' default True.
            Select Case pt_MsgBox.MsgBox(pt_dic.x("Számla másolat (igen) vagy eredeti (nem) megtekintése és nyomtatása?"), MsgBoxStyle.Question + MsgBoxStyle.OkCancel + MsgBoxStyle.AbortRetryIgnore, Me.Text)
                Case MsgBoxResult.Yes
                    bPeldanyokMegkulonboztetese = True
                Case MsgBoxResult.No
                    bPeldanyokMegkulonboztetese = False
                Case MsgBoxResult.Cancel
                    pt.Dolgozom(Me, False)
                    Exit Sub
            End Select
        End If
        ' Every route through this e-invoice branch ends in Exit Sub, so the normal single or
        ' batch printing below never runs for an e-invoice.
        If cmb_BizonylatTipusok.SelectedValue = pt.Biztip.Szamla And dt.Rows(0)("E-számla") = True Then
            'E-számla másolat nyomtatása
            Dim eszamla_masolat_utvonal = pt.RegRead("EszamlaMasolatUtvonal_" & pt.SLeft(pt.drPt_t_cegadatok("Adószám"), 8), "")
            ' With a virtual printer driver present, no signed PDF is available, so the only offer
            ' is a copy print, whose last flag is True. Declining prints nothing.
            If pt_print.VanVirPrintNyomtatoTelepitve() Then
                If pt_MsgBox.MsgBox(pt_dic.x("Virtuális printerrel készített számlákról a ZaldaVik MOST alkalmazás nem rendelkezik aláírt PDF másolattal. Szeretne MÁSOLAT-ot (nem eszámlát) nyomtatni?"), MsgBoxStyle.YesNo + MsgBoxStyle.Question, Nothing) = MsgBoxResult.Yes Then
                    bizonylat_nyomtatas.EgyBizonylatNyomtatasa(nPt_m_bizonylat_fej_id, New bizonylat_nyomtatas.NyomtatasParameterei, "", True, False, False, False, False, True)
                End If
                pt.Dolgozom(Me, False)
                Exit Sub
            Else
                'A PC nem rendelkezik virtuális printer meghajtóval. Próbáljuk meg letölteni a webről a számlát.
                pt.Dolgozom(Me, True)
                ' Without a virtual printer, the signed invoice is fetched from the web into the
                ' TMP folder under the name produced by PdfFileNeve.
                Dim eszamla As New cls_ZaldaVikEszamla
                Dim TmpPath = Environ("TMP") & "\"
                Dim web_pdf_path = TmpPath & bizonylat_nyomtatas.PdfFileNeve(dt.Rows(0)("id"), "", "", False, False)
                ' On success, Process.Start opens the downloaded PDF with the application the
                ' system associates with PDF files.
                If eszamla.EszamlaLetolteseWebrol(dt.Rows(0)("Bizonylat sorszám"), web_pdf_path, 0) Then
                    Process.Start(web_pdf_path)
                Else
                    ' When the download fails, the user may still print, but the prompt warns that
                    ' the resulting PDF is not an electronically signed invoice.
                    If pt_MsgBox.MsgBox(pt.K(AktuálisBizonylatNyomtatásaToolStripMenuItem.Text) & vbCrLf & "FONTOS: a PDF-be iránytott nyomtatás NEM lesz elektronikusan aláírt számla!",
                                        MsgBoxStyle.YesNo + MsgBoxStyle.Question, AktuálisBizonylatNyomtatásaToolStripMenuItem.Text) = MsgBoxResult.Yes Then

                        bizonylat_nyomtatas.EgyBizonylatNyomtatasa(nPt_m_bizonylat_fej_id, New bizonylat_nyomtatas.NyomtatasParameterei, "", True, True, True, False, False, False)
                    End If
                End If
                pt.Dolgozom(Me, False)
                Exit Sub
            End If
        End If
        ' Exactly one selected row prints straight to the default setup. Several rows first ask
        ' for printers and then print each row in turn.
        If UsrGrd_Bizonylatok.DataGridView1.SelectedRows.Count = 1 Then
            If bPeldanyokMegkulonboztetese Then
                bizonylat_nyomtatas.EgyBizonylatNyomtatasa(nPt_m_bizonylat_fej_id, New bizonylat_nyomtatas.NyomtatasParameterei, "", True, False, False, False, False, False)
            Else
                bizonylat_nyomtatas.EgyBizonylatNyomtatasa(nPt_m_bizonylat_fej_id, New bizonylat_nyomtatas.NyomtatasParameterei, "", False, True, False, False, False, False)
            End If
        Else
            Dim sSzoveg As String = ""
            sSzoveg = sSzoveg & pt_dic.x("Kijelölt bizonylatok nyomtatása.") & vbCrLf
            sSzoveg = sSzoveg & pt_dic.x("Összesen kijelölve") & ": " & UsrGrd_Bizonylatok.DataGridView1.SelectedRows.Count & " " & pt_dic.x("bizonylat") & "."
            ' A Nothing first-copy printer means the chooser was cancelled. Nothing is printed,
            ' and control falls through to the reset at the end.
            Dim nyPars As bizonylat_nyomtatas.NyomtatasParameterei = pt.NyomtatoValasztoForm(sSzoveg)
            If Not IsNothing(nyPars.cElsoPld_Priner) Then
                pt.Dolgozom(Me, True)
                pt.frm_Main_ref.ProgressBarStart(UsrGrd_Bizonylatok.DataGridView1.SelectedRows.Count, pt_dic.x("Kijelölt bizonylatok nyomtatása."), True)
                For i As Integer = 0 To UsrGrd_Bizonylatok.DataGridView1.SelectedRows.Count - 1
                    ' The cancel button of the progress bar serves as the stop signal. Once it is
                    ' disabled, the loop ends, and documents already sent stay printed.
                    If pt.frm_Main_ref.cmd_ProgressBarMegsem.Enabled = False Then Exit For
                    ' The batch reads the "id" column of each selected row, while single printing
                    ' uses the "Bizonylat ID" column.
                    Dim nID As Integer = UsrGrd_Bizonylatok.GetIDFromSelectedRows(i, "id")
                    ' The inverted flag passed here mirrors the single-print call, where an
                    ' original is printed when the flag is False.
                    bizonylat_nyomtatas.EgyBizonylatNyomtatasa(nID, nyPars, "", False, Not bPeldanyokMegkulonboztetese, False, False, False, False)
                    pt.frm_Main_ref.ProgressBarLepj()
                Next
                pt.frm_Main_ref.ProgressBarStop("", False)
                pt.Dolgozom(Me, False)
            End If
        End If
        pt.Dolgozom(Me, False)
        Exit Sub
' This is the single error target. It must reset the busy state first, because the error may
' arrive while the form is still marked as working.
HIBA:
        pt.Dolgozom(Me, False)
        pt.HibaUz(pt_dic.x("Bizonylat nyomtatása nem sikerült."), Err.GetException(), False, True, False, "")
    End Sub

    ''' <summary>
    ''' Shows the standard warning that a function cannot be used from the list above.
    ''' </summary>
    Sub EzAFunkcioNemHasznalhato()
        pt_MsgBox.MsgBox(pt_dic.x("Ez a funkció a fenti listából nem használható!"), MsgBoxStyle.Exclamation, Me.Text)
    End Sub

    ''' <summary>
    ''' Opens the customer record linked to the selected document. If that customer row no longer
    ''' exists, it lets the user choose a replacement and reassigns documents to it.
    ''' </summary>
    Private Sub cmd_UgyfelAdatlap_Click(sender As Object, e As EventArgs) Handles cmd_UgyfelAdatlap.Click
        If Not pt.FunkcioEzekenFulekenHasznalhato(TabControl1.SelectedTab, tp_Bizonylatok, tp_TetelesMegjelenites) Then Exit Sub
        Dim dt As DataTable = Nothing
        Dim nPt_t_ugyfel_id As Integer = 0
        Dim dt_Ugyfel As DataTable
        Select Case TabControl1.SelectedTab.Name
            ' The customer id comes from the grid of the active tab. Any other tab leaves it at 0,
            ' and the next check exits.
            Case tp_Bizonylatok.Name : nPt_t_ugyfel_id = UsrGrd_Bizonylatok.GetID("Ügyfél ID")
            Case tp_TetelesMegjelenites.Name : nPt_t_ugyfel_id = UsrGrd_TetelesMegjelenites.GetID("Ügyfél ID")
        End Select
        If nPt_t_ugyfel_id <= 0 Then Exit Sub
        dt_Ugyfel = pt.SQL.Sql2DataTable("SELECT * FROM pt_t_ugyfel WHERE [id]=" & nPt_t_ugyfel_id & " LIMIT 1", False, Nothing)
        ' Exactly one row means the customer still exists. The edit call always passes the
        ' "Bizonylat ID" of the documents grid, even when the items tab is active.
        If dt_Ugyfel.Rows.Count = 1 Then
            pt.Dolgozom(Me, True)
            If pt.t_UjUgyfelfelviteleVagyModositasa(Me, Text & " - " & cmd_UgyfelAdatlap.Text, nPt_t_ugyfel_id, "", -1, UsrGrd_Bizonylatok.GetID("Bizonylat ID")) Then
                UsrGrd_Bizonylatok.AdatFrissites(False)
            End If
            pt.Dolgozom(Me, False)
        Else
            ' The customer is missing, so the header's stored customer name is looked up to find
            ' candidates with the same name.
            dt = pt.SQL.Sql2DataTableP("SELECT [Ügyfél neve] FROM pt_m_bizonylat_fej WHERE [id]=? LIMIT 1", {Get_pt_m_bizonylat_fej_id()})
            Dim frm As New frm_x_GridbolValaszt_Adatlap
            frm.Usr_Info_label1.Szoveg = "A számlához tartozó ügyfélet törölték a törzsből. " &
                                       "A lenti lista tartalmazza az azonos nevű és adószámú ügyfelek listáját, válassza ki " &
                                       "az azonos ügyfelet, akihez a számla tartozik. Minden bizonylat módosításra kerül " &
                                       "az itt kiválasztott ügyféllel! " &
                                       "Ha nincs választható elem, akkor a Törzsadatok / Ügyfelek menüpont alatt fel kell " &
                                       "rőgzíteni a törölt ügyfelet."
            ' ILIKE matches the billing name without regard to case. The newest ids come first, so
            ' the most recently recorded duplicate heads the list.
            frm.Usr_datagridview1.Adatfeltoltes("SELECT [Számlázási név],[Adószám],[Adószám közösségi],[Számlázási település],[id]" &
                                                " FROM pt_t_ugyfel" &
                                                " WHERE [Számlázási név] ILIKE '" & pt.SqlT(dt.Rows(0)("Ügyfél neve"), -1, -1) & "'" &
                                                " ORDER BY [id] DESC", Nothing, "", Nothing, Nothing, "", "", "", "", False)
            If pt.ShowForm(frm, ToolTip1, Me, sender, True, False) = DialogResult.OK Then
                ' Counts the headers that point to the missing customer id, so the user can see
                ' how many documents the change affects before confirming.
                Dim dt_Bizonylatok As DataTable = pt.SQL.Sql2DataTable("SELECT COUNT(*) FROM pt_m_bizonylat_fej WHERE [pt_t_ugyfel_id]=" & nPt_t_ugyfel_id, False, Nothing)
                If pt_MsgBox.MsgBox(pt_dic.x("Kiválasztott ügyfél beállítása a bizonylatokra?") & vbCrLf &
                                 pt_dic.x("Összesen érintett bizonylatok száma: ") & dt_Bizonylatok.Rows(0)(0) & vbCrLf &
                                 pt_dic.x("A művelet NEM visszavonható!"),
                                 MsgBoxStyle.YesNo + MsgBoxStyle.Question, Me.Text) = MsgBoxResult.Yes Then
                    ' Repoints every header that carries the old customer id, not only the current
                    ' document. The count shown above is exactly this set.
                    pt.SQL.Sql2Execute("UPDATE pt_m_bizonylat_fej SET [pt_t_ugyfel_id]=" & pt.Sval(frm.Usr_datagridview1.GetID("id")) &
                                       " WHERE [pt_t_ugyfel_id]=" & nPt_t_ugyfel_id, False, -1, True, 60, -1, "", "id")
                    ' Only the documents tab and the customer-summary tab are refreshed. On the
                    ' items tab, the grid keeps its old data until it is reloaded.
                    Select Case TabControl1.SelectedTab.Name
                        Case "tp_Bizonylatok"
                            UsrGrd_Bizonylatok.AdatFrissites(False)
                        Case "tp_UgyfelreOsszevont" : UsrGrd_UgyfelreOsszevon.AdatFrissites(False)
                    End Select
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reloads the grid whenever cmb_Tomb selects a different value.
    ''' </summary>
    Private Sub cmb_Tomb_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_Tomb.SelectedIndexChanged
        Me.FillGrid(False)
    End Sub

    ''' <summary>
    ''' Returns the header id of the selected row on the documents or items tab, or -1 for any other
    ''' tab. Callers treat values of 0 or below as no selection.
    ''' </summary>
    Private Function Get_pt_m_bizonylat_fej_id() As Integer
        Dim iPt_m_bizonylat_fej_id As Integer = -1
        Select Case TabControl1.SelectedTab.Name
            Case tp_Bizonylatok.Name : iPt_m_bizonylat_fej_id = UsrGrd_Bizonylatok.GetID("Bizonylat ID")
            Case tp_TetelesMegjelenites.Name : iPt_m_bizonylat_fej_id = UsrGrd_TetelesMegjelenites.GetID("Bizonylat ID")
        End Select
        Return iPt_m_bizonylat_fej_id
    End Function

    ''' <summary>
    ''' Returns all selected header ids from the active tab, or an empty array for any other tab.
    ''' </summary>
    Private Function GetOsszesKijelolt_pt_m_bizonylat_fej_id() As Integer()
        Dim ipt_m_bizonylat_fej_id() As Integer = {}
        Select Case TabControl1.SelectedTab.Name
            Case tp_Bizonylatok.Name : ipt_m_bizonylat_fej_id = UsrGrd_Bizonylatok.GetOsszesKijeloltID("Bizonylat ID")
            Case tp_TetelesMegjelenites.Name : ipt_m_bizonylat_fej_id = UsrGrd_TetelesMegjelenites.GetOsszesKijeloltID("Bizonylat ID")
        End Select
        Return ipt_m_bizonylat_fej_id
    End Function

    Private Sub cmd_Teljesites_Click(sender As Object, e As EventArgs) Handles cmd_Teljesites.Click
        ' Clears error markers left from an earlier attempt before the new action runs.
        ErrorProvider1.Clear()
        If pt.CegPritefen() Then
            If Not pt.FunkcioEzekenFulekenHasznalhato(TabControl1.SelectedTab, tp_Bizonylatok, tp_TetelesMegjelenites) Then Exit Sub
            ' For PRITEFEN companies, a quick-setting link whose back colour differs from the form's
            ' sends the action to the PRITEFEN completion path, and the normal path is skipped.
            If lnk_PRITEFEN_Gyorsbeallitas.BackColor <> Me.BackColor Then
                PRITEFEN_BizonylatTeljesites()
                Exit Sub
            End If
        End If
        ' This check repeats for the normal path because companies other than the pt.CegPritefen()
        ' ones never passed the check above.
        If Not pt.FunkcioEzekenFulekenHasznalhato(TabControl1.SelectedTab, tp_Bizonylatok, tp_TetelesMegjelenites) Then Exit Sub
        Dim nPt_m_bizonylat_fej_id As Integer = Get_pt_m_bizonylat_fej_id()
        If nPt_m_bizonylat_fej_id <= 0 Then Exit Sub
        ' Invoices go to payment recording. Every other document type opens the menu attached to
        ' the button instead.
        Select Case cmb_BizonylatTipusok.SelectedValue
            Case pt.Biztip.Szamla
                ' With zero or one row selected, the single-invoice payment form receives the
                ' header id, and the grid is refreshed only when that form returns OK.
                If UsrGrd_Bizonylatok.DataGridView1.SelectedRows.Count <= 1 Then
                    Dim frm As New frm_M_BizonylatMuveletek_SzamlaKifizetese
                    frm.Text = ToolTip1.GetToolTip(sender)
                    frm.nPt_m_bizonylat_fej_id = nPt_m_bizonylat_fej_id
                    If pt.ShowForm(frm, frm.ToolTip1, Me, sender, True, True) = DialogResult.OK Then
                        UsrGrd_Bizonylatok.AdatFrissites(False)
                    End If
                Else
                    If KijeloltSzamlakKifizetettreAllitasa() Then
                        UsrGrd_Bizonylatok.AdatFrissites(False)
                    End If
                End If

            Case Else
                pt.GombhozTartozoMenuMegjelenitese(sender, cmnu_TeljesitesGombMenuje, True)
        End Select
    End Sub

    ''' <summary>
    ''' Marks every selected invoice as paid on a date the user chooses. Returns True only when the
    ''' transaction commits, and False when the date dialog is cancelled or no invoice has a
    ''' balance.
    ''' </summary>
    Private Function KijeloltSzamlakKifizetettreAllitasa() As Boolean
        Dim datum As Date
        Dim SzamlaOsszertek As Integer
        Dim szurestTexto As String = "" 'ez üres marad, csak az összeg látszik.
        SzamlaOsszertek = UsrGrd_Bizonylatok.DataGridView1.SelectedRows(0).Cells.Count - 1
        Dim ossz_href As String = ""
        ' Builds one query from the selected ids. For ids 5, 7 and 9, the result ends in "[id]=5
        ' OR [id]=7 OR [id]=9 GROUP BY [Pénznem]", giving one total row per currency.
        ossz_href = ossz_href & "SELECT SUM([Hátralék]) AS [Hátralék],[Pénznem] " &
            "FROM pt_v_m_bizonylat_fej " &
            "WHERE "
        Dim dt_hatralek_osszesen As DataTable
        For i As Integer = 0 To UsrGrd_Bizonylatok.DataGridView1.SelectedRows.Count - 1
            ossz_href = ossz_href & "[id]=" & UsrGrd_Bizonylatok.GetIDFromSelectedRows(i, "Bizonylat ID")
            If i < UsrGrd_Bizonylatok.DataGridView1.SelectedRows.Count - 1 Then ossz_href = ossz_href & " OR "
        Next
        ossz_href = ossz_href & " GROUP BY [Pénznem] "
        dt_hatralek_osszesen = pt.SQL.Sql2DataTable(ossz_href, False, Nothing)
        szurestTexto = szurestTexto & "Összesen: "
        For j As Integer = 0 To dt_hatralek_osszesen.Rows.Count - 1
            ' Joins the currency totals with " és " and ends the text with a period. For example,
            ' a HUF total and a EUR total become "Összesen: <HUF amount> HUF és <EUR amount> EUR."
            szurestTexto += pt.PenzKiir(pt.Sval(dt_hatralek_osszesen.Rows(j)("Hátralék")), IIf(dt_hatralek_osszesen.Rows(j)("Pénznem") = "HUF", False, True)) & " " & dt_hatralek_osszesen.Rows(j)("Pénznem")
            If j <> dt_hatralek_osszesen.Rows.Count - 1 Then szurestTexto += " és "
            If j = dt_hatralek_osszesen.Rows.Count - 1 Then szurestTexto += "."
        Next

        'Dátum beállítása.
        Dim frm_dt_bekeres As New frm_x_DatumBekerese
        ' The currency totals appear under the date prompt, so the user sees the sums that will be
        ' booked.
        frm_dt_bekeres.lbl_Kiir.Text = pt_dic.x("Válassza ki azt a dátumot amely napon a kijelölt számlák kifizetése teljesült." & vbCrLf & szurestTexto)
        frm_dt_bekeres.Text = pt.R(cmd_Teljesites.Text) & " - " & Me.Text
        If pt.ShowForm(frm_dt_bekeres, frm_dt_bekeres.ToolTip1, Me, cmd_Teljesites, True, True) = DialogResult.OK Then
            datum = frm_dt_bekeres.dtp_Datum.Value
            'Az összes sorban lévő bizonylatot kifizetettre állítjuk.
            pt.SQL.BeginTransaction("Számlák kifizetettre állítása...", IsolationLevel.ReadCommitted, Nothing)
            'kiszámoljuk a hátralékot
            Dim hatralek As Decimal = 0
            ' Counts the queued inserts. It decides below whether the transaction commits or is
            ' cancelled.
            Dim infoszam As Integer = 0
            Dim masoldat As DataTable
            Dim eredeti As DataTable
            For i As Integer = 0 To UsrGrd_Bizonylatok.DataGridView1.SelectedRows.Count - 1
                ' The balance is recomputed from the stored gross value minus the payments
                ' recorded so far. For example, a gross value of 10000 with 4000 already paid
                ' queues one 6000 payment on the chosen date.
                eredeti = pt.SQL.Sql2DataTable("SELECT [Bizonylat bruttó érték],[id] FROM pt_m_bizonylat_fej WHERE [id]=" & UsrGrd_Bizonylatok.GetIDFromSelectedRows(i, "Bizonylat ID"), False, Nothing)
                masoldat = pt.SQL.Sql2DataTable("SELECT SUM([Kifizetett összeg]) AS [Kifizetett összeg] FROM pt_m_bizonylat_kifizetett_osszegek WHERE [pt_m_bizonylat_fej_id]=" & eredeti.Rows(0)("id"), False, Nothing)
                hatralek = pt.Sval(eredeti.Rows(0)("Bizonylat bruttó érték")) - pt.Sval(masoldat.Rows(0)("Kifizetett összeg"))
                ' Any non-zero balance is booked, including a negative one.
                If hatralek <> 0 Then
                    infoszam += 1
                    pt.SQL.Add2Transaction("INSERT INTO pt_m_bizonylat_kifizetett_osszegek SET [pt_m_bizonylat_fej_id]=" & eredeti.Rows(0)("id") & "," &
                                           "[Kifizetett összeg]=" & pt.SqlSzam(hatralek, False) & "," &
                                           "[Kifizetetés dátuma]='" & pt.SQL.SqlDatum(datum, False, False) & "'", -1, -1, False, "id")
                End If
            Next
            ' The transaction commits only when at least one insert was queued. Otherwise it is
            ' cancelled and the user is told that no selected invoice had a balance.
            If infoszam > 0 Then
                Return pt.SQL.EndTransaction()
            Else
                pt.SQL.CancelTransaction()
                pt_MsgBox.MsgBox(pt_dic.x("Egyetlen számla sem volt a kijelöltek között ahol a hátralék nagyobb lett volna mint nulla!"), MsgBoxStyle.Exclamation, Me.Text)
                Return False
            End If
        Else
            Return False
        End If
    End Function

End Class
