''' <summary>
''' Shows the non-temporary ADR item rows in a grid and prints the ADR document for a chosen row.
''' Each time the form becomes visible, VisibleChanged starts tmr_Load, whose one-shot tick runs the
''' query. The print button needs the pt_m_adr_fej_id column that the query returns.
''' </summary>
Public Class frm_ADR_Veszelyes_aruk_osszesito_keres_nyomtat
    Inherits System.Windows.Forms.Form


    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
    Private Sub tmr_Load_Tick(sender As Object, e As EventArgs) Handles tmr_Load.Tick
        ' The timer is turned off first so the query runs once per showing, not on every tick.
        tmr_Load.Enabled = False
        ' pt_m_adr_fej_id is fetched for cmd_BizonylatNyomtatása_Click, which reads it back from
        ' the grid. Only rows with tmp = FALSE are listed, ordered by id.
        Dim sql As String = "SELECT  " &
                        "[Kelt] AS [ADR kelt]," &
                        "[ADR sorszám]," &
                        "[Bizonylat sorszám]," &
                        "[Ügyfél neve]," &
                        "[Ügyfél ország]," &
                        "[Ügyfél irányítószám]," &
                        "[Ügyfél település]," &
                        "[Számlázási cím] AS [Ügyfél cím]," &
                        "[Tétel megnevezés]," &
                        "[Mennyiség]," &
                        "[Mértékegység]," &
                        "[UN-szám]," &
                        "[UN szerinti megnevezés]," &
                        "[UN osztály]," &
                        "[ADR egység súlya (kg vagy liter)]," &
                        "[ADR szorzó]," &
                        "[ADR szállítási kategória]," &
                        "[ADR érték]," &
                        "[pt_m_adr_fej_id]" &
                        " FROM pt_v_m_adr_tetel WHERE [tmp]=FALSE" &
                        " ORDER BY id"

        Usr_datagridview1.Adatfeltoltes(sql, Nothing, "", Nothing, Nothing, "", "", "", "", False)
    End Sub


    Private Sub frm_ADR_Veszelyes_aruk_osszesito_keres_nyomtat_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    End Sub

    Private Sub frm_ADR_Veszelyes_aruk_osszesito_keres_nyomtat_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
        ' The grid reloads on every showing, so a reopened form gets fresh data. Hiding the form
        ' leaves the timer as it is.
        If Me.Visible = True Then tmr_Load.Enabled = True
    End Sub

    Private Sub cmd_BizonylatNyomtatása_Click(sender As Object, e As EventArgs) Handles cmd_BizonylatNyomtatása.Click
        ' With no rows there is no header id to read, so an error is set on the button instead of
        ' printing.
        If Usr_datagridview1.DataGridView1.Rows.Count = 0 Then
            SetError(sender, ErrorProvider1, x("A lista üres."))
            Exit Sub
        End If
        AdrNyomtat(Usr_datagridview1.GetID("pt_m_adr_fej_id"))
    End Sub
End Class
