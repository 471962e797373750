''' <summary>
''' Dialog that loads one check box's state on open under the key "1234_JelszoTiltasa" and writes it
''' back only when confirmed with Rendben; Megsem closes without writing.
''' </summary>
Public Class frm_t_Torzskarbantarto_FelhasznalokAltalanosBeallitasai_Adatlap

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click

        ' The CheckState is stored as its integer text, so Checked is saved as "1" and Unchecked
        ' as "0".
        pt.RegWrite_AB("1234_JelszoTiltasa", CStr(CInt(chk_1234JelszoTiltasa.CheckState)), True, 0)

        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub frm_t_Torzskarbantarto_FelhasznalokAltalanosBeallitasai_Adatlap_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' The default "0" gives Unchecked; the stored text is turned back into an integer and then
        ' into a CheckState.
        chk_1234JelszoTiltasa.CheckState = CType(CInt(pt.RegRead_AB("1234_JelszoTiltasa", CStr(0), True, 0)), CheckState)

    End Sub
End Class
