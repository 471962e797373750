Imports System.Drawing.Printing

Namespace RichTextBoxPrintCtrl

    ''' <summary>
    ''' A RichTextBox that can print a range of its formatted text onto a page. The text is laid out
    ''' and drawn with managed code (fonts, colours and paragraph alignment of the runs, word wrap),
    ''' so it works where the Windows rich edit print message is not available (Mono).
    ''' </summary>
    Public Class RichTextBoxPrintCtrl
        Inherits RichTextBox

        ''' <summary>
        ''' Prints the characters from charFrom up to charTo, line by line, as far as the page allows.
        ''' The width is the page's margin area. With nMargo = 0, nY is measured from the top margin
        ''' and the text may go down to the bottom margin; otherwise nY is a page position and the
        ''' bottom margin is raised by nMargo cm. Returns the index of the first character not
        ''' printed (charTo when everything fit), where the next page continues. Preview and printer
        ''' pages are drawn the same way (lElonezet).
        ''' </summary>
        Public Function Print(ByVal charFrom As Integer, ByVal charTo As Integer, ByVal e As PrintPageEventArgs, ByVal nY As Integer, ByVal lElonezet As Boolean, ByVal nMargo As Integer) As Integer
            Dim g As Graphics = e.Graphics
            Dim cSzoveg As String = Me.Text
            If charTo > cSzoveg.Length Then charTo = cSzoveg.Length
            If charFrom >= charTo Then Return charTo

            Dim nBal As Single = e.MarginBounds.Left
            Dim nSzelesseg As Single = e.MarginBounds.Width
            Dim nTeteje As Single
            Dim nAlja As Single
            If nMargo = 0 Then
                nTeteje = e.MarginBounds.Top + nY
                nAlja = e.MarginBounds.Bottom
            Else
                nTeteje = nY
                nAlja = e.MarginBounds.Bottom - nMargo / 2.54F * 100
            End If

            ' Font and colour of every character to print, read through the selection.
            Dim nSelStart As Integer = Me.SelectionStart
            Dim nSelLength As Integer = Me.SelectionLength
            Dim nDb As Integer = charTo - charFrom
            Dim aFont(nDb - 1) As Font
            Dim aSzin(nDb - 1) As Color
            Dim aSzelesseg(nDb - 1) As Single
            Dim sf As New StringFormat(StringFormat.GenericTypographic)
            sf.FormatFlags = sf.FormatFlags Or StringFormatFlags.MeasureTrailingSpaces
            Dim oMeretek As New Dictionary(Of String, Single)
            For i As Integer = 0 To nDb - 1
                Me.Select(charFrom + i, 1)
                aFont(i) = If(Me.SelectionFont, Me.Font)
                aSzin(i) = Me.SelectionColor
                Dim ch As Char = cSzoveg(charFrom + i)
                If ch = vbLf OrElse ch = vbCr Then Continue For
                Dim cKulcs As String = aFont(i).ToString() & ControlChars.NullChar & ch
                If Not oMeretek.TryGetValue(cKulcs, aSzelesseg(i)) Then
                    aSzelesseg(i) = g.MeasureString(ch, aFont(i), 10000, sf).Width
                    oMeretek.Add(cKulcs, aSzelesseg(i))
                End If
            Next

            Dim nSor As Integer = charFrom
            Dim y As Single = nTeteje
            Do While nSor < charTo
                ' One line: up to a line break, or up to the last space that still fits.
                Dim j As Integer = nSor
                Dim x As Single = 0
                Dim nUtolsoSzokoz As Integer = -1
                Do While j < charTo
                    Dim ch As Char = cSzoveg(j)
                    If ch = vbLf Then Exit Do
                    If x + aSzelesseg(j - charFrom) > nSzelesseg AndAlso j > nSor Then
                        If nUtolsoSzokoz >= nSor Then j = nUtolsoSzokoz + 1
                        Exit Do
                    End If
                    x += aSzelesseg(j - charFrom)
                    If ch = " "c OrElse ch = vbTab Then nUtolsoSzokoz = j
                    j += 1
                Loop
                Dim nSorVege As Integer = j
                Dim nKovetkezo As Integer = If(j < charTo AndAlso cSzoveg(j) = vbLf, j + 1, j)

                Dim nMagassag As Single = 0
                Dim nSorSzelesseg As Single = 0
                For k As Integer = nSor To Math.Max(nSor, nSorVege - 1)
                    If k >= charTo Then Exit For
                    nMagassag = Math.Max(nMagassag, aFont(k - charFrom).GetHeight(g))
                    If k < nSorVege Then nSorSzelesseg += aSzelesseg(k - charFrom)
                Next
                If y + nMagassag > nAlja Then Exit Do

                Me.Select(nSor, 0)
                Dim nX As Single = nBal
                Select Case Me.SelectionAlignment
                    Case HorizontalAlignment.Center : nX += (nSzelesseg - nSorSzelesseg) / 2
                    Case HorizontalAlignment.Right : nX += nSzelesseg - nSorSzelesseg
                End Select

                ' Runs of the same font and colour are drawn in one piece.
                Dim k2 As Integer = nSor
                Do While k2 < nSorVege
                    Dim nRunVege As Integer = k2
                    Dim nRunSzelesseg As Single = 0
                    Do While nRunVege < nSorVege AndAlso aFont(nRunVege - charFrom).Equals(aFont(k2 - charFrom)) AndAlso aSzin(nRunVege - charFrom) = aSzin(k2 - charFrom)
                        nRunSzelesseg += aSzelesseg(nRunVege - charFrom)
                        nRunVege += 1
                    Loop
                    Dim cDarab As String = cSzoveg.Substring(k2, nRunVege - k2).Replace(vbCr, "")
                    Using br As New SolidBrush(aSzin(k2 - charFrom))
                        g.DrawString(cDarab, aFont(k2 - charFrom), br, nX, y + nMagassag - aFont(k2 - charFrom).GetHeight(g), sf)
                    End Using
                    nX += nRunSzelesseg
                    k2 = nRunVege
                Loop

                y += nMagassag
                nSor = nKovetkezo
            Loop

            Me.Select(nSelStart, nSelLength)
            Return nSor
        End Function
    End Class
End Namespace
