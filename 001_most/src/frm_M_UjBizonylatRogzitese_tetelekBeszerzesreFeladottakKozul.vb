''' <summary>
''' Shows a selectable grid of rows from the pt_v_r_rendelesre_feladott_tetelek view whose
''' [Kirendelve időpont] is null, filtered by supplier, by user and by a date range on a chosen date
''' column, and reports OK or Cancel through DialogResult. The Load handler only starts tmr_Load;
''' its tick fills the filter combos and then runs the first query. Every filter change calls
''' Fillgrid, which rebuilds the whole query and reloads the grid. lLoaded keeps those handlers from
''' querying while the combos are still being filled.
''' </summary>
Public Class frm_M_UjBizonylatRogzitese_tetelekBeszerzesreFeladottakKozul
    ''' <summary>
    ''' Stays False until tmr_Load_Tick has filled every filter control, so Fillgrid does nothing
    ''' before then.
    ''' </summary>
    Private lLoaded As Boolean = False
    Private Sub frm_M_UjBizonylatRogzitese_tetelekBeszerzesreFeladottakKozul_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The combo filling and first query run from the timer tick, not inside Load itself.
        tmr_Load.Enabled = True
    End Sub

    Private Sub Fillgrid()
        ' Filling the combos raises their change events, which would otherwise query with half-set
        ' filters.
        If Not lLoaded Then Exit Sub

        Dolgozom(Me, True)

        Dim Str As String = ""

        Str += "SELECT [Kelt],[Mennyiség],[Javasolt készlet mennyiség],[Készlet minimum],[Mértékegység],[Megjegyzés],[Rögzítette felhasználó],[Tervezett felhasználás dátuma],[Megnevezés],"
        Str += "[Alapértelmezett beszállító számlázási név],"
        ' The optional column text goes in directly before [Számlázási név] with no separator, so
        ' when it is not empty it must end with a comma.
        If OpcionalisTetelMezok("", "", "", "", True) <> "" Then
            Str += OpcionalisTetelMezok("", "", "", "", True)
        End If
        Str += "[Számlázási név],[Rögzítette felhasználó],[Tétel ID],[id] "
        Str += "FROM pt_v_r_rendelesre_feladott_tetelek "
        Str += "WHERE [Kirendelve időpont] IS NULL "
        ' A value of 0 or less means no supplier filter.
        If UsrCmb_AlapertelmezettBeszallito.SelectedValue > 0 Then
            Str += "AND [Alapértelmezett beszállító pt_t_ugyfel_id]=" & UsrCmb_AlapertelmezettBeszallito.SelectedValue & " "
        End If
        ' 0 means rows from every user.
        If Sval(cmb_BeszerzesiIgenytRogzitette.SelectedValue) > 0 Then
            Str += "AND [pt_t_felhasznalo_id]=" & Sval(cmb_BeszerzesiIgenytRogzitette.SelectedValue) & " "
        End If
        ' The date clause is always added, on the column named in cmb_DatumMezo. For example,
        ' "Kelt" gives SqlBetween("Kelt", "").
        Str += "AND " & Usr_DatumTolIg1.SqlBetween(cmb_DatumMezo.Text, "") & " "

        Usr_datagridview1.Adatfeltoltes(Str, Nothing, "", Nothing, Nothing, "", "", "", "", False)

        Dolgozom(Me, False)
    End Sub

    Private Sub tmr_Load_Tick(sender As Object, e As EventArgs) Handles tmr_Load.Tick
        tmr_Load.Enabled = False

        FillUgyfelCombo(UsrCmb_AlapertelmezettBeszallito, True, "", x("Alapértelmezett beszállító"))
        FillFelhasznaloCombo(cmb_BeszerzesiIgenytRogzitette, True)

        cmb_DatumMezo.Items.Clear()
        cmb_DatumMezo.Items.Add("Kelt")
        cmb_DatumMezo.Items.Add("Tervezett felhasználás dátuma")
        ' This raises SelectedIndexChanged, but lLoaded is still False, so the only query is the
        ' one at the end of this tick.
        cmb_DatumMezo.SelectedIndex = 0

        lLoaded = True
        Fillgrid()
    End Sub

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        'Ha nincs kijelölve sor, akkor nem csinál semmit
        If Usr_datagridview1.NincsKijelolveEgySorSem() Then Exit Sub

        ' The prompt is the button's tooltip text passed through K, followed by the selected row
        ' count, e.g. "Kijelölt sorok száma: 3". Only Yes closes the form with OK.
        If MsgBox(K(ToolTip1.GetToolTip(cmd_Rendben)) & vbNewLine & "Kijelölt sorok száma: " & Usr_datagridview1.DataGridView1.SelectedRows.Count, MsgBoxStyle.Question + MsgBoxStyle.YesNo, Me.Text) = vbYes Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub UsrCmb_AlapertelmezettBeszallito_SelectedValueChanged(sender As Object, e As EventArgs) Handles UsrCmb_AlapertelmezettBeszallito.SelectedValueChanged
        Fillgrid()
    End Sub

    Private Sub cmb_BeszerzesiIgenytRogzitette_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_BeszerzesiIgenytRogzitette.SelectedIndexChanged
        Fillgrid()
    End Sub

    Private Sub cmb_DatumMezo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_DatumMezo.SelectedIndexChanged
        Fillgrid()
    End Sub

    Private Sub Usr_DatumTolIg1_Load(sender As Object, e As EventArgs) Handles Usr_DatumTolIg1.Load

    End Sub

    ''' <summary>
    ''' Raised by the date range control; the grid reloads with the new range.
    ''' </summary>
    Private Sub Usr_DatumTolIg1_Valtoztatva() Handles Usr_DatumTolIg1.Valtoztatva
        Fillgrid()
    End Sub
End Class
