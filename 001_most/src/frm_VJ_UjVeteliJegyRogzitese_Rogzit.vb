''' <summary>
''' Dialog that returns OK or Cancel and, on load, fills cash-desk and warehouse combos, ticking
''' each group's checkbox only when its combo received items and disabling a group whose check
''' fails. The caller must set both public fields before showing it, because Load reads them.
''' </summary>
Public Class frm_VJ_UjVeteliJegyRogzitese_Rogzit
    Public cPenznem As String = ""
    Public lKifizetesPenztarbol As Boolean = True

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub frm_VJ_UjVeteliJegyRogzitese_Rogzit_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' When lKifizetesPenztarbol is False, the group is disabled without checking the module.
        If lKifizetesPenztarbol AndAlso pt.VanIlyenModul(30, False) Then
            pt.ValaszthatoPenztarak2Cmb(Me.cmb_HaziPenztar, Me.cPenznem, False)
            ' With an empty list, the checkbox keeps its designer state.
            If Me.cmb_HaziPenztar.Items.Count > 0 Then Me.chk_KifizetesPenztarbol.CheckState = CheckState.Checked
        Else
            Me.grp_Hazipenztar.Enabled = False
        End If

        If pt.VanIlyenModul(40, False) Then
            pt.ValaszthatoRaktarak2Cmb(Me.cmb_Raktar, False, False)
            If Me.cmb_Raktar.Items.Count > 0 Then Me.chk_BevetelezesRaktarra.CheckState = CheckState.Checked
        Else
            Me.grp_Raktarkeszlet.Enabled = False
        End If
    End Sub

End Class
