' A form that lists document line items of document type 3 for a date range, with quantities, net
' and gross values, and margins against last and average purchase prices. A one-shot timer fills
' the filter controls after the form is shown, then unlocks FillGrid. FillGrid builds the WHERE
' clause in cWHERE and the SUM list in cSQLS, and every filter change calls it again. The summary
' tabs reuse those two fields when selected, so they reflect the filters FillGrid last built. A
' confirmation plus a progress dialog run the purchase-price recalculation through the dialog's
' Dolgozz event.
Imports Devart.Data.PostgreSql
Public Class frm_l_ELAB

    Private Sub cmd_Megsem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Megsem.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' The handler runs on every change of visibility, so each time the form is shown again the
    ''' timer is re-armed and loading repeats.
    ''' </summary>
    Private Sub frm_l_ELAB_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            tmr_Load.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' The timer turns itself off first so the load runs once per showing. The filter controls are
    ''' filled while lLoaded is still False, so their change events reach FillGrid and return at
    ''' once; the single real load is the FillGrid call at the end.
    ''' </summary>
    Private Sub tmr_Load_Tick(sender As Object, e As EventArgs) Handles tmr_Load.Tick
        tmr_Load.Enabled = False
        pt.Dolgozom(Me, True)
        cmb_TetelekVagySzolgaltatasok.SelectedIndex = 0
        pt.FillUgyfelCombo(UsrCmb_Ugyfel, True, "", "")
        UsrCmb_TetelCsoport.Ini({"Tétel csoport", "id"}, "pt_t_tetel_csoport", "", "Tétel csoport", True, False, False)
        pt.TetelKivalasztoIni(UsrCmb_Tetel, True, 0, False, False, 0, 1D, False, False, 0)
        ' FillGrid filters on currency only when SelectedIndex is above 0, so the first entry of
        ' this combo means no currency filter.
        pt.SQL.Sql2ComboBox("SELECT DISTINCT [Pénznem],0 FROM pt_t_penznemekesbankszamlak ORDER BY [Pénznem]", cmb_Penznem, Nothing, True, "", "Összes")
        lLoaded = True
        FillGrid()
    End Sub

    ''' <summary>
    ''' Stays False until tmr_Load_Tick has filled every filter control; FillGrid does nothing
    ''' before that.
    ''' </summary>
    Private lLoaded As Boolean = False

    Private Sub chk_HibasSorokMegjelenitese_CheckedChanged(sender As Object, e As EventArgs) Handles chk_HibasSorokMegjelenitese.CheckedChanged
        FillGrid()
    End Sub

    ''' <summary>
    ''' One dialog instance is kept for the form's lifetime; the recalculation handler is attached
    ''' to it only for the length of each ShowDialog call.
    ''' </summary>
    Private frmD As New frm_X_Dolgozom

    ''' <summary>
    ''' Both strings are written by FillGrid and read by the summary-tab fillers, which append their
    ''' own SELECT, FROM and GROUP BY around them.
    ''' </summary>
    Private cWHERE As String = ""
    Private cSQLS As String = ""
    Sub FillGrid()
        If Not lLoaded Then Exit Sub
        pt.Dolgozom(Me, True)

        ' The last SUM ends with a space and no comma, because callers put FROM directly after
        ' cSQLS.
        cSQLS = ""
        cSQLS &= "SUM([Mennyiség]) AS [Mennyiség],"
        cSQLS &= "SUM([Tétel nettó érték]) AS [Tétel nettó érték],"
        cSQLS &= "SUM([Tétel bruttó érték]) AS [Tétel bruttó érték],"

        cSQLS &= "SUM([Tétel nettó érték KV]) AS [Tétel nettó érték KV],"
        cSQLS &= "SUM([Tétel bruttó érték KV]) AS [Tétel bruttó érték KV],"
        cSQLS &= "SUM([Árrés beszerzési átlaghoz nettó KV]) AS [Árrés beszerzési átlaghoz nettó KV],"
        cSQLS &= "SUM([Árrés beszerzési átlaghoz bruttó KV]) AS [Árrés beszerzési átlaghoz bruttó KV],"

        cSQLS &= "SUM([Árrés utolsó beszerzéshez nettó KV]) AS [Árrés utolsó beszerzéshez nettó KV],"
        cSQLS &= "SUM([Árrés utolsó beszerzéshez bruttó KV]) AS [Árrés utolsó beszerzéshez bruttó KV],"

        cSQLS &= "SUM([Árrés utolsó beszerzéshez nettó érték KV]) AS [Árrés utolsó beszerzéshez nettó érték KV],"
        cSQLS &= "SUM([Árrés utolsó beszerzéshez bruttó érték KV]) AS [Árrés utolsó beszerzéshez bruttó érték KV] "


        Dim cSQL As String = ""
        cSQL = ""
        ' pt_t_tetel_id is selected twice; the copy aliased as Tétel ID is the column
        ' cmd_AnyagKarton_Click reads with GetID.
        cSQL &= "SELECT [Kelt],[Ügyfél neve],[Bizonylat sorszám],[Tétel megnevezés]," & pt.OpcionalisTetelMezok("", "", "", "", True) & "[Mértékegység],[Mennyiség],[pt_t_tetel_id],[pt_t_tetel_id] AS [Tétel ID] "
        cSQL &= ",[Tétel nettó érték],[Tétel bruttó érték],[Pénznem] "
        cSQL &= ",[Tétel nettó érték KV] "
        cSQL &= ",[Tétel bruttó érték KV] "

        cSQL &= ",[Tétel nettó egységár KV] "
        cSQL &= ",[Tétel bruttó egységár KV] "


        cSQL &= ",[Utolsó beszerzési nettó ár KV]"
        cSQL &= ",[Utolsó beszerzési bruttó ár KV]"
        cSQL &= ",[Utolsó beszerzési nettó érték KV]"
        cSQL &= ",[Utolsó beszerzési bruttó érték KV]"

        cSQL &= ",[Átlagos beszerzési nettó érték KV] "
        cSQL &= ",[Átlagos beszerzési bruttó érték KV] "


        cSQL &= ",[Árrés beszerzési átlaghoz nettó KV] "
        cSQL &= ",[Árrés beszerzési átlaghoz bruttó KV] "

        cSQL &= ",[Árrés utolsó beszerzéshez nettó KV] "
        cSQL &= ",[Árrés utolsó beszerzéshez bruttó KV] "

        cSQL &= ",[Árrés utolsó beszerzéshez nettó érték KV] "
        cSQL &= ",[Árrés utolsó beszerzéshez bruttó érték KV] "

        cSQL &= ",[Pénznem KV] "

        ' Custom fields of the document header, customer and item tables are appended only when
        ' the call returns text, so an empty result leaves no stray comma.
        Dim cE As String = pt_crm.SqlSelectEgyediMezok("pt_m_bizonylat_fej", False)
        If cE <> "" Then cSQL &= "," & cE & " "

        cE = pt_crm.SqlSelectEgyediMezok("pt_t_ugyfel", False)
        If cE <> "" Then cSQL &= "," & cE & " "

        cE = pt_crm.SqlSelectEgyediMezok("pt_t_tetel", False)
        If cE <> "" Then cSQL &= "," & cE & " "
        cSQL &= ",[id] AS [Bizonylat tételsor ID] "
        cSQL &= "FROM pt_v_m_bizonylat_tetel "

        cWHERE = ""
        ' The date range is always the first condition, which lets every later optional condition
        ' start with AND.
        cWHERE &= "WHERE " & Usr_DatumTolIg1.SqlBetween("Kelt", "") & " "
        cWHERE &= "AND pt_x_bizonylattipus_id=" & 3 & " "

        ' A SelectedValue of 0 or less adds no condition; positive IDs are concatenated as plain
        ' numbers.
        If UsrCmb_Ugyfel.SelectedValue > 0 Then
            cWHERE &= "AND [pt_t_ugyfel_id]=" & UsrCmb_Ugyfel.SelectedValue & " "
        End If

        If UsrCmb_Tetel.SelectedValue > 0 Then
            cWHERE &= "AND [pt_t_tetel_id]=" & UsrCmb_Tetel.SelectedValue & " "
        End If

        If UsrCmb_TetelCsoport.SelectedValue > 0 Then
            cWHERE &= "AND [pt_t_tetel_csoport_id]=" & UsrCmb_TetelCsoport.SelectedValue & " "
        End If

        If cmb_Penznem.SelectedIndex > 0 Then
            ' The currency text is the only string filter, and it goes through pt.SqlT before
            ' being put between quotes.
            cWHERE &= "AND [Pénznem]='" & pt.SqlT(cmb_Penznem.Text, -1, -1) & "' "
        End If

        ' Index 0 adds nothing. For example, index 2 adds [Szolgáltatás]=TRUE and keeps only
        ' service rows, while index 1 keeps only non-service rows.
        Select Case cmb_TetelekVagySzolgaltatasok.SelectedIndex
            Case 1 'Tételek
                cWHERE &= "AND [Szolgáltatás]=FALSE "
            Case 2 'Szolgáltatások
                cWHERE &= "AND [Szolgáltatás]=TRUE "
        End Select

        ' Rows flagged tmp are always excluded, in this list and in every summary tab that reuses
        ' cWHERE.
        cWHERE &= "AND [tmp]=FALSE "

        If chk_HibasSorokMegjelenitese.CheckState = CheckState.Unchecked Then

        Else

        End If

        cSQL &= cWHERE


        ' The static value survives between calls. The grid is reloaded only when the full SQL
        ' text differs from the previous run; for example, toggling chk_HibasSorokMegjelenitese
        ' produces the same text, so nothing is reloaded.
        Static cSQLElozo As String = ""
        cSQL &= "ORDER BY [Kelt] "
        If cSQLElozo <> cSQL Then
            cSQLElozo = cSQL
            ' Summary tabs refill only when they are selected, so the view is moved back to the
            ' detailed list. Reselecting a summary tab then rebuilds it from the new cWHERE.
            TabControl1.SelectedTab = tp_TetelesLista

            Usr_datagridview1.lDatumotIdovelIrjaKi = True
            Usr_datagridview1.Adatfeltoltes(cSQL, Nothing, "", Nothing, Nothing, "", "", "", "", False)
        End If


        pt.Dolgozom(Me, False)
    End Sub

    Private Sub cmd_Szamolj_Click(sender As Object, e As EventArgs)
        FillGrid()
    End Sub

    Private Sub UsrCmb_Ugyfel_SelectedValueChanged(sender As Object, e As EventArgs) Handles UsrCmb_Ugyfel.SelectedValueChanged
        FillGrid()
    End Sub

    Private Sub UsrCmb_TetelCsoport_Load(sender As Object, e As EventArgs) Handles UsrCmb_TetelCsoport.Load

    End Sub

    ''' <summary>
    ''' The item picker is reinitialized with the chosen group's ID as its third argument before the
    ''' grid is refreshed.
    ''' </summary>
    Private Sub UsrCmb_TetelCsoport_SelectedValueChanged(sender As Object, e As EventArgs) Handles UsrCmb_TetelCsoport.SelectedValueChanged
        pt.TetelKivalasztoIni(UsrCmb_Tetel, True, UsrCmb_TetelCsoport.SelectedValue, False, True, 0, 1D, False, False, 0)
        FillGrid()
    End Sub

    ''' <summary>
    ''' A Tétel ID of 0 or less is treated as no usable row, and the busy state is cleared before
    ''' the early exit.
    ''' </summary>
    Private Sub cmd_AnyagKarton_Click(sender As Object, e As EventArgs) Handles cmd_AnyagKarton.Click
        pt.Dolgozom(Me, True)
        Dim nID As Integer = Usr_datagridview1.GetID("Tétel ID")
        If nID <= 0 Then
            pt.Dolgozom(Me, False)
            Exit Sub
        End If
        pt_raktar.Anyagkarton(nID, 0)
        pt.Dolgozom(Me, False)
    End Sub

    Private Sub Usr_datagridview1_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles Usr_datagridview1.CellFormatting
    End Sub

    Private Sub Usr_datagridview1_Load(sender As Object, e As EventArgs) Handles Usr_datagridview1.Load
    End Sub

    Private Sub UsrCmb_Ugyfel_Load(sender As Object, e As EventArgs) Handles UsrCmb_Ugyfel.Load

    End Sub

    Private Sub UsrCmb_Tetel_Load(sender As Object, e As EventArgs) Handles UsrCmb_Tetel.Load

    End Sub

    Private Sub UsrCmb_Tetel_SelectedValueChanged(sender As Object, e As EventArgs) Handles UsrCmb_Tetel.SelectedValueChanged
        FillGrid()
    End Sub

    ''' <summary>
    ''' The button's own tooltip text is used as the confirmation question and as the completion
    ''' message. The handler is removed after ShowDialog; without that, every later click would add
    ''' another subscription and run the recalculation more than once.
    ''' </summary>
    Private Sub cmd_BeszerzesiAtlagarUjraszamol_Click(sender As Object, e As EventArgs) Handles cmd_BeszerzesiAtlagarUjraszamol.Click
        If pt_MsgBox.MsgBox(pt.K(ToolTip1.GetToolTip(sender)) & vbNewLine & pt_dic.x("(több percet vehet igénybe)"), MsgBoxStyle.YesNo + MsgBoxStyle.Question, Me.Text) = MsgBoxResult.Yes Then
            AddHandler frmD.Dolgozz, AddressOf cmd_BeszerzesiAtlagarUjraszamol_Dolgozom
            frmD.ShowDialog()
            RemoveHandler frmD.Dolgozz, AddressOf cmd_BeszerzesiAtlagarUjraszamol_Dolgozom
            pt_MsgBox.MsgBox("Kész: " & ToolTip1.GetToolTip(sender), MsgBoxStyle.Information, Me.Text)
        End If

    End Sub

    ''' <summary>
    ''' The recalculation uses the current from and to dates. Closing frmD at the end lets
    ''' ShowDialog return in the click handler, which then shows the completion message.
    ''' </summary>
    Private Sub cmd_BeszerzesiAtlagarUjraszamol_Dolgozom()
        pt.AtlagosbeszerzesiArakfeltolteseSzamlakon(Usr_DatumTolIg1.dtp_UsrTol.Value, Usr_DatumTolIg1.dtp_UsrIg.Value, 0)
        Usr_datagridview1.AdatFrissites(False)
        frmD.Close()
    End Sub

    Public Sub NullasRaktarbevetelezesekBeallitasaTorzsbeBeirtBeszerarra(dTol As Date, dIg As Date)
        Dim lMindenTetel As Boolean = True

        Dim uc As DataTable
        Dim uag As PgSqlConnection
        Dim uah As Integer
        Dim uaa As Integer
        Dim uab As Single
        Dim uac As Single
        Dim uad As Single
        Dim uae As Single
        Dim uaf As Single
    End Sub

    Private Sub frm_l_ELAB_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    End Sub

    Private Sub cmb_Penznem_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_Penznem.SelectedIndexChanged
        FillGrid()
    End Sub

    Private Sub Usr_DatumTolIg1_Load(sender As Object, e As EventArgs) Handles Usr_DatumTolIg1.Load

    End Sub

    Private Sub Usr_DatumTolIg1_Valtoztatva() Handles Usr_DatumTolIg1.Valtoztatva
        FillGrid()
    End Sub

    Private Sub cmb_TetelekVagySzolgaltatasok_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_TetelekVagySzolgaltatasok.SelectedIndexChanged
        FillGrid()
    End Sub

    Private Sub Panel1_Paint(sender As Object, e As PaintEventArgs) Handles Panel1.Paint

    End Sub

