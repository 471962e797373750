''' <summary>
''' Lists the documents whose items were taken into a tour vehicle's stock but not yet handed to the
''' customer, one grid row per document, and lets the user record the handover. Each time the form
''' becomes visible, a one-shot timer fills the grid. On confirmation, a single transaction goes
''' through each selected row. For every item of that row's document it calls KeszletModosit on the
''' warehouse in nTura_pt_t_raktarak_id, then stamps the handover time. The grid is then refilled.
''' </summary>
Public Class frm_tura_keszbizonylat_alapjan_kiadas_ugyfelnek

    ' A túra gépkocsi raktára, amelynek készletét az ügyfélnek átadás módosítja (a megnyitó adja át).
    Public nTura_pt_t_raktarak_id As Integer

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click

        ErrorProvider1.Clear()
        Usr_datagridview1.HaNincsKijelolveSorDeVanEgySoraAkkorJeloljeKiAzAktualist()

        If Usr_datagridview1.DataGridView1.SelectedRows.Count = 0 Then
            SetError(sender, ErrorProvider1, "Nincs egyetlen sor sem!")
            Exit Sub
        End If

        If MsgBox(K(ToolTip1.GetToolTip(sender)), vbQuestion + vbYesNo, Me.Text) <> vbYes Then
            Exit Sub
        End If

        ' The button's tooltip text names the transaction and, above, serves as the confirmation
        ' prompt.
        SQL.BeginTransaction(ToolTip1.GetToolTip(sender), IsolationLevel.ReadCommitted, Nothing)

        Dim sBizonylatszam As String = ""
        Dim nSor As Integer
        Dim Tetel_Dt As DataTable
        Dim TTbizonylat_Dt As DataTable
        Dim TT As Integer
        For nSor = 0 To Usr_datagridview1.DataGridView1.SelectedRows.Count - 1
            ' A grid row carries the MIN(id) of its document group, so this lookup recovers the
            ' document number that row stands for.
            TTbizonylat_Dt = SQL.Sql2DataTable("SELECT [Bizonylat sorszám] FROM pt_tura_turaraktarra_atvett_tetelek WHERE [id]=" & Usr_datagridview1.GetIDFromSelectedRows(nSor, "id") & " LIMIT 1", False, Nothing)
            sBizonylatszam = Strim(TTbizonylat_Dt.Rows(0)("Bizonylat sorszám"), "", False)

            ' A grid row represents a whole document, so every item row sharing that number is
            ' processed.
            Tetel_Dt = SQL.Sql2DataTable("SELECT * FROM pt_tura_turaraktarra_atvett_tetelek WHERE [Bizonylat sorszám]='" & SqlT(sBizonylatszam, -1, -1) & "' ORDER BY [id]", False, Nothing)
            For TT = 0 To Tetel_Dt.Rows.Count - 1
                KeszletModosit(nTura_pt_t_raktarak_id, CInt(Tetel_Dt.Rows(TT)("pt_t_tetel_id")), CSng(Tetel_Dt.Rows(TT)("Mennyiség")), Nothing, DatumVagySemmi(Tetel_Dt.Rows(TT)("Lejárati dátum")), "", -1, -1)
            Next

            'Ügyfélnek átadva rögzítése
            SQL.Add2Transaction("UPDATE pt_tura_turaraktarra_atvett_tetelek SET [Tétel ügyfélnek átadva időpont]=NOW() WHERE [Bizonylat sorszám]='" & SqlT(sBizonylatszam, -1, -1) & "'", -1, -1, False, "id")

        Next

        ' Once the handover time is set, the refill's IS NULL filter drops the handled documents
        ' from the grid.
        SQL.EndTransaction()
        FillGrid()

    End Sub

    Private Sub frm_tura_keszbizonylat_alapjan_kiadas_ugyfelnek_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub

    Private Sub frm_tura_keszbizonylat_alapjan_kiadas_ugyfelnek_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged

        If Visible Then tmr_Load.Enabled = True

    End Sub

    Public Sub FillGrid()
        Dim sSQL As String = ""
        ' Rows are grouped per document, name, date and type; MIN(id) gives each group an id the
        ' grid can return.
        sSQL += "SELECT pt_tura_turaraktarra_atvett_tetelek.[Bizonylat sorszám],pt_tura_turaraktarra_atvett_tetelek.[Számlázási név],pt_tura_turaraktarra_atvett_tetelek.[Túra dátum],pt_x_bizonylattipus.[Bizonylattípus megnevezése],MIN(pt_tura_turaraktarra_atvett_tetelek.[id]) AS [id] FROM pt_tura_turaraktarra_atvett_tetelek LEFT JOIN pt_x_bizonylattipus ON pt_tura_turaraktarra_atvett_tetelek.[pt_x_bizonylattipus_id]=pt_x_bizonylattipus.[id] WHERE [Tétel ügyfélnek átadva időpont] IS NULL "
        sSQL += "GROUP BY pt_tura_turaraktarra_atvett_tetelek.[Bizonylat sorszám],pt_tura_turaraktarra_atvett_tetelek.[Számlázási név],pt_tura_turaraktarra_atvett_tetelek.[Túra dátum],pt_x_bizonylattipus.[Bizonylattípus megnevezése] "
        sSQL += "ORDER BY [Bizonylat sorszám],[Számlázási név] "

        Usr_datagridview1.Adatfeltoltes(sSQL, Nothing, "", Nothing, Nothing, "", "", "", "", False)
    End Sub

    Private Sub tmr_Load_Tick(sender As Object, e As EventArgs) Handles tmr_Load.Tick
        ' The timer is switched off first so the grid is filled once per showing, after the form
        ' is visible.
        tmr_Load.Enabled = False
        FillGrid()
    End Sub

End Class
