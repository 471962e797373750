' Browses service fault tickets: a set of filter controls is turned into one shared SQL WHERE
' fragment, cW, which FillGrid rebuilds and then reuses for the ticket grid, the notes grid, the
' received-items grid and the grids behind the other tabs. Loading is deferred to a one-shot timer
' started when the form becomes visible, and the lLoaded flag keeps the many change handlers from
' querying while combos are still being filled. Selecting a ticket row calls FillGrid with that
' ticket's id, which narrows the detail grids and tabs to that ticket without reloading the ticket
' list. Tab queries are rebuilt on tab change and skipped when their SQL text is unchanged.
Option Explicit On
Imports System.Data.SqlClient

Public Class frm_sz_AdatokBongeszese
    ''' <summary>
    ''' Gate for every refresh path: FillGrid and the summary-date handler exit while this is False,
    ''' so filter controls can be set programmatically without firing queries.
    ''' </summary>
    Dim lLoaded As Boolean = False
    ''' <summary>
    ''' WHERE fragment (without the WHERE keyword) last built by FillGrid; the tab handler and
    ''' Fillgrid_OsszesitesSzervizesre read it, so they follow whatever filters, including a single
    ''' ticket id, FillGrid applied last.
    ''' </summary>
    Dim cW As String = ""

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.Close()
    End Sub

    Private Sub frm_sz_BejelentettHibak_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub frm_sz_BejelentettHibak_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            ' The timer defers the data loading until after the form is shown; its Tick handler
            ' switches it off again, so each showing loads once.
            tmr_Load.Enabled = True
        End If
    End Sub

    Private Sub tmr_Load_Tick(sender As Object, e As EventArgs) Handles tmr_Load.Tick
        tmr_Load.Enabled = False

        pt.Dolgozom(Me, True)

        ' Index 1 of cmb_Rontott hides spoiled tickets by default (see the Select Case in
        ' FillGrid); lLoaded is still False here, so this change does not query yet.
        cmb_Rontott.SelectedIndex = 1

        NemVisszaAdottMunkalapokVisszavetele_es_VisszavettMunkalapokVisszaadasa(False)

        cmb_OsszesitesSzervizesreDatumMezo.SelectedIndex = 0


        TabControl1.SelectedTab = tp_HibajegyAlapadatok

        ' Each combo gets an extra "Összes" entry; FillGrid treats any selected value that Sval
        ' turns into 0 or less as no filter for that combo.
        pt.SQL.Sql2ComboBox("SELECT [Szerviz megnevezés], [id] FROM pt_t_sz_szerviz WHERE [Aktív]=TRUE ORDER BY [Szerviz megnevezés]", cmb_Szerviz, Nothing, True, "", "Összes")
        pt.SQL.Sql2ComboBox("SELECT [Név],[id] FROM pt_t_felhasznalo WHERE [Szervizes munkatárs]=TRUE ORDER BY [Név]", cmb_RaforditastVegezte, Nothing, True, "", "Összes")

        pt.SQl.Sql2ComboBox("SELECT [Hibajegycsoport megnevezés],[id] FROM pt_sz_hibajegycsoport WHERE [Aktív]=TRUE ORDER BY [Hibajegycsoport megnevezés]", cmb_HibaJegyCsoport, Nothing, True, "", "Összes")

        pt.SQl.Sql2CheckedListBox("SELECT [Tétel csoport],[id] FROM pt_t_tetel_csoport ORDER BY [Tétel csoport]", chklst_Tetelcsoport, True)


        ' When the logged-in user row carries a nonzero service id, the service combo is fixed to
        ' that service and disabled, so that user only ever sees that service's tickets.
        If Sval(pt.dtPt_v_t_felhasznalo.Rows(0)("pt_t_sz_szerviz_id")) = 0 Then
        Else
            cmb_Szerviz.SelectedValue = pt.dtPt_v_t_felhasznalo.Rows(0)("pt_t_sz_szerviz_id")
            cmb_Szerviz.Enabled = False
        End If
        pt.SQL.Sql2CheckedListBox("SELECT [Szerviz státusz],[id] FROM pt_t_sz_statusz ORDER BY [Sorrend],[Szerviz státusz]", chklst_SzervizStatusz, True)


        pt.FillUgyfelCombo(Usrcmb_Ugyfel, True, "", "")

        pt.Dolgozom(Me, False)

        chklst_SzervizStatusz.Focus()

        ' Set only after all combos and lists are filled, so the first real query happens in the
        ' FillGrid call below with every filter in its initial state.
        lLoaded = True

        ' The spoiled-row colour is kept on this label and read back by the grid formatting
        ' handlers, so changing it here recolours both grids.
        lbl_Rontott.BackColor = Color.MistyRose
        FillGrid()


    End Sub

    Private Sub chklst_SzervizStatusz_SelectedIndexChanged(sender As Object, e As EventArgs) Handles chklst_SzervizStatusz.SelectedIndexChanged

        FillGrid()

    End Sub
    ''' <summary>
    ''' Colours a ticket row by its text priority in either language (Kiemelt/High red, Alacsony/Low
    ''' blue) and paints spoiled rows with the label's background; it expects columns named
    ''' Fontosság and Rontott in the grid.
    ''' </summary>
    Sub Sorszinezese(sender As Object, e As DataGridViewCellFormattingEventArgs)


        Dim grd = DirectCast(sender, DataGridView)

        Dim Row As DataGridViewRow = grd.Rows(e.RowIndex)


        If Row.Cells("Fontosság").Value = "Kiemelt" Or Row.Cells("Fontosság").Value = "High" Then
            Row.DefaultCellStyle.ForeColor = Color.Red

        End If

        If Row.Cells("Fontosság").Value = "Alacsony" Or Row.Cells("Fontosság").Value = "Low" Then
            Row.DefaultCellStyle.ForeColor = Color.Blue

        End If

        If Row.Cells("Rontott").Value Then
            Row.DefaultCellStyle.BackColor = lbl_Rontott.BackColor
        End If


    End Sub


    ''' <summary>
    ''' Rebuilds the shared filter cW from the controls, then reloads the ticket grid, the notes and
    ''' received-items grids, and the current tab. With a nonzero id the ticket grid is left as it
    ''' is and cW is narrowed to that ticket, so only the detail grids change.
    ''' </summary>
    Public Sub FillGrid(Optional nPt_sz_bejelentetthiba_id As Integer = 0)

        If lLoaded = False Then Exit Sub

        Static cSql_Hibajegyek As String = ""

        Dim n As Integer
        Dim cSql As String = ""
        Dim cPotSql_Mezo As String = ""

        If pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_GepjarmuSzerviz", "") Then
            cPotSql_Mezo = JarmuMezok(True) ' zárjelben van benne a vessző az utolsó jármű-mezo után
        End If

        ' The optional vehicle fields are inserted right after the ticket group column; JarmuMezok
        ' supplies its own trailing comma, so the column list stays valid with or without them.
        cSql = cSql & "SELECT [Szerviz megnevezés],[Szerviz státusz],[Hibajegycsoport megnevezés]," & cPotSql_Mezo & "[Számlázási név],[Bejelentés időpontja],[Kelt],[Határidő],[Hibajegy sorszáma],[Munkalap sorszáma],[Fontosság],[Dedikált szervizes felhasználó],[Rontott], CASE WHEN [pt_doku_iktatas_id]=0 THEN 'Nem' ELSE 'Igen' END AS [Csatolt dokumentum],[Átvett tételek összesen] "
        cSql &= ",[Bejelentő neve],[Bejelentő emailcíme],[Bejelentő telefonszáma] "
        cSql &= ",[Javítás kész időpontja],[Javítással kapcsolatos feljegyzés],[Javította felhasználó] "
        cSql &= ",[id] "
        cSql &= "FROM pt_v_sz_bejelentetthiba "

        cW = ""
        ' cW was just emptied, so this adds nothing; each later condition uses the same pattern to
        ' put AND only between conditions.
        cW = cW & IIf(cW <> "", "AND ", "")
        cW &= Usr_DatumTolIg1.SqlBetween("Kelt", "")

        ' The status block always starts with id -1 so that checked statuses can be chained with
        ' OR; with nothing checked the block matches only status id -1. Because this block is
        ' always added, cW is never empty afterwards.
        cW &= IIf(cW <> "", "AND ", "") & "([pt_t_sz_statusz_id]=-1 "
        For n = 0 To chklst_SzervizStatusz.Items.Count - 1
            If chklst_SzervizStatusz.GetItemCheckState(n) = CheckState.Checked Then
                ' The Tag of the checked list box is indexed with the item position to get the
                ' status id placed in the condition.
                cW &= "OR [pt_t_sz_statusz_id]=" & chklst_SzervizStatusz.Tag(n) & " "
            End If
        Next
        cW &= ") "

        If Sval(Usrcmb_Ugyfel.SelectedValue) > 0 Then
            cW = cW & IIf(cW <> "", "AND ", "")
            cW = cW & "[pt_t_ugyfel_id]=" & Sval(Usrcmb_Ugyfel.SelectedValue) & " "
        End If

        If Sval(cmb_HibaJegyCsoport.SelectedValue) > 0 Then
            cW = cW & IIf(cW <> "", "AND ", "")
            cW = cW & "[pt_sz_hibajegycsoport_id]=" & cmb_HibaJegyCsoport.SelectedValue & " "
        End If

        If Sval(cmb_Szerviz.SelectedValue) > 0 Then
            cW = cW & IIf(cW <> "", "AND ", "")
            cW = cW & "pt_t_sz_szerviz_id=" & cmb_Szerviz.SelectedValue & " "
        End If

        ' Index 0 adds no condition, 1 keeps only non-spoiled tickets, 2 keeps only spoiled ones;
        ' any other index adds nothing.
        Select Case cmb_Rontott.SelectedIndex
            Case 0 ' Mind
            Case 1 'Ne mutasa 
                cW = cW & IIf(cW <> "", "AND ", "")
                cW = cW & "[Rontott]=FALSE "
            Case 2 'Csak a rontottakat mutasa
                cW = cW & IIf(cW <> "", "AND ", "")
                cW = cW & "[Rontott]=TRUE "
        End Select

        If cW <> "" Then cSql &= "WHERE " & cW
        cSql &= "ORDER BY [Kelt],[Bejelentés időpontja],[Határidő] "
        cSql_Hibajegyek = cSql

        pt.Dolgozom(Me, True)
        usrgrd_pt_v_sz_bejelentetthiba.lDatumotIdovelIrjaKi = True
        ' Id 0 means a full refresh of the ticket list; a row selection passes the row's id, and
        ' the id condition is appended to cW instead, where it stays until the next FillGrid call
        ' rebuilds cW.
        If nPt_sz_bejelentetthiba_id = 0 Then
            usrgrd_pt_v_sz_bejelentetthiba.Adatfeltoltes(cSql, Nothing, "", Nothing, Nothing, "", "", "", "", False)
        Else
            cW = cW & IIf(cW <> "", "AND ", "") & "[pt_sz_bejelentetthiba_id]=" & nPt_sz_bejelentetthiba_id & " "
        End If

        cSql = ""
        cSql &= "SELECT [Szerviz megnevezés],[Hibajegy sorszáma],[Munkalap sorszáma],[Feljegyzés kelt],[Feljegyzés],[Feljegyzést készítette],[Dedikált szervizes felhasználó],[Szerviz státusz] "
        cSql &= "FROM pt_v_sz_bejelentetthiba_statusz_naplo "
        ' Uses the same cW as the ticket list, so the notes shown belong to the listed tickets, or
        ' to the single selected ticket after a row selection.
        If cW <> "" Then cSql &= "WHERE " & cW
        cSql &= "ORDER BY 1"
        Usrgrd_Feljegyzesek.Adatfeltoltes(cSql, Nothing, "", Nothing, Nothing, "", "", "", "", False)

        cSql = ""
        cSql &= "SELECT [Szerviz megnevezés],[Hibajegy sorszáma],[Munkalap sorszáma],[Kelt], "
        cSql &= "[Gyári szám],[Mennyiség],[Mértékegység],[Megjegyzés átvett tételhez],[Tétel megnevezés] "
        cSql &= "FROM pt_v_sz_bejelentetthiba_es_atvetttetelek "
        cSql &= "WHERE [Mennyiség]>0 " ' Ahol 0 az mennyiség, az annak tekinthető hogy a rekord logikailag nem létezik
        ' Joined with AND because this query already has its own WHERE for the quantity rule.
        If cW <> "" Then cSql &= "AND " & cW

        cSql &= "ORDER BY 1"
        usrgrd_AtvettTetelek.Adatfeltoltes(cSql, Nothing, "", Nothing, Nothing, "", "", "", "", False)

        ' Refreshes the currently visible tab with the new cW; the tab grids are not loaded
        ' otherwise until the user switches tabs.
        TabControl1_SelectedIndexChanged(Me, System.EventArgs.Empty)

        pt.Dolgozom(Me, False)
    End Sub

    Private Sub lnk_SzervizKijelolesForditva_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_SzervizKijelolesForditva.LinkClicked

        Dim n As Integer

        lLoaded = False

        For n = 0 To chklst_SzervizStatusz.Items.Count - 1
            chklst_SzervizStatusz.SetItemCheckState(n, IIf(chklst_SzervizStatusz.GetItemCheckState(n) = CheckState.Checked, CheckState.Unchecked, CheckState.Checked))
        Next

        lLoaded = True

        FillGrid()

    End Sub

    Private Sub cmb_DatumSzerint_SelectedIndexChanged(sender As Object, e As EventArgs)

        FillGrid()

    End Sub

    Private Sub cmb_Fontossag_SelectedIndexChanged(sender As Object, e As EventArgs)

        FillGrid()

    End Sub

    Private Sub dtp_Ig_CloseUp(sender As Object, e As EventArgs)

        FillGrid()

    End Sub

    Private Sub dtp_Ig_LostFocus(sender As Object, e As EventArgs)

        FillGrid()

    End Sub

    Private Sub dtp_Tol_CloseUp(sender As Object, e As EventArgs)

        FillGrid()

    End Sub

    Private Sub dtp_Tol_LostFocus(sender As Object, e As EventArgs)

        FillGrid()

    End Sub

    Private Sub cmb_Ugyfel_SelectedIndexChanged(sender As Object, e As EventArgs)

        FillGrid()

    End Sub

    Private Sub chk_NeLegyenDatumSzures_CheckedChanged(sender As Object, e As EventArgs)

        FillGrid()

    End Sub

    Private Sub cmb_MunkalapStatusz_SelectedIndexChanged(sender As Object, e As EventArgs)

        FillGrid()

    End Sub
    ''' <summary>
    ''' Enables the attachments button only on the first tab, then loads the grid of whichever tab
    ''' is selected. The expense and non-invoiced queries reuse cW and are cached in Static strings,
    ''' so switching back to a tab with unchanged filters does not requery.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
        Static cSql_Raforditas As String = ""
        Static CSqlNemKiszamlazottTetelek As String = ""
        Dim cSql As String

        If TabControl1.SelectedIndex = 0 Then
            cmd_CsatoltFileok.Enabled = True
        Else
            cmd_CsatoltFileok.Enabled = False
        End If

        If TabControl1.SelectedTab.Text = tp_Raforditasok.Text Then
            pt.Dolgozom(Me, True)
            cSql = ""
            cSql &= "SELECT [Szerviz megnevezés],[Hibajegy sorszáma],[Munkalap sorszáma],[Bizonylat sorszám],[Bizonylat kelt],[Kelt],[Rontott], "
            cSql = cSql & "[Ráfordítás kelt],[Beépített tétel egyedi azonosítója],[Megnevezés]," & OpcionalisTetelMezok("", "", "", "", True) & "[Mennyiség],[Mértékegység],[Tétel nettó egységár],[Tétel nettó érték],[Pénznem],[Bizonylat sorszám],[Tömb elnevezése],[Tételt beépítette, munkát elvégezte] AS [Tételt beépítette],[Munkalap tételt felvette felhasználó],[Munkalap tétel megjegyzés],"
            If pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_GepjarmuSzerviz", "") Then
                cSql &= "[Rendszám],"
                cSql &= "[Gyártmány],"
                cSql &= "[Típus],"
                cSql &= "[Motorszám],"
                cSql &= "[Alvázszám],"
                cSql &= "[Forgalmi engedély száma],"
            End If
            cSql &= "[Garanciális tétel] "
            cSql &= "FROM pt_v_sz_bejelentetthiba_raforditas "
            cSql = cSql & "WHERE [Mennyiség]>0 " ' Ahol 0 az mennyiség, az annak tekinthető hogy a rekord logikailag nem létezik
            ' Rows flagged tmp are left out of both expense lists.
            cSql = cSql & "AND [tmp]=false "

            ' Three-state warranty filter: Indeterminate adds no condition, Checked keeps only
            ' warranty items, Unchecked excludes them.
            If Not chk_Garancialis.CheckState = CheckState.Indeterminate Then
                cSql = cSql & "AND [Garanciális tétel]=" & IIf(chk_Garancialis.CheckState = CheckState.Checked, "TRUE", "FALSE") & " "
            End If

            If cW <> "" Then cSql = cSql & "AND " & cW 'ezzel jó ez esetben is, h chk_Garancialis.CheckState = CheckState.Indeterminate
            cSql = cSql & "ORDER BY 1"
            ' Compares against the last SQL sent to this grid; because cW may carry a ticket id,
            ' selecting another ticket changes the text and forces a reload.
            If cSql_Raforditas <> cSql Then
                cSql_Raforditas = cSql
                Usrgrd_Raforditasok.Adatfeltoltes(cSql, Nothing, "", Nothing, Nothing, "", "", "", "", False)
            End If
            pt.Dolgozom(Me, False)
        End If

        ' The work-sheet history tab filters only by the date range on its own issue-time column
        ' and ignores cW, so the status, customer and ticket filters do not apply here.
        If TabControl1.SelectedTab.Text = tp_MunkalapTortenet.Text Then

            pt.Dolgozom(Me, True)
            cSql = ""
            cSql &= "SELECT * FROM pt_v_sz_munkalap_tortenet "
            cSql &= "WHERE " & Usr_DatumTolIg1.SqlBetween("Kiadás időpontja", "") & " "
            cSql &= "ORDER BY [Kiadás időpontja]"
            UsrGrd_MunkalapTortenet.lDatumotIdovelIrjaKi = True
            UsrGrd_MunkalapTortenet.Adatfeltoltes(cSql, Nothing, "", Nothing, Nothing, "", "", "", "", False)
            pt.Dolgozom(Me, False)

        End If


        ' This tab is matched by Name while the others are matched by their Text.
        If TabControl1.SelectedTab.Name = tp_RaforditasOsszevonvaSzervizesre.Name Then
            Fillgrid_OsszesitesSzervizesre()
        End If


        If TabControl1.SelectedTab.Text = tp_NemKiszamlazottTetelek.Text Then
            pt.Dolgozom(Me, True)
            cSql = ""
            cSql &= "SELECT [Szerviz megnevezés],[Hibajegy sorszáma],[Munkalap sorszáma],[Bizonylat sorszám],[Bizonylat kelt],[Kelt],[Rontott], "
            cSql = cSql & "[Ráfordítás kelt],[Beépített tétel egyedi azonosítója],[Megnevezés]," & OpcionalisTetelMezok("", "", "", "", True) & "[Mennyiség],[Mértékegység],[Tétel nettó egységár],[Tétel nettó érték],[Pénznem],[Bizonylat sorszám],[Tömb elnevezése],[Tételt beépítette, munkát elvégezte] AS [Tételt beépítette],[Munkalap tételt felvette felhasználó],[Munkalap tétel megjegyzés], "
            If pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_GepjarmuSzerviz", "") Then
                cSql &= "[Rendszám],"
                cSql &= "[Gyártmány],"
                cSql &= "[Típus],"
                cSql &= "[Motorszám],"
                cSql &= "[Alvázszám],"
                cSql &= "[Forgalmi engedély száma],"
            End If
            cSql &= "[Garanciális tétel] "
            cSql &= "FROM pt_v_sz_bejelentetthiba_raforditas "
            cSql = cSql & "WHERE [Mennyiség]>0 " ' Ahol 0 az mennyiség, az annak tekinthető hogy a rekord logikailag nem létezik
            cSql = cSql & "AND [tmp]=false "

            ' Treats both NULL and an empty document number as not yet invoiced.
            cSql = cSql & "AND coalesce([Bizonylat sorszám],'')='' "


            If Not chk_Garancialis.CheckState = CheckState.Indeterminate Then
                cSql = cSql & "AND [Garanciális tétel]=" & IIf(chk_Garancialis.CheckState = CheckState.Checked, "TRUE", "FALSE") & " "
            End If

            If cW <> "" Then cSql = cSql & "AND " & cW 'ezzel jó ez esetben is, h chk_Garancialis.CheckState = CheckState.Indeterminate
            cSql = cSql & "ORDER BY 1"
            If CSqlNemKiszamlazottTetelek <> cSql Then
                CSqlNemKiszamlazottTetelek = cSql
                usrgrd_NemKiszamlazottTetelek.Adatfeltoltes(cSql, Nothing, "", Nothing, Nothing, "", "", "", "", False)
            End If
            pt.Dolgozom(Me, False)
        End If
    End Sub

    ''' <summary>
    ''' Aggregates expense quantities and net values per service, per performing user, per service
    ''' flag, unit and currency, using a copy of cW so the shared fragment is left unchanged.
    ''' </summary>
    Private Sub Fillgrid_OsszesitesSzervizesre()
        Dim cSql_Where As String = cW
        Dim cSql As String = ""
        cSql &= "SELECT [Szerviz megnevezés], [Tételt beépítette, munkát elvégezte] AS [Tételt beépítette munkát elvégezte],[Szolgáltatás],SUM([Mennyiség]) AS [Mennyiség],[Mértékegység],SUM([Tétel nettó érték]) AS [Tétel nettó érték],[Pénznem] "
        cSql &= "FROM pt_v_sz_bejelentetthiba_raforditas "

        ' Index 1 switches the date range from the ticket date to the expense date by textual
        ' replacement, so only occurrences written exactly as [Kelt] in cW are swapped.
        If cmb_OsszesitesSzervizesreDatumMezo.SelectedIndex = 1 Then
            cSql_Where = Replace(cSql_Where, "[Kelt]", "[Ráfordítás kelt]")
        End If
        ' cW always contains the status block, so the WHERE keyword never stands alone here.
        cSql &= "WHERE " & cSql_Where
        If Not chk_Szolgaltatas.CheckState = CheckState.Indeterminate Then
            cSql = cSql & "AND [Szolgáltatás]=" & IIf(chk_Szolgaltatas.CheckState = CheckState.Checked, "TRUE", "FALSE") & " "
        End If

        ' When "Összes" or no user is chosen, rows are still limited to those with a performing
        ' user id above 0.
        If cmb_RaforditastVegezte.SelectedValue > 0 Then
            cSql = cSql & "AND [Beépítette, elvégezte pt_t_felhasznalo_id]=" & Sval(cmb_RaforditastVegezte.SelectedValue) & " "
        Else
            cSql = cSql & "AND [Beépítette, elvégezte pt_t_felhasznalo_id]>0 "
        End If

        ' The item-group filter is added only when some groups are unchecked; the OR chain starts
        ' from the always-false 1=2, so with none checked the summary is empty, and with all
        ' checked no condition is added.
        If Not chklst_Tetelcsoport.CheckedItems.Count = chklst_Tetelcsoport.Items.Count Then
            cSql = cSql & "AND (1=2 "
            For n As Integer = 0 To chklst_Tetelcsoport.Items.Count - 1
                If chklst_Tetelcsoport.GetItemCheckState(n) = CheckState.Checked Then
                    cSql &= "OR [pt_t_tetel_csoport_id]=" & chklst_Tetelcsoport.Tag(n) & " "
                End If
            Next
            cSql = cSql & ") "
        End If

        cSql = cSql & "GROUP BY [Szerviz megnevezés], [Tételt beépítette, munkát elvégezte],[Szolgáltatás],[Mértékegység],[Pénznem] "

        UsrGrd_OsszesitettRaforditasSzervizesre.Adatfeltoltes(cSql, Nothing, "pt_sz_bejelentetthiba_raforditas", Nothing, Nothing, "", "", "", "", False)

    End Sub

    Private Sub cmd_CsatoltFileok_Click(sender As Object, e As EventArgs) Handles cmd_CsatoltFileok.Click

        ' Opens the attachments of the ticket currently selected in the main grid; the button is
        ' enabled only on the first tab.
        CsatoltFileokMutatasa(usrgrd_pt_v_sz_bejelentetthiba.GetID("id"), ErrorProvider1)

    End Sub

    Private Sub chk_Garancialis_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Garancialis.CheckedChanged
        FillGrid()
    End Sub

    Private Sub chk_Garancialis_Click(sender As Object, e As EventArgs) Handles chk_Garancialis.Click
        FillGrid()
    End Sub

    Private Sub mnu_HibafelveteliLapNyomtatasa_Click(sender As Object, e As EventArgs) Handles mnu_HibafelveteliLapNyomtatasa.Click
        pt_szerviz.SzervizlapNyomtatasa_Uj(usrgrd_pt_v_sz_bejelentetthiba.GetID("id"), SzervizlapTipus.Hibajegy, False)
    End Sub

    Private Sub AktuálisSzámlaTávnyomtatásaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AktuálisSzámlaTávnyomtatásaToolStripMenuItem.Click
        pt_szerviz.SzervizlapNyomtatasa_Uj(usrgrd_pt_v_sz_bejelentetthiba.GetID("id"), SzervizlapTipus.Munkalap, False)
    End Sub

    Private Sub cmd_Nyomtatasok_Click(sender As Object, e As EventArgs) Handles cmd_Nyomtatasok.Click
        pt_dic.Control_Fordit(cmnu_Nyomtatas)

        ' Opens the menu above the button with right edges aligned: for a 200-wide, 150-high menu
        ' and an 80-wide button the offset is (-120, -150), so the menu's bottom meets the
        ' button's top.
        cmnu_Nyomtatas.Show(cmd_Nyomtatasok, New Point(-1 * (cmnu_Nyomtatas.Width - cmd_Nyomtatasok.Width), -1 * cmnu_Nyomtatas.Height))

    End Sub

    Private Sub usrgrd_pt_v_sz_bejelentetthiba_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles usrgrd_pt_v_sz_bejelentetthiba.CellFormatting
        ' Header cells have a negative row index and have no data row to colour.
        If e.RowIndex < 0 Then Exit Sub
        Sorszinezese(sender, e)
    End Sub

    Private Sub usrgrd_pt_v_sz_bejelentetthiba_Click(sender As Object, e As EventArgs) Handles usrgrd_pt_v_sz_bejelentetthiba.Click

    End Sub

    Private Sub usrgrd_pt_v_sz_bejelentetthiba_EgySorKivalasztva() Handles usrgrd_pt_v_sz_bejelentetthiba.EgySorKivalasztva
        'EZ AKKOR FUT LE, HA A FELHASZNALÓ BELEKATTINTOTT A GRID EGY SOrába, vagy az indítás után az első sor kijelölődött automatikusan.
        FillGrid(usrgrd_pt_v_sz_bejelentetthiba.GetID("id"))
    End Sub

    Private Sub usrgrd_pt_v_sz_bejelentetthiba_Load(sender As Object, e As EventArgs) Handles usrgrd_pt_v_sz_bejelentetthiba.Load

    End Sub

    Private Sub Usrcmb_Ugyfel_Load(sender As Object, e As EventArgs) Handles Usrcmb_Ugyfel.Load


    End Sub

    Private Sub usrgrd_pt_v_sz_bejelentetthiba_LostFocus(sender As Object, e As EventArgs) Handles usrgrd_pt_v_sz_bejelentetthiba.LostFocus

    End Sub

    Private Sub usrgrd_pt_v_sz_bejelentetthiba_RowLeave() Handles usrgrd_pt_v_sz_bejelentetthiba.RowLeave

    End Sub

    Private Sub usrgrd_pt_v_sz_bejelentetthiba_SelectionChanged() Handles usrgrd_pt_v_sz_bejelentetthiba.SelectionChanged

        If lLoaded = False Then Exit Sub
    End Sub


    Private Sub cmd_TruckRepair_MercedesExport_Click(sender As Object, e As EventArgs) Handles cmd_TruckRepair_MercedesExport.Click

    End Sub

    Private Sub chk_Rontott_CheckedChanged(sender As Object, e As EventArgs)
        FillGrid()
    End Sub

    Private Sub Usrgrd_Raforditasok_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles Usrgrd_Raforditasok.CellFormatting
        If e.RowIndex < 0 Then
        Else
            Dim grd = DirectCast(sender, DataGridView)

            Dim Row As DataGridViewRow = grd.Rows(e.RowIndex)

            If Row.Cells("Rontott").Value Then
                Row.DefaultCellStyle.BackColor = lbl_Rontott.BackColor
            End If

            ' Checked after the spoiled check, so a row that is both spoiled and a warranty item
            ' ends up in the warranty colour.
            If Row.Cells("Garanciális tétel").Value Then
                Row.DefaultCellStyle.BackColor = chk_Garancialis.BackColor
            End If

        End If

    End Sub

    Private Sub Usrgrd_Raforditasok_Load(sender As Object, e As EventArgs) Handles Usrgrd_Raforditasok.Load

    End Sub

    Private Sub usrgrd_AtvettTetelek_Load(sender As Object, e As EventArgs) Handles usrgrd_AtvettTetelek.Load

    End Sub

    Private Sub Usrcmb_Ugyfel_SelectedValueChanged(sender As Object, e As EventArgs) Handles Usrcmb_Ugyfel.SelectedValueChanged
        FillGrid()
    End Sub

    Private Sub Usr_DatumTolIg1_Load(sender As Object, e As EventArgs) Handles Usr_DatumTolIg1.Load

    End Sub

    Private Sub Usr_DatumTolIg1_Valtoztatva() Handles Usr_DatumTolIg1.Valtoztatva
        FillGrid()
    End Sub

    Private Sub chk_Szolgaltatas_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Szolgaltatas.CheckedChanged
        FillGrid()
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_RaforditastVegezte.SelectedIndexChanged
        FillGrid()
    End Sub

    Private Sub chk_Tetelcsoport_SelectedIndexChanged(sender As Object, e As EventArgs) Handles chklst_Tetelcsoport.SelectedIndexChanged
        FillGrid()
    End Sub

    Private Sub lnk_TetelcsoportKijelolesForditva_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_TetelcsoportKijelolesForditva.LinkClicked
        Dim n As Integer

        ' lLoaded is cleared while the checks are flipped, so any FillGrid triggered during the
        ' loop exits early and only the single call at the end queries.
        lLoaded = False

        For n = 0 To chklst_Tetelcsoport.Items.Count - 1
            chklst_Tetelcsoport.SetItemCheckState(n, IIf(chklst_Tetelcsoport.GetItemCheckState(n) = CheckState.Checked, CheckState.Unchecked, CheckState.Checked))
        Next

        lLoaded = True

        FillGrid()

    End Sub

    Private Sub cmb_OsszesitesSzervizesreDatumMezo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_OsszesitesSzervizesreDatumMezo.SelectedIndexChanged
        ' The combo is given its initial index during loading; this guard stops that from running
        ' the summary query before the filters are ready.
        If Not lLoaded Then Exit Sub
        Fillgrid_OsszesitesSzervizesre()
    End Sub

    Private Sub cmb_HibaJegyCsoport_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_HibaJegyCsoport.SelectedIndexChanged
        FillGrid()
    End Sub

    Private Sub AnyagfelhasználásiLapNyomtatásaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AnyagfelhasználásiLapNyomtatásaToolStripMenuItem.Click
        Dim nPt_sz_bejelentetthiba_id As Integer = usrgrd_pt_v_sz_bejelentetthiba.GetID("id")
        ' Prints only when a ticket row is selected, that is when the grid returns a positive id.
        If nPt_sz_bejelentetthiba_id > 0 Then AnyagfelhasználásiLapNyomtatása(nPt_sz_bejelentetthiba_id)
    End Sub

    Private Sub MunkaigazolóLapNyomtatásaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MunkaigazolóLapNyomtatásaToolStripMenuItem.Click
        Dim nPt_sz_bejelentetthiba_id As Integer = usrgrd_pt_v_sz_bejelentetthiba.GetID("id")
        If nPt_sz_bejelentetthiba_id > 0 Then MunkaigazoloLapNyomtatasa(nPt_sz_bejelentetthiba_id)
    End Sub

    Private Sub cmb_Rontott_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_Rontott.SelectedIndexChanged
        FillGrid()
    End Sub
End Class