#Region "Egyéb összesítő lapok"
    ''' <summary>
    ''' Each summary is rebuilt on every selection from the current cWHERE and cSQLS, so it always
    ''' matches the filters FillGrid last applied.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
        Select Case TabControl1.SelectedTab.Name
            Case tp_TetelreOsszevont.Name
                TetelreOsszevontFeltolt()
            Case tp_UgyfelreOsszevont.Name
                UgyfelreOsszevontFeltolt()
            Case tp_TetelCsoportraOsszevont.Name
                TetelCsoportraOsszevontFeltolt()
            Case tp_ElabOsszesito.Name
                ElabPenzugyiOsszesitoFeltolt()
            Case tp_EgyediMezoreOsszevont.Name
                EgyediMezoreOsszevontFeltolt()
        End Select

    End Sub

    ''' <summary>
    ''' Pénznem is part of every grouping key, so sums in different currencies are never added
    ''' together.
    ''' </summary>
    Private Sub UgyfelreOsszevontFeltolt()
        pt.Dolgozom(Me, True)
        Dim cSQL As String
        cSQL = ""
        Dim cCSoport As String
        cCSoport = "[Ügyfél neve],[Ügyfél ID],[Pénznem] "
        cSQL &= "SELECT " & cCSoport & ","
        cSQL &= cSQLS
        cSQL &= "FROM pt_v_m_bizonylat_tetel "
        cSQL &= cWHERE
        cSQL &= "GROUP BY " & cCSoport

        usrgrd_UgyfelreOsszevont.Adatfeltoltes(cSQL, Nothing, "", Nothing, Nothing, "", "", "", "", False)

        pt.Dolgozom(Me, False)
    End Sub

    ''' <summary>
    ''' The item grouping uses the same optional item fields as the detailed list, followed by unit,
    ''' Tétel ID and currency.
    ''' </summary>
    Private Sub TetelreOsszevontFeltolt()
        pt.Dolgozom(Me, True)
        Dim cSQL As String
        cSQL = ""
        Dim cCSoport As String
        cCSoport = "[Tétel megnevezés]," & pt.OpcionalisTetelMezok("", "", "", "", True) & "[Mértékegység],[Tétel ID],[Pénznem] "
        cSQL &= "SELECT " & cCSoport & ","
        cSQL &= cSQLS
        cSQL &= "FROM pt_v_m_bizonylat_tetel "
        cSQL &= cWHERE
        cSQL &= "GROUP BY " & cCSoport

        usrgrd_TetelreOsszevon.Adatfeltoltes(cSQL, Nothing, "", Nothing, Nothing, "", "", "", "", False)

        pt.Dolgozom(Me, False)
    End Sub

    Private Sub TetelCsoportraOsszevontFeltolt()
        pt.Dolgozom(Me, True)
        Dim cSQL As String
        cSQL = ""
        Dim cCSoport As String
        cCSoport = "[Tétel csoport],[Pénznem] "
        cSQL &= "SELECT " & cCSoport & ","
        cSQL &= cSQLS
        cSQL &= "FROM pt_v_m_bizonylat_tetel "
        cSQL &= cWHERE
        cSQL &= "GROUP BY " & cCSoport

        usrgrd_TetelcsoportraOsszevon.Adatfeltoltes(cSQL, Nothing, "", Nothing, Nothing, "", "", "", "", False)

        pt.Dolgozom(Me, False)
    End Sub

    ''' <summary>
    ''' Here cSQLS is not used; the SUM list is written inline, adds the last and average purchase
    ''' value totals, and groups only by Pénznem KV.
    ''' </summary>
    Private Sub ElabPenzugyiOsszesitoFeltolt()
        pt.Dolgozom(Me, True)
        Dim cSQL As String
        cSQL = ""
        Dim cCSoport As String

        cCSoport = "[Pénznem KV],
                  SUM([Tétel nettó érték KV]) AS [Tétel nettó érték KV],
                  SUM([Tétel bruttó érték KV]) AS [Tétel bruttó érték KV],
                  SUM([Utolsó beszerzési nettó érték KV]) AS [Utolsó beszerzési nettó érték KV],
                  SUM([Utolsó beszerzési bruttó érték KV]) AS [Utolsó beszerzési bruttó érték KV],
                  SUM([Átlagos beszerzési nettó érték KV]) AS [Átlagos beszerzési nettó érték KV],
                  SUM([Átlagos beszerzési bruttó érték KV]) AS [Átlagos beszerzési bruttó érték KV],
                  SUM([Árrés utolsó beszerzéshez nettó érték KV]) AS [Árrés utolsó beszerzéshez nettó érték KV],
                  SUM([Árrés utolsó beszerzéshez bruttó érték KV]) AS [Árrés utolsó beszerzéshez bruttó érték KV],
                  SUM([Árrés beszerzési átlaghoz nettó KV]) AS [Árrés beszerzési átlaghoz nettó KV],
                  SUM([Árrés beszerzési átlaghoz bruttó KV]) AS [Árrés beszerzési átlaghoz bruttó KV] "
        cSQL &= "SELECT " & cCSoport & " "
        cSQL &= "FROM pt_v_m_bizonylat_tetel "
        cSQL &= cWHERE
        cSQL &= "GROUP BY [Pénznem KV] "
        usrgrd_ElabOsszesito.Adatfeltoltes(cSQL, Nothing, "", Nothing, Nothing, "", "", "", "", False)

        pt.Dolgozom(Me, False)
    End Sub

    ''' <summary>
    ''' Selecting the first entry raises SelectedIndexChanged when the index changes, and that event
    ''' builds the grid; with an empty list, no grid is built.
    ''' </summary>
    Private Sub EgyediMezoreOsszevontFeltolt()
        pt_crm.EgyediMezoKivalasztoCmbFeltoltese(cmb_EgyediMezore)
        If cmb_EgyediMezore.Items.Count > 0 Then
            cmb_EgyediMezore.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' A blank selection exits before the busy indicator is turned on. The field name is wrapped in
    ''' brackets and used both as a selected column and as a GROUP BY key.
    ''' </summary>
    Private Sub EgyediMezoreOsszevontFeltolt_Fillgrid()
        If pt.Strim(cmb_EgyediMezore.Text, "", False) = "" Then Exit Sub
        pt.Dolgozom(Me, True)
        Dim cSQL As String
        cSQL = ""
        Dim cCSoport As String
        cCSoport = "[" & cmb_EgyediMezore.Text & "],[Pénznem] "
        cSQL &= "SELECT " & cCSoport & ","
        cSQL &= cSQLS
        cSQL &= "FROM pt_v_m_bizonylat_tetel "
        cSQL &= cWHERE
        cSQL &= "GROUP BY " & cCSoport

        usrgrd_EgyediMezoreOsszevon.Adatfeltoltes(cSQL, Nothing, "", Nothing, Nothing, "", "", "", "", False)

        pt.Dolgozom(Me, False)
    End Sub

    Private Sub cmb_EgyediMezore_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_EgyediMezore.SelectedIndexChanged
        EgyediMezoreOsszevontFeltolt_Fillgrid()
    End Sub
#End Region

End Class
