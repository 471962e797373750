''' <summary>
''' Shows one message card with an icon and title at the top, wrapped text below and a close icon on
''' the right, and the card's height follows the text. Hovering highlights the card and shows the
''' close icon. Leaving restores colorAlapHatterSzin, which the wall also reads. Clicking the close
''' icon collapses the card step by step and then disposes it.
''' </summary>
Public Class usr_UzenoFalEgyUzenet
    Public colorAlapHatterSzin As System.Drawing.Color = SystemColors.Control
    Private Sub SMouseEnter()
        Me.pct_Close.Visible = True
        Me.BackColor = SystemColors.ControlLight
    End Sub

    Private Sub SMouseLeave()
        Me.pct_Close.Visible = False
        Me.BackColor = Me.colorAlapHatterSzin
    End Sub

    Private Sub UzenetBezarasa()
        Dim nMagassag As Integer = Me.Height
        ' Unlike the wall's removal, this pumps messages after every pixel, so each height step
        ' repaints.
        For i As Integer = nMagassag To 0 Step -1
            Me.Height = i
            Application.DoEvents()
        Next
        Me.Dispose()
    End Sub

    Private Sub pct_Close_Click(sender As Object, e As EventArgs) Handles pct_Close.Click
        UzenetBezarasa()
    End Sub

    Private Sub pct_Close_MouseEnter(sender As Object, e As EventArgs) Handles pct_Close.MouseEnter
        Me.Cursor = Cursors.Hand
    End Sub
    Private Sub pct_Close_MouseLeave(sender As Object, e As EventArgs) Handles pct_Close.MouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub lbl_Cim_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub usr_UzenoFalEgyUzenet_MouseLeave(sender As Object, e As EventArgs) Handles MyBase.MouseLeave
        'Csak akkor lép ki, ha az Egér nem maradt benne a userControl-ban, egyébként nem kell semmit sem csinálni
        Dim pos As Point = Me.PointToClient(Cursor.Position)
        ' MouseLeave also fires when the pointer moves onto a child control, so the cursor is
        ' checked against the card's own client area before the highlight is dropped.
        If Not Me.ClientRectangle.Contains(pos) Then
            SMouseLeave()
        End If
    End Sub

    Private Sub usr_UzenoFalEgyUzenet_MouseEnter(sender As Object, e As EventArgs) Handles Me.MouseEnter
        SMouseEnter()
    End Sub

    Private Sub usr_UzenoFalEgyUzenet_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Layout runs only while the close icon is hidden. The close animation happens while the
        ' icon is shown, so its height changes are not undone here.
        If Not pct_Close.Visible Then
            'Az ikon balról
            pct_UzenetIkon.Left = pct_UzenetIkon.Top
            lbl_Cim.Top = pct_UzenetIkon.Top
            lbl_Cim.Left = pct_UzenetIkon.Left + pct_UzenetIkon.Width + pct_UzenetIkon.Top
            ' The icon's Top serves as the spacing unit. With Top 8, icon width 32, card width 300
            ' and close width 16, the title starts at 48 and is 300 − 48 − 16 − 16 = 220 wide, and
            ' the close icon sits at 276.
            lbl_Cim.Width = Me.Width - lbl_Cim.Left - pct_Close.Width - 2 * pct_UzenetIkon.Top
            pct_Close.Top = pct_UzenetIkon.Top
            pct_Close.Left = Me.Width - pct_UzenetIkon.Top - pct_Close.Width
            pct_Close.Top = (Me.Height - pct_Close.Height) / 2
            lbl_Szoveg.MaximumSize = New Size(lbl_Cim.Width, 0)
            lbl_Szoveg.Top = lbl_Cim.Top + lbl_Cim.Height + pct_UzenetIkon.Top / 2
            ' Setting Height here raises Resize again. The nested pass computes the same height,
            ' and assigning an unchanged height raises no further Resize.
            Me.Height = lbl_Szoveg.Top + lbl_Szoveg.Height + lbl_Cim.Top
        End If

    End Sub

    Private Sub lbl_Cim_Click_1(sender As Object, e As EventArgs) Handles lbl_Cim.Click

    End Sub
End Class
