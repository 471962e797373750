''' <summary>
''' Lists, per item, the first and last movement date, the received and issued quantities and the
''' movement count from pt_v_raktar_mozgas_tetel, filtered by warehouse and optionally by date.
''' Loading is deferred to a timer started whenever the form becomes visible; it fills the warehouse
''' combo, sets lLoaded and builds the grid. Each filter control change rebuilds the query through
''' FillGrid, which does nothing until lLoaded is set.
''' </summary>
Public Class frm_R_TetelElseEsUtolsoMozgas
    ''' <summary>
    ''' Guards FillGrid, so any event raised while the warehouse combo is being filled returns
    ''' before querying.
    ''' </summary>
    Dim lLoaded As Boolean = False
    Private Sub frm_R_TetelElseEsUtolsoMozgas_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub

    Private Sub frm_R_TetelElseEsUtolsoMozgas_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            Me.tmr_Load.Enabled = True
        End If
    End Sub

    Private Sub tmr_Load_Tick(sender As Object, e As EventArgs) Handles tmr_Load.Tick
        Me.tmr_Load.Enabled = False
        pt.ValaszthatoRaktarak2Cmb(Me.cmb_Raktar, True, False)
        lLoaded = True
        FillGrid()
    End Sub
    Public Sub FillGrid()
        If Not lLoaded Then Exit Sub

        Dim sSELECT As String = ""
        Dim sFROM As String = ""
        Dim sWHERE As String = ""

        sWHERE &= "WHERE [tmp]=FALSE "
        If Me.cmb_Raktar.SelectedIndex > 0 Then
            sWHERE &= "AND [Alap pt_t_raktarak_id]=" & CStr(pt.Sval(cmb_Raktar.SelectedValue)) & " "
        End If
        If Not chk_NeLegyenDatumSzures.Checked Then sWHERE &= "AND " & Usr_DatumTolIg1.SqlBetween("Kelt", "")
        ' Tételenként az első és az utolsó mozgás dátuma, a be- és a kiadott mennyiség.
        sFROM = "MAX([Tétel megnevezés]) AS [Tétel megnevezés],MAX([Cikkszám]) AS [Cikkszám],MAX([Mértékegység]) AS [Mértékegység],MIN([Kelt]) AS [Első mozgás],MAX([Kelt]) AS [Utolsó mozgás]," &
                "SUM(CASE WHEN [Irány]=1 THEN [Mennyiség] ELSE 0 END) AS [Bevételezett mennyiség],SUM(CASE WHEN [Irány]=-1 THEN [Mennyiség] ELSE 0 END) AS [Kiadott mennyiség],COUNT(*) AS [Mozgások száma],[pt_t_tetel_id] AS [Tétel ID]"
        ' ORDER BY 1 sorts by the first column, the item name.
        sSELECT = "SELECT " & sFROM & " FROM pt_v_raktar_mozgas_tetel " & sWHERE & "GROUP BY [pt_t_tetel_id] ORDER BY 1"
        Usr_datagridview1.lDatumotIdovelIrjaKi = True
        Usr_datagridview1.Adatfeltoltes(sSELECT, Nothing, "", Nothing, Nothing, "", "", "", "", False)
    End Sub

    Private Sub cmb_Raktar_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_Raktar.SelectedIndexChanged
        FillGrid()
    End Sub

    Private Sub Usr_DatumTolIg1_Valtoztatva() Handles Usr_DatumTolIg1.Valtoztatva
        FillGrid()
    End Sub

    Private Sub chk_NeLegyenDatumSzures_CheckedChanged(sender As Object, e As EventArgs) Handles chk_NeLegyenDatumSzures.CheckedChanged
        FillGrid()
    End Sub

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.Close()
    End Sub


End Class
