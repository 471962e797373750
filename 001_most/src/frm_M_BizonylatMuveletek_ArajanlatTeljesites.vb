''' <summary>
''' Bizonylat teljesítése (lOsszekapcsolva=True: az új bizonylat tételei a forrás tételeire
''' hivatkoznak) vagy másolása (lOsszekapcsolva=False) a kiválasztott céltömbbe, pt.Bizonylatmasolasa
''' segítségével. Az új, még ideiglenes bizonylat azonosítója nPt_m_bizonylat_fej_id_uj, amelyet a
''' hívó az új bizonylat ablakában nyit meg. Teljesítéskor a három állapotú jelölő: köztes = új
''' bizonylat készül, bejelölt/üres = csak a forrás "Teljesíthető" jelölése változik.
''' </summary>
Public Class frm_M_BizonylatMuveletek_ArajanlatTeljesites
    ''' <summary>
    ''' Only element 0 is read, as the source document's header id.
    ''' </summary>
    Public aPt_m_bizonylat_fej_id(0) As Integer
    ''' <summary>
    ''' Must be set before the form loads, because Load uses it to filter blocks and to choose which
    ''' controls are visible.
    ''' </summary>
    Public lOsszekapcsolva As Boolean = False
    ''' <summary>
    ''' Stays 0 unless pt.Bizonylatmasolasa returns a new id.
    ''' </summary>
    Public nPt_m_bizonylat_fej_id_uj As Integer = 0

    Private dtForras As DataTable
    ''' <summary>
    ''' Stops the handlers while Load fills the combo box. Load turns it on only after setup, so a
    ''' missing source header leaves them inactive.
    ''' </summary>
    Private lLoaded As Boolean = False

    Private Sub frm_M_BizonylatMuveletek_ArajanlatTeljesites_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        dtForras = pt.SQL.Sql2DataTableP("SELECT [Bizonylat sorszám],[Ügyfél neve],[Pénznem],[pt_x_bizonylattipus_id],[Teljesíthető] FROM pt_m_bizonylat_fej WHERE [id]=? LIMIT 1", {aPt_m_bizonylat_fej_id(0)})
        ' No source header means the form stays empty, and OK then fails for lack of a target
        ' block.
        If dtForras.Rows.Count = 0 Then Exit Sub
        lbl_Forras.Text = pt.Biztip2Nev(dtForras.Rows(0)("pt_x_bizonylattipus_id")) & ": " & pt.Strim(dtForras.Rows(0)("Bizonylat sorszám")) & "   " & pt.Strim(dtForras.Rows(0)("Ügyfél neve"))
        ' Teljesítéskor a forrással azonos típusú tömb nem választható.
        pt.SQL.Sql2ComboBox("SELECT pt_t_bizonylat_tombok.[Tömb elnevezése] || ' (' || pt_x_bizonylattipus.[Bizonylattípus megnevezése] || ', ' || pt_t_bizonylat_tombok.[Pénznem] || ')' AS [Tömb],pt_t_bizonylat_tombok.[id] " &
                            "FROM pt_t_bizonylat_tombok LEFT JOIN pt_x_bizonylattipus ON pt_x_bizonylattipus.[id]=pt_t_bizonylat_tombok.[pt_x_bizonylattipus_id] " &
                            "WHERE pt_t_bizonylat_tombok.[Aktív]=TRUE AND pt_t_bizonylat_tombok.[Módosítva]=FALSE " &
                            IIf(lOsszekapcsolva, "AND pt_t_bizonylat_tombok.[pt_x_bizonylattipus_id]<>" & dtForras.Rows(0)("pt_x_bizonylattipus_id") & " ", "") &
                            "ORDER BY pt_x_bizonylattipus.[Bizonylattípus megnevezése],pt_t_bizonylat_tombok.[Tömb elnevezése]", cmb_CelTomb)
        chk_Teljesitheto.Visible = lOsszekapcsolva
        grp_Masolas.Visible = Not lOsszekapcsolva
        chk_Teljesitheto.CheckState = CheckState.Indeterminate
        lLoaded = True
        ' Called by hand after lLoaded is set, so the label text and combo state match the initial
        ' indeterminate value.
        chk_Teljesitheto_CheckStateChanged(Nothing, Nothing)
        cmb_CelTomb_SelectedIndexChanged(Nothing, Nothing)
    End Sub

    Private Sub chk_Teljesitheto_CheckStateChanged(sender As Object, e As EventArgs) Handles chk_Teljesitheto.CheckStateChanged
        If Not lLoaded Then Exit Sub
        Select Case chk_Teljesitheto.CheckState
            Case CheckState.Indeterminate : chk_Teljesitheto.Text = pt_dic.x("Teljesítés: új bizonylat készül a céltömbben")
            Case CheckState.Checked : chk_Teljesitheto.Text = pt_dic.x("Csak jelölés: a bizonylat teljesíthető")
            Case Else : chk_Teljesitheto.Text = pt_dic.x("Csak jelölés: a bizonylat nem teljesíthető")
        End Select
        ' A target block only matters when a new document will be created.
        cmb_CelTomb.Enabled = chk_Teljesitheto.CheckState = CheckState.Indeterminate
    End Sub

    ''' <summary>
    ''' Eltérő pénznemű céltömbnél az árfolyam (1 céltömb pénznem = ennyi forrás pénznem) javasolt.
    ''' </summary>
    Private Sub cmb_CelTomb_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_CelTomb.SelectedIndexChanged
        ' In completion mode the exchange rate is never adjusted.
        If Not lLoaded Or lOsszekapcsolva Then Exit Sub
        Dim dt As DataTable = pt.SQL.Sql2DataTableP("SELECT [Pénznem] FROM pt_t_bizonylat_tombok WHERE [id]=? LIMIT 1", {CInt(pt.Sval(cmb_CelTomb.SelectedValue))})
        If dt.Rows.Count = 1 AndAlso pt.UA(dt.Rows(0)("Pénznem")) <> pt.UA(dtForras.Rows(0)("Pénznem")) Then
            nud_Arfolyam.Enabled = True
            ' The database rate is raised to at least 0.0001, so a zero or missing rate still
            ' gives a usable positive value.
            nud_Arfolyam.Value = CDec(Math.Max(pt.ArfolyamAdatbazisbol(dt.Rows(0)("Pénznem"), Now, dtForras.Rows(0)("Pénznem"), True), 0.0001))
        Else
            nud_Arfolyam.Value = 1
            nud_Arfolyam.Enabled = False
        End If
    End Sub

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        ErrorProvider1.Clear()
        ' Checked writes True, unchecked writes False to [Teljesíthető], and no document is
        ' created.
        If lOsszekapcsolva And chk_Teljesitheto.CheckState <> CheckState.Indeterminate Then
            pt.SQL.Sql2ExecuteP("UPDATE pt_m_bizonylat_fej SET [Teljesíthető]=? WHERE [id]=?", {chk_Teljesitheto.CheckState = CheckState.Checked, aPt_m_bizonylat_fej_id(0)})
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
            Exit Sub
        End If
        If pt.Sval(cmb_CelTomb.SelectedValue) <= 0 Then
            pt.SetError(cmb_CelTomb, ErrorProvider1, pt_dic.x("Nincs kiválasztva."))
            Exit Sub
        End If
        pt.Dolgozom(Me, True)
        If lOsszekapcsolva Then
            ' Completion copies with linking, so the new items refer to the source items.
            nPt_m_bizonylat_fej_id_uj = pt.Bizonylatmasolasa(aPt_m_bizonylat_fej_id(0), pt.Sval(cmb_CelTomb.SelectedValue), True)
        Else
            ' Copy mode passes -1 to negate quantities when requested, plus the rate, the
            ' closing-text option and the two-line option.
            nPt_m_bizonylat_fej_id_uj = pt.Bizonylatmasolasa(aPt_m_bizonylat_fej_id(0), pt.Sval(cmb_CelTomb.SelectedValue), False, "", 0,
                                                            IIf(chk_NegativMennyiseg.Checked, -1, 1), nud_Arfolyam.Value, chk_ZaroszovegMasolasa.Checked, chk_KetSorban.Checked)
        End If
        pt.Dolgozom(Me)
        ' A result of zero or less keeps the dialog open with no DialogResult set.
        If nPt_m_bizonylat_fej_id_uj <= 0 Then Exit Sub
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
