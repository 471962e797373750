''' <summary>
''' Handles service tickets stored in pt_sz_bejelentetthiba: it adds automatic charge lines to a
''' work sheet, links invoice lines back to charge rows, prints the ticket or work sheet, and tracks
''' who holds which work sheet. Printing depends on module fields shared between three routines.
''' SzervizlapNyomtatasa_Uj fills the ticket fields and creates a cls_printing. The BeginPrint
''' handler zeroes the progress counters. The page handler then draws each page and resumes every
''' long section from those counters, so only one print job may use these fields at a time. The
''' issue and return routines compare pt_sz_munkalap_tortenet with pt_i_munkabeosztas to close
''' sheets left open past their day and to issue them again on a later scheduled day.
''' </summary>
Module pt_szerviz
    ''' <summary>
    ''' Chooses the layout of a printout. Hibajegy prints "Hibajegy sorszáma" and the received-items
    ''' list. Munkalap prints "Munkalap sorszáma", creates that number if it is still 0, and adds
    ''' the table of used parts and services.
    ''' </summary>
    Public Enum SzervizlapTipus
        Hibajegy = 0
        Munkalap = 1
    End Enum

    ''' <summary>
    ''' The printer of the current job, replaced on every print call. The page handler draws through
    ''' this field rather than through its cls parameter, so this field must point at the job being
    ''' printed.
    ''' </summary>
    Private p As cls_printing
    ''' <summary>
    ''' The ticket row of the current print, loaded by SzervizlapNyomtatasa_Uj. The page handler
    ''' reads Rows(0) on every page without a count check, so the ticket must exist.
    ''' </summary>
    Private dtPt_v_sz_bejelentetthiba As DataTable
    ''' <summary>
    ''' Loaded before printing but set to Nothing again by the BeginPrint handler. The page handler
    ''' runs its own grouped query for the used-items table.
    ''' </summary>
    Private dtPt_v_sz_bejelentetthiba_raforditas As DataTable
    ''' <summary>
    ''' The received-items table of the current print. It is Nothing after BeginPrint, so the first
    ''' page runs the query. Later pages reuse the cached rows, which keeps
    ''' nKinyomtatottAtvettTetelekSzama pointing into the same row set.
    ''' </summary>
    Private dtPt_sz_bejelentetthiba_atvetttetelek As DataTable
    ''' <summary>
    ''' Ticket type and id of the current job. They are set before the print handlers are attached,
    ''' because those handlers have no other way to learn which ticket to draw.
    ''' </summary>
    Private eSzervizLapTipus As SzervizlapTipus
    Private nPt_sz_bejelentetthiba_id As Integer
    Private m As Single
    ''' <summary>
    ''' Progress counters for the multi-page sections. The page handler passes them into the
    ''' long-text and table calls and never resets them between pages; only BeginPrint sets them
    ''' back to zero, so each copy or preview starts at the top.
    ''' </summary>
    Private nFeljegyzesbolKinyomtatottKarakterekSzama As Integer
    Private nTesztKinyomtatottKarakterekSzama As Integer
    Private nZaroszovegbolKinyomtatottKarakterekSzama As Integer
    Private nKinyomtatottTetelekSzama As Integer
    Private nKinyomtatottAtvettTetelekSzama As Integer
    Private nKinyomtatottHibaleiraskaraktreinekSzama As Integer
    ''' <summary>
    ''' Column layout handed to the used-items table call. It is reset to Nothing at BeginPrint so
    ''' that each job starts without one.
    ''' </summary>
    Private aRaforditasoktetelOszlopoai() As cls_printing.str_Oszlop
    ''' <summary>
    ''' Counts the pages drawn in the current job. The page handler increments it before the body,
    ''' so the vehicle block, which checks for the value 1, appears only on the first page.
    ''' </summary>
    Private nOldal As Integer = 0
    Private nPt_sz_bejelentetthiba_atvetttetelek_kinyomtatott_sorok_szama As Integer = 0
    ''' <summary>
    ''' Number of blank handwriting rows already drawn. It lets the blank-row loop continue on the
    ''' next page instead of starting over.
    ''' </summary>
    Private nKinyomtatottKezzelAtvettSorok As Integer = 0
    ''' <summary>
    ''' Copy label drawn just above the body when not empty. It is cleared on each print call and
    ''' set per copy only in the direct-print path.
    ''' </summary>
    Private cUgyfelSajatPeldany As String = ""

    ''' <summary>
    ''' Adds the configured mandatory lines to a ticket's charges. It returns early when no
    ''' non-warranty charge exists. Otherwise it loads the ticket's service, group, customer and
    ''' currency, selects the matching definitions and asks the user to confirm. It then deletes
    ''' earlier mandatory rows and inserts one row, with quantity 1, per definition whose computed
    ''' unit price is positive. That price is either the customer-specific price or a percentage of
    ''' the ticket's current charge totals.
    ''' </summary>
    Public Sub MunkalapKotelezoTeteleinekFelvetele(nPt_sz_bejelentetthiba_id As Int32)
        ' Only checks whether at least one non-warranty charge exists; with a count of 0 nothing
        ' is deleted or added. This local has the same name as the module field and hides it
        ' inside this method.
        Dim dtPt_v_sz_bejelentetthiba_raforditas As DataTable = pt.SQL.Sql2DataTable("SELECT COUNT(*) FROM pt_v_sz_bejelentetthiba_raforditas WHERE pt_sz_bejelentetthiba_id=" & nPt_sz_bejelentetthiba_id & " AND [Garanciális tétel]=FALSE")
        If pt.Sval(dtPt_v_sz_bejelentetthiba_raforditas.Rows(0)(0)) = 0 Then Exit Sub

        ' Rows(0) is read below without a count check, so the ticket id must exist.
        Dim dtPt_sz_bejelentetthiba As DataTable = pt.SQL.Sql2DataTable("SELECT [pt_t_sz_szerviz_id], [pt_sz_hibajegycsoport_id], [pt_t_ugyfel_id],[Pénznem] FROM pt_sz_bejelentetthiba WHERE [id]=" & nPt_sz_bejelentetthiba_id & " LIMIT 1")
        ' A 0 in pt_t_sz_szerviz_id or pt_sz_hibajegycsoport_id makes a definition apply to every
        ' service or group. For example, a ticket of service 3 and group 5 matches rows (0,0),
        ' (3,0), (0,5) and (3,5), but not (4,5).
        Dim dtPt_t_sz_munkalaprakotelezotetel As DataTable = pt.SQL.Sql2DataTable("SELECT * FROM pt_t_sz_munkalaprakotelezotetel WHERE ([pt_t_sz_szerviz_id]=0 OR [pt_t_sz_szerviz_id]=" & dtPt_sz_bejelentetthiba.Rows(0)("pt_t_sz_szerviz_id") & ") " &
                                                                                       "AND ([pt_sz_hibajegycsoport_id]=0 OR [pt_sz_hibajegycsoport_id]=" & dtPt_sz_bejelentetthiba.Rows(0)("pt_sz_hibajegycsoport_id") & ") " &
                                                                                       "ORDER BY [id]")
        ' The prompt shows only when definitions exist, and any answer other than Yes leaves the
        ' existing rows untouched. With no definitions there is no prompt, and the delete below
        ' still removes earlier mandatory rows.
        If dtPt_t_sz_munkalaprakotelezotetel.Rows.Count > 0 Then
            If pt_MsgBox.MsgBox("A számlára a munkalapon szereplő tételeken felül még " & dtPt_t_sz_munkalaprakotelezotetel.Rows.Count & " tétel kerülne fel automatikusan." & vbCrLf & vbCrLf &
                                  "Felkerüljenek az automatikus tételek?", vbQuestion + vbYesNo) <> vbYes Then Exit Sub
        End If

        ' Earlier mandatory rows are removed before the loop. A rerun therefore does not duplicate
        ' them, and they are already gone when the percentage totals are queried.
        pt.SQL.Sql2Execute("DELETE FROM pt_sz_bejelentetthiba_raforditas WHERE [pt_sz_bejelentetthiba_id]=" & nPt_sz_bejelentetthiba_id & " AND [Kötelező tétel]=TRUE")

        Dim dtPt_v_sz_bejelentetthiba_raforditas_tmp As DataTable
        Dim nEgysegNettoAra As Single
        Dim nMunkalapErtekSzamitashozSzorzoSzazalek As Single
        For n As Integer = 0 To dtPt_t_sz_munkalaprakotelezotetel.Rows.Count - 1
            ' Each definition's flag selects the pricing: a customer-specific net price in the
            ' ticket's currency, or a percentage of the ticket's charge totals.
            If dtPt_t_sz_munkalaprakotelezotetel.Rows(n)("Aktuális vevőre érvényes ár") Then
                nEgysegNettoAra = pt.UgyfelEgyediNettoAra(dtPt_sz_bejelentetthiba.Rows(0)("pt_t_ugyfel_id"), dtPt_t_sz_munkalaprakotelezotetel.Rows(n)("pt_t_tetel_id"), dtPt_sz_bejelentetthiba.Rows(0)("Pénznem"))
            Else
                Dim Ossz_szolg_nettoErtek As Single = 0
                Dim Ossz_alk_nettoErtek As Single = 0
                nMunkalapErtekSzamitashozSzorzoSzazalek = dtPt_t_sz_munkalaprakotelezotetel.Rows(n)("Árképzés százaléka")

                ' The totals are queried again for every percentage definition, grouped by
                ' [Szolgáltatás]. Rows whose flag is true add to the service total; all other rows
                ' add to the parts total.
                dtPt_v_sz_bejelentetthiba_raforditas_tmp = pt.SQL.Sql2DataTable("SELECT SUM([Tétel nettó érték]) AS [Nettó érték],[Szolgáltatás] FROM pt_v_sz_bejelentetthiba_raforditas WHERE pt_sz_bejelentetthiba_id=" & nPt_sz_bejelentetthiba_id & " GROUP BY [Szolgáltatás]")

                For i As Integer = 0 To dtPt_v_sz_bejelentetthiba_raforditas_tmp.Rows.Count - 1
                    If dtPt_v_sz_bejelentetthiba_raforditas_tmp.Rows(i)("Szolgáltatás") Then
                        Ossz_szolg_nettoErtek += dtPt_v_sz_bejelentetthiba_raforditas_tmp.Rows(i)("Nettó érték")
                    Else
                        Ossz_alk_nettoErtek += dtPt_v_sz_bejelentetthiba_raforditas_tmp.Rows(i)("Nettó érték")
                    End If
                Next

                ' The three flags are tested in order and each one overwrites the price, so when
                ' several are set the last true one wins. Worked example: parts 10000, services
                ' 4000, 15%. All items gives 2100, parts only gives 1500, services only gives 600.
                If dtPt_t_sz_munkalaprakotelezotetel.Rows(n)("Munkalap összes tételre százalékban") Then nEgysegNettoAra = (Ossz_alk_nettoErtek + Ossz_szolg_nettoErtek) * (nMunkalapErtekSzamitashozSzorzoSzazalek / 100)
                If dtPt_t_sz_munkalaprakotelezotetel.Rows(n)("Munkalap összes alkatrész tételre százalékban") Then nEgysegNettoAra = Ossz_alk_nettoErtek * (nMunkalapErtekSzamitashozSzorzoSzazalek / 100)
                If dtPt_t_sz_munkalaprakotelezotetel.Rows(n)("Munkalap összes szolgáltatás tételre százalékban") Then nEgysegNettoAra = Ossz_szolg_nettoErtek * (nMunkalapErtekSzamitashozSzorzoSzazalek / 100)

            End If
            ' Only positive prices are inserted. A 0% rate or an empty total gives 0, and that
            ' definition adds no row.
            If nEgysegNettoAra > 0 Then
                Dim cINSERT_uzlet_slag As String
                ' The new row is dated now and flagged mandatory and non-warranty, with quantity
                ' 1. The performer and source warehouse are 0, and the creating user is the id in
                ' the first row of pt.dtPt_v_t_felhasznalo.
                cINSERT_uzlet_slag = "INSERT INTO pt_sz_bejelentetthiba_raforditas SET [Ráfordítás kelt]='" & pt.SQL.SqlDatum(pt.Snow(False, False), False, True) & "',[Kötelező tétel]=TRUE,[Garanciális tétel]=FALSE,[pt_sz_bejelentetthiba_id]=" & nPt_sz_bejelentetthiba_id & ",[pt_t_tetel_id]=" & dtPt_t_sz_munkalaprakotelezotetel.Rows(n)("pt_t_tetel_id") & "," &
                                                "[Beépítette, elvégezte pt_t_felhasznalo_id]=0," &
                                                "[Forrás pt_t_raktarak_id]=0," &
                                                "[Mennyiség]=" & 1 & "," &
                                                "[Tétel nettó egységár]=" & pt.SqlSzam(nEgysegNettoAra, False) & "," &
                                                "[Munkalap tétel megjegyzés]=''," &
                                                "[Munkalap tételt felvette pt_t_felhasznalo_id]=" & pt.dtPt_v_t_felhasznalo.Rows(0)("id") & "," &
                                                "[Beépített tétel egyedi azonosítója]=''," &
                                                "[tmp]=FALSE" & ""

                ' The insert runs only if the ticket has no row yet with this pt_t_tetel_id,
                ' whatever its flags. A manually entered row of the same item therefore blocks the
                ' automatic one.
                Dim dtPt_sz_bejelentetthiba_raforditas As DataTable = pt.SQL.Sql2DataTable("SELECT COUNT(*) FROM pt_sz_bejelentetthiba_raforditas WHERE [pt_sz_bejelentetthiba_id]=" & nPt_sz_bejelentetthiba_id & " AND [pt_t_tetel_id]=" & dtPt_t_sz_munkalaprakotelezotetel.Rows(n)("pt_t_tetel_id"))
                If pt.Sval(dtPt_sz_bejelentetthiba_raforditas.Rows(0)(0)) = 0 Then pt.SQL.Sql2Execute(cINSERT_uzlet_slag)

            End If
        Next

    End Sub

    ''' <summary>
    ''' Writes invoice line ids back onto charge rows. For each line of the given invoice header
    ''' that references a charge, the referenced row's pt_m_bizonylat_tetel_id is set to the line
    ''' id. Lines with 0 in that reference are filtered out, and LIMIT 1 restricts each update to
    ''' the single row with that id.
    ''' </summary>
    Public Sub SzervizesSzamlaKapcsolasaMunkalaphoz(nPt_m_bizonylat_fej_id As Int32)
        Dim dtPt_m_bizonylat_tetel As DataTable = pt.SQL.Sql2DataTable("SELECT [id],[pt_sz_bejelentetthiba_raforditas_id] FROM pt_m_bizonylat_tetel WHERE [pt_m_bizonylat_fej_id]=" & nPt_m_bizonylat_fej_id & " AND [pt_sz_bejelentetthiba_raforditas_id]>0")
        Dim n As Integer
        For n = 0 To dtPt_m_bizonylat_tetel.Rows.Count - 1
            pt.SQL.Sql2Execute("UPDATE pt_sz_bejelentetthiba_raforditas SET [pt_m_bizonylat_tetel_id]=" & dtPt_m_bizonylat_tetel.Rows(n)("id") & " " &
                               "WHERE [id]=" & dtPt_m_bizonylat_tetel.Rows(n)("pt_sz_bejelentetthiba_raforditas_id") & " " &
                               "LIMIT 1")
        Next
    End Sub

