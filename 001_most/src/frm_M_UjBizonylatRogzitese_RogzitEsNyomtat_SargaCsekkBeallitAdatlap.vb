''' <summary>
''' Loads X and Y print correction values in millimetres through pt when the dialog opens, and saves
''' them back only on OK, so the caller can use DialogResult to tell confirmation from cancellation.
''' </summary>
Public Class frm_M_UjBizonylatRogzitese_RogzitEsNyomtat_SargaCsekkBeallitAdatlap

    ''' <summary>
    ''' Closes without writing, so the stored corrections stay unchanged.
    ''' </summary>
    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        ' Saves under the same names the Load handler reads, so the values reappear next time.
        pt.RegWrite_AB("nud_SargaCsekkNyomtatasKorekcioXmm_value", CStr(nud_SargaCsekkNyomtatasKorekcioXmm.Value), False, 0)
        pt.RegWrite_AB("nud_SargaCsekkNyomtatasKorekcioYmm_value", CStr(nud_SargaCsekkNyomtatasKorekcioYmm.Value), False, 0)
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub frm_M_UjBizonylatRogzitese_RogzitEsNyomtat_SargaCsekkBeallitAdatlap_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' If nothing is stored, the default "0" gives zero correction.
        nud_SargaCsekkNyomtatasKorekcioXmm.Value = CDec(pt.RegRead_AB("nud_SargaCsekkNyomtatasKorekcioXmm_value", CStr(0), False, 0))
        nud_SargaCsekkNyomtatasKorekcioYmm.Value = CDec(pt.RegRead_AB("nud_SargaCsekkNyomtatasKorekcioYmm_value", CStr(0), False, 0))
    End Sub
End Class
