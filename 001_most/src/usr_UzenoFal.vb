''' <summary>
''' Keeps a vertical wall of message cards in a flow panel, and each card is keyed by an identifier
''' stored in its Tag. UzenetFelvetele removes any card with the same key, builds a new card with a
''' title and text, and wires up an optional click action. It then forces the width pass.
''' UzenetTorlese shrinks a card step by step before removing it. Card widths are recomputed on
''' every panel resize, and entering the bare panel resets every card's hover state.
''' </summary>
Public Class usr_UzenoFal
    Private Sub usr_UzenoFal_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Public Sub UzenetFelvetele(ByVal cUzenetAzonosito As String, ByVal cCim As String, ByVal cUzenet As String, ByVal aAkcio As Action)
        'Először megnézzük, hogy ez az azonosítójú üzenet létezett-e már, mert ha igen, akkor azt kell törölni
        Dim oUzenet As usr_UzenoFalEgyUzenet = Nothing
        For Each oCtrl As Control In FlowLayoutPanel1.Controls
            If TypeOf oCtrl Is usr_UzenoFalEgyUzenet Then
                If CType(oCtrl, usr_UzenoFalEgyUzenet).Tag.ToString = cUzenetAzonosito Then
                    'Tehát ezt töröljük ki
                    oUzenet = oCtrl
                    FlowLayoutPanel1.Controls.Remove(oUzenet)
                    oUzenet.Dispose()
                    ' Only the first card with a matching key is removed, because the loop stops
                    ' here.
                    Exit For
                End If
            End If
        Next
        'Ekkor itt már minden esetben nem létező azonosítójú üzenet létezik, tehát fel kell venni az üzentet.
        oUzenet = New usr_UzenoFalEgyUzenet
        ' This provisional width uses the wall's own margins. The resize call after the Add
        ' replaces it with the width based on the panel's client area and padding.
        oUzenet.Width = FlowLayoutPanel1.ClientSize.Width - Me.Margin.Left - Me.Margin.Right
        oUzenet.Tag = cUzenetAzonosito
        oUzenet.lbl_Cim.Text = cCim
        oUzenet.lbl_Szoveg.Text = cUzenet
        ' Clicks on child controls do not reach the card itself, so the same action is attached to
        ' the card and to its icon, title and text. When the action is Nothing, the card has no
        ' click behaviour.
        If Not IsNothing(aAkcio) Then
            AddHandler oUzenet.Click, Sub(sender As Object, e As EventArgs) aAkcio.Invoke()
            AddHandler oUzenet.pct_UzenetIkon.Click, Sub(sender As Object, e As EventArgs) aAkcio.Invoke()
            AddHandler oUzenet.lbl_Cim.Click, Sub(sender As Object, e As EventArgs) aAkcio.Invoke()
            AddHandler oUzenet.lbl_Szoveg.Click, Sub(sender As Object, e As EventArgs) aAkcio.Invoke()
        End If
        FlowLayoutPanel1.Controls.Add(oUzenet)
        ' Calling the resize handler directly reruns the width pass over every card, including the
        ' one just added.
        FlowLayoutPanel1_Resize(Me, EventArgs.Empty)
    End Sub

    Public Sub UzenetTorlese(ByVal cUzenetAzonosito As String)
        Dim oUzenet As usr_UzenoFalEgyUzenet = Nothing
        For Each oCtrl As Control In FlowLayoutPanel1.Controls
            If TypeOf oCtrl Is usr_UzenoFalEgyUzenet Then
                If CType(oCtrl, usr_UzenoFalEgyUzenet).Tag.ToString = cUzenetAzonosito Then
                    'Tehát ezt töröljük ki
                    oUzenet = oCtrl
                    Dim nMagassag As Integer = oUzenet.Height
                    ' Shrinking pixel by pixel animates the removal. The loop includes 0, so the
                    ' card is fully collapsed before it leaves the panel.
                    For i As Integer = nMagassag To 0 Step -1
                        oUzenet.Height = i
                        ' Messages are pumped only at multiples of 10 so the animation stays
                        ' short. A 55-pixel card repaints at 50, 40, 30, 20, 10 and 0.
                        If i Mod 10 = 0 Then
                            Application.DoEvents()
                        End If
                    Next i
                    FlowLayoutPanel1.Controls.Remove(oUzenet)
                    oUzenet.Dispose()
                    Exit For
                End If
            End If
        Next
    End Sub


    Private Sub FlowLayoutPanel1_Paint(sender As Object, e As PaintEventArgs) Handles FlowLayoutPanel1.Paint

    End Sub

    Private Sub FlowLayoutPanel1_Resize(sender As Object, e As EventArgs) Handles FlowLayoutPanel1.Resize
        With Me.FlowLayoutPanel1
            ' Example: a client width of 400, card margins of 3 and 3 and panel padding of 5 and 5
            ' give a card width of 400 − 6 − 10 = 384.
            For Each oCtrl As Control In .Controls
                If TypeOf oCtrl Is usr_UzenoFalEgyUzenet Then
                    'Ekkor elnyújtjuk, tehát elvonjuk a margin-t, a layoutpanel-sotri border-vel és a padding-gal együtt
                    oCtrl.Width = .ClientSize.Width - oCtrl.Margin.Left - oCtrl.Margin.Right - .Padding.Left - .Padding.Right
                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' When the pointer reaches the bare panel, every card gets its base colour back and its close
    ''' icon is hidden. This includes cards whose own leave handler kept the highlight because the
    ''' pointer left through a child control.
    ''' </summary>
    Private Sub FlowLayoutPanel1_MouseEnter(sender As Object, e As EventArgs) Handles FlowLayoutPanel1.MouseEnter
        For Each oCtrl As Control In FlowLayoutPanel1.Controls
            If TypeOf oCtrl Is usr_UzenoFalEgyUzenet Then
                Dim ouzenet As usr_UzenoFalEgyUzenet = CType(oCtrl, usr_UzenoFalEgyUzenet)
                ouzenet.BackColor = ouzenet.colorAlapHatterSzin
                ouzenet.pct_Close.Visible = False
            End If
        Next
    End Sub
End Class
