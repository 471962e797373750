' Guards closing of the sale form: a payable amount prompts confirmation, and outside POS-printer
' mode a loaded form sets the restart flag and ends the process.
Partial Public Class frm_k_PultosEladasPenztargeppel
    Inherits System.Windows.Forms.Form

    Private Sub frm_k_PultosEladasPenztargeppel_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Answering No cancels the close and keeps the open receipt.
        If pt.Sval(lbl_Fizetendo.Text) > 0 Then
            If pt_MsgBox.MsgBox("Figyelem: nyitott bizonylat!" & vbCrLf & vbCrLf & "Biztosan kilép?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "FONTOS FIGYELMEZTETÉS") = MsgBoxResult.No Then
                e.Cancel = True
                Exit Sub
            End If
        End If
        If lPosNyomtatoMod Then

        Else

            pt.Dolgozom(Me, True)
            cmd_Megsem.Enabled = False
            Label4.Enabled = False
            ' If the form never finished loading, the busy state is cleared and it closes normally
            ' without a restart.
            If Not lLoaded Then
                pt.Dolgozom(Me, False)
                Exit Sub
            End If
            pt.Dolgozom(Me, False)
            pt.lApplicationRestart = True

            If lLoaded Then
                End
            End If
        End If
    End Sub

    Sub Takaritas()
        ' Forces a full garbage collection.
        GC.Collect()
    End Sub

End Class