#Disable Warning IDE1006 ' Elnevezési stílus
    ''' <summary>
    ''' Finds open MDI children of the main form by the type name frm_sz_Szamlazas and calls
    ''' AdatFrissites(False) on each one's grid. When none are open, nothing happens.
    ''' </summary>
    Public Sub SzamlazandokAblakFrissitese()
#Enable Warning IDE1006 ' Elnevezési stílus
        Dim n As Integer
        For n = 0 To pt.frm_Main_ref.MdiChildren.Count - 1
            If pt.frm_Main_ref.MdiChildren.ElementAt(n).GetType().Name.ToString() = "frm_sz_Szamlazas" Then
                Dim f As frm_sz_Szamlazas = pt.frm_Main_ref.MdiChildren.ElementAt(n)
                f.Usr_datagridview1.AdatFrissites(False)
            End If
        Next
    End Sub


#Disable Warning IDE1006 ' Elnevezési stílus
    ''' <summary>
    ''' Shows the documents filed against a ticket. The error provider is cleared first, and ids of
    ''' 0 or less return silently. When matching pt_doku_iktatas rows exist, their ids fill the
    ''' form's array, and the provider's ContainerControl is passed to pt.ShowForm. Otherwise a
    ''' message box reports that nothing is attached.
    ''' </summary>
    Public Sub CsatoltFileokMutatasa(nPt_sz_bejelentetthiba_id As Int32, ByRef oErrProv As System.Windows.Forms.ErrorProvider)
