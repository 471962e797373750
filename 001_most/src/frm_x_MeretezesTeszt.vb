''' <summary>
''' Form whose two button handlers, OK and Cancel, both only close the form.
''' </summary>
Public Class frm_x_MeretezesTeszt

    Private Sub cmd_Megsem_Click(sender As System.Object, e As System.EventArgs) Handles cmd_Megsem.Click
        Me.Close()
    End Sub

    Private Sub cmd_Rendben_Click(sender As System.Object, e As System.EventArgs) Handles cmd_Rendben.Click
        ' Does exactly what Cancel does; nothing is checked or stored before closing.
        Me.Close()
    End Sub

End Class
