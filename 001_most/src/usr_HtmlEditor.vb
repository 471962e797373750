''' <summary>
''' Shows typed text in an edit box and, when the user switches to TabPage2, renders that text in
''' WebBrowser1. The edit box's focus is passed on as the control's own GotFocus event.
''' </summary>
Public Class usr_HtmlEditor
    Public Event GotFocus()
    Private Sub txt_Szerkesztes_GotFocus(sender As Object, e As EventArgs) Handles txt_Szerkesztes.GotFocus
        RaiseEvent GotFocus()
    End Sub

    Private Sub txt_Szerkesztes_TextChanged(sender As Object, e As EventArgs) Handles txt_Szerkesztes.TextChanged

    End Sub

    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
        If TabControl1.SelectedTab Is TabPage2 Then
            ' Text containing both "<" and ">" is loaded as HTML unchanged; otherwise each CRLF
            ' becomes "<br>", so "a" & vbCrLf & "b" shows as two lines.
            If InStr(txt_Szerkesztes.Text, "<") > 0 And InStr(txt_Szerkesztes.Text, ">") > 0 Then
                WebBrowser1.DocumentText = txt_Szerkesztes.Text
            Else
                WebBrowser1.DocumentText = Replace(txt_Szerkesztes.Text, vbCrLf, "<br>")
            End If
        End If
    End Sub
End Class
