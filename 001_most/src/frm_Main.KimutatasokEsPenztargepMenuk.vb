' Menu and toolbar handlers of the main form, each of which builds a child form and opens it
' through ShowForm with the main form as owner and the clicked item as sender. Report items create
' a chart-and-table form and pass Feltoltes a date column, drill-down columns, a source view,
' SELECT expressions, GROUP BY columns, a sort direction and a WHERE filter. Some reports call
' Feltoltes after ShowForm and others before it, and the top-10 reports set their row limit before
' filling. Maintenance items fill a generic table editor with input-element descriptors and a
' table name before showing it. The help search box keeps a placeholder text that is restored
' after each search or loss of focus.
Imports System.Runtime.InteropServices.Marshal

Partial Public Class frm_Main
    Inherits System.Windows.Forms.Form

    Private Sub DokumentumKitöltőSablonokToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DokumentumKitöltőSablonokToolStripMenuItem.Click

        Dim frm As New frm_t_DokumentumKitoltoSablonok
        ShowForm(frm, frm.ToolTip1, Me, sender, False, True)

    End Sub

    ''' <summary>
    ''' Ranks customers by the summed gross value of their invoice lines, highest first. The filter
    ''' keeps only rows of the invoice document type whose tmp and Érvénytelen flags are false and
    ''' whose Érvénytelenített számla reference is 0. Unlike the item ranking below, no row limit is
    ''' set here.
    ''' </summary>
    Private Sub LegjobbÜgyfelekToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LegjobbÜgyfelekToolStripMenuItem.Click
        Dim frm As New frm_x_GrafikonEsTablazat
        ShowForm(frm, frm.ToolTip1, Me, sender, False, True)
        frm.Feltoltes("Kelt", False, False,
                                {"[Tétel megnevezés]", "[Ügyfél ország]", "[Ügyfél település]"},
                       "pt_v_m_bizonylat_tetel",
                {"[Ügyfél neve]", "SUM([Tétel bruttó érték KV]) AS [Bruttó érték KV]"},
                {"[Ügyfél neve]"}, "DESC",
                "pt_x_bizonylattipus_id=" & eBizonylatTipusok.Szamla &
                " AND [tmp]=FALSE AND [Érvénytelen]=FALSE AND [Érvénytelenített számla pt_m_bizonylat_fej_id]=0 ", False)
    End Sub
    ''' <summary>
    ''' Ranks items by summed gross value, using the same invoice filter as the customer ranking.
    ''' </summary>
    Private Sub LegnagyobbÉrtékbenFogyóTételekToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LegnagyobbÉrtékbenFogyóTételekToolStripMenuItem.Click
        Dim frm As New frm_x_GrafikonEsTablazat
        ' The limit is set before Feltoltes, so it is already in place when the form is filled.
        frm.nSQL_LIMIT = 10
        frm.Feltoltes("Kelt", False, False,
                               {"[Tétel megnevezés]", "[Ügyfél ország]", "[Ügyfél település]"},
                               "pt_v_m_bizonylat_tetel",
                {"[Tétel megnevezés]", "SUM([Tétel bruttó érték KV]) AS [Bruttó érték KV]"},
                {"[Tétel megnevezés]"}, "DESC",
                "pt_x_bizonylattipus_id=" & eBizonylatTipusok.Szamla &
                " AND [tmp]=FALSE AND [Érvénytelen]=FALSE AND [Érvénytelenített számla pt_m_bizonylat_fej_id]=0 ", False)
        ShowForm(frm, frm.ToolTip1, Me, sender, False, True)
    End Sub
    ''' <summary>
    ''' COUNT(DISTINCT) on the document header id counts each invoice once per customer, so an
    ''' invoice with 3 lines adds 1, not 3.
    ''' </summary>
    Private Sub LeggyakrabbanVásárlóÜgyfelekToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LeggyakrabbanVásárlóÜgyfelekToolStripMenuItem.Click
        Dim frm As New frm_x_GrafikonEsTablazat
        frm.Feltoltes("Kelt", False, False,
                                {"[Tétel megnevezés]", "[Ügyfél ország]", "[Ügyfél település]"},
                       "pt_v_m_bizonylat_tetel",
                {"[Ügyfél neve]", "COUNT(DISTINCT [pt_m_bizonylat_fej_id]) AS [Számlák száma]"},
                {"[Ügyfél neve]"}, "DESC",
                "pt_x_bizonylattipus_id=" & eBizonylatTipusok.Szamla &
                " AND [tmp]=FALSE AND [Érvénytelen]=FALSE AND [Érvénytelenített számla pt_m_bizonylat_fej_id]=0 ", False)
        ShowForm(frm, frm.ToolTip1, Me, sender, False, True)
    End Sub
    ''' <summary>
    ''' COUNT(*) counts invoice lines rather than distinct invoices, so an item that appears on two
    ''' lines of one invoice adds 2 to its total.
    ''' </summary>
    Private Sub LegtöbbAlkalommalVásároltTételekToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LegtöbbAlkalommalVásároltTételekToolStripMenuItem.Click
        Dim frm As New frm_x_GrafikonEsTablazat
        frm.nSQL_LIMIT = 10
        frm.Feltoltes("Kelt", False, False,
                               {"[Tétel megnevezés]", "[Ügyfél ország]", "[Ügyfél település]"},
                               "pt_v_m_bizonylat_tetel",
                {"[Tétel megnevezés]", "COUNT(*) AS [Számlák száma]"},
                {"[Tétel megnevezés]"}, "DESC",
                "pt_x_bizonylattipus_id=" & eBizonylatTipusok.Szamla &
                " AND [tmp]=FALSE AND [Érvénytelen]=FALSE AND [Érvénytelenített számla pt_m_bizonylat_fej_id]=0 ", False)
        ShowForm(frm, frm.ToolTip1, Me, sender, False, True)

    End Sub

    ''' <summary>
    ''' Sums net value per invoice date with no sort direction given. The filter here checks only
    ''' the document type and tmp, not the Érvénytelen flag or the reference column used by the
    ''' ranking reports, so those rows are included.
    ''' </summary>
    Private Sub BevételekToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BevételekToolStripMenuItem.Click
        Dim frm As New frm_x_GrafikonEsTablazat
        ShowForm(frm, frm.ToolTip1, Me, sender, False, True)
        frm.Feltoltes("Kelt", True, True,
                       {"[Tétel megnevezés]", "[Ügyfél ország]", "[Ügyfél település]"},
               "pt_v_m_bizonylat_tetel",
        {"[Kelt]", "SUM([Tétel nettó érték KV]) AS [Nettó érték KV]"},
        {"[Kelt]"}, "",
        "pt_x_bizonylattipus_id=" & eBizonylatTipusok.Szamla & " AND [tmp]=FALSE ", False)
    End Sub
    Private Sub KiadásokToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KiadásokToolStripMenuItem.Click
        ' The report opens only when the incoming-invoice license option is present; otherwise the
        ' handler does nothing.
        If VanIlyenModul(eLicenszOpcio.Bejovo_szamlak, True) Then 'Bejövő számla
            Dim frm As New frm_x_GrafikonEsTablazat
            ShowForm(frm, frm.ToolTip1, Me, sender, False, True)
            ' With an empty filter every row of the incoming-invoice view is summed per date, and
            ' the only drill-down column is the customer name.
            frm.Feltoltes("Kelt", True, True, {"[Ügyfél neve]"},
            "pt_v_bejovoszamla_tetel",
        {"[Kelt]", "SUM([Bruttó érték KV]) AS [Bruttó érték KV]"},
        {"[Kelt]"}, "", "", False)
        End If
    End Sub
    Private Sub BevételÉsKiadásEgyüttToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BevételÉsKiadásEgyüttToolStripMenuItem.Click
        If VanIlyenModul(eLicenszOpcio.Bejovo_szamlak, True) Then 'Bejövő számla
            Dim frm As New frm_x_GrafikonEsTablazat
            ShowForm(frm, frm.ToolTip1, Me, sender, False, True)
            ' The empty drill-down array leaves nothing to break the chart down by. Profit is the
            ' difference of the two daily sums, for example 1000 revenue minus 400 expense gives
            ' 600.
            frm.Feltoltes("Kelt", True, False, {}, "pt_v_bevetel_es_kiadas",
        {"[Kelt]", "SUM([Bevétel nettó]) AS [Bevétel nettó]", "SUM([Kiadás nettó]) AS [Kiadás nettó]", "SUM([Bevétel nettó])-SUM([Kiadás nettó]) AS [Nyereség nettó]"},
        {"[Kelt]"}, "", "", False)
        End If
    End Sub
    ''' <summary>
    ''' This handler has no Handles clause in this file; it differs from the next one only in the
    ''' fifth ShowForm argument.
    ''' </summary>
    Private Sub BoltiEladásToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Dim frm As New frm_k_PultosEladasPenztargeppel
        ShowForm(frm, frm.ToolTip1, Me, sender, False, True)
    End Sub

    Private Sub PénztárgépesEladásToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Dim frm As New frm_k_PultosEladasPenztargeppel
        ShowForm(frm, frm.ToolTip1, Me, sender, True, True)

    End Sub

    ''' <summary>
    ''' Passes the menu item itself rather than sender, so the call is the same whether the click
    ''' comes from the menu or from the toolbar button that forwards to it.
    ''' </summary>
    Private Sub PénztárgépesEladásToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles PénztárgépesEladásToolStripMenuItem.Click
        Dim frm As New frm_k_PultosEladasPenztargeppel

        ShowForm(frm, frm.ToolTip1, Me, PénztárgépesEladásToolStripMenuItem, False, True)
    End Sub

    Private Sub NyugtaAlapjánSzámlaNyomtatásaToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles NyugtaAlapjánSzámlaNyomtatásaToolStripMenuItem.Click
        Dim frm As New frm_k_PultosEladasPenztargeppel_Nyugta2Szamla
        ShowForm(frm, frm.ToolTip1, Me, sender, True, True)
    End Sub

    Private Sub PénztárgépForgalomLekérdezéseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PénztárgépForgalomLekérdezéseToolStripMenuItem.Click
        ' This form gets Nothing instead of a tooltip component.
        ShowForm(New frm_pzt_ForgalomLekerdezes, Nothing, Me, sender, False, True)
    End Sub

    Private Sub NapiBevételToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NapiBevételToolStripMenuItem.Click
        Dim frm As New frm_x_GrafikonEsTablazat
        ShowForm(frm, frm.ToolTip1, Me, sender, False, True)
        ' Daily cash-register margin. The third SELECT element holds two comma-joined expressions
        ' in a single string. For a line with net unit price 500, purchase price 300 and quantity
        ' 2, the sale value is 1000, the purchase value 600 and the margin 400.
        frm.Feltoltes("Nyugta kelt", True, True,
                       {"[Tétel megnevezés]", "[Pénztárgép elnevezése]", "[Név]"},
               "pt_v_pzt_nyugta",
        {"[Nyugta kelt]", "SUM([Beszerzési nettó egységár KV]*[Mennyiség]) AS [Beszerzési nettó érték KV]", "SUM([Nettó egységár]*[Mennyiség]) AS [Eladási nettó érték], SUM([Nettó egységár]*[Mennyiség])-SUM([Beszerzési nettó egységár KV]*[Mennyiség]) AS [Nettó árrés KV]"},
        {"[Nyugta kelt]"}, "", "", False)
    End Sub


    Private Sub cmd_PénztárgépesEladásToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles cmd_PénztárgépesEladásToolStripMenuItem.Click
        ' Forwards to the menu item, so the toolbar button and the menu run the same handler.
        PénztárgépesEladásToolStripMenuItem.PerformClick()
    End Sub

    Private Sub TételekÉsSzolgáltatásokTörzsFrissítéseToolStripMenuItem_Click(sender As Object, e As EventArgs)
        TételekÉsSzolgáltatásokTörzsFrissítése()
    End Sub

    Sub TételekÉsSzolgáltatásokTörzsFrissítése()
    End Sub

    ''' <summary>
    ''' The URL is wrapped in literal double quotes so it reaches xdg-open as one argument.
    ''' </summary>
    Private Sub tsl_PtLogo_Click(sender As Object, e As EventArgs) Handles tsl_PtLogo.Click
        ' Monón (6.8) a Process.Start webcímmel akkor sem nyit böngészőt, ha van xdg-open: Linuxon az nyitja meg.
        If Environment.OSVersion.Platform = PlatformID.Unix Then Process.Start("xdg-open", """" & "https://zaldavik.example" & """") Else Process.Start("https://zaldavik.example")
    End Sub


    Private Sub SzinkronizálásAKözpontiSzerverrelToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub EDIRendelésekBeolvasásaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EDIRendelésekBeolvasásaToolStripMenuItem.Click

    End Sub

    Private Sub PTGSZLAAToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PTGSZLAAToolStripMenuItem.Click
        ' Combined message-box flags; any answer other than OK leaves before the demo check and
        ' before the form is created.
        If MsgBox("Felhívjuk szíves figyelmüket, hogy a 2014. december 31-ét követően kibocsátott számlák vonatkozásában 2015. január 1-től a havi adatszolgáltatási kötelezettség teljesítéséhez a PTGSZLAH adatlapot kell használni." & vbCrLf & vbCrLf &
                "Forrás: https://www.nav.gov.hu", vbOKCancel Or vbCritical Or vbQuestion, Me.Text) <> vbOK Then Exit Sub

        ' In demo mode the form is blocked unless Fejlesztes returns true.
        If lDemo And Not Fejlesztes() Then MsgBox("Demó üzemmódban ez a funkció nem használható!", vbExclamation, Me.Text) : Exit Sub
        ShowForm(New frm_F_NAV_Adatatadas_Szamlak, Nothing, Me, sender, True, True)
    End Sub


    ''' <summary>
    ''' Forwards to the menu item so its confirmation and demo checks also apply here.
    ''' </summary>
    Private Sub Button1_Click_17(sender As Object, e As EventArgs)
        PTGSZLAAToolStripMenuItem.PerformClick()
    End Sub


    Private Sub ÜgyfélKedvezményekTételÉsSzolgáltatásCsoportokraToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ÜgyfélKedvezményekTételÉsSzolgáltatásCsoportokraToolStripMenuItem.Click
        Dim frm As New frm_t_Torzskarbantarto
        With frm
            ' The same arg variable is reused for every element, so fields set for one element
            ' stay set for the next unless reassigned; the id element sets only cText and keeps
            ' the earlier values.
            Dim arg As frm_t_Torzskarbantarto.FormInputElem = Nothing
            .Usr_lbl_leiras.Szoveg = "Ügyfelekhez tartozó kedvezmények megadása tétel és szolgáltatás csoportokra."
            With arg
                .cText = "Számlázási név" : .cKontroll = eFormUsrCntrlTipus.ComboBox
                ' The query returns the display text first and the id second; cComboBox_SqlIdCel
                ' names the target id column.
                .cComboBox_SqlCommand = "SELECT [Számlázási név],[id] FROM pt_t_ugyfel ORDER BY [Számlázási név]"
                .cComboBox_ComboBoxStyle = ComboBoxStyle.DropDown
                .cTooltip = "Tétel vagy szolgáltatás csoport kiválasztása."
                .lKotelezo = True
                .cComboBox_SqlIdCel = "pt_t_ugyfel_id"
            End With : .AddFormInputElem(arg)
            With arg
                .cText = "Tétel csoport" : .cKontroll = eFormUsrCntrlTipus.ComboBox
                .cComboBox_SqlCommand = "SELECT [Tétel csoport],[id] FROM pt_t_tetel_csoport ORDER BY [Tétel csoport]"
                .cComboBox_ComboBoxStyle = ComboBoxStyle.DropDown
                .cComboBox_SqlIdCel = "pt_t_tetel_csoport_id"
                .cTooltip = "Tétel vagy szolgáltatás csoport kiválasztása amire a kedvezmény vonatkozik."
                .lKotelezo = True
            End With : .AddFormInputElem(arg)
            With arg
                ' Percentage from -100 to 100 with two decimals and a default of 0; per the
                ' tooltip, negative values are surcharges.
                .cText = "Kedvezmény" : .cKontroll = eFormUsrCntrlTipus.NumericUpDown
                .nNumericUpDown_DecimalPlaces = 2
                .nNumericUpDown_Min = -100
                .nNumericUpDown_Max = 100
                .nNumericUpDown_DefaultValue = 0
                .cTooltip = "Kedvezmény százalékban. A negatív érték felárat jelent."
                .lKotelezo = True
            End With : .AddFormInputElem(arg)
            With arg
                .cText = "id"
            End With : .AddFormInputElem(arg)
            ' The table name is set after all input elements are added and before the form is
            ' shown.
            .cSqlTableName = "pt_v_t_ugyfel_tetelcsoport_kedvezmeny"
            ShowForm(frm, .ToolTip1, Me, sender, False, True)
        End With
    End Sub

    Private Sub SzámlázóProgramÉsHázipénztárModulAlapvetőToolStripMenuItem_Click(sender As Object, e As EventArgs)
        ' Any error raised by Process.Start jumps to hiba, where HibaUz reports it with the
        ' captured exception; Exit Sub keeps the success path from falling into that handler.
        On Error GoTo hiba
        Process.Start("https://most.zaldavik.example/printpdf/book/export/html/398")
        Exit Sub
