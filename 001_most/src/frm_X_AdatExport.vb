''' <summary>
''' Exports the visible columns of the grid in grd to the file in cFileName, either through cls_Xls
''' or as tab-separated text with a header row. Callers must set both fields before showing the
''' form. Becoming visible starts Timer1, so the export runs in its tick after the form appears. The
''' tick reports the outcome through DialogResult and closes the form.
''' </summary>
Public Class frm_X_AdatExport
    Public cFileName As String
    Public grd As DataGridView

    Private Sub frm_X_AdatExport_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        lbl_FileName.Text = "Fájl: " & IO.Path.GetFileName(cFileName)
    End Sub

    Private Sub frm_X_AdatExport_VisibleChanged(sender As Object, e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible = True Then
            Timer1.Enabled = True
        End If
    End Sub

    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        ' Disabling the timer first makes each showing run the export once.
        Timer1.Enabled = False

        ' Upper-casing makes the test case-insensitive, so "a.xls" and "A.XLS" both use cls_Xls,
        ' while any other name is written as text.
        Dim bExportXls As Boolean = IIf(UCase(pt.SRight(cFileName, 3)) = "XLS", True, False)

        If bExportXls = True Then
            Dim cls_D As New cls_Xls(grd, cFileName)
            ' The Boolean from Save alone decides between OK and Cancel.
            If cls_D.Save(Me.ProgressBar1) = True Then
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
                Me.Close()
            Else
                Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
                Me.Close()
            End If
        Else
            Dim KiirofájlVolt As IO.StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(cFileName, False)
            Try
            Dim Aktsor As String = ""
            Dim EgyTetel As String

            For i As Integer = 0 To (grd.ColumnCount - 1)
                If grd.Columns.Item(i).Visible = True Then
                    Aktsor = Aktsor & Trim(grd.Columns.Item(i).HeaderText) & vbTab
                End If
            Next
            ' The loop leaves a tab after the last column, and the length minus one excludes it.
            Aktsor = pt.SLeft(Aktsor, Aktsor.Length - 1)
            KiirofájlVolt.WriteLine(Aktsor)
            Me.ProgressBar1.Value = 0
            ' One increment per row makes the bar reach Maximum exactly on the last row.
            Me.ProgressBar1.Maximum = (grd.RowCount)
            For i As Integer = 0 To (grd.RowCount - 1)
                Me.ProgressBar1.Increment(1)
                Aktsor = ""
                For k As Integer = 0 To grd.Columns.Count - 1
                    If grd.Columns.Item(k).Visible = True Then
                        ' DBNull cells become empty strings, and other values are converted to
                        ' String implicitly.
                        If grd.Rows(i).Cells(k).Value Is DBNull.Value Then
                            EgyTetel = ""
                        Else
                            EgyTetel = grd.Rows(i).Cells(k).Value
                        End If
                        Aktsor = Aktsor & EgyTetel & vbTab
                    End If
                Next
                Aktsor = pt.SLeft(Aktsor, Aktsor.Length - 1)
                KiirofájlVolt.WriteLine(Aktsor)
                ' DoEvents lets the progress bar repaint during a long export.
                Application.DoEvents()
            Next
            Finally
            KiirofájlVolt.Close()
            End Try
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub
End Class
