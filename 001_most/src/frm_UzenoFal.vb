''' <summary>
''' Posts messages to the Usr_UzenoFal1 control through UzenetFelvetele, passing a short code, a
''' title, a body text and an optional handler. Button1 attaches
''' pt_UzenoFalFuggvenyek.NavOnlineSzamlaBeallitasa as that handler; Button2 and Button3 pass
''' Nothing.
''' </summary>
Public Class frm_UzenoFal

    Private Sub frm_UzenoFal_Load(sender As Object, e As EventArgs) Handles MyBase.Load


    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' AddressOf turns NavOnlineSzamlaBeallitasa into a delegate, which the control receives as
        ' the message's handler.
        Usr_UzenoFal1.UzenetFelvetele("b1", "NAV Online Számla beállítása", "Nincs beállítva a NAV Online Számla API beépési adatok. Ezt be kell állítani, mert addig nem lehet számlát kiállítani.", AddressOf pt_UzenoFalFuggvenyek.NavOnlineSzamlaBeallitasa)
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Appending Now makes the body text differ on each click, even though the code "b2" stays
        ' the same.
        Usr_UzenoFal1.UzenetFelvetele("b2", "Ezt a kettes gomb küldte", "Ez egy másik, b2 teszt üzenet, tök mindegy mi lesz vele. " & Now, Nothing)
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Usr_UzenoFal1.UzenetFelvetele("b3", "Harmadik gomb üzenete", "Ez egy másik, b3 azaz hármas teszt üzenet, tök mindegy mi lesz vele. " & Now, Nothing)
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub frm_UzenoFal_Resize(sender As Object, e As EventArgs) Handles Me.Resize
    End Sub

    Private Sub FlowLayoutPanel1_Paint(sender As Object, e As PaintEventArgs)

    End Sub

    Private Sub FlowLayoutPanel1_Resize(sender As Object, e As EventArgs)

    End Sub

    Private Sub FlowLayoutPanel1_MouseLeave(sender As Object, e As EventArgs)
        ' Colours the form itself, not the panel: leaving the panel turns the form red, and
        ' entering it turns the form green.
        Me.BackColor = Color.Red
    End Sub

    Private Sub FlowLayoutPanel1_MouseEnter(sender As Object, e As EventArgs)
        Me.BackColor = Color.Green
    End Sub

End Class
