''' <summary>
''' Az új bizonylat rögzítése előtti utolsó lépés: példányszám, nyomtatók, az ügyfél példányának
''' kezelése (nyomtatás, email, távszámla, e-számla, EDI) és a házipénztár. A hívó
''' (frm_M_UjBizonylatRogzitese) tölti fel a vezérlőket megjelenítés előtt, és OK után olvassa vissza.
''' </summary>
Public Class frm_M_UjBizonylatRogzitese_RogzitEsNyomtat
    Public nBiztip As Object = 0
    Public dtPt_t_bizonylat_tombok As DataTable = Nothing
    Public dtPt_t_ugyfel As DataTable = Nothing
    Public lEszamlaKellene As Boolean = False

    Private Sub frm_M_UjBizonylatRogzitese_RogzitEsNyomtat_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If Not IsNothing(dtPt_t_ugyfel) AndAlso dtPt_t_ugyfel.Rows.Count > 0 Then lbl_Ugyfel.Text = pt_dic.x("Ügyfél") & ": " & pt.Strim(dtPt_t_ugyfel.Rows(0)("Számlázási név"))
        If Not IsNothing(dtPt_t_bizonylat_tombok) AndAlso dtPt_t_bizonylat_tombok.Rows.Count > 0 Then lbl_Tomb.Text = pt_dic.x("Tömb") & ": " & pt.Strim(dtPt_t_bizonylat_tombok.Rows(0)("Tömb elnevezése"))
        ' A webes adatátvétel e-számlát kérhet; egyébként a hívó által beállított mód marad.
        If lEszamlaKellene Then cmb_UgyfelPeldanyanakKezelese.SelectedIndex = 3
        If cmb_UgyfelPeldanyanakKezelese.SelectedIndex < 0 Then cmb_UgyfelPeldanyanakKezelese.SelectedIndex = 0
        cmb_Email.Enabled = cmb_UgyfelPeldanyanakKezelese.SelectedIndex >= 1 And cmb_UgyfelPeldanyanakKezelese.SelectedIndex <= 3
    End Sub

    Private Sub cmb_UgyfelPeldanyanakKezelese_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_UgyfelPeldanyanakKezelese.SelectedIndexChanged
        ' 1=email, 2=távszámla, 3=e-számla: ezekhez kell a címzett email címe.
        cmb_Email.Enabled = cmb_UgyfelPeldanyanakKezelese.SelectedIndex >= 1 And cmb_UgyfelPeldanyanakKezelese.SelectedIndex <= 3
    End Sub

    Private Sub cmb_ElsoPldPrinter_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_ElsoPldPrinter.SelectedIndexChanged
        pt.PrinterTalcaList2Combo(cmb_ElsoPldPrinter.Text, cmb_ElsoPldTalca)
    End Sub

    Private Sub cmb_TobbiPldPrinter_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_TobbiPldPrinter.SelectedIndexChanged
        pt.PrinterTalcaList2Combo(cmb_TobbiPldPrinter.Text, cmb_TobbiPldTalca)
    End Sub

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        ErrorProvider1.Clear()
        Select Case cmb_UgyfelPeldanyanakKezelese.SelectedIndex
            Case 1, 2, 3
                If pt.Strim(cmb_Email.Text) = "" Then
                    pt.SetError(cmb_Email, ErrorProvider1, pt_dic.x("Email cím megadása kötelező!"))
                    Exit Sub
                End If
        End Select
        ' Távszámla és e-számla csak számláról készülhet.
        If cmb_UgyfelPeldanyanakKezelese.SelectedIndex = 2 Or cmb_UgyfelPeldanyanakKezelese.SelectedIndex = 3 Then
            If pt.Sval(nBiztip) <> pt.Biztip.Szamla Then
                pt.SetError(cmb_UgyfelPeldanyanakKezelese, ErrorProvider1, pt_dic.x("Csak számla esetén választható."))
                Exit Sub
            End If
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
