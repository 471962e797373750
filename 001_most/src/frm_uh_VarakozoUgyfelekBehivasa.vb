''' <summary>
''' Lists today's queue tickets that nobody has called yet and lets the user call one to their
''' counter. Showing the form fills the counter combo from the user's rows in pt_v_uh_matrix and
''' restores the stored counter. Choosing a counter builds a service filter in
''' cW_nyujthatoszolgaltatas, which VarakozokFeltoltese reads when it reloads the grid on a timer
''' tick, on a service change and after each call. A call claims the ticket with a conditional
''' UPDATE and shows a panel that locks the list until the ticket is closed or redirected; both of
''' these stamp a closing time.
''' </summary>
Public Class frm_uh_VarakozoUgyfelekBehivasa
    ''' <summary>
    ''' Stays False until the counter combo is filled, so the SelectedIndexChanged events raised
    ''' while filling are ignored.
    ''' </summary>
    Dim lLoaded As Boolean = False
    Private Sub frm_uh_VarakozoUgyfelekBehivasa_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    End Sub

    Private Sub frm_uh_VarakozoUgyfelekBehivasa_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            'Ügyfélablak lekérdezése
            SQL.Sql2ComboBox("SELECT DISTINCT [Ügyfélablak elnevezés],[pt_uh_ugyfelablak_id] FROM pt_v_uh_matrix WHERE [pt_t_felhasznalo_id]=" & Sval(dtPt_v_t_felhasznalo.Rows(0)("id")) & " ORDER BY [Ügyfélablak elnevezés]", cmb_Ugyfelablak, Nothing, False, "", "Összes")
            ' Set before the stored value is applied, so that assignment fires
            ' SelectedIndexChanged and loads the services. The key is the one the link's handler
            ' writes, and 0 is the default when nothing has been stored.
            lLoaded = True
            cmb_Ugyfelablak.SelectedValue = RegRead(Me.Name & " " & lnk_PultjegyezzeMeg.Name, 0)
        End If

    End Sub
    Private Sub cmb_Ugyfelablak_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_Ugyfelablak.SelectedIndexChanged
        If Not lLoaded Then Exit Sub


        'Szolgáltatások megjelenítése
        Dim cSql As String = ""
        cSql &= "SELECT DISTINCT [Szolgáltatás megnevezés],[pt_uh_szolgaltatas_id] "
        cSql &= "FROM pt_v_uh_matrix "
        cSql &= "WHERE [pt_uh_ugyfelablak_id]=" & Sval(cmb_Ugyfelablak.SelectedValue) & " "
        cSql &= "ORDER BY [Szolgáltatás megnevezés] "

        Dim dtSzolgaltatasok As DataTable = SQL.Sql2DataTable(cSql, False, Nothing)

        ' Builds an OR chain from the counter's services. For example, ids 3 and 7 give
        ' "([pt_uh_szolgaltatas_id]=3  OR [pt_uh_szolgaltatas_id]=7 ) ". With no rows the string
        ' stays empty, and the waiting list is then not limited by service.
        cW_nyujthatoszolgaltatas = ""
        For n As Integer = 0 To dtSzolgaltatasok.Rows.Count - 1
            cW_nyujthatoszolgaltatas += "[pt_uh_szolgaltatas_id]=" & dtSzolgaltatasok.Rows(n)("pt_uh_szolgaltatas_id") & " "
            If n < dtSzolgaltatasok.Rows.Count - 1 Then
                cW_nyujthatoszolgaltatas &= " OR "
            End If
        Next
        If cW_nyujthatoszolgaltatas <> "" Then cW_nyujthatoszolgaltatas = "(" & cW_nyujthatoszolgaltatas & ") "
        ' The same query also fills the service combo, so it offers only this counter's services.
        SQL.Sql2ComboBox(cSql, cmb_Szolgaltatas, Nothing, True, "", "Összes")

        Call VarakozokFeltoltese()
    End Sub

    Private nElozoBeolvasasSum As Integer = 0
    Private cW_nyujthatoszolgaltatas As String
    Private Sub VarakozokFeltoltese()
        ' A refresh is skipped while a transaction is open, and the timer is left in its current
        ' state.
        If SQL.lTransactionActive Then Exit Sub
        ' The timer is off during the reload so a tick cannot start a second one, and it is
        ' switched back on at the end.
        tmr_VarakozokFeltoltese.Enabled = False
        ' Midnight today: only tickets issued today that have no caller (caller id 0) are listed.
        Dim dt As Date = New Date(Now().Year, Now().Month, Now.Day, 0, 0, 0)
        Dim cWhere As String = ""
        cWhere &= "[Kelt]>='" & SQL.SqlDatum(dt, False, True) & "' "
        cWhere &= "AND [Behívta pt_t_felhasznalo_id]=0 "
        If cW_nyujthatoszolgaltatas <> "" Then
            cWhere &= "AND " & cW_nyujthatoszolgaltatas
        End If
        ' A positive service selection narrows the list to that one service, on top of the counter
        ' filter.
        If cmb_Szolgaltatas.SelectedValue > 0 Then
            cWhere &= "AND [pt_uh_szolgaltatas_id]=" & Sval(cmb_Szolgaltatas.SelectedValue) & " "
        End If

        ' SUM(id)*COUNT(*) serves as a cheap fingerprint. For example, ids 5 and 6 give 11*2=22.
        ' The full grid query runs only when this value differs from the previous one.
        Dim dt_sumid As DataTable = SQL.Sql2DataTable("SELECT SUM([id]) * COUNT(*) FROM pt_uh_sorszam WHERE " & cWhere, False, Nothing)
        If nElozoBeolvasasSum <> Sval(dt_sumid.Rows(0).Item(0)) Then
            nElozoBeolvasasSum = Sval(dt_sumid.Rows(0).Item(0))
            Dim cSql As String = ""
            cSql &= "SELECT pt_uh_sorszam.[Kelt],pt_uh_sorszam.[Sorszám],pt_v_uh_szolgaltatas.[Szolgáltatás megnevezés],pt_uh_sorszam.[id] "
            cSql &= "FROM pt_uh_sorszam "
            cSql &= "LEFT JOIN pt_v_uh_szolgaltatas ON pt_v_uh_szolgaltatas.[id]=pt_uh_sorszam.[pt_uh_szolgaltatas_id] "
            cSql &= "WHERE " & cWhere
            cSql &= "ORDER BY pt_uh_sorszam.[Kelt] "

            UsrGrd_Varakozok.Adatfeltoltes(cSql, Nothing, "", Nothing, Nothing, "", "", "", "", False)
            ' Sorting is switched off so the grid keeps its Kelt order, oldest ticket first.
            For n As Integer = 0 To UsrGrd_Varakozok.DataGridView1.Columns.Count - 1
                UsrGrd_Varakozok.DataGridView1.Columns(n).SortMode = DataGridViewColumnSortMode.NotSortable
            Next

        End If
        tmr_VarakozokFeltoltese.Enabled = True

    End Sub
    Private Sub tmr_VarakozokFeltoltese_Tick(sender As Object, e As EventArgs) Handles tmr_VarakozokFeltoltese.Tick
        Call VarakozokFeltoltese()

    End Sub

    Private Sub cmb_Szolgaltatas_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_Szolgaltatas.SelectedIndexChanged
        Call VarakozokFeltoltese()
    End Sub

    Private Sub cmd_Beker_Click(sender As Object, e As EventArgs) Handles cmd_Beker.Click
        ErrorProvider1.Clear()

        ' Zero means no row is selected.
        If UsrGrd_Varakozok.GetID("id") = 0 Then Exit Sub

        tmr_VarakozokFeltoltese.Enabled = False

        Dim nRetVal As Integer = 0
        ' The [Behívta pt_t_felhasznalo_id]=0 condition makes the claim succeed only if nobody has
        ' called the ticket yet, and nRetVal gives the number of rows changed.
        SQL.Sql2Execute("UPDATE pt_uh_sorszam SET [Behívás időpontja]=NOW()," &
                        "[Behívta pt_t_felhasznalo_id]=" & dtPt_v_t_felhasznalo.Rows(0)("id") & "," &
                        "[Behívta pt_uh_ugyfelablak_id]=" & cmb_Ugyfelablak.SelectedValue & " " &
                        "WHERE [id]=" & UsrGrd_Varakozok.GetID("id") & " " &
                        "AND [Behívta pt_t_felhasznalo_id]=0", False, -1, True, 60, nRetVal, "", "id")
        ' Exactly one updated row means this user got the ticket. Otherwise the list is simply
        ' refreshed.
        If nRetVal = 1 Then
            lbl_BekertSorszam.Text = UsrGrd_Varakozok.GetID("Sorszám")
            ' The Tag keeps the ticket id for the close and redirect handlers.
            lbl_BekertSorszam.Tag = UsrGrd_Varakozok.GetID("id")
            lbl_BekertSzolgaltatas.Text = UsrGrd_Varakozok.GetCellaSzoveg("Szolgáltatás megnevezés", False)
            lbl_SorszamKeresIdopontja.Text = UsrGrd_Varakozok.GetCellaSzoveg("Kelt", False)
            UsrGrd_Varakozok.AdatFrissites(False)
            Call BekertSorszaMutat(True)
        End If

        Call VarakozokFeltoltese()

    End Sub

    ''' <summary>
    ''' True shows the called-ticket panel and disables the filters, the call button and the grid.
    ''' False hides the panel and enables them again.
    ''' </summary>
    Public Sub BekertSorszaMutat(lMutat As Boolean)
        pnl_BekertSorszam.Visible = lMutat
        If lMutat Then
            Call BekertSorszaKozepre()
            grpSzures.Enabled = Not lMutat
        End If

        grpSzures.Enabled = Not lMutat
        cmd_Beker.Enabled = Not lMutat
        UsrGrd_Varakozok.Enabled = Not lMutat


    End Sub
    Public Sub BekertSorszaKozepre()
        ' Centres the panel on the form. For example, a width of 800 and a panel width of 300 give
        ' Left 250.
        pnl_BekertSorszam.Left = (Width - pnl_BekertSorszam.Width) / 2
        pnl_BekertSorszam.Top = (Height - pnl_BekertSorszam.Height) / 2
    End Sub

    Private Sub pct_Close_Click(sender As Object, e As EventArgs) Handles pct_Close.Click
        ' Stamps the closing time on the ticket whose id is held in the label's Tag, then unlocks
        ' the list.
        SQL.Sql2Execute("UPDATE pt_uh_sorszam SET [Lezárás időpontja]=NOW() WHERE [id]=" & lbl_BekertSorszam.Tag, False, -1, True, 60, -1, "", "id")
        Call BekertSorszaMutat(False)
    End Sub

    Private Sub lnk_PultjegyezzeMeg_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_PultjegyezzeMeg.LinkClicked
        ' Stores the chosen counter under the same key that is read when the form is shown.
        RegWrite(Me.Name & " " & lnk_PultjegyezzeMeg.Name, Sval(cmb_Ugyfelablak.SelectedValue))
        BuborekTipp(sender, x("Beállítás eltárolva."), "Súgó", ToolTipIcon.Info)

    End Sub

    Private Sub pct_Atiranyit_Click(sender As Object, e As EventArgs) Handles pct_Atiranyit.Click
        ' The closing time is stamped and the panel released only when SorszamAtiranyitas returns
        ' True.
        If SorszamAtiranyitas(lbl_BekertSorszam.Tag) Then
            SQL.Sql2Execute("UPDATE pt_uh_sorszam SET [Lezárás időpontja]=NOW() WHERE [id]=" & lbl_BekertSorszam.Tag, False, -1, True, 60, -1, "", "id")
            Call BekertSorszaMutat(False)
        End If
    End Sub
End Class
