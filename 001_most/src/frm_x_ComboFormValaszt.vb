''' <summary>
''' Choice dialog where Cancel always sets DialogResult, OK sets it only after the combo check
''' passes, and showing the form applies a positive default ID.
''' </summary>
Public Class frm_x_ComboFormValaszt
    Public lKotelezoValasztani As Boolean = True
    ''' <summary>
    ''' Zero or the default -1 leaves the combo untouched when the form is shown.
    ''' </summary>
    Public nAlapertelmezettID As Integer = -1

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        If pt.ComboBoxUres(ComboBox1, ErrorProvider1, Not lKotelezoValasztani, Nothing) Then Exit Sub
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub frm_x_ComboFormValaszt_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub frm_x_ComboFormValaszt_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
        ' VisibleChanged also fires on hiding, so defaults apply only when the form appears.
        If Me.Visible Then
            If (nAlapertelmezettID > 0) Then
                pt.CmbSelectByValue(ComboBox1, nAlapertelmezettID)
                cmd_Rendben.Focus()
            End If
            pt.Dolgozom(Me, False)
        End If
    End Sub
End Class
