Public Class frmteszt
    ''' <summary>
    ''' Reset at the start of every print job, including a preview render, so each job starts from
    ''' zero.
    ''' </summary>
    Dim checkPrint As Integer

    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object,
                  ByVal e As System.Drawing.Printing.PrintEventArgs) _
                  Handles PrintDocument1.BeginPrint
        checkPrint = 0
    End Sub

    Private Sub btnPageSetup_Click(ByVal sender As System.Object,
                    ByVal e As System.EventArgs)
        PageSetupDialog1.ShowDialog()
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object,
                            ByVal e As System.EventArgs)
        ' The document prints only when the user confirms with OK; Cancel prints nothing.
        If PrintDialog1.ShowDialog() = DialogResult.OK Then

            ' If the print dialog is displayed and then choose the 
            ' Print button, execute the PrintDocument1.Print() statement.
            PrintDocument1.Print()
        End If

    End Sub

    Private Sub btnPrintPreview_Click(ByVal sender As System.Object,
                                         e As EventArgs)
        ' Call the ShowDialog method. This will trigger the document's
        ' PrintPage event.
        PrintPreviewDialog1.ShowDialog()

    End Sub

    Private Sub frmteszt_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        PictureBox1.Image = EgyszinuKep(16, 16, Color.Green)

    End Sub
End Class
