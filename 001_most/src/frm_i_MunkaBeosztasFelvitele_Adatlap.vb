' A dialog that collects selected calendar days, a set of checked users and a from–to time range,
' and shows the hours per day and the total hours for that choice. The user list is filled from
' the database shortly after the form first becomes visible. The hour fields are recalculated
' whenever the days or either time changes. The OK button closes with an OK result only after
' every input passes validation.
Imports pR_Common
Public Class frm_i_MunkaBeosztasFelvitele_Adatlap


    Private Sub cmd_Megsem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Megsem.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cmd_Rendben_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Rendben.Click
        ' Stale marks from an earlier attempt are cleared first. The checks then run in order, and
        ' the first failing one marks its own control and stops, so only one error shows at a
        ' time.
        ErrorProvider1.Clear()
        If (Usr_Naptar1.KivalasztottNapokSzama = 0) Then
            pt.SetError(Usr_Naptar1, ErrorProvider1, pt_dic.x("Nincs kiválasztva egyetlen nap sem!"))
            Exit Sub
        End If
        If (chklst_Felhasznalok.CheckedItems.Count = 0) Then
            pt.SetError(chklst_Felhasznalok, ErrorProvider1, pt_dic.x("Nincs kijelölve egy sem!"))
            Exit Sub
        End If
        ' A time field whose trimmed text is only the colon separator counts as not filled in.
        If (pt.Strim(msk_Tol.Text, "", False) = ":") Then
            pt.SetError(msk_Tol, ErrorProvider1, pt_dic.x("Hibás érték!"))
            Exit Sub
        End If
        If (pt.Strim(msk_Ig.Text, "", False) = ":") Then
            pt.SetError(msk_Ig, ErrorProvider1, pt_dic.x("Hibás érték!"))
            Exit Sub
        End If

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub frm_i_MunkaBeosztasFelvitele_Adatlap_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub frm_i_MunkaBeosztasFelvitele_Adatlap_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If (Me.Visible) Then
            ' The query runs on the timer tick rather than in Load, so the form is already shown
            ' while the list fills. The tick turns the timer off again, so the list is filled once
            ' per showing.
            tmr_Load.Enabled = True
        End If
    End Sub

    Private Sub tmr_Load_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmr_Load.Tick
        tmr_Load.Enabled = False
        ' Only users whose service count is above zero are listed, sorted by name.
        pt.SQL.Sql2CheckedListBox(
            "SELECT [Név],[id] " &
            "FROM pt_v_t_felhasznalo " &
            "WHERE [Szolgáltatások száma]>0 " &
            "ORDER BY [Név]",
            chklst_Felhasznalok, False)
        pt.Dolgozom(Me, False)
    End Sub


    Public Sub OraszamSzamol()

        ' The total is the daily hours times the number of selected days. For example, 8.5 hours a
        ' day over 4 days gives 34.00. Both values are shown with two decimals.
        Dim Darab As Single = pt.OrakSzamaIdopontokKozott(msk_Tol.Text, msk_Ig.Text)
        txt_NapiOra.Text = Format(Darab, "### ### ### ##0.00")
        txt_OsszesenOra.Text = Format(Darab * Usr_Naptar1.KivalasztottNapokSzama, "### ### ### ##0.00")

    End Sub

    Private Sub Usr_Naptar1_KivalasztottNapokSzamaValtozott() Handles Usr_Naptar1.KivalasztottNapokSzamaValtozott
        OraszamSzamol()
    End Sub

    Private Sub msk_Tol_TextChanged(sender As Object, e As EventArgs) Handles msk_Tol.TextChanged
        OraszamSzamol()
    End Sub

    Private Sub msk_Ig_TextChanged(sender As Object, e As EventArgs) Handles msk_Ig.TextChanged
        OraszamSzamol()
    End Sub

    Private Sub Usr_Naptar1_Load(sender As Object, e As EventArgs)

    End Sub
End Class
