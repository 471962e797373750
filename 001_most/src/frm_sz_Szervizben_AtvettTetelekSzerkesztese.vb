''' <summary>
''' When the form loads, it copies its own caption text into GroupBox1's title.
''' </summary>
Public Class frm_sz_Szervizben_AtvettTetelekSzerkesztese
    Private Sub frm_sz_Szervizben_AtvettTetelekSzerkesztese_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        GroupBox1.Text = Me.Text
    End Sub
End Class