#Enable Warning IDE1006 ' Elnevezési stílus
        oErrProv.Clear()
        If nPt_sz_bejelentetthiba_id <= 0 Then Exit Sub
        Dim dt As DataTable = pt.SQL.Sql2DataTable("SELECT [id] FROM pt_doku_iktatas WHERE [pt_sz_bejelentetthiba_id]=" & nPt_sz_bejelentetthiba_id & " ")
        Dim n As Integer
        If dt.Rows.Count > 0 Then
            Dim f As New frm_D_Kereses_CsatoltFileok
            ' The array is sized to exactly the row count, because ReDim takes the upper bound
            ' (Count - 1).
            ReDim f.aPt_doku_iktatas_id(dt.Rows.Count - 1)
            For n = 0 To dt.Rows.Count - 1
                f.aPt_doku_iktatas_id(n) = dt.Rows(n)("id")
            Next
            f.Text = pt_dic.x("Csatolt fájlok")
            pt.ShowForm(f, Nothing, oErrProv.ContainerControl, Nothing, True, True)
        Else
            pt_MsgBox.MsgBox(pt_dic.x("A kiválasztott sorhoz nem tartozik csatolt file!"), vbInformation)
        End If
    End Sub


    ''' <summary>
    ''' Entry point for printing a ticket or work sheet. It resets the counters, loads the ticket
    ''' and its charges, and for Munkalap creates the sheet number when it is missing. It then
    ''' either prints directly, in one or two labelled copies, or opens a preview. Each path builds
    ''' a new cls_printing with both handlers attached, so the module fields refer to the newest
    ''' job.
    ''' </summary>
    Public Sub SzervizlapNyomtatasa_Uj(nPt_sz_bejelentetthiba_id_ As Int32, eSzervizLapTipus_ As SzervizlapTipus, Optional ByVal lHibafelvételrolHivva As Boolean = False)
        Dim aCimke() As cls_printing.str_CimkeAdattal
        Dim l As Boolean

        nOldal = 0
        nPt_sz_bejelentetthiba_atvetttetelek_kinyomtatott_sorok_szama = 0
        ReDim aCimke(3)

        eSzervizLapTipus = eSzervizLapTipus_
        nPt_sz_bejelentetthiba_id = nPt_sz_bejelentetthiba_id_

        dtPt_v_sz_bejelentetthiba = pt.SQL.Sql2DataTable("SELECT * FROM pt_v_sz_bejelentetthiba WHERE [id]=" & nPt_sz_bejelentetthiba_id & " ORDER BY [id]")
        dtPt_v_sz_bejelentetthiba_raforditas = pt.SQL.Sql2DataTable("SELECT * FROM pt_v_sz_bejelentetthiba_raforditas WHERE [pt_sz_bejelentetthiba_id]=" & nPt_sz_bejelentetthiba_id & " ORDER BY [id]")


        ' Only Hibajegy reports an unknown id and stops. The Munkalap branch reads Rows(0)
        ' directly, so it needs the ticket row to exist.
        Select Case eSzervizLapTipus
            Case SzervizlapTipus.Hibajegy
                If dtPt_v_sz_bejelentetthiba.Rows.Count = 0 Then
                    pt_MsgBox.MsgBox("Ismeretlen hibajegy.", vbOKOnly + vbExclamation)
                    Exit Sub
                End If

            Case SzervizlapTipus.Munkalap
                ' A sheet number of 0 means none has been assigned yet. It is created in its own
                ' transaction, and both tables are then reloaded so the header prints the new
                ' number.
                If pt.Sval(dtPt_v_sz_bejelentetthiba.Rows(0)("Munkalap sorszáma")) = 0 Then
                    pt.SQL.BeginTransaction("Munkalap sorszám létrehoz...", IsolationLevel.ReadCommitted)
                    MunkalapSorszamanakLetrehozasa(nPt_sz_bejelentetthiba_id)
                    pt.SQL.EndTransaction()

                    dtPt_v_sz_bejelentetthiba = pt.SQL.Sql2DataTable("SELECT * FROM pt_v_sz_bejelentetthiba WHERE [id]=" & nPt_sz_bejelentetthiba_id & " ORDER BY [id]")
                    dtPt_v_sz_bejelentetthiba_raforditas = pt.SQL.Sql2DataTable("SELECT * FROM pt_v_sz_bejelentetthiba_raforditas WHERE [pt_sz_bejelentetthiba_id]=" & nPt_sz_bejelentetthiba_id & " ORDER BY [id]")
                End If
        End Select

        cUgyfelSajatPeldany = ""
        ' The direct-print path. When the setting is on, two jobs are printed one after the other,
        ' labelled with the service copy text and then the customer copy text. When it is off, a
        ' single unlabelled job is printed.
        If lHibafelvételrolHivva Then
            l = False
            If pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_MunkalapUgyfelEsSajatPeldanyNyomtatasa") Then l = True

            p = New cls_printing("A4", False)
            If l Then cUgyfelSajatPeldany = pt_dic.x("SZERVIZ PÉLDÁNY")
            ' Both handlers are attached to this job's object; the page handler draws through the
            ' module field p, which was just set to this object.
            AddHandler p.OldaltartalmanakNyomtatasa, AddressOf SzervizlapNyomtatasa_OldaltartalmanakNyomtatasa_Uj
            AddHandler p.BeginPrint, AddressOf SzervizlapNyomtatasa_OldaltartalmanakNyomtatasa_BeginPrint_Uj
            p.Nyomtass()

            If l Then
                ' A fresh cls_printing is created for the second copy, so its BeginPrint resets
                ' all counters and the copy starts again from page one.
                p = New cls_printing("A4", False)
                cUgyfelSajatPeldany = pt_dic.x("ÜGYFÉL PÉLDÁNY")
                AddHandler p.OldaltartalmanakNyomtatasa, AddressOf SzervizlapNyomtatasa_OldaltartalmanakNyomtatasa_Uj
                AddHandler p.BeginPrint, AddressOf SzervizlapNyomtatasa_OldaltartalmanakNyomtatasa_BeginPrint_Uj
                p.Nyomtass()
            End If
        Else
            ' The path used when the caller did not pass lHibafelvételrolHivva: the same handlers
            ' are attached, but the job goes to NyomtatasiNezet instead of Nyomtass.
            p = New cls_printing("A4", False)
            AddHandler p.OldaltartalmanakNyomtatasa, AddressOf SzervizlapNyomtatasa_OldaltartalmanakNyomtatasa_Uj
            AddHandler p.BeginPrint, AddressOf SzervizlapNyomtatasa_OldaltartalmanakNyomtatasa_BeginPrint_Uj
            p.NyomtatasiNezet()
        End If
    End Sub

#Disable Warning IDE1006 ' Elnevezési stílus
    ''' <summary>
    ''' Runs at the start of every job. It zeroes all page-resume counters and drops the cached
    ''' tables, so the first page re-queries the received items and each copy or preview is drawn
    ''' from its beginning.
    ''' </summary>
    Private Sub SzervizlapNyomtatasa_OldaltartalmanakNyomtatasa_BeginPrint_Uj(sender As Object, e As System.Drawing.Printing.PrintEventArgs)
