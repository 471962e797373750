''' <summary>
''' A robot felhasználó (frm_Robot) beállításai. Minden érték mindenkire érvényes beállításként a
''' "robot_" &amp; vezérlőnév kulcson kerül a pt_x_reg táblába; a frm_Robot ugyanezeket olvassa vissza.
''' </summary>
Public Class frm_Robot_Beallitas

    ''' <summary>
    ''' Every setting key is the control name with a "robot_" prefix, so renaming a control orphans
    ''' its stored value.
    ''' </summary>
    Private Function Kulcs(c As Control) As String
        Return "robot_" & c.Name
    End Function

    Private Sub frm_Robot_Beallitas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        For Each t As TextBox In {txt_EmailSzerverNeve, txt_EmailSzerverUser, txt_EmailSzerverPassword, txt_ErtesitesiEmailCim}
            t.Text = RegRead_AB(Kulcs(t), "", True, 0)
        Next
        ' Port 995 is used when nothing is stored yet, and the other numbers default to 0.
        nud_EmailSzerverPort.Value = Sval(RegRead_AB(Kulcs(nud_EmailSzerverPort), "995", True, 0))
        nud_OlvasasiGyakorisagPercben.Value = Sval(RegRead_AB(Kulcs(nud_OlvasasiGyakorisagPercben), "0", True, 0))
        nud_Rendelések_felolvasása_PRITEFEN_futtatasa.Value = Sval(RegRead_AB(Kulcs(nud_Rendelések_felolvasása_PRITEFEN_futtatasa), "0", True, 0))
    End Sub

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        ErrorProvider1.Clear()
        ' Email olvasás csak kitöltött szerveradatokkal ütemezhető.
        If nud_OlvasasiGyakorisagPercben.Value > 0 Then
            ' These server checks only run when reading is scheduled, meaning a frequency above 0.
            If TextBoxUres(txt_EmailSzerverNeve, ErrorProvider1, Nothing) Then Exit Sub
            If TextBoxUres(txt_EmailSzerverUser, ErrorProvider1, Nothing) Then Exit Sub
            If nud_EmailSzerverPort.Value = 0 Then
                SetError(nud_EmailSzerverPort, ErrorProvider1, "Port megadása kötelező.")
                Exit Sub
            End If
        End If
        ' The notification address is required even when email reading is off.
        If TextBoxUres(txt_ErtesitesiEmailCim, ErrorProvider1, Nothing) Then Exit Sub
        If Not EmailErvenyes(txt_ErtesitesiEmailCim.Text) Then
            SetError(txt_ErtesitesiEmailCim, ErrorProvider1, "Az email cím nem megfelelő.")
            Exit Sub
        End If

        For Each t As TextBox In {txt_EmailSzerverNeve, txt_EmailSzerverUser, txt_EmailSzerverPassword, txt_ErtesitesiEmailCim}
            ' Values are trimmed before storing, so surrounding spaces are lost.
            RegWrite_AB(Kulcs(t), Strim(t.Text), True, 0)
        Next
        For Each n As NumericUpDown In {nud_EmailSzerverPort, nud_OlvasasiGyakorisagPercben, nud_Rendelések_felolvasása_PRITEFEN_futtatasa}
            ' CInt rounds half to even, so a fractional value such as 2.5 is stored as "2".
            ' Reading it back returns the rounded number.
            RegWrite_AB(Kulcs(n), CStr(CInt(n.Value)), True, 0)
        Next

        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub
End Class
