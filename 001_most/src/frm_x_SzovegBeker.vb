''' <summary>
''' Asks the user for a line of text and closes with OK or Cancel. When lNemLehetUres is set, OK
''' will not close the form while the box is empty, and TextBoxUres reports the problem through
''' ErrorProvider1. lEnterreSubmit controls whether pressing Enter inside the box submits the form.
''' Showing the form starts a one-shot timer that removes the text selection.
''' </summary>
Public Class frm_x_SzovegBeker
    Public lEnterreSubmit As Boolean = False
    Public lNemLehetUres As Boolean = False

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        ' Clearing first drops any earlier error mark before the box is checked again.
        ErrorProvider1.Clear()
        If lNemLehetUres Then
            If TextBoxUres(TextBox1, ErrorProvider1, Nothing) Then
                Exit Sub
            End If
        End If

        DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged

    End Sub

    Private Sub TextBox1_GotFocus(sender As Object, e As EventArgs) Handles TextBox1.GotFocus
        ' While the box has focus, Enter submits only if lEnterreSubmit is set. Once focus leaves
        ' the box, Enter submits again.
        If lEnterreSubmit Then
            Me.AcceptButton = cmd_Rendben
        Else
            Me.AcceptButton = Nothing
        End If
    End Sub

    Private Sub TextBox1_LostFocus(sender As Object, e As EventArgs) Handles TextBox1.LostFocus
        Me.AcceptButton = cmd_Rendben
    End Sub

    Private Sub tmr_Load_Tick(sender As Object, e As EventArgs) Handles tmr_Load.Tick
        tmr_Load.Enabled = False

        ' The selection is reset here after the form is shown, so no text stays highlighted and
        ' the caret sits at the start.
        TextBox1.SelectionStart = 0
        TextBox1.SelectionLength = 0
    End Sub

    Private Sub frm_x_SzovegBeker_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub frm_x_SzovegBeker_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            tmr_Load.Enabled = True
        End If
    End Sub
End Class
