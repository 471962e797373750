' Shows cash-register sales from the pt_v_pzt_nyugta view, filtered by date range, register,
' warehouse, payment method and boolean field filters, with an itemized tab, two aggregate tabs,
' totals and profit boxes, printouts and a CSV export. Making the form visible starts tmr_Load,
' whose tick fills the combo boxes, sets lLoaded and calls FillGrid; every filter change calls
' FillGrid again. FillGrid rebuilds the shared WHERE clause in cW, which the tab switch handler
' and both print menu items reuse, so they follow the filters of the last FillGrid run. The CSV
' export reads its dates and register straight from the controls instead.
Imports System.Data.SqlClient
Imports vb = Microsoft.VisualBasic


Public Class frm_pzt_ForgalomLekerdezes

  ''' <summary>
  ''' Keeps FillGrid from running until the tick handler has filled the combo boxes, since filling
  ''' them raises SelectedIndexChanged events that call FillGrid.
  ''' </summary>
  Private lLoaded As Boolean = False
  ''' <summary>
  ''' WHERE clause rebuilt by each FillGrid call; it ends in a space so GROUP BY or ORDER BY text
  ''' can be appended directly.
  ''' </summary>
  Private cW As String
  ''' <summary>
  ''' Set in the load tick from whether pt_t_tetel_csoport has at least one row; it decides whether
  ''' the item-group tab can be queried.
  ''' </summary>
  Private lVanTtetelCsoport As Boolean
  ''' <summary>
  ''' Spliced into column lists and the per-item GROUP BY right before other field names, so any
  ''' non-empty value must end with a comma.
  ''' </summary>
  Private cEgyebTetelMezok As String = ""
  Private Sub cmd_Megsem_Click(sender As System.Object, e As System.EventArgs) Handles cmd_Megsem.Click
    Me.Close()
  End Sub


  Private Sub frm_pzt_ForgalomLekerdezes_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

  End Sub

  Private Sub frm_pzt_ForgalomLekerdezes_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
    ' The load work runs in the timer tick, so this handler returns and the form can appear before
    ' the queries start.
    If Me.Visible Then
      tmr_Load.Enabled = True
    End If
  End Sub


  Private Sub tmr_Load_Tick(sender As System.Object, e As System.EventArgs) Handles tmr_Load.Tick
    Dim dt As DataTable
    ' Disabled first so the load runs once per time the form becomes visible.
    tmr_Load.Enabled = False

    ' LIMIT 1 is enough because only the existence of a group row matters.
    dt = pt.SQL.Sql2DataTable("SELECT [id] FROM pt_t_tetel_csoport LIMIT 1")
    If dt.Rows.Count = 0 Then
      lVanTtetelCsoport = False
    Else
      lVanTtetelCsoport = True
    End If


    ' FillGrid adds a register or warehouse condition only when SelectedIndex > 0, so the first
    ' entry acts as no filter.
    pt.SQL.Sql2ComboBox("SELECT [Pénztárgép elnevezése],[id] FROM pt_t_penztargep ORDER BY [Pénztárgép elnevezése]", Me.cmb_Penztargep, , True, "", "Összes")
    pt.SQL.Sql2ComboBox("SELECT [Raktár elnevezése],[id] FROM pt_t_raktarak WHERE [Aktív]=TRUE ORDER BY [Raktár elnevezése]", Me.cmb_Raktar, , True, "", "Összes")

    pt.FizetesiMod2Cmb(Me.cmb_FizetesiMod, True, True)

    ' Set just before FillGrid so its guard passes; FillGrid calls raised while the combos were
    ' filled above were ignored.
    lLoaded = True
    Me.FillGrid()
  End Sub
  Private Sub cmb_Penztargep_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_Penztargep.SelectedIndexChanged
    Me.FillGrid()
  End Sub


  Public Sub FillGrid()
    If Not lLoaded Then Exit Sub

    Dim cSql As String
    Dim dt As DataTable
    pt.Dolgozom(Me, True)
    cW = ""

    'Megjelenítés optimalizálása érdekében mindig az alap tételes oldalt mutatjuk először.
    Me.TabControl1.SelectedIndex = 0

    ' Example: register id 3 selected, other filters at their defaults, gives "WHERE <date
    ' condition> AND [pt_t_penztargep_id]=3   AND <logic filter> "; the extra spaces do no harm.
    cW = "WHERE " & Me.Usr_DatumTolIg1.SqlBetween("Nyugta kelt") & " "
    cW += vb.IIf(cmb_Penztargep.SelectedIndex > 0, "AND [pt_t_penztargep_id]=" & Me.cmb_Penztargep.SelectedValue & " ", "") & " " & vb.IIf(Me.cmb_Raktar.SelectedIndex > 0, "AND [pt_t_raktarak_id]=" & Me.cmb_Raktar.SelectedValue & " ", "") & " "
    ' Filtered by value, not index: an entry whose value converts to 0 adds no condition.
    If pt.Sval(Me.cmb_FizetesiMod.SelectedValue) > 0 Then
      cW += "AND [pt_t_fizetesimod_id]=" & pt.Sval(Me.cmb_FizetesiMod.SelectedValue) & " "
    End If
    ' "AND " is always added, so SqlWhere has to return a valid condition even when no boolean
    ' filter is set.
    cW += "AND " & Me.Usr_LogikaiMezokSzureseGridben1.SqlWhere("pt_v_pzt_nyugta") & " "

    If lVanTtetelCsoport Then
    End If

    cSql = "SELECT [Pénztárgép elnevezése],[Fizetési mód],[Raktár elnevezése],[Nyugta kelt],[Nyugta sorszám],"

    'csoportra taggangolása tételre
    cSql += "[Tétel megnevezés]," + cEgyebTetelMezok + pt.OpcionalisTetelMezok("", "", "", "pt_v_pzt_nyugta") + "[Tétel ID],"

    cSql += "[Mennyiség],[Mértékegység],[Beszerzési nettó egységár KV],[Beszerzési bruttó egységár KV],[Nettó egységár],[Bruttó egységár]," +
            "[Nettó érték],[Bruttó érték],[ÁFA kulcs],[ÁFA neve],[ÁFA érték],[Levont kedvezmény százalék],[Levont kedvezmény nettó],[Levont kedvezmény bruttó],[Levont kedvezmény nettó érték]," +
            "[Levont kedvezmény bruttó érték]," +
            "[Átlagos beszerzési nettó ár KV],[Átlagos beszerzési bruttó ár KV]" +
            ",[Számlázási név],[Számla sorszám],[Bizonylat ID],[Számlázott eladás],[Ügyfél ID],[Pénznem],[Raktár ID],[id] FROM pt_v_pzt_nyugta " & cW & "ORDER BY [Nyugta sorszám] DESC "
    UsrGrd_Teteles.lDatumotIdovelIrjaKi = True
    Me.UsrGrd_Teteles.Adatfeltoltes(cSql)
    ' Runs after Adatfeltoltes so the filter control is set up on the grid's freshly loaded
    ' columns.
    Me.Usr_LogikaiMezokSzureseGridben1.Ini(UsrGrd_Teteles.DataGridView1)

    ' Totals use the same cW as the grid, so they cover the listed rows; each is unit price times
    ' quantity summed, e.g. rows 100×3 and 50×2 give 400.
    dt = pt.SQL.Sql2DataTable("SELECT SUM([Beszerzési nettó egységár KV]*[Mennyiség]) AS [Beszerzési nettó egységár KV]," +
                              "SUM([Beszerzési bruttó egységár KV]*[Mennyiség]) AS [Beszerzési bruttó egységár KV], " +
                              "SUM([Nettó egységár]*[Mennyiség]) AS [Nettó egységár],SUM([Bruttó egységár]*[Mennyiség]) AS [Bruttó egységár] " +
                              "FROM pt_v_pzt_nyugta " & cW)
    If dt.Rows.Count = 1 Then
      Me.txt_BeszNetto.Text = pt.PenzKiir(pt.Sval(dt.Rows(0)("Beszerzési nettó egységár KV")))
      Me.txt_BeszBrutto.Text = pt.PenzKiir(pt.Sval(dt.Rows(0)("Beszerzési bruttó egységár KV")))
      Me.txt_EladNetto.Text = pt.PenzKiir(pt.Sval(dt.Rows(0)("Nettó egységár")))
      Me.txt_EladBrutto.Text = pt.PenzKiir(pt.Sval(dt.Rows(0)("Bruttó egységár")))
    Else
      Me.txt_BeszBrutto.Text = 0
      Me.txt_BeszNetto.Text = 0
      Me.txt_EladBrutto.Text = 0
      Me.txt_EladNetto.Text = 0
    End If
    ' Profit is worked out from the formatted box texts, e.g. sales 400 minus purchase 250 gives
    ' 150, so Sval must be able to read PenzKiir output back.
    Me.txt_HaszonNetto.Text = pt.PenzKiir(pt.Sval(Me.txt_EladNetto.Text) - pt.Sval(Me.txt_BeszNetto.Text))
    Me.txt_HaszonBrutto.Text = pt.PenzKiir(pt.Sval(Me.txt_EladBrutto.Text) - pt.Sval(Me.txt_BeszBrutto.Text))


    pt.Dolgozom(Me, False)


  End Sub

  Private Sub Usr_DatumTolIg1_Load(sender As Object, e As EventArgs)
  End Sub


  Private Sub dtp_ig_ValueChanged(sender As Object, e As EventArgs)
    Me.FillGrid()
  End Sub

  Private Sub dtp_Tol_ValueChanged(sender As Object, e As EventArgs)
    Me.FillGrid()
  End Sub

  Private Sub chk_Osszevonastetelre_CheckedChanged(sender As Object, e As EventArgs)
    Me.FillGrid()
  End Sub

  Private Sub cmb_Raktar_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_Raktar.SelectedIndexChanged
    FillGrid()
  End Sub

  Private Sub cmd_Nyomtat_Click(sender As Object, e As EventArgs) Handles cmd_Nyomtat.Click
    pt.GombhozTartozoMenuMegjelenitese(sender, Me.cmnu_Nyomtatas)
  End Sub

  Private Sub cmnu_Nyomtatas_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cmnu_Nyomtatas.Opening

  End Sub

  ''' <summary>
  ''' Prints the itemized rows under the current cW, ordered by date and receipt number ascending
  ''' rather than the grid's descending order, with the net and gross value columns passed to
  ''' Sql2Print.
  ''' </summary>
  Private Sub PénztárgépesForgalomTételesenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PénztárgépesForgalomTételesenToolStripMenuItem.Click
    Dim cSql As String = ""
    Dim aFejlec As cls_printing.str_CimkeAdattal()
    Dim lBemutat As Boolean = False

    aFejlec = Me.Fejlecadatok()

    cSql = ""
    cSql += "SELECT [Pénztárgép elnevezése] AS [Pénztárgép],[Raktár elnevezése] AS [Raktár],[Nyugta kelt],[Nyugta sorszám],"
    'csoportra tagolása tételre
    cSql += "[Tétel megnevezés]," + pt.OpcionalisTetelMezok("", "", "", "pt_v_pzt_nyugta") + "[Mennyiség],[Mértékegység],[Nettó érték],[Bruttó érték],[Pénznem] "
    cSql += "FROM pt_v_pzt_nyugta " & cW
    cSql += "ORDER BY [Nyugta kelt],[Nyugta sorszám],[Tétel megnevezés] "
    pt_print.Sql2Print(cSql, PénztárgépesForgalomTételesenToolStripMenuItem.Text, aFejlec, , {"Nettó érték", "Bruttó érték"})

  End Sub

  ''' <summary>
  ''' Builds the print header from the register, warehouse and period captions and the current
  ''' selections.
  ''' </summary>
  Private Function Fejlecadatok() As cls_printing.str_CimkeAdattal()
    Dim aFejlec(3) As cls_printing.str_CimkeAdattal

    aFejlec(0).cCimke = lbl_Penztargep.Text
    aFejlec(0).cErtek = Me.cmb_Penztargep.Text

    aFejlec(1).cCimke = lbl_Raktar.Text
    aFejlec(1).cErtek = Me.cmb_Raktar.Text


    aFejlec(2).cCimke = pt_dic.x("Időszak") & ":"
    ' The period text appears only while date filtering is on; otherwise "Összes" is shown.
    If Me.Usr_DatumTolIg1.chk_NeLegyenDatumSzures.CheckState = CheckState.Unchecked Then
      aFejlec(2).cErtek = Format(Me.Usr_DatumTolIg1.dtp_UsrTol.Value, "yyyy.MM.dd HH:mm") & "-" & Format(Me.Usr_DatumTolIg1.dtp_UsrIg.Value, "yyyy.MM.dd HH:mm")
    Else
      aFejlec(2).cErtek = "Összes"
    End If

    Return aFejlec
  End Function

  Private Sub cmd_XML_export_Click(sender As Object, e As EventArgs) Handles cmd_XML_export.Click

    Dim nPzt_id As Int32
    nPzt_id = pt.Sval(Me.cmb_Penztargep.SelectedValue)

    ErrorProvider1.Clear()
    ' An empty itemized grid stops the export with an error marker on the button.
    If UsrGrd_Teteles.DataGridView1.Rows.Count = 0 Then
      pt.SetError(sender, ErrorProvider1, pt_dic.x("Üres lista."))
    Else
      Dim SaveFileDialog1 As New SaveFileDialog()
      SaveFileDialog1.Filter = "csv (*.csv)|*.csv|Minden fájl (*.*)|*.*"
      SaveFileDialog1.DefaultExt = "csv"
      If SaveFileDialog1.ShowDialog() = DialogResult.OK Then

        ' The busy state is switched off on both outcomes before any message box appears.
        pt.Dolgozom(Me, True)

        'elkészíti az állományt
        If pt.Penztarbizonylatok2Fajlba(Me.Usr_DatumTolIg1.dtp_UsrTol.Value, Me.Usr_DatumTolIg1.dtp_UsrIg.Value, SaveFileDialog1.FileName, nPzt_id) Then
          pt.Dolgozom(Me, False)
          If pt_MsgBox.MsgBox(pt_dic.x("Kész") & ": " & ToolTip1.GetToolTip(cmd_XML_export) & vbCrLf & pt_dic.x("Fájlt tartalmazó mappa megnyitása?"),
                             vb.MsgBoxStyle.Information + vb.MsgBoxStyle.YesNo, pt.R(cmd_XML_export.Text)) = MsgBoxResult.Yes Then
            pt.FajltTartalmazoMappaNyitasa(SaveFileDialog1.FileName)
          End If
        Else
          pt.Dolgozom(Me, False)
        End If
      End If
    End If

  End Sub

  Private Sub cmb_FizetesiMod_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_FizetesiMod.SelectedIndexChanged
    FillGrid()
  End Sub

  Private Sub Usr_DatumTolIg1_Load_1(sender As Object, e As EventArgs) Handles Usr_DatumTolIg1.Load

  End Sub

  Private Sub Usr_DatumTolIg1_Valtoztatva() Handles Usr_DatumTolIg1.Valtoztatva
    FillGrid()
  End Sub

  Private Sub VárárlásiRészletezőNyomtatásaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VárárlásiRészletezőNyomtatásaToolStripMenuItem.Click
    ' Receipt printing needs the selected row of the itemized grid, so other tabs are refused.
    If Not TabControl1.SelectedTab.Name = tp_Teteles.Name Then
      pt_MsgBox.MsgBox("Ez funkció csak a tételes fülön haszálható!", vb.MsgBoxStyle.Exclamation, Me.Text)
      Exit Sub
    End If

    Dim cNyugtaSorszam As String
    'Eppen kivalasztott nyugtaszam kiszedese
    cNyugtaSorszam = UsrGrd_Teteles.GetCellaSzoveg("Nyugta sorszám", False)

    ' Printing is skipped when no receipt number is returned for the current row.
    If cNyugtaSorszam <> "" Then
      pt.Dolgozom(Me, True)
      pt_pos_nyomtat.PosNyugtaNyomtat(cNyugtaSorszam, False)
      pt.Dolgozom(Me, False)
    End If

  End Sub

  Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
    Dim cSql As String = ""

    ' Aggregate tabs are filled only when selected, using the cW of the last FillGrid.
    Select Case TabControl1.SelectedTab.Name

      Case tp_TetelreOsszevont.Name
        'tételre összevont
        cSql = "SELECT [Tétel megnevezés]," + cEgyebTetelMezok + pt.OpcionalisTetelMezok("", "", "", "pt_v_pzt_nyugta") +
              " [Tétel ID],COUNT(*) AS [Alkalom],SUM([Mennyiség]) AS [Mennyiség],[Pénznem],[Mértékegység],SUM([Nettó egységár] * [Mennyiség]) AS [Nettó egységár érték]," +
              "SUM([Bruttó egységár] * [Mennyiség]) AS [Bruttó egységár érték],[ÁFA kulcs]," +
              "[ÁFA neve]," +
              "SUM([ÁFA érték]) AS [ÁFA érték]," +
              "SUM([Levont kedvezmény nettó]) AS [Levont kedvezmény nettó érték]," +
              "SUM([Levont kedvezmény bruttó]) AS [Levont kedvezmény bruttó érték]," +
              "SUM([Nettó egységár] * [Mennyiség]) / NULLIF(SUM([Mennyiség]), 0) AS [Eladási nettó egységár átlag],SUM([Bruttó egységár] * [Mennyiség]) / NULLIF(SUM([Mennyiség]), 0) AS [Eladási bruttó egységár átlag]," +
              "MAX([id]) AS [ID] FROM pt_v_pzt_nyugta " & cW &
              "GROUP BY [Pénztárgép elnevezése],[Tétel megnevezés]," + cEgyebTetelMezok + pt.OpcionalisTetelMezok("", "", "", "pt_v_pzt_nyugta") + "[Tétel ID],[Mértékegység],[Pénznem],[ÁFA neve],[ÁFA kulcs] " &
              "ORDER BY [Pénztárgép elnevezése],[Tétel megnevezés] ASC "
        Me.UsrGrd_TetelreOsszevont.Adatfeltoltes(cSql)

      Case tp_TetelCsoportraOsszevont.Name
        'tétel csoportra összevont
        If Me.lVanTtetelCsoport Then
          cSql = "SELECT [Tétel csoport],SUM([Mennyiség]) AS [Mennyiség],[Pénznem],SUM([Beszerzési nettó egységár KV] * [Mennyiség]) AS [Beszerzési nettó egységár HUF érték],SUM([Beszerzési bruttó egységár KV] * [Mennyiség]) AS [Beszerzési bruttó egységár HUF érték]," +
          "SUM([Nettó egységár] * [Mennyiség]) AS [Nettó egységár érték],SUM([Bruttó egységár] * [Mennyiség]) AS [Bruttó egységár érték],SUM([Nettó érték]) AS [Nettó érték],SUM([Bruttó érték]) AS [Bruttó érték]," +
          "SUM([ÁFA érték]) AS [ÁFA érték],SUM([Levont kedvezmény nettó]) AS [Levont kedvezmény nettó érték],SUM([Levont kedvezmény bruttó]) AS [Levont kedvezmény bruttó érték]," +
          "SUM([Átlagos beszerzési nettó ár KV] * [Mennyiség]) AS [Átlagos beszerzési nettó ár HUF érték],SUM([Átlagos beszerzési bruttó ár KV] * [Mennyiség]) AS [Átlagos beszerzési bruttó ár HUF érték]," +
          "MAX([id]) AS [ID] FROM pt_v_pzt_nyugta " & cW &
          "GROUP BY [Tétel csoport],[Pénznem] " &
          "ORDER BY [Tétel csoport] ASC "
          Me.UsrGrd_TetelCsoportraOsszevont.Adatfeltoltes(cSql)
        Else
          pt_MsgBox.MsgBox(pt_dic.x("Nincs létrehozva a Törzsadatok / Tétel és szolgáltatás csoportok menüpont alatt egyetlen elem sem. Ez a lekérdezés ezért nem értelmezhető."), MsgBoxStyle.Information, Me.Text)
          ' Going back to the first tab raises this handler again, where no case matches, so
          ' nothing is loaded.
          TabControl1.SelectedIndex = 0
        End If

    End Select

  End Sub

  ''' <summary>
  ''' Prints quantities and values summed per item, register and warehouse under the current cW,
  ''' ordered by item name.
  ''' </summary>
  Private Sub PénztárgépesTételreÖsszevontForgalomNyomtatásaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PénztárgépesTételreÖsszevontForgalomNyomtatásaToolStripMenuItem.Click
    Dim cSql As String = ""
    Dim aFejlec As cls_printing.str_CimkeAdattal()

    aFejlec = Me.Fejlecadatok()

    cSql = ""
    cSql += "SELECT [Pénztárgép elnevezése] AS [Pénztárgép],[Raktár elnevezése] AS [Raktár],"
    'csoportra tagolása tételre
    cSql += "[Tétel megnevezés]," + pt.OpcionalisTetelMezok("", "", "", "pt_v_pzt_nyugta") + "SUM([Mennyiség]) AS [Mennyiség],[Mértékegység],SUM([Nettó érték]) AS [Nettó érték],SUM([Bruttó érték]) AS [Bruttó érték],[Pénznem] "
    cSql += "FROM pt_v_pzt_nyugta " & cW
    cSql += "GROUP BY  [Pénztárgép elnevezése],[Raktár elnevezése],[Tétel megnevezés]," + pt.OpcionalisTetelMezok("", "", "", "pt_v_pzt_nyugta") + "pt_v_pzt_nyugta.[Vonalkód],[Mértékegység],[Pénznem] "
    cSql += "ORDER BY [Tétel megnevezés] "
    pt_print.Sql2Print(cSql, PénztárgépesTételreÖsszevontForgalomNyomtatásaToolStripMenuItem.Text, aFejlec, , {"Nettó érték", "Bruttó érték"})
  End Sub


  Private Sub Usr_LogikaiMezokSzureseGridben1_Load(sender As Object, e As EventArgs) Handles Usr_LogikaiMezokSzureseGridben1.Load

  End Sub

  ''' <summary>
  ''' A change in the boolean field filter reloads everything through FillGrid.
  ''' </summary>
  Private Sub Usr_LogikaiMezokSzureseGridben1_Valtoztatva() Handles Usr_LogikaiMezokSzureseGridben1.Valtoztatva
    FillGrid()
  End Sub
End Class
