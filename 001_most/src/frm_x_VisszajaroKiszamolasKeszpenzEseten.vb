''' <summary>
''' Calculates the change to hand back for a cash payment. It is built with the amount due and a
''' currency code; for "HUF" the amount is rounded to a whole number, then to five forints, and
''' shown without decimals. Digits from the on-screen keypad are appended to the received amount,
''' and each text change recomputes the change against the due figure shown on the label. Becoming
''' visible resets the received amount to zero.
''' </summary>
Public Class frm_x_VisszajaroKiszamolasKeszpenzEseten

    Private Sub cmd_Bezar_Click(sender As Object, e As EventArgs) Handles cmd_Bezar.Click
        Me.Close()
    End Sub

    Private nFizetendoOsszeg As Single = 0
    Private cPenznem As String = ""

    Public Sub New(nFizetendoOsszeg_ As Single, cPenznem_ As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        nFizetendoOsszeg = nFizetendoOsszeg_
        cPenznem = cPenznem_
        ' Only the exact code "HUF" turns decimals off and rounds; any other string keeps decimals
        ' and the amount as passed.
        If (cPenznem = "HUF") Then
            lTizedesekHasznalata = False
            ' SRound makes it a whole number, halves away from zero, before the five-forint rounding.
            nFizetendoOsszeg = pt.OtForintosKerekites(pt.SRound(nFizetendoOsszeg, 0))
        Else
            lTizedesekHasznalata = True
        End If

        lbl_FizetendoOsszeg.Text = pt.PenzKiir(nFizetendoOsszeg, lTizedesekHasznalata)
        lbl_Penznem.Text = cPenznem
    End Sub


    Private Sub Usr_NumerikusBillentyuzet1_Load(sender As Object, e As EventArgs) Handles Usr_NumerikusBillentyuzet1.Load


    End Sub

    Private lTizedesekHasznalata As Boolean

    Private Sub Usr_NumerikusBillentyuzet1_BillentyuLeutve(cKar As String) Handles Usr_NumerikusBillentyuzet1.BillentyuLeutve

        ' Any error, such as a value outside the control's Minimum–Maximum range, jumps to Hiba
        ' and the key press is silently ignored.
        On Error GoTo Hiba

        Select Case cKar
            Case "1", "2", "3", "4", "5", "6", "7", "8", "9", "0"
                ' The digit is appended to the current value's text, e.g. 12 followed by "5" gives
                ' "125", which becomes 125.
                nud_AtvettOsszeg.Value = pt.Sval(nud_AtvettOsszeg.Value.ToString() & cKar)

            Case "<<"
                If nud_AtvettOsszeg.Value.ToString().Length > 0 Then
                    ' "<<" drops the last character of the value text, e.g. 125 becomes "12",
                    ' which becomes 12.
                    nud_AtvettOsszeg.Value = pt.Sval(pt.SLeft(nud_AtvettOsszeg.Value.ToString(), nud_AtvettOsszeg.Value.ToString().Length - 1))
                End If

        End Select

        Exit Sub

Hiba:

    End Sub

    Private Sub nud_AtvettOsszeg_TextChanged(sender As Object, e As EventArgs) Handles nud_AtvettOsszeg.TextChanged

        VisszajaroKiszamol()

    End Sub

    Private Sub VisszajaroKiszamol()
        ' The due amount is parsed back from the label, so it is the already rounded figure. An
        ' overpayment gives positive change; an underpayment is floored at 0, e.g. 5000 received
        ' against 3215 gives 1785 before rounding.
        Dim nVisszaJaroOsszeg As Single = Math.Max(nud_AtvettOsszeg.Value - pt.Sval(lbl_FizetendoOsszeg.Text), 0)
        If (cPenznem = "HUF") Then
            nVisszaJaroOsszeg = pt.OtForintosKerekites(pt.SRound(nVisszaJaroOsszeg, 0))
        End If

        lbl_VisszaJaroOsszeg.Text = pt.PenzKiir(nVisszaJaroOsszeg, lTizedesekHasznalata)
        ' Zero change or more than 20000 is shown in MistyRose; anything from just above 0 to
        ' 20000 is green.
        If (nVisszaJaroOsszeg = 0) Then
            lbl_VisszaJaroOsszeg.BackColor = Color.MistyRose
        Else
            If (nVisszaJaroOsszeg > 20000) Then
                lbl_VisszaJaroOsszeg.BackColor = Color.MistyRose
            Else
                lbl_VisszaJaroOsszeg.BackColor = Color.LightGreen
            End If
        End If

    End Sub

    Private Sub frm_x_VisszajaroKiszamolasKeszpenzEseten_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        nud_AtvettOsszeg.Font = lbl_VisszaJaroOsszeg.Font

        ' Decimals are only switched off here, so for other currencies the keypad keeps its own
        ' setting.
        If cPenznem = "HUF" Then
            Usr_NumerikusBillentyuzet1.TizedesekHasznalata = False
        End If
        ' Fills the change label before any key is pressed.
        VisszajaroKiszamol()

    End Sub

    Private Sub frm_x_VisszajaroKiszamolasKeszpenzEseten_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If (Me.Visible = True) Then
            ' Each showing of the form starts from a received amount of zero.
            nud_AtvettOsszeg.Value = 0
            nud_AtvettOsszeg.Select()
        End If
    End Sub

    Private Sub nud_AtvettOsszeg_ValueChanged_1(sender As Object, e As EventArgs) Handles nud_AtvettOsszeg.ValueChanged

    End Sub

#Region "események az összes szövegdobozra és ahol kell a callcyclusra"

    Private Sub nud_AtvettOsszeg_GotFocus(sender As Object, e As EventArgs) Handles nud_AtvettOsszeg.GotFocus
        Dim k As NumericUpDown = sender
        ' Selecting all the text lets typed input replace it, and thousands separators are hidden
        ' while editing; they return on LostFocus.
        k.Select(0, k.Text.Length)
        k.ThousandsSeparator = False
    End Sub

    Private Sub nud_AtvettOsszeg_LostFocus(sender As Object, e As EventArgs) Handles nud_AtvettOsszeg.LostFocus
        Me.nud_AtvettOsszeg.ThousandsSeparator = True
    End Sub

#End Region

End Class
