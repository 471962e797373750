''' <summary>
''' Dialog that asks for a date period with two pickers and closes with OK only when the start is
''' not after the end. Cancel closes it with Cancel, and OraEsPercekBekapcsolasa switches both
''' pickers to show hours and minutes.
''' </summary>
Public Class frm_x_DatumIdoszakBekerese
    Private lOraPercUzemmod As Boolean = False
    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Changes only the display format of both pickers, not their values.
    ''' </summary>
    Public Sub OraEsPercekBekapcsolasa(lBe As Boolean)
        If lBe Then
            dtp_Tol.CustomFormat = "yyyy.MM.dd HH:mm"
            dtp_Ig.CustomFormat = "yyyy.MM.dd HH:mm"
        Else
            dtp_Tol.CustomFormat = "yyyy.MM.dd"
            dtp_Ig.CustomFormat = "yyyy.MM.dd"
        End If
        lOraPercUzemmod = lBe
    End Sub

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        ' Equal values pass, so a zero-length period is accepted; on error the dialog stays open.
        If dtp_Tol.Value > dtp_Ig.Value Then
            pt.SetError(dtp_Ig, ErrorProvider1, pt_dic.x("Hibás időszak!"))
            Exit Sub
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub frm_x_DatumIdoszakBekerese_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
