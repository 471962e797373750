''' <summary>
''' Dialog for picking one row from a grid. Cancel closes it with a Cancel result. OK calls the
''' grid's selection helper and then closes with an OK result only when the grid's "id" value is
''' positive. Otherwise it keeps the dialog open and attaches a translated error to the OK button.
''' </summary>
Public Class frm_x_GridbolValaszt_Adatlap

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        ErrorProvider1.Clear()

        Usr_datagridview1.HaNincsKijelolveSorDeVanEgySoraAkkorJeloljeKiAzAktualist()
        If Usr_datagridview1.GetID("id") > 0 Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        Else
            SetError(Me.cmd_Rendben, ErrorProvider1, pt_dic.x("Nincs kiválasztva egy sor!"))
        End If

    End Sub

End Class