hiba:
        HibaUz("A dokumentum megjelenítése nem sikerült!", Err.GetException, False, False, False, "")
    End Sub

    Private Sub BizonylatokÖsszevonvaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BizonylatokÖsszevonvaToolStripMenuItem.Click
        ShowForm(New frm_M_Bizonylat_OsszevontLekerdezes, Nothing, Me, sender, False, True)
    End Sub

    Private Sub ÁtlagosKosárértékToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ÁtlagosKosárértékToolStripMenuItem.Click
        Dim frm As New frm_x_GrafikonEsTablazat
        ' NULLIF in the query turns a zero receipt count into NULL, so the division yields NULL
        ' instead of failing. For example, 3 receipts totalling 4500 give an average of 1500.
        ShowForm(frm, frm.ToolTip1, Me, sender, False, True)
        ' The gross value of each receipt date over the number of its receipts, in ascending date
        ' order. With no grouping columns there is nothing to break the chart down by.
        frm.Feltoltes("Nyugta kelt", True, True,
                       {},
               "pt_v_pzt_nyugta",
        {"[Nyugta kelt]", "SUM([Bruttó érték]) / NULLIF(COUNT(DISTINCT [Nyugta sorszám]), 0) AS [Bruttó érték átlag]"},
        {"[Nyugta kelt]"}, "ASC", "", False)
    End Sub

    ''' <summary>
    ''' Each correction text is limited to 50 characters, is required and must be unique.
    ''' </summary>
    Private Sub RaktárKészletKorrekcióOkokToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RaktárKészletKorrekcióOkokToolStripMenuItem.Click
        Dim frm As New frm_t_Torzskarbantarto
        With frm
            Dim arg As frm_t_Torzskarbantarto.FormInputElem = Nothing
            .Usr_lbl_leiras.Szoveg = "Raktár készletének módosításának lehetséges okai."
            With arg
                .cText = "Korrekció megjegyzés" : .cKontroll = eFormUsrCntrlTipus.TextBox
                .nTextBox_Maxlength = 50
                .cTooltip = "Készlet módosításának lehetséges okai."
                .lKotelezo = True : .lEgyediErtek = True
                .lNyelvekEngedve = False
            End With : .AddFormInputElem(arg)
            ' The checkbox element reuses arg, so the length limit and required flag set for the
            ' text box are still present in it.
            With arg
                .cText = "Alapértelmezett" : .cKontroll = eFormUsrCntrlTipus.CheckBox
            End With : .AddFormInputElem(arg)
            With arg
                .cText = "id"
            End With : .AddFormInputElem(arg)
            .cSqlTableName = "pt_t_raktarak_leltarkorrekcio_megjegyzes"
            ShowForm(frm, .ToolTip1, Me, sender, False, True)
        End With
    End Sub
    Private Sub txt_KeresesSugoban_Click(sender As Object, e As EventArgs) Handles txt_fix_KeresesSugoban.Click
        ' Selecting the placeholder on click lets the first keystroke replace it.
        If txt_fix_KeresesSugoban.Text = "Keresés a súgóban..." Then txt_fix_KeresesSugoban.SelectAll()
    End Sub

    Private Sub txt_KeresesSugoban_KeyUp(sender As Object, e As KeyEventArgs) Handles txt_fix_KeresesSugoban.KeyUp
        ' Only Enter starts a search; all other keys leave the text as typed.
        If e.KeyCode <> Keys.Enter Then Exit Sub
        ' Split with no delimiter splits on spaces. Consecutive spaces give empty entries, which
        ' are kept, so the original spacing survives the rejoin.
        Dim s As String() = Split(txt_fix_KeresesSugoban.Text)
        Dim kerstr As String = ""
        Dim megj As String = ""
        For i = 0 To UBound(s)
            kerstr &= s(i)
            megj &= s(i)
            If i < UBound(s) Then kerstr &= "+" : megj &= " "
        Next
        ' The words are rejoined with single spaces and escaped as one data string. For example,
        ' "áfa kulcs" becomes "%C3%A1fa%20kulcs".
        ' Monón (6.8) a Process.Start webcímmel akkor sem nyit böngészőt, ha van xdg-open: Linuxon az nyitja meg.
        If Environment.OSVersion.Platform = PlatformID.Unix Then Process.Start("xdg-open", """" & "https://most.zaldavik.example/docs/?search=" & Uri.EscapeDataString(megj) & """") Else Process.Start("https://most.zaldavik.example/docs/?search=" & Uri.EscapeDataString(megj))
        ' After the browser is launched the box returns to its placeholder, with nothing selected.
        txt_fix_KeresesSugoban.Text = "Keresés a súgóban..." : txt_fix_KeresesSugoban.DeselectAll()
    End Sub

    Private Sub txt_KeresesSugoban_LostFocus(sender As Object, e As EventArgs) Handles txt_fix_KeresesSugoban.LostFocus
        ' Leaving the box discards any unsent text and shows the placeholder again.
        txt_fix_KeresesSugoban.Text = "Keresés a súgóban..." : txt_fix_KeresesSugoban.DeselectAll()
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles cmd_fix_EgyediToolbarBeallitasa.Click
        Dim frm As New frm_x_Menubartestreszabasa
        ' ShowForm returns the dialog result; the custom toolbar buttons are rebuilt only when the
        ' dialog closes with OK.
        Dim eredmeny As DialogResult = ShowForm(frm, frm.ToolTip1, Me, sender, True, True)
        If eredmeny = DialogResult.OK Then ToolbarIni_EgyediGombok()
    End Sub
End Class
