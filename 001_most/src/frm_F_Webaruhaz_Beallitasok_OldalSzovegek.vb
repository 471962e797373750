''' <summary>
''' Dialog whose two buttons close it, telling the caller Cancel or OK through DialogResult.
''' </summary>
Public Class frm_F_Webaruhaz_Beallitasok_OldalSzovegek
    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        ' Set before closing so the ShowDialog caller sees Cancel.
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        ' The caller treats OK as acceptance.
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

End Class
