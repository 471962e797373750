''' <summary>
''' Dialog that closes with OK only when the entered quantity is nonzero; Cancel always closes it
''' with Cancel.
''' </summary>
Public Class frm_Gy_AlapanyagIgenyGyartasiTetelenkent_Rendelesbe_Adatlap
    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.DialogResult = DialogResult.Cancel : Me.Close()
    End Sub

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        Me.ErrorProvider1.Clear()

        ' A zero quantity exits early, so the dialog stays open with no DialogResult set.
        If nud_Mennyiseg.Value = 0 Then : pt.SetError(Label1, ErrorProvider1, pt_dic.x("Nem lehet nulla.")) : Exit Sub
        End If

        Me.DialogResult = DialogResult.OK : Me.Close()
    End Sub
End Class
