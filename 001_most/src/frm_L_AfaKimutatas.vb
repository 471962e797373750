' Builds a VAT liability summary for a chosen date range by combining outgoing and incoming
' invoices in one grid and showing their summed liability in a text box. Loading is deferred to a
' timer, started when the form becomes visible, which fills the ledger currency and restores the
' saved date-field choice before the first fill. The lLoaded flag stops Fillgrid from running
' while those controls are set up, and cSQL keeps the last built query so printing lists the same
' rows.
Imports System.Data.SqlClient
Public Class frm_L_AfaKimutatas

    Dim cSQL As String
    Dim lLoaded As Boolean = False
    Private Sub frm_L_AfaKimutatas_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load


    End Sub

    Private Sub frm_L_AfaKimutatas_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible = True Then tmr_Load.Enabled = True
    End Sub

    Private Sub tmr_Load_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmr_Load.Tick
        ' The timer is switched off first, so each time the form becomes visible it runs once.
        tmr_Load.Enabled = False


        txt_KonyvVezetesiPenznem.Text = drPt_t_cegadatok.Item("Könyvvezetés pénznem")


        ' Setting SelectedIndex fires SelectedIndexChanged, but lLoaded is still False there, so
        ' Fillgrid exits and only the call below fills.
        cmb_DatumMezo.SelectedIndex = RegRead_AB(Me.Name & cmb_DatumMezo.Name, CStr(0), False, 0)
        lLoaded = True
        Fillgrid()
    End Sub

    Public Sub Fillgrid()
        If lLoaded = False Then Exit Sub
        Dolgozom(Me, True)

        ' Saving the choice under the form name plus the combo name lets the next opening restore
        ' it.
        RegWrite_AB(Me.Name & cmb_DatumMezo.Name, CStr(cmb_DatumMezo.SelectedIndex), False, 0)


        Dim cSQLSzamlakimeno As String
        ' For outgoing invoices, both VAT and liability are gross minus net (gross 127, net 100
        ' gives 27); only non-temporary documents of type 3 are included.
        cSQLSzamlakimeno = "SELECT " & _
                    "'Kimenő' AS [Számla iránya]," & _
                    "[Kelt]," & _
                    "[Teljesítés dátuma]," & _
                    "[Bizonylat sorszám]," & _
                    "LEFT([Ügyfél neve],15) AS [Ügyfél neve]," & _
                    "[Bizonylat nettó érték KV]," & _
                    "[Bizonylat bruttó érték KV]," & _
                    "[Bizonylat bruttó érték KV]-[Bizonylat nettó érték KV] AS [Bizonylat ÁFA érték KV]," & _
                    "[Bizonylat bruttó érték KV]-[Bizonylat nettó érték KV] AS [ÁFA kötelezettség KV] " & _
                    "FROM pt_v_m_bizonylat_fej WHERE " & Usr_DatumTolIg1.SqlBetween(cmb_DatumMezo.Text, "") & _
                    " AND [pt_x_bizonylattipus_id]=" & CStr(3) & " AND [tmp]=FALSE  "


        Dim cSQLSzamlabejovo As String
        ' Incoming rows carry deductible VAT negated, so they lower the total liability.
        cSQLSzamlabejovo = "SELECT " & _
            "'Bejövő' AS [Számla iránya]," & _
            "[Kelt]," & _
            "[Teljesítés dátuma]," & _
            "[Bizonylat sorszám]," & _
            "LEFT([Ügyfél neve],15) AS [Ügyfél neve]," & _
            "[Bizonylat nettó érték KV]," & _
            "[Bizonylat bruttó érték KV]," & _
            "[Bizonylat ÁFA érték KV]," & _
            "-1*[Bizonylat levonható ÁFA KV] AS [ÁFA kötelezettség KV] " & _
            "FROM pt_v_bejovoszamla_tetel WHERE " & Usr_DatumTolIg1.SqlBetween(cmb_DatumMezo.Text, "") & _
            " AND [Törölt]=FALSE  "

        ' The ORDER BY applies to the whole union, interleaving both directions by Kelt.
        cSQL = "(" & cSQLSzamlabejovo & ") UNION (" & cSQLSzamlakimeno & ") ORDER BY [Kelt] "

        Usr_datagridview1.Adatfeltoltes(cSQL, Nothing, "", Nothing, Nothing, "", "", "", "", False)

        Dim aa As DataTable
        ' The same query runs again to compute the total apart from the grid.
        aa = SQL.Sql2DataTable(cSQL, False, Nothing)
        Dim AfaKotelezettseg As Double = 0
        For i As Integer = 0 To aa.Rows.Count - 1
            ' With one outgoing row of 27 and one incoming row of deductible 10, the sum is 27 +
            ' (-10) = 17.
            AfaKotelezettseg = AfaKotelezettseg + Sval(aa.Rows(i).Item("ÁFA kötelezettség KV"))
        Next
        txt_AfaKotelezettsegHUF.Text = PenzKiir(AfaKotelezettseg, False)
        aa.Dispose()
        Dolgozom(Me, False)

    End Sub

    Private Sub cmd_Megsem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Megsem.Click
        Me.Close()
    End Sub

    Private Sub cmd_Nyomtat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Nyomtat.Click

        Dim Szuresimezok(1) As cls_printing.str_CimkeAdattal
        Szuresimezok(0).cCimke = "Kelt dátumtól:"
        Szuresimezok(0).cErtek = Format(Usr_DatumTolIg1.dtp_UsrTol.Value, "yyyy.MM.dd")
        Szuresimezok(1).cCimke = "Dátumig:"
        Szuresimezok(1).cErtek = Format(Usr_DatumTolIg1.dtp_UsrIg.Value, "yyyy.MM.dd")

        ' With date filtering turned off, the printout shows dashes instead of the unused dates.
        If Usr_DatumTolIg1.chk_NeLegyenDatumSzures.CheckState = System.Windows.Forms.CheckState.Checked Then
            Szuresimezok(0).cErtek = "-"
            Szuresimezok(1).cErtek = "-"
        End If

        Sql2Print(cSQL, Me.Text, Szuresimezok, "", {"ÁFA kötelezettség KV"}, True, Nothing, Nothing, False, Nothing, 0, False, Nothing, "", Nothing, False, "")
    End Sub

    Private Sub Usr_DatumTolIg1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Usr_DatumTolIg1.Load

    End Sub

    ''' <summary>
    ''' Changing either the date range or the date field rebuilds the query and the total.
    ''' </summary>
    Private Sub Usr_DatumTolIg1_Valtoztatva() Handles Usr_DatumTolIg1.Valtoztatva
        Fillgrid()
    End Sub

    Private Sub cmb_DatumMezo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb_DatumMezo.SelectedIndexChanged
        Fillgrid()
    End Sub
End Class
