''' <summary>
''' Dialog that lets the user tick fields in a checked list. OK closes it with an OK result only
''' when at least one item is ticked, otherwise an error marker is shown. Cancel closes it with a
''' Cancel result, and two links invert or tick every item.
''' </summary>
Public Class frm_datagridview_szuresbeallitas_adatlap

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub
    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click

        If CheckedListBox1.CheckedItems.Count = 0 Then
            pt.SetError(CheckedListBox1, ErrorProvider1, pt_dic.x("legalább egy mezőt be kell jelölni."))
            Exit Sub
        End If

        ' Setting DialogResult closes the form when it was opened with ShowDialog.
        DialogResult = DialogResult.OK
    End Sub

    Private Sub frm_datagridview_szuresbeallitas_adatlap_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The group box caption copies the form's title, so setting Text before showing updates
        ' both.
        GroupBox1.Text = Me.Text
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked

        For i As Integer = 0 To CheckedListBox1.Items.Count - 1
            ' Checked items become Unchecked, while Unchecked and Indeterminate items become
            ' Checked.
            CheckedListBox1.SetItemCheckState(i, IIf(CheckedListBox1.GetItemCheckState(i) = CheckState.Checked, CheckState.Unchecked, CheckState.Checked))
        Next
    End Sub


    Private Sub chk_Osszes_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles chk_Osszes.LinkClicked
        For i As Integer = 0 To CheckedListBox1.Items.Count - 1
            CheckedListBox1.SetItemChecked(i, True)
        Next
    End Sub
End Class
