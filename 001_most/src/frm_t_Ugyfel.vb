''' <summary>
''' Az ügyfelek törzse: lista (pt_v_t_ugyfel), új ügyfél felvitele, módosítás és törlés; az
''' adatlapot (frm_t_Ugyfel_Adatlap) a pt.t_UjUgyfelfelviteleVagyModositasa nyitja és menti.
''' </summary>
Public Class frm_t_Ugyfel
    ''' <summary>
    ''' Holds the WHERE part built by the last FillGrid: empty when inactive customers are included,
    ''' otherwise a filter ending in a space so "ORDER BY" can follow directly. cmd_Nyomtatas_Click
    ''' reuses it, so the printout lists the same set as the grid.
    ''' </summary>
    Private cW As String = ""

    Private Sub frm_t_Ugyfel_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' The grid is first filled only when the form is shown; until then cW is still empty.
        FillGrid()
    End Sub

    Public Sub FillGrid()
        ' The busy indicator is switched on around the reload and off again afterwards.
        pt.Dolgozom(Me, True)
        ' Checked means inactive customers are listed as well, so the filter is left out.
        cW = IIf(chk_InaktivakIs.CheckState = CheckState.Checked, "", "WHERE [Aktív]=TRUE ")
        Usr_datagridview1.Adatfeltoltes("SELECT [Számlázási név],[Ügyfélkód],[Adószám],[Adószám közösségi],[Számlázási ország],[Számlázási irányítószám],[Számlázási település],[Számlázási cím],[Telefon],[Email],[Kapcsolattartó neve],[Alapértelmezett fizetési mód],[Aktív],[id] FROM pt_v_t_ugyfel " & cW & "ORDER BY [Számlázási név]",
                                        Nothing, "pt_t_ugyfel", Nothing, Nothing, "", "", "", "", True)
        pt.Dolgozom(Me, False)
    End Sub

    Private Sub chk_InaktivakIs_CheckedChanged(sender As Object, e As EventArgs) Handles chk_InaktivakIs.CheckedChanged
        FillGrid()
    End Sub

    Private Sub cmd_Felvitel_Click(sender As Object, e As EventArgs) Handles cmd_Felvitel.Click
        ' An id of 0 asks for a new customer. The grid is refreshed only when the call returns
        ' True.
        If pt.t_UjUgyfelfelviteleVagyModositasa(Me, pt.R(cmd_Felvitel.Text), 0, "", -1, 0) Then Usr_datagridview1.AdatFrissites(True)
    End Sub

    Private Sub cmd_Modositas_Click(sender As Object, e As EventArgs) Handles cmd_Modositas.Click
        Dim nId As Integer = Usr_datagridview1.GetID("id")
        ' Without a current row there is nothing to modify.
        If nId <= 0 Then Exit Sub
        If pt.t_UjUgyfelfelviteleVagyModositasa(Me, pt.R(cmd_Modositas.Text), nId, "", -1, 0) Then Usr_datagridview1.AdatFrissites(True)
    End Sub

    Private Sub Usr_datagridview1_TablazatonDuplaKlikk() Handles Usr_datagridview1.TablazatonDuplaKlikk
        ' A double click on the grid behaves exactly like the modify button, including its check
        ' for a current row.
        cmd_Modositas.PerformClick()
    End Sub

    ''' <summary>
    ''' A kijelölt ügyfelek törlése; a bizonylatok az ügyfél adatainak másolatát őrzik.
    ''' </summary>
    Private Sub cmd_Torles_Click(sender As Object, e As EventArgs) Handles cmd_Torles.Click
        If Usr_datagridview1.GetID("id") <= 0 Then Exit Sub
        ' When no row is selected but a current row exists, that row becomes selected, so a
        ' single-row delete works without an explicit selection.
        Usr_datagridview1.HaNincsKijelolveSorDeVanEgySoraAkkorJeloljeKiAzAktualist()
        Dim aId() As Integer = Usr_datagridview1.GetIDFromAllSelectedRows("id")
        ' If the selection still yields no ids, the current row's id is used alone, so at least
        ' one id is always deleted.
        If aId.Length = 0 Then aId = {Usr_datagridview1.GetID("id")}
        ' The confirmation shows the tooltip text and the number of rows; for example, three
        ' selected rows show "Sorok száma: 3".
        If pt_MsgBox.MsgBox(pt.K(ToolTip1.GetToolTip(cmd_Torles)) & vbCrLf & pt_dic.x("Sorok száma:") & " " & aId.Length, MsgBoxStyle.YesNo + MsgBoxStyle.Question, Me.Text) <> MsgBoxResult.Yes Then Exit Sub
        pt.Dolgozom(Me, True)
        ' One DELETE per id is queued between BeginTransaction and EndTransaction, and the
        ' transaction is labelled with the tooltip text.
        pt.SQL.BeginTransaction(ToolTip1.GetToolTip(cmd_Torles))
        For i As Integer = 0 To aId.Length - 1
            pt.SQL.Add2TransactionP("DELETE FROM pt_t_ugyfel WHERE [id]=?", {aId(i)})
        Next
        pt.SQL.EndTransaction()
        Usr_datagridview1.AdatFrissites(True)
        pt.Dolgozom(Me, False)
    End Sub

    Private Sub cmd_Nyomtatas_Click(sender As Object, e As EventArgs) Handles cmd_Nyomtatas.Click
        ' Uses the cW of the last FillGrid, so the printed list follows the inactive-customer
        ' filter shown in the grid.
        pt_print.Sql2Print("SELECT [Számlázási név],[Adószám],[Számlázási irányítószám],[Számlázási település],[Számlázási cím],[Telefon],[Email] FROM pt_v_t_ugyfel " & cW & "ORDER BY [Számlázási név]",
                           pt.R(Me.Text), Nothing, "", Nothing, True)
    End Sub

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.Close()
    End Sub
End Class
