''' <summary>
''' Wraps Label1 so callers read and write its displayed text through Szoveg.
''' </summary>
Public Class usr_InfoText
    Private Sub usr_InfoText_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    End Sub

    Public Property Szoveg() As String
        Get
            Return Label1.Text
        End Get
        Set(ByVal value As String)
            Label1.Text = value
        End Set
    End Property

End Class
