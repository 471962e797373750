''' <summary>
''' Shows a fixed help page in an embedded web browser, navigating to it when the form loads.
''' </summary>
Public Class frm_Browser
    Public cURL As String = "http://help.example/node/398"
    Private Sub frm_Browser_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim uriObject As System.Uri = New System.Uri("http://help.example/node/398")
        WebBrowser1.Url = uriObject
    End Sub
End Class
