' A user control that shows text in TextBox1 and keeps status labels for caret line, column and
' selection length current on click and key events. It also runs a case-insensitive forward search
' from Ctrl+F or the search label, and can save the text to a temp file to open it in Internet
' Explorer. Ini loads the text and sets the name and extension that the save-and-open click later
' uses. cKeres keeps the last search term as the next default.
Imports System.IO

Public Class usr_TextMgjelenito

    Public cMegnevezesFilehoz As String = ""
    Public cKiterjesztesFilehoz As String = "txt"
    ''' <summary>
    ''' Holds the last search term, so the input box offers it again on the next search.
    ''' </summary>
    Dim cKeres As String = ""

    Public Sub Ini(cSzoveg As String, cMegnevezesFilehoz_ As String, cKiterjesztesFilehoz_ As String)
        TextBox1.Text = cSzoveg
        cMegnevezesFilehoz = cMegnevezesFilehoz_
        cKiterjesztesFilehoz = cKiterjesztesFilehoz_
        AktualisSorEsoszlopKijelez()
    End Sub

    Private Sub ToolStripStatusLabel1_Click(sender As Object, e As EventArgs) Handles ToolStripStatusLabel1.Click
        On Error GoTo hiba
        ' GetTempPath ends with a separator, so the name is appended directly; with an empty name
        ' the file is just the extension, e.g. ".txt".
        Dim cfile = Path.GetTempPath
        If cMegnevezesFilehoz <> "" Then
            cfile += ErvenyesFileNevben(cMegnevezesFilehoz, True)
        End If
        ' XML content overrides the extension and stores "xml" in the field, so later clicks keep
        ' it.
        If IsXml(TextBox1.Text) Then
            cKiterjesztesFilehoz = "xml"
            cfile += "." & cKiterjesztesFilehoz
        Else
            If cKiterjesztesFilehoz <> "" Then
                cfile += "." & cKiterjesztesFilehoz
            End If
        End If
        If File.Exists(cfile) Then File.Delete(cfile)
        File.WriteAllText(cfile, TextBox1.Text)
        ' Single quotes become Chr(34), so both the executable path and the file path are
        ' double-quoted and their spaces are kept.
        Dim cExec = Replace("'C:\Program Files\Internet Explorer\iexplore.exe' '" + cfile + "'", "'", Chr(34))
        Shell(cExec, vbNormalFocus)
        Exit Sub
hiba:
        HibaUz("A megjelenítés nem sikerült.", Err.GetException, False, False, False, "")
    End Sub

    Private Sub TextBox1_Click(sender As Object, e As EventArgs) Handles TextBox1.Click
        AktualisSorEsoszlopKijelez()
    End Sub

    Private Sub TextBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox1.KeyDown
        AktualisSorEsoszlopKijelez()
        ' KeyDown runs before the key moves the caret, so the readout can lag; KeyUp refreshes it
        ' afterwards.
        If e.Control And e.KeyCode = Keys.F Then Kereses()
    End Sub

    Private Sub TextBox1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox1.KeyPress
    End Sub

    Private Sub TextBox1_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox1.KeyUp
        AktualisSorEsoszlopKijelez()
    End Sub

    Private Sub TextBox1_RegionChanged(sender As Object, e As EventArgs) Handles TextBox1.RegionChanged
    End Sub

    Private Sub AktualisSorEsoszlopKijelez()
        Dim nKurzorPoz As Integer
        On Error GoTo hiba
        nKurzorPoz = TextBox1.SelectionStart
        Dim cText = Mid(TextBox1.Text, 1, nKurzorPoz)
        Dim cKar = vbCrLf
        Dim n, nSor, nOszlop As Integer
        Dim nAHely = 0
        Dim nBHely = 0
        ' The count returned for vbCrLf in the text before the caret gives the number of preceding
        ' line breaks, so the line shown is n+1.
        n = InStrCount(cText, cKar, nAHely, nBHely)
        tsl_Kijelolve.Text = "Kijelölve=" & TextBox1.SelectionLength
        tsl_Sor.Text = "Sor=" & (n + 1)
        nOszlop = 0
        If n + 1 = 1 Then
            nOszlop = TextBox1.SelectionStart + 1
        Else
            ' Example: text "ab"+CRLF+"cd", caret 5 (after c): Mid gives "b"+CRLF+"cd", InStrRev
            ' returns 2, column = 5-(2+2)+1 = 2.
            Dim nKocsi = InStrRev(Mid(TextBox1.Text, 2, nKurzorPoz), vbCrLf)
            nOszlop = nKurzorPoz - (nKocsi + Len(vbCrLf)) + 1
        End If
        tsl_Oszlop.Text = "Oszlop=" & nOszlop
        Exit Sub
hiba:
        ' Any error is cleared silently, so the labels may keep stale values.
        Err.Clear()
    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged
    End Sub

    Private Sub tsl_Keresés_Click(sender As Object, e As EventArgs) Handles tsl_Keresés.Click
        Kereses()
    End Sub

    Private Sub Kereses()
        cKeres = InputBox(Me.tsl_Keresés.ToolTipText & ":", Me.tsl_Keresés.Text, cKeres)
        If cKeres <> "" Then
            ' InStr is 1-based. With a selection the start moves one past it, so repeating the
            ' search skips the current hit. Example: a hit at SelectionStart 9 means the next
            ' search starts at 11. The search runs only toward the end of the text and does not
            ' wrap.
            Dim n As Integer = InStr(TextBox1.SelectionStart + Math.Min(TextBox1.SelectionLength, 1) + 1, UCase(TextBox1.Text), UCase(cKeres))
            If n > 0 Then
                ' Converts the 1-based InStr result to the 0-based SelectionStart.
                TextBox1.SelectionStart = n - 1
                TextBox1.SelectionLength = cKeres.Length
                TextBox1.ScrollToCaret()
            Else
                MsgBox("Az aktuális pozíciótól a szöveg vége felé keresve nincs találat erre a szövegre: " & cKeres, vbInformation, "Keresés")
            End If
        End If
    End Sub


End Class
