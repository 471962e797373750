''' <summary>
''' Shows an info text in Label1, mirrors it as PictureBox1's tooltip, and opens it in an
''' information message box when the picture is clicked.
''' </summary>
Public Class usr_Info_label
    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click

    End Sub
    Public Property Szoveg() As String
        Get
            Return Label1.Text
        End Get
        Set(ByVal value As String)
            Label1.Text = value
        End Set
    End Property


    Public Event TextChanged()

    Private Sub Label1_TextChanged(sender As Object, e As EventArgs) Handles Label1.TextChanged
        ' Setting Szoveg changes Label1.Text and lands here, which keeps the tooltip in step with
        ' the label; listeners then get TextChanged.
        ToolTip1.SetToolTip(PictureBox1, Label1.Text)
        RaiseEvent TextChanged()
    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        pt_MsgBox.MsgBox(Label1.Text, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, pt_dic.x("Infó"))
    End Sub
End Class
