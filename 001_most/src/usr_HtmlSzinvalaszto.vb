Public Class usr_HtmlSzinvalaszto
    Private Sub txt_Szinkod_TextChanged(sender As Object, e As EventArgs) Handles txt_Szinkod.TextChanged
        Dim st As String = ""
        st += "<html>"
        st += "<style>"
        st += "body {"
        ' Whatever is typed goes straight into the CSS, so any CSS color form works, such as red
        ' or #ff0000; an invalid value is ignored by CSS.
        st += "background-color: " & txt_Szinkod.Text & ";"
        st += "}"
        st += "</style>"
        st += "<body >"
        st += "</body>"
        st += "</html>"


        ' Runs on every keystroke, reloading the whole page so the preview follows the text.
        Me.WebBrowser1.DocumentText = st
    End Sub
End Class
