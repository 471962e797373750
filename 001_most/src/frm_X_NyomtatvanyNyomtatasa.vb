' Lets the user pick a printable form from a list, shows a sample image of it, and opens the
' matching print dialog. The client id in nPt_t_ugyfel_id is passed to that dialog, and this form
' closes only when the dialog returns OK.
Imports Devart.Data.PostgreSql

Public Class frm_X_NyomtatvanyNyomtatasa
    ''' <summary>
    ''' Client id handed on to the print dialog; it stays 0 unless the caller sets it.
    ''' </summary>
    Public nPt_t_ugyfel_id As Integer = 0

    Private Sub frm_X_NyomtatvanyNyomtatasa_Load(sender As Object, e As EventArgs) Handles Me.Load
    End Sub

    Private Sub frm_X_NyomtatvanyNyomtatasa_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            'Belföldi nyomtatványok feltöltése
            lst_Nyomtatvanyok.Items.Add("Belföldi postautalvány")
            ' Changing the selection to index 0 raises SelectedIndexChanged, which loads the
            ' sample picture.
            lst_Nyomtatvanyok.SelectedIndex = 0
        End If
    End Sub

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        ' Only index 0 opens a dialog; every other index does nothing.
        Select Case lst_Nyomtatvanyok.SelectedIndex
            Case 0
                Using frm As New frm_X_NyomtatvanyNyomtatasa_BelfoldiPostaUtalvany
                frm.nPt_t_ugyfel_id = nPt_t_ugyfel_id
                If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    Me.Close()
                End If
                End Using
            Case 1
            Case 2
        End Select
    End Sub

    Private Sub lst_Nyomtatvanyok_DoubleClick(sender As Object, e As EventArgs) Handles lst_Nyomtatvanyok.DoubleClick
        ' Double-clicking an entry acts like pressing OK.
        Call cmd_Rendben_Click(Me, EventArgs.Empty)
    End Sub

    Private Sub lst_Nyomtatvanyok_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lst_Nyomtatvanyok.SelectedIndexChanged
        ToolTip1.SetToolTip(pct_Minta, lst_Nyomtatvanyok.Text + " minta")
        Select Case lst_Nyomtatvanyok.SelectedIndex
            Case 0
                pct_Minta.Image = pct_BelfoldiPostautalvany.Image
            Case Else
                ' Entries without a sample get no image and an empty tooltip.
                pct_Minta.Image = Nothing
                ToolTip1.SetToolTip(pct_Minta, "")
        End Select
    End Sub

    Private Sub TextBox1_GotFocus(sender As Object, e As EventArgs)
    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs)
    End Sub

End Class
