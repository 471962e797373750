''' <summary>
''' Lets the user pick from a printer list that is refilled each time the form becomes visible, then
''' closes it with OK once the ComboBoxUres check on cmb_Nyomtato passes, or Cancel from cmd_Megsem,
''' for the caller to read as DialogResult.
''' </summary>
Public Class frm_M_BizonylatMuveletek_KijeloltBizonylatokNyomtatasa
    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub cmd_Megsem_Click_1(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cmd_Rendben_Click_1(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        ' Clears marks from an earlier rejected attempt so they don't stay on a valid retry.
        ErrorProvider1.Clear()

        ' A True result leaves the dialog open for another choice.
        If ComboBoxUres(cmb_Nyomtato, ErrorProvider1, False, lbl_Nyomtato) Then Exit Sub

        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub frm_M_BizonylatMuveletek_KijeloltBizonylatokNyomtatasa_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    End Sub

    Private Sub frm_M_BizonylatMuveletek_KijeloltBizonylatokNyomtatasa_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
        ' VisibleChanged also fires on hiding, so the list is reloaded only when shown.
        If Me.Visible = True Then
            PrinterList2Combo(cmb_Nyomtato, True, False, True)
            Dolgozom(Me, False)
        End If
    End Sub
End Class