#Enable Warning IDE1006 ' Elnevezési stílus
        nOldal = 0
        nPt_sz_bejelentetthiba_atvetttetelek_kinyomtatott_sorok_szama = 0
        nFeljegyzesbolKinyomtatottKarakterekSzama = 0
        nTesztKinyomtatottKarakterekSzama = 0
        nZaroszovegbolKinyomtatottKarakterekSzama = 0
        nKinyomtatottTetelekSzama = 0
        nKinyomtatottAtvettTetelekSzama = 0
        nKinyomtatottHibaleiraskaraktreinekSzama = 0
        nKinyomtatottKezzelAtvettSorok = 0
        aRaforditasoktetelOszlopoai = Nothing
        dtPt_sz_bejelentetthiba_atvetttetelek = Nothing
        dtPt_v_sz_bejelentetthiba_raforditas = Nothing
    End Sub

    ''' <summary>
    ''' Draws one page. In order: header and copy label, the label block, the vehicle block (first
    ''' page only), the description, received items with blank rows, used items (Munkalap only),
    ''' template text, then signatures. When a long section reports it did not finish, HasMorePages
    ''' is set and control jumps to Lablec. The next page repeats the header and label block, then
    ''' runs the sections again with the stored counters.
    ''' </summary>
    Private Sub SzervizlapNyomtatasa_OldaltartalmanakNyomtatasa_Uj(ByRef sender As Object, ByRef e As System.Drawing.Printing.PrintPageEventArgs, ByRef cls As cls_printing)

        Dim aCimke() As cls_printing.str_CimkeAdattal
        Dim cHelper As String
        Dim cCimke_Megnevezes As String = ""
        Dim sz As Drawing.SizeF
        Dim n As Integer
        Dim dt As DataTable
        Dim nMargo As Double
        Dim nSor As Single
        Dim nVissza As Integer
        Dim dtPt_v_sz_bejelentetthiba_jarmu As DataTable
        Dim nUtolsoSor As Single
        Dim oCimkeMeret As Drawing.Size
        Dim l As Boolean


        Dim g As Drawing.Graphics = e.Graphics
        ' nTmargo is the running vertical position. Each block is drawn at it, and it is then
        ' advanced by the block's measured height.
        Dim nTmargo As Double = p.nTmargo 'Ez adja meg mennyivel beljebb kezdjem a post-ot

        ' The title and number column are chosen by type, and a setting decides whether the number
        ' is drawn as a barcode. The call's return value becomes the new vertical position.
        nTmargo = p.FejlecNyomtatasa(IIf(eSzervizLapTipus = SzervizlapTipus.Hibajegy, pt_dic.x("Hibafelvételi lap"), pt_dic.x("Munkalap")), dtPt_v_sz_bejelentetthiba.Rows(0)(IIf(eSzervizLapTipus = SzervizlapTipus.Hibajegy, "Hibajegy sorszáma", "Munkalap sorszáma")), g, -1, pt.BVal(pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_SzervizbenMunkalaponSorszamVonalkoddal")), True)
        ' The copy label is drawn 15 units above the position returned by the header call.
        If cUgyfelSajatPeldany <> "" Then p.SzovegNyomtatXY(cUgyfelSajatPeldany, p.fntAlapertelmezettKover, Brushes.Black, 0, nTmargo - 15, g)
        nTmargo = nTmargo + 10
        nOldal = nOldal + 1

        n = 3


        '------------------------------------------------------------------------------------------------
        '   Munkalap/hibajegy fejadatainak kiíratása
        '------------------------------------------------------------------------------------------------

        ReDim Preserve aCimke(0)
        ' The label array always starts with Kelt. Each later block grows the array by one with
        ' ReDim Preserve and fills the new last element.
        aCimke(UBound(aCimke)).cCimke = "Kelt"
        aCimke(UBound(aCimke)).cErtek = Format(dtPt_v_sz_bejelentetthiba.Rows(0)("Kelt"), "yyyy.MM.dd HH:mm")

        '------------------------------------------------------------------------------------------------
        '       Telepítés helyének címe és telefonszáma
        '------------------------------------------------------------------------------------------------
        If eSzervizLapTipus = SzervizlapTipus.Munkalap And pt.BVal(pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_SzervizbenMunkalapNeNyomtassonUgyfelAdatot")) Then
        Else
            ' The customer block is left out only for a Munkalap with the no-customer-data setting
            ' on; a Hibajegy always has it. Its value has several lines: name, postcode with town,
            ' address, and the phone number if it is not empty.
            ReDim Preserve aCimke(UBound(aCimke) + 1)
            aCimke(UBound(aCimke)).cCimke = "Számlázási név"
            cHelper = dtPt_v_sz_bejelentetthiba.Rows(0)("Számlázási név") & vbCrLf &
                           dtPt_v_sz_bejelentetthiba.Rows(0)("Számlázási irányítószám") & " " & dtPt_v_sz_bejelentetthiba.Rows(0)("Számlázási település") & vbCrLf &
                           dtPt_v_sz_bejelentetthiba.Rows(0)("Számlázási cím")

            If pt.Strim(dtPt_v_sz_bejelentetthiba.Rows(0)("Telefon")) <> "" Then cHelper = cHelper & vbCrLf & pt.Strim(dtPt_v_sz_bejelentetthiba.Rows(0)("Telefon"))
            aCimke(UBound(aCimke)).cErtek = cHelper
            ' The contact entry is added only when a name is present. Phone and e-mail are
            ' appended on their own lines only when they are not empty.
            If pt.Strim(dtPt_v_sz_bejelentetthiba.Rows(0)("Bejelentő neve")) <> "" Then
                ReDim Preserve aCimke(UBound(aCimke) + 1)
                aCimke(UBound(aCimke)).cCimke = "Bejelentő neve"
                aCimke(UBound(aCimke)).cErtek = pt.Strim(dtPt_v_sz_bejelentetthiba.Rows(0)("Bejelentő neve"))
                If pt.Strim(dtPt_v_sz_bejelentetthiba.Rows(0)("Bejelentő telefonszáma")) <> "" Then aCimke(UBound(aCimke)).cErtek = aCimke(UBound(aCimke)).cErtek & vbCrLf & pt.Strim(dtPt_v_sz_bejelentetthiba.Rows(0)("Bejelentő telefonszáma"))
                If pt.Strim(dtPt_v_sz_bejelentetthiba.Rows(0)("Bejelentő emailcíme")) <> "" Then aCimke(UBound(aCimke)).cErtek += vbCrLf & dtPt_v_sz_bejelentetthiba.Rows(0)("Bejelentő emailcíme")
            End If
        End If
        '------------------------------------------------------------------------------------------------
        '       Hibajegy/munkalap státusza
        '------------------------------------------------------------------------------------------------
        ReDim Preserve aCimke(UBound(aCimke) + 1)
        aCimke(UBound(aCimke)).cCimke = "Státusz"
        aCimke(UBound(aCimke)).cErtek = dtPt_v_sz_bejelentetthiba.Rows(0)("Szerviz státusz")
        '------------------------------------------------------------------------------------------------
        '       Hibajegy/munkalap határideje
        '------------------------------------------------------------------------------------------------
        If pt.Strim(dtPt_v_sz_bejelentetthiba.Rows(0)("Határidő")) <> "" Then
            ReDim Preserve aCimke(UBound(aCimke) + 1)
            aCimke(UBound(aCimke)).cCimke = "Határidő"
            ' The deadline is added only when its trimmed text is not empty, and it is formatted
            ' as a date without the time.
            aCimke(UBound(aCimke)).cErtek = pt.Strim(Format(dtPt_v_sz_bejelentetthiba.Rows(0)("Határidő"), "yyyy.MM.dd"))
        End If
        '------------------------------------------------------------------------------------------------
        '       Hibajegy szolg. várható összege
        '------------------------------------------------------------------------------------------------
        If dtPt_v_sz_bejelentetthiba.Rows(0)("Várható összeg") > 0 Then
            ' The expected amount is added only when it is positive. The format groups the digits
            ' with spaces, so 1234567 prints as "1 234 567".
            ReDim Preserve aCimke(UBound(aCimke) + 1)
            aCimke(UBound(aCimke)).cCimke = "Várható összeg"
            aCimke(UBound(aCimke)).cErtek = pt.Strim(Format(dtPt_v_sz_bejelentetthiba.Rows(0)("Várható összeg"), "### ### ### ##0"))
        End If

        '------------------------------------------------------------------------------------------------
        '       Pénznem
        '------------------------------------------------------------------------------------------------
        If pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_MunkalapokonFizetendoOsszegMegjelenitese") Or pt.Sval(dtPt_v_sz_bejelentetthiba.Rows(0)("Várható összeg")) > 0 Then
            ' Currency is shown when the payable-amount setting is on or an expected amount
            ' exists, so that any printed amount has its unit.
            ReDim Preserve aCimke(UBound(aCimke) + 1)
            aCimke(UBound(aCimke)).cCimke = "Pénznem"
            aCimke(UBound(aCimke)).cErtek = pt.Strim(dtPt_v_sz_bejelentetthiba.Rows(0)("Pénznem"), "")
        End If
        ' The default is no further pages. Each section that overflows sets this to True before
        ' jumping to the footer.
        e.HasMorePages = False
        nMargo = nTmargo
        ' The label count passed to the call is capped at 5; with 7 labels it receives 5. The
        ' block's height is added to the starting position saved in nMargo.
        oCimkeMeret = p.CimkeAdattalNyomtatasa(nTmargo, aCimke, g, Math.Min(UBound(aCimke) + 1, 5))
        nTmargo = nMargo + oCimkeMeret.Height

        '------------------------------------------------------------------------------------------------
        '       Ha van jármű nyomtatása így
        '------------------------------------------------------------------------------------------------
        dtPt_v_sz_bejelentetthiba_jarmu = pt.SQL.Sql2DataTable("SELECT * FROM pt_v_sz_bejelentetthiba_jarmu WHERE pt_sz_bejelentetthiba_id=" & dtPt_v_sz_bejelentetthiba.Rows(0)("id"))
        ' The vehicle query runs on every page, but the block is drawn only on page 1 and only
        ' when exactly one vehicle row exists. With 0 or 2 rows it is skipped.
        If nOldal = 1 And dtPt_v_sz_bejelentetthiba_jarmu.Rows.Count = 1 Then

            nMargo = nTmargo
            sz = p.SzovegNyomtatY("Jármű adatai:", p.fntAlapertelmezettNormalNagy, Brushes.Black, nTmargo, g)
            nTmargo = nMargo + sz.Height

            ' A non-empty plate shorter than 10 characters is drawn right-aligned in 32-point bold
            ' under its caption. nTmargo does not move in this branch, so the left-column rows
            ' that follow start beside the plate.
            If pt.Strim(dtPt_v_sz_bejelentetthiba_jarmu.Rows(0)("Rendszám")) <> "" And pt.Strim(dtPt_v_sz_bejelentetthiba_jarmu.Rows(0)("Rendszám")).Length < 10 Then
                '"Márteléges" rendszámnyomtatás
                nUtolsoSor = nTmargo
                sz = p.SzovegNyomtatY("Rendszám:", p.fntAlapertelmezettNormal, Brushes.Black, nTmargo, g, HorizontalAlignment.Right)
                nUtolsoSor = nUtolsoSor + sz.Height
                p.SzovegNyomtatY(dtPt_v_sz_bejelentetthiba_jarmu.Rows(0)("Rendszám"), New Font(p.fntAlapertelmezettNormalNagy.Name, 32, FontStyle.Bold), Brushes.Black, nUtolsoSor, g, HorizontalAlignment.Right)
            Else
                ' Longer or empty plates use the two-column layout instead: the caption in column
                ' 1 of 4, the value in column 2, each advancing nTmargo.
                nMargo = nTmargo
                sz = p.SzovegNyomtatY("Rendszám:", p.fntAlapertelmezettNormal, Brushes.Black, nTmargo, g, HorizontalAlignment.Left, 4, 1)
                nTmargo = nMargo + sz.Height
                nMargo = nTmargo
                sz = p.SzovegNyomtatY(pt.Strim(dtPt_v_sz_bejelentetthiba_jarmu.Rows(0)("Rendszám")), p.fntAlapertelmezettNormal, Brushes.Black, nTmargo, g, HorizontalAlignment.Left, 4, 2)
                nTmargo = nMargo + sz.Height
            End If


            ' Caption and value are drawn at the same height in columns 1 and 2 of 4, and only the
            ' value's height moves nTmargo down. This pattern repeats for each following field.
            p.SzovegNyomtatY("Kilóméteróra állása:", p.fntAlapertelmezettNormal, Brushes.Black, nTmargo, g, HorizontalAlignment.Left, 4, 1)
            nMargo = nTmargo
            sz = p.SzovegNyomtatY(pt.Strim(Format(dtPt_v_sz_bejelentetthiba_jarmu.Rows(0)("Kilóméteróra állása"), ""), "### ### ### ##0"), p.fntAlapertelmezettNormal, Brushes.Black, nTmargo, g, HorizontalAlignment.Left, 4, 2)
            nTmargo = nMargo + sz.Height

            '------------------------------------------------------------------------------------------------
            '       Ha kell akkor van hely a kocsiállásnak is
            '------------------------------------------------------------------------------------------------
            If pt.BVal(pt.EgyBeallitasVisszaolvasasaVezerloAlapjan("set_sql_chk_GepjarmuSzerviz_KilometeroraUtolagosMegadasa", 0)) Then
                ' When the setting is on, a caption for a handwritten checked reading is added,
                ' followed by an empty line as tall as the measured "X".
                nMargo = nTmargo
                sz = p.SzovegNyomtatY(" Ellenőrzőtt kilóméteróra állás:", p.fntAlapertelmezettNormal, Brushes.Black, nTmargo, g, HorizontalAlignment.Left, 4, 1)
                nTmargo = nMargo + sz.Height
                nMargo = nTmargo
                sz = p.SzovegMerese(g, "X", p.fntAlapertelmezettNormal)
                nTmargo = nMargo + sz.Height
            End If

            p.SzovegNyomtatY("Gyártmány/tipus:", p.fntAlapertelmezettNormal, Brushes.Black, nTmargo, g, HorizontalAlignment.Left, 4, 1)
            nMargo = nTmargo
            sz = p.SzovegNyomtatY(pt.Strim(dtPt_v_sz_bejelentetthiba_jarmu.Rows(0)("Gyártmány")) & "/" & pt.Strim(dtPt_v_sz_bejelentetthiba_jarmu.Rows(0)("Típus")), p.fntAlapertelmezettNormal, Brushes.Black, nTmargo, g, HorizontalAlignment.Left, 4, 2)
            nTmargo = nMargo + sz.Height

            p.SzovegNyomtatY("Évjárat:", p.fntAlapertelmezettNormal, Brushes.Black, nTmargo, g, HorizontalAlignment.Left, 4, 1)
            nMargo = nTmargo
            sz = p.SzovegNyomtatY(pt.Strim(dtPt_v_sz_bejelentetthiba_jarmu.Rows(0)("Évjárat")), p.fntAlapertelmezettNormal, Brushes.Black, nTmargo, g, HorizontalAlignment.Left, 4, 2)
            nTmargo = nMargo + sz.Height

            p.SzovegNyomtatY("Motorszám:", p.fntAlapertelmezettNormal, Brushes.Black, nTmargo, g, HorizontalAlignment.Left, 4, 1)
            nMargo = nTmargo
            sz = p.SzovegNyomtatY(pt.Strim(dtPt_v_sz_bejelentetthiba_jarmu.Rows(0)("Motorszám")), p.fntAlapertelmezettNormal, Brushes.Black, nTmargo, g, HorizontalAlignment.Left, 4, 2)
            nTmargo = nMargo + sz.Height

            p.SzovegNyomtatY("Alvázszám:", p.fntAlapertelmezettNormal, Brushes.Black, nTmargo, g, HorizontalAlignment.Left, 4, 1)
            nMargo = nTmargo
            sz = p.SzovegNyomtatY(pt.Strim(dtPt_v_sz_bejelentetthiba_jarmu.Rows(0)("Alvázszám")), p.fntAlapertelmezettNormal, Brushes.Black, nTmargo, g, HorizontalAlignment.Left, 4, 2)
            nTmargo = nMargo + sz.Height

            ' The two date rows are printed only when their source text is not empty, and are
            ' formatted as dates.
            If pt.Strim(dtPt_v_sz_bejelentetthiba_jarmu.Rows(0)("Műszaki érvényességi dátuma")) <> "" Then
                p.SzovegNyomtatY("Műszaki érvényességi dátuma:", p.fntAlapertelmezettNormal, Brushes.Black, nTmargo, g, HorizontalAlignment.Left, 4, 1)
                nMargo = nTmargo
                sz = p.SzovegNyomtatY(pt.Strim(Format(pt.Strim(dtPt_v_sz_bejelentetthiba_jarmu.Rows(0)("Műszaki érvényességi dátuma")), ""), "yyyy.MM.dd"), p.fntAlapertelmezettNormal, Brushes.Black, nTmargo, g, HorizontalAlignment.Left, 4, 2)
                nTmargo = nMargo + sz.Height
            End If
            If pt.Strim(dtPt_v_sz_bejelentetthiba_jarmu.Rows(0)("Forgalomba helyezés dátuma")) <> "" Then
                p.SzovegNyomtatY("Forgalomba helyezés dátuma:", p.fntAlapertelmezettNormal, Brushes.Black, nTmargo, g, HorizontalAlignment.Left, 4, 1)
                nMargo = nTmargo
                sz = p.SzovegNyomtatY(pt.Strim(Format(pt.Strim(dtPt_v_sz_bejelentetthiba_jarmu.Rows(0)("Forgalomba helyezés dátuma")), ""), "yyyy.MM.dd"), p.fntAlapertelmezettNormal, Brushes.Black, nTmargo, g, HorizontalAlignment.Left, 4, 2)
                nTmargo = nMargo + sz.Height
            End If


            ' The note row is printed only when its setting is on.
            If pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_GepjarmuSzerviz_GépjármuMegjegyzesMezoNyomtatasa") Then
                p.SzovegNyomtatY("Jármű megjegyzés:", p.fntAlapertelmezettNormal, Brushes.Black, nTmargo, g, HorizontalAlignment.Left, 4, 1)
                nMargo = nTmargo
                sz = p.SzovegNyomtatY(pt.Strim(Format(pt.Strim(dtPt_v_sz_bejelentetthiba_jarmu.Rows(0)("Jármű megjegyzés")), ""), "yyyy.MM.dd"), p.fntAlapertelmezettNormal, Brushes.Black, nTmargo, g, HorizontalAlignment.Left, 4, 2)
                nTmargo = nMargo + sz.Height
            End If
            '------------------------------------------------------------------------------------------------
            '       Üzemanyagszint nyomtatása
            '------------------------------------------------------------------------------------------------
            p.SzovegNyomtatY("Üzemanyagszint százalék", p.fntAlapertelmezettNormal, Brushes.Black, nTmargo, g, HorizontalAlignment.Left, 4, 1)
            nMargo = nTmargo
            sz = p.SzovegNyomtatY(pt.Strim(Format(dtPt_v_sz_bejelentetthiba_jarmu.Rows(0)("Üzemanyagszint százalék"), ""), "### ### ### ##0"), p.fntAlapertelmezettNormal, Brushes.Black, nTmargo, g, HorizontalAlignment.Left, 4, 2)
            nTmargo = nMargo + sz.Height


            ' A fixed gap of 10 units separates the vehicle block from the description.
            nTmargo = nTmargo + 10
        End If


        '------------------------------------------------------------------------------------------------
        '       Feljegyzés
        '------------------------------------------------------------------------------------------------

        nSor = nTmargo

        ' The description uses the normal font, or one 4 points larger when the emphasis setting
        ' is on.
        Dim fntHibaleirasfont As Font = New Font(p.fntAlapertelmezettNormal.Name, p.fntAlapertelmezettNormal.Size, FontStyle.Regular)
        If pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_SzervizLaponHibaLeirasaKiemeltMeretbenNyomtatva") Then
            fntHibaleirasfont = New Font(p.fntAlapertelmezettNormal.Name, p.fntAlapertelmezettNormal.Size + 4, FontStyle.Regular)
        End If
        ' The description can span several pages. When the call returns False, the page ends and
        ' the next page continues from nKinyomtatottHibaleiraskaraktreinekSzama.
        If Not p.HosszuSzovegKinyomtatva("Feljegyzés, hiba leírása:", pt.Strim(dtPt_v_sz_bejelentetthiba.Rows(0)("Feljegyzés, hiba leírása")), fntHibaleirasfont, Brushes.Black, nTmargo, g, HorizontalAlignment.Left, nKinyomtatottHibaleiraskaraktreinekSzama, 0) Then
            e.HasMorePages = True
            GoTo Lablec
        End If

        nTmargo = nTmargo + 10


        ' Received items always print on a Hibajegy. On a Munkalap they print only when the list
        ' setting is on.
        If eSzervizLapTipus = SzervizlapTipus.Hibajegy Or pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_SzervizbenMunkalapraAtvettTelekListajaNyomtatasa") Then

            '------------------------------------------------------------------------------------------------
            '       Átvett tételek kinyomtatása
            '------------------------------------------------------------------------------------------------
            If IsNothing(dtPt_sz_bejelentetthiba_atvetttetelek) Then
                '       Hibajegy/munkalapra átvett tételek lekérdezése
                cHelper = ""
                ' The SELECT list and the GROUP BY list are built side by side, so every
                ' non-summed column is grouped and quantities are summed per item. With both
                ' settings on, the query groups by name, article number, serial number, unit and
                ' note.
                cHelper = cHelper & "[Tétel megnevezés]"
                cCimke_Megnevezes = cCimke_Megnevezes & "[Tétel megnevezés]"
                If pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_CikkszamHasznalata") Then
                    cHelper = cHelper & ",[Cikkszám]"
                    cCimke_Megnevezes = cCimke_Megnevezes & ",[Cikkszám]"
                End If
                If pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_GyariSzamHasznalata") Then
                    cHelper = cHelper & ",[Gyári szám]"
                    cCimke_Megnevezes = cCimke_Megnevezes & ",[Gyári szám]"
                End If
                cHelper = cHelper & ",SUM([Mennyiség]) AS [Menny.]"
                cHelper = cHelper & ",[Mértékegység] AS [Egys.]"
                cCimke_Megnevezes = cCimke_Megnevezes & ",[Mértékegység]"
                cHelper = cHelper & ",[Megjegyzés átvett tételhez] "
                cCimke_Megnevezes = cCimke_Megnevezes & ",[Megjegyzés átvett tételhez] "

                ' Rows with a NULL quantity are left out. The trailing space in cHelper keeps it
                ' apart from FROM.
                dtPt_sz_bejelentetthiba_atvetttetelek = pt.SQL.Sql2DataTable("SELECT " & cHelper & "FROM pt_v_sz_bejelentetthiba_es_atvetttetelek WHERE pt_sz_bejelentetthiba_id=" & dtPt_v_sz_bejelentetthiba.Rows(0)("id") & " " &
                                                                                                                                                                "AND [Mennyiség] IS NOT NULL " &
                                                                                                                                                                "GROUP BY " & cCimke_Megnevezes & " " &
                                                                                                                                                                "ORDER BY [Tétel megnevezés]")
            End If
            ' The table resumes from nKinyomtatottAtvettTetelekSzama on later pages, and an
            ' overflow moves the rest to the next page.
            If Not p.HosszuTablazatNyomtatasa(pt_dic.x("Átvett tételek") & ":", dtPt_sz_bejelentetthiba_atvetttetelek, nTmargo, g, nKinyomtatottAtvettTetelekSzama, Nothing, Nothing, Nothing, Nothing) Then
                e.HasMorePages = True
                GoTo Lablec
            End If
            nTmargo = nTmargo + 10

            ' The configured count of blank rows for handwritten items; when it is 0 the whole
            ' blank-row part is skipped.
            If pt.Sval(pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_nud_SzervizHibajegyenEnnyiUresSorAtvettTetelekhez")) > 0 Then

                Dim fSorVastagsag As Integer
                ' Each blank row takes 20 units, and that height is used both for the room check
                ' and for advancing nTmargo.
                fSorVastagsag = 20
                'Üres tételsorok nyomtatása ha menne és ha üres akkor üres tételsorok fejlécének kinyomtatása
                If nKinyomtatottKezzelAtvettSorok = 0 And dtPt_sz_bejelentetthiba_atvetttetelek.Rows.Count = 0 Then
                    ' A caption is drawn only when no received items exist and no blank rows have
                    ' been drawn yet, and it moves to a new page when there is not enough room.
                    If 2 * nTmargo + fSorVastagsag > p.nAlsolablecFelsoSzele Then
                        e.HasMorePages = True
                        GoTo Lablec
                    End If

                    nMargo = nTmargo
                    sz = p.SzovegNyomtatY(pt_dic.x("Átvett tételek"), p.fntAlapertelmezettNormalNagy, Brushes.Black, nTmargo, g, HorizontalAlignment.Left, 1, 1)
                    ' The caption's height plus one row height is reserved before the first ruled
                    ' line.
                    nTmargo = nMargo + (sz.Height + fSorVastagsag)
                End If


                ' The loop continues from the first undrawn row up to the configured count. The
                ' counter is increased before each line, so the next page resumes right after the
                ' last drawn row. Example: with 10 rows and room for 6, page two draws rows 7 to
                ' 10.
                For nUresSor As Object = nKinyomtatottKezzelAtvettSorok + 1 To pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_nud_SzervizHibajegyenEnnyiUresSorAtvettTetelekhez") Step 1
                    If nTmargo + fSorVastagsag > p.nAlsolablecFelsoSzele Then
                        e.HasMorePages = True
                        GoTo Lablec
                    End If
                    nKinyomtatottKezzelAtvettSorok = nKinyomtatottKezzelAtvettSorok + 1
                    p.VonalatHuz(nTmargo, g, Pens.Gray)
                    nTmargo = nTmargo + fSorVastagsag
                Next
            End If
        End If

        '//////////////////////////////////////////////////////////
        '       Tételek kinyomtatásának beütemezése
        '//////////////////////////////////////////////////////////
        If eSzervizLapTipus = SzervizlapTipus.Munkalap Then
            ' Headers of the value columns: net only, or net and gross. They stay Nothing when
            ' amounts are hidden, and are passed to the table call.
            Dim aSzervizlaphozRaforditasokOszlopainakListajaAKovetkezoNyomtatasKorHozadek_FejlecmezokNevei() As String = Nothing
            Dim cTetelekApciot As String = ""
            Dim cTetelekOsszesitesGroupBySzoveg As String = ""
            If pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_MunkalapokonFizetendoOsszegMegjelenitese") Then
                ' Each value is the sum of unit price times quantity over the grouped charge rows.
                cTetelekApciot = ",SUM([Tétel nettó egységár]*[Mennyiség]) AS [Nettó érték] "
                aSzervizlaphozRaforditasokOszlopainakListajaAKovetkezoNyomtatasKorHozadek_FejlecmezokNevei = {"Nettó érték"}

                If pt.BVal(pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_MunkalapokonFizetendoOsszegMegjeleniteseBruttobanIs")) Then
                    cTetelekApciot &= ",SUM([Tétel bruttó egységár]*[Mennyiség]) AS [Bruttó érték] "
                    Array.Resize(aSzervizlaphozRaforditasokOszlopainakListajaAKovetkezoNyomtatasKorHozadek_FejlecmezokNevei, aSzervizlaphozRaforditasokOszlopainakListajaAKovetkezoNyomtatasKorHozadek_FejlecmezokNevei.Length + 1)
                    aSzervizlaphozRaforditasokOszlopainakListajaAKovetkezoNyomtatasKorHozadek_FejlecmezokNevei(aSzervizlaphozRaforditasokOszlopainakListajaAKovetkezoNyomtatasKorHozadek_FejlecmezokNevei.Length - 1) = "Bruttó érték"
                End If
            End If

            ' Only rows with a positive quantity are listed, grouped by name, article number, unit
            ' and note. MAX(id) orders each group by its newest row. Example: two rows of the same
            ' item with quantities 1 and 2 print as one line with 3.
            dt = pt.SQL.Sql2DataTable("SELECT " &
                                      "[Megnevezés],[Cikkszám],SUM([Mennyiség]) AS [Mennyiség],[Mértékegység] AS [Egység],[Munkalap tétel megjegyzés] AS [Megjegyzés]" & cTetelekApciot & ",MAX([id]) AS [id] " &
                                      "FROM pt_v_sz_bejelentetthiba_raforditas " &
                                      "WHERE pt_sz_bejelentetthiba_id=" & nPt_sz_bejelentetthiba_id & " AND [Mennyiség]>0 " &
                                      "GROUP BY [Megnevezés],[Cikkszám],[Mértékegység],[Munkalap tétel megjegyzés] " & cTetelekOsszesitesGroupBySzoveg & " " &
                                      "ORDER BY [id]")

            ' The table resumes from nKinyomtatottTetelekSzama, and when it overflows the page
            ' ends.
            If Not p.HosszuTablazatNyomtatasa(pt_dic.x("Felhasznált alkatrészek, szolgáltatások") & ":", dt, nTmargo, g, nKinyomtatottTetelekSzama, aRaforditasoktetelOszlopoai, p.fntAlapertelmezettNormal, Brushes.Black, aSzervizlaphozRaforditasokOszlopainakListajaAKovetkezoNyomtatasKorHozadek_FejlecmezokNevei) Then
                e.HasMorePages = True
                GoTo Lablec
            End If
            nTmargo = nTmargo + 10

        End If

        '------------------------------------------------------------------------------------------------
        '   Sablonszövegek
        '------------------------------------------------------------------------------------------------
        l = False
        ' Each type prints its own template text, which stops 100 units above the footer top. When
        ' the text contains "......", l is set and the signature block below is skipped.
        If eSzervizLapTipus = SzervizlapTipus.Hibajegy Then
            If pt.Strim(dtPt_v_sz_bejelentetthiba.Rows(0)("Hibafelvételilap sablonszövege")) <> "" Then
                If InStr(dtPt_v_sz_bejelentetthiba.Rows(0)("Hibafelvételilap sablonszövege"), "......") > 0 Then l = True
                If Not p.HosszuSzovegKinyomtatva("", dtPt_v_sz_bejelentetthiba.Rows(0)("Hibafelvételilap sablonszövege"), p.fntAlapertelmezettKicsi, Brushes.Black, nTmargo, g, HorizontalAlignment.Left, nZaroszovegbolKinyomtatottKarakterekSzama, p.nAlsolablecFelsoSzele - 100) Then
                    e.HasMorePages = True
                    GoTo Lablec
                End If
                nTmargo = nTmargo + 10
            End If
        End If


        If eSzervizLapTipus = SzervizlapTipus.Munkalap Then
            If pt.Strim(dtPt_v_sz_bejelentetthiba.Rows(0)("Munkalap sablonszövege")) <> "" Then
                If InStr(dtPt_v_sz_bejelentetthiba.Rows(0)("Munkalap sablonszövege"), "......") > 0 Then l = True
                If Not p.HosszuSzovegKinyomtatva("", dtPt_v_sz_bejelentetthiba.Rows(0)("Munkalap sablonszövege"), p.fntAlapertelmezettKicsi, Brushes.Black, nTmargo, g, HorizontalAlignment.Left, nZaroszovegbolKinyomtatottKarakterekSzama, p.nAlsolablecFelsoSzele - 100) Then
                    e.HasMorePages = True
                    GoTo Lablec
                End If
                nTmargo = nTmargo + 10
            End If
        End If
        ' Signatures print only when no dotted template was found and the current position is more
        ' than 50 units above the footer top. When there is not enough room, HasMorePages is set
        ' so they can go on the next page.
        If Not l Then


            If nTmargo < (p.nAlsolablecFelsoSzele - 50) Then
                '------------------------------------------------------------------------------------------------
                '       Aláírások nyomtatása
                '------------------------------------------------------------------------------------------------
                nVissza = p.nAlsolablecFelsoSzele - 50
                ' Both signature lines sit at a fixed height, 50 units above the footer top, in
                ' columns 1 and 2 of 2, with the captions directly below.
                nSor = nVissza
                sz = p.SzovegNyomtatY("............................", p.fntAlapertelmezettNormal, Brushes.Black, nVissza, g, HorizontalAlignment.Center, 2, 1)
                ' n holds the caption row's height; because n is an Integer, the value is rounded.
                n = nSor + sz.Height
                p.SzovegNyomtatY("Hibafelvevő", p.fntAlapertelmezettNormal, Brushes.Black, n, g, HorizontalAlignment.Center, 2, 1)
                p.SzovegNyomtatY("............................", p.fntAlapertelmezettNormal, Brushes.Black, nVissza, g, HorizontalAlignment.Center, 2, 2)
                p.SzovegNyomtatY("Hibabejelentő", p.fntAlapertelmezettNormal, Brushes.Black, n, g, HorizontalAlignment.Center, 2, 2)
            Else
                e.HasMorePages = True
            End If
        Else
            '   Ez van, hogy a nyomtatott helyett kézzel kell kitölteni a leírásból, ilyenkor a nyomtatás üres
        End If

' Every overflow jumps here, and the normal path also reaches it, so the footer is drawn on every
' page.
Lablec:
        p.LablecNyomtatasa(g, -1, 1, True)
    End Sub

    ''' <summary>
    ''' Prints a list of all charges of a ticket, warranty rows included, sorted by the first
    ''' selected column (the date). The work sheet number is read from Rows(0), so the ticket must
    ''' exist, and it is passed as the only label with the query to pt_print.Sql2Print.
    ''' </summary>
    Public Sub AnyagfelhasználásiLapNyomtatása(nPt_sz_bejelentetthiba_id As Int32)
        Dim dt As DataTable = pt.SQL.Sql2DataTable("SELECT [Munkalap sorszáma] FROM pt_v_sz_bejelentetthiba WHERE pt_sz_bejelentetthiba_id=" & nPt_sz_bejelentetthiba_id & " LIMIT 1")
        Dim cSQL As String
        Dim a() As cls_printing.str_CimkeAdattal

        cSQL = ""
        cSQL = cSQL & "SELECT "
        cSQL = cSQL & "[Ráfordítás kelt] AS [Kelt],[Garanciális tétel] AS [Garanciális],[Munkalap tételt felvette felhasználó] AS [Kiadta],[Tételt beépítette, munkát elvégezte] AS [Beépítette],[Cikkszám],[Megnevezés],[Mennyiség],[Mértékegység] AS [Me.] "
        cSQL = cSQL & "FROM pt_v_sz_bejelentetthiba_raforditas "
        cSQL = cSQL & "WHERE pt_sz_bejelentetthiba_id=" & nPt_sz_bejelentetthiba_id & " "
        cSQL = cSQL & "ORDER BY 1"

        ReDim a(0)
        a(0).cCimke = "Munkalap sorszáma"
        a(0).cErtek = dt.Rows(0)("Munkalap sorszáma")
        pt_print.Sql2Print(cSQL, "Anyagfelhasználási lap", a, "", Nothing, False, Nothing, Nothing, False, Nothing, 0, False, Nothing, "", Nothing, False, "")
    End Sub

    ''' <summary>
    ''' Passes the sheet's full issue and return history, newest first, with a window title to
    ''' pt.SqlMutat.
    ''' </summary>
    Public Sub MunkalapNaploMutat(nPt_sz_bejelentetthiba_id As Int32)
        Dim cSQL As String

        cSQL = "SELECT * FROM pt_v_sz_munkalap_tortenet WHERE [pt_sz_bejelentetthiba_id]=" & nPt_sz_bejelentetthiba_id & " ORDER BY [id] DESC"
        pt.SqlMutat(cSQL, "Munkalap történet - kiadás - visszavét - segítők", False, True, "", "", Nothing)
    End Sub

    ''' <summary>
    ''' Returns False and fills the reason text when the user still holds a sheet with no return
    ''' recorded, using the oldest such record, or is a helper without an end time. The holder check
    ''' runs first, so a user in both situations gets the holder message. Otherwise it returns True
    ''' and leaves the reason text as it was.
    ''' </summary>
    Function SzervizesFelhasznaloSzabad(nPt_t_felhasznalo_id As Int32, Optional ByRef cFoglaltsagSzovegesOka As String = "") As Boolean
        Dim dt As DataTable

        dt = pt.SQL.Sql2DataTable("SELECT [Munkalap sorszáma] FROM pt_v_sz_munkalap_tortenet WHERE [Átvevő pt_t_felhasznalo_id]=" & nPt_t_felhasznalo_id & " AND [Visszavétet rögzítette pt_t_felhasznalo_id]=0 ORDER BY [id] LIMIT 1")
        '------------------------------------------------------------------------------------------------
        '       Ha van foglaltság, azaz nincs visszaadva munkalap akkor itt meg lehet állapítani!
        '------------------------------------------------------------------------------------------------
        If dt.Rows.Count > 0 Then
            cFoglaltsagSzovegesOka = pt_dic.x("Még nincs vissza adva ez a munkalap:") & " " & dt.Rows(0)("Munkalap sorszáma")
            Return False
        Else
            '------------------------------------------------------------------------------------------------
            '       Ha valamelyik munkalapon segítő, de még nincs befejezve akkor itt meg lehet állapítani.
            '------------------------------------------------------------------------------------------------
            dt = pt.SQL.Sql2DataTable("SELECT * FROM pt_v_sz_munkalap_tortenet_segitok WHERE [pt_t_felhasznalo_id]=" & nPt_t_felhasznalo_id & " AND [Befejezés időpontja] IS NULL AND pt_sz_munkalap_tortenet_id<>0 LIMIT 1")
            If dt.Rows.Count > 0 Then
                cFoglaltsagSzovegesOka = pt_dic.x("Segítő ezen a munkalapon:") & " " & dt.Rows(0)("Munkalap sorszáma") & "."
                Return False
            Else
                Return True
            End If
        End If
    End Function


    Function MunkalapNincsKiadva(cMunkalapSorszama As String, Optional ByRef cHaKiadvaKinekSzoveg As String = "", Optional ByRef nPt_sz_munkalap_tortenet_id As Integer = 0) As Boolean
        Dim dt As DataTable

        ' A sheet counts as issued while any history row with this number has 0 as its returning
        ' user. The newest such row supplies the id and the receiver name.
        dt = pt.SQL.Sql2DataTable("SELECT * FROM pt_v_sz_munkalap_tortenet WHERE [Munkalap sorszáma]='" & pt.SqlT(cMunkalapSorszama) & "' AND [Visszavétet rögzítette pt_t_felhasznalo_id]=0 ORDER BY [id] DESC")
        If dt.Rows.Count > 0 Then
            nPt_sz_munkalap_tortenet_id = dt.Rows(0)("id")
            cHaKiadvaKinekSzoveg = pt_dic.x("Ez a munkalap már kiadva:") & " " & dt.Rows(0)("Átvevő név") & "."
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Runs in two phases. Phase one closes records left open since before today, using each
    ''' receiver's schedule end time. Phase two, run at most once per recorded day, issues the
    ''' auto-closed sheets again to the same receiver and helpers. Any runtime error jumps to HIBA
    ''' and is reported through pt.HibaUz.
    ''' </summary>
    Public Sub NemVisszaAdottMunkalapokVisszavetele_es_VisszavettMunkalapokVisszaadasa(Optional lForce As Boolean = False)
        Dim n As Integer
        Dim nPt_sz_munkalap_tortenet_id As Integer
        On Error GoTo HIBA

        ' Phase one runs when forced or when its setting is on.
        If lForce Or pt.BVal(pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_SzervizNemVisszaAdottMunkalapokVisszavetele")) Then
            '////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////
            '       NEM VISSZAADOTT MUNKALAPOK VISSZAVÉTELE
            '       A tegnappal bezárólag kiadott, vissza nem vett munkalapok visszavétele a beosztás befejezési időpontjával,
            '               a visszavételt rögzítő felhasználó 1-es lesz.
            '////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////
            Dim dtPt_sz_munkalap_tortenet As DataTable
            Dim cImhaVisszavetelidopontja As String
            Dim dt As DataTable
            Dim dtPt_sz_munkalap_tortenet_segitok As DataTable
            Dim cImhaVisszavetelidopontja_segito As String
            Dim dtPt_i_munkabeosztas_segito As DataTable
            pt.SQL.BeginTransaction("Nem visszahozott munkalapok automata visszavétele.")


            ' Selects open records issued at or before one day before now. This read is done
            ' before any statement is added to the transaction.
            dtPt_sz_munkalap_tortenet = pt.SQL.Sql2DataTable("SELECT * FROM pt_sz_munkalap_tortenet WHERE [Visszavétet rögzítette pt_t_felhasznalo_id]=0 AND [Kiadás időpontja]<='" & pt.SQL.SqlDatum(pt.Snow(True).AddDays(-1)) & "' ORDER BY [id]")
            For n = 0 To dtPt_sz_munkalap_tortenet.Rows.Count - 1
                ' The receiver's newest schedule row for the issue date supplies the end time.
                dt = pt.SQL.Sql2DataTableTranzakcioban("SELECT * FROM pt_i_munkabeosztas WHERE [pt_t_felhasznalo_id]=" & dtPt_sz_munkalap_tortenet.Rows(n)("Átvevő pt_t_felhasznalo_id") & " " &
                                                       "AND [Dátum]='" & pt.SQL.SqlDatum(dtPt_sz_munkalap_tortenet.Rows(n)("Kiadás időpontja")) & "' " &
                                                       "ORDER BY [id] DESC " &
                                                       "LIMIT 1")
                ' A record is closed only when exactly one schedule row exists; without a schedule
                ' it stays open.
                If dt.Rows.Count = 1 Then
                    ' The return time is the schedule date in yyyy.MM.dd form, then the end time,
                    ' then ":00". An end time of "16:30" gives "<date> 16:30:00".
                    cImhaVisszavetelidopontja = Format(dt.Rows(0)("Dátum"), "yyyy.MM.dd") & " " & dt.Rows(0)("Befejezés időpont") & ":00"
                    ' The record is marked as returned by user id 1 and flagged [Automatán
                    ' visszavett], which is how phase two finds it.
                    pt.SQL.Add2Transaction("UPDATE pt_sz_munkalap_tortenet SET [Visszavét időpontja]='" & cImhaVisszavetelidopontja & "',[Visszavétet rögzítette pt_t_felhasznalo_id]=1,[Automatán visszavett]=TRUE WHERE [id]=" & dtPt_sz_munkalap_tortenet.Rows(n)("id"))
                    '------------------------------------------------------------------------------------------------
                    '   A munkalapon még dolgozó segítők befejezési időpontjának beállítása
                    '------------------------------------------------------------------------------------------------
                    dtPt_sz_munkalap_tortenet_segitok = pt.SQL.Sql2DataTableTranzakcioban("SELECT * FROM pt_sz_munkalap_tortenet_segitok WHERE [pt_sz_munkalap_tortenet_id]=" & dtPt_sz_munkalap_tortenet.Rows(n)("id") & " " &
                                                                                          "AND [Befejezés időpontja] IS NULL " &
                                                                                          "ORDER BY [id]")
                    ' Helpers with no end time on this record are closed together with it.
                    For w As Integer = 0 To dtPt_sz_munkalap_tortenet_segitok.Rows.Count - 1
                        '------------------------------------------------------------------------------------------------
                        '   Van-e beosztása a segítőnek ezen a napon?
                        '------------------------------------------------------------------------------------------------
                        dtPt_i_munkabeosztas_segito = pt.SQL.Sql2DataTableTranzakcioban("SELECT * FROM pt_i_munkabeosztas WHERE [pt_t_felhasznalo_id]=" & dtPt_sz_munkalap_tortenet_segitok.Rows(w)("pt_t_felhasznalo_id") & " " &
                                                                                        "AND [Dátum]='" & pt.SQL.SqlDatum(dtPt_sz_munkalap_tortenet.Rows(n)("Kiadás időpontja")) & "'")
                        ' A helper with exactly one schedule row on the issue day gets that row's
                        ' date joined with the end time from dt. All other helpers get the
                        ' receiver's return time.
                        If dtPt_i_munkabeosztas_segito.Rows.Count = 1 Then
                            cImhaVisszavetelidopontja_segito = Format(dtPt_i_munkabeosztas_segito.Rows(0)("Dátum"), "yyyy.MM.dd") & " " & dt.Rows(0)("Befejezés időpont") & ":00"
                        Else
                            cImhaVisszavetelidopontja_segito = cImhaVisszavetelidopontja
                        End If

                        pt.SQL.Add2Transaction("UPDATE pt_sz_munkalap_tortenet_segitok SET [Befejezés időpontja]='" & cImhaVisszavetelidopontja_segito & "',[Automatán visszavett]=TRUE WHERE [id]=" & dtPt_sz_munkalap_tortenet_segitok.Rows(w)("id"))
                    Next

                End If
            Next
            ' All updates are committed together after every record has been processed.
            pt.SQL.EndTransaction()
        End If

        '////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////
        '       AUTOMATÁN VISSZAVETT MUNKALAPOK ISMÉTELT KIADÁSA
        '       Az automatán visszavett munkalapok a következő beosztott napon újra kiadásra kerülnek ugyanannak az átvevőnek
        '       és a segítőknek. Naponta egyszer fut, az utolsó futás napja a registry-be kerül.
        '////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////
        If pt.BVal(pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_SzervizNemVisszaAdottDeVisszavettMunkalapokAutKiadasa")) And pt.RegRead_AB("SzervizNemVisszaAdottDeVisszavettMunkalapokAutKiadasa_UtolsoFutasNapja", "") <> Format(pt.Snow, "yyyy.MM.dd") Then
            ' Phase two runs when its setting is on and the stored last-run day differs from
            ' today. Because the day is stored after the run, repeated calls on the same day do
            ' nothing.
            Dim d_First As Date = Nothing
            Dim dtPt_i_munkabeosztas As DataTable
            ' Looks up to 30 days ahead, today included, for the first date that has any schedule
            ' row.
            For n = 0 To 30
                dtPt_i_munkabeosztas = pt.SQL.Sql2DataTable("SELECT * FROM pt_i_munkabeosztas WHERE [Dátum]='" & pt.SQL.SqlDatum(pt.Snow.AddDays(n)) & "' LIMIT 1")
                If dtPt_i_munkabeosztas.Rows.Count > 0 Then
                    d_First = pt.Snow.AddDays(n)
                    Exit For
                End If
            Next
            If Not IsNothing(d_First) Then
                pt.SQL.BeginTransaction("Automatán visszavett munkalapok automata újra kiadása.")

                ' Auto-returned orders issued before that day, each only while it is the newest record of its
                ' work order, so one already issued again is not issued a second time.
                Dim dtPt_sz_munkalap_tortenet As DataTable = pt.SQL.Sql2DataTable("SELECT * FROM pt_sz_munkalap_tortenet t WHERE [Kiadás időpontja]<'" & pt.SQL.SqlDatum(d_First) & "' AND [Automatán visszavett]=TRUE AND [id]=(SELECT MAX(u.[id]) FROM pt_sz_munkalap_tortenet u WHERE u.[pt_sz_bejelentetthiba_id]=t.[pt_sz_bejelentetthiba_id]) ORDER BY [id]")
                Dim dt As DataTable
                For n = 0 To dtPt_sz_munkalap_tortenet.Rows.Count - 1
                    ' The receiver must have a schedule row for the current date, and its start
                    ' time becomes the new issue time. Receivers without one are skipped.
                    dt = pt.SQL.Sql2DataTableTranzakcioban("SELECT * FROM pt_i_munkabeosztas WHERE [Dátum]=CURRENT_DATE AND [pt_t_felhasznalo_id]=" & dtPt_sz_munkalap_tortenet.Rows(n)("Átvevő pt_t_felhasznalo_id") & " " &
                                                                                        "LIMIT 1")
                    If dt.Rows.Count = 1 Then
                        Dim cUjKiadasIdopontja As String = Format(pt.Snow, "yyyy.MM.dd") & " " & dt.Rows(0)("Kezdés időpont") & ":00"
                        ' A new history record is inserted with issuing user id 1, and
                        ' nPt_sz_munkalap_tortenet_id is passed with it. The helper inserts below
                        ' use that variable as their parent id.
                        pt.SQL.Add2Transaction("INSERT INTO pt_sz_munkalap_tortenet SET [pt_sz_bejelentetthiba_id]=" & dtPt_sz_munkalap_tortenet.Rows(n)("pt_sz_bejelentetthiba_id") & "," &
                                                                                       "[Kiadás időpontja]='" & cUjKiadasIdopontja & "'," &
                                                                                       "[Kiadást rögzítette pt_t_felhasznalo_id]=1," &
                                                                                       "[Átvevő pt_t_felhasznalo_id]=" & dtPt_sz_munkalap_tortenet.Rows(n)("Átvevő pt_t_felhasznalo_id"), nPt_sz_munkalap_tortenet_id)

                        ' Only helpers that were auto-closed on the old record are copied, and
                        ' each starts at the new issue time.
                        Dim dtPt_sz_munkalap_tortenet_segitok_ As DataTable = pt.SQL.Sql2DataTableTranzakcioban("SELECT * FROM pt_sz_munkalap_tortenet_segitok WHERE pt_sz_munkalap_tortenet_id=" & dtPt_sz_munkalap_tortenet.Rows(n)("id") & " " &
                                                                                                                "AND [Automatán visszavett]=TRUE")
                        For m As Integer = 0 To dtPt_sz_munkalap_tortenet_segitok_.Rows.Count - 1
                            pt.SQL.Add2Transaction("INSERT INTO pt_sz_munkalap_tortenet_segitok SET [pt_sz_munkalap_tortenet_id]=" & nPt_sz_munkalap_tortenet_id & "," &
                                                                                       "[pt_t_felhasznalo_id]=" & dtPt_sz_munkalap_tortenet_segitok_.Rows(m)("pt_t_felhasznalo_id") & "," &
                                                                                       "[Kezdés időpontja]='" & cUjKiadasIdopontja & "'")
                        Next
                    End If
                Next

                pt.SQL.EndTransaction()
            End If
            ' The day is recorded even when no sheet was issued again.
            pt.RegWrite_AB("SzervizNemVisszaAdottDeVisszavettMunkalapokAutKiadasa_UtolsoFutasNapja", Format(pt.Snow, "yyyy.MM.dd"))
        End If
        Exit Sub
HIBA:
        ' The error message names the routine, and Err.GetException passes the caught exception.
        pt.HibaUz("Hiba, a NemVisszaAdottMunkalapokVisszavetele_es_VisszavettMunkalapokVisszaadasa függvényben.", Err.GetException)
    End Sub

    ''' <summary>
    ''' Prints the work sheet's charges grouped by performer, then by date, with blank columns of 40
    ''' and 20 spaces for handwritten notes and signatures. The sheet number read from Rows(0) is
    ''' the only label, so the ticket must exist.
    ''' </summary>
    Public Sub MunkaigazoloLapNyomtatasa(nPt_sz_bejelentetthiba_id As Int32)
        Dim dt As DataTable = pt.SQL.Sql2DataTable("SELECT [Munkalap sorszáma] FROM pt_v_sz_bejelentetthiba WHERE pt_sz_bejelentetthiba_id=" & nPt_sz_bejelentetthiba_id & " LIMIT 1")
        Dim cSQL As String
        Dim a() As cls_printing.str_CimkeAdattal

        cSQL = ""
        cSQL = cSQL & "SELECT "
        cSQL = cSQL & "[Tételt beépítette, munkát elvégezte] AS [Beépítette],[Ráfordítás kelt] AS [Kelt],[Munkalap tételt felvette felhasználó] AS [Kiadta],[Cikkszám],[Megnevezés],[Mennyiség],[Mértékegység] AS [Me.],'" & pt.Repeat(" ", 40) & "' AS [Elvégzett művelet],'" & pt.Repeat(" ", 20) & "' AS [Aláírás] "
        cSQL = cSQL & "FROM pt_v_sz_bejelentetthiba_raforditas "
        cSQL = cSQL & "WHERE pt_sz_bejelentetthiba_id=" & nPt_sz_bejelentetthiba_id & " "
        cSQL = cSQL & "ORDER BY [Tételt beépítette, munkát elvégezte],[Ráfordítás kelt] "

        ReDim a(0)
        a(0).cCimke = "Munkalap sorszáma"
        a(0).cErtek = dt.Rows(0)("Munkalap sorszáma")
        pt_print.Sql2Print(cSQL, "Munkaigazoló lap", a, "", Nothing, True, Nothing, Nothing, False, Nothing, 0, True, Nothing, "", Nothing, False, "")
    End Sub

    ''' <summary>
    ''' Assigns the next work sheet number, counting within the current user's service (row 0 of
    ''' pt.dtPt_v_t_felhasznalo), not the ticket's. The highest stored number plus one is used; when
    ''' none exists, the service's configured first number is used. For example, a highest number of
    ''' 41 gives 42 and text of the form "&lt;year&gt;/M42". The statement is added inside the
    ''' transaction opened by SzervizlapNyomtatasa_Uj.
    ''' </summary>
    Public Sub MunkalapSorszamanakLetrehozasa(nPt_sz_bejelentetthiba_id As Int32)
        Dim dtPt_t_sz_szerviz As DataTable
        Dim dt As DataTable
        Dim nMunkalap_sorszáma As Integer

        dt = pt.SQL.Sql2DataTable("SELECT MAX([munkalap_sorszáma]) FROM pt_sz_bejelentetthiba WHERE pt_t_sz_szerviz_id=" & pt.Sval(pt.dtPt_v_t_felhasznalo.Rows(0)("pt_t_sz_szerviz_id")) & " ")
        If pt.Sval(dt.Rows(0)(0)) = 0 Then
            dtPt_t_sz_szerviz = pt.SQL.Sql2DataTable("SELECT * from pt_t_sz_szerviz where id=" & pt.Sval(pt.dtPt_v_t_felhasznalo.Rows(0)("pt_t_sz_szerviz_id")))
            nMunkalap_sorszáma = CInt(pt.Sval(dtPt_t_sz_szerviz.Rows(0)("Első munkalap sorszáma")))
        Else
            nMunkalap_sorszáma = dt.Rows(0)(0) + 1
        End If

        ' The WHERE clause also requires [munkalap_sorszáma]=0, so a ticket that already has a
        ' number keeps it.
        pt.SQL.Add2Transaction("UPDATE pt_sz_bejelentetthiba SET [munkalap_sorszáma]=" & nMunkalap_sorszáma & ",[Munkalap sorszáma]='" & Year(pt.Snow) & "/M" & nMunkalap_sorszáma & "' WHERE [id]=" & nPt_sz_bejelentetthiba_id & " AND [munkalap_sorszáma]=0")
    End Sub

End Module
