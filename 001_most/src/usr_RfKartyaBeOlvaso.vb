''' <summary>
''' A user control that identifies a user from an ID code entered in a text box. Each text change
''' starts the timer, and the tick checks whether the code is full length, looks it up among active
''' users, shows the name or an error in a balloon tip and raises AzonositoBeolvasva on a match.
''' Users with the flag set can instead pick a user from a list, whose code then goes through the
''' same path. The text box's focus events are passed on as the control's own events.
''' </summary>
Public Class usr_RfKartyaBeOlvaso

    Private Sub tmr_Mero_Tick(sender As Object, e As EventArgs) Handles tmr_Mero.Tick
        ' Stopped at once so the check runs a single time, until the next text change enables the
        ' timer again.
        tmr_Mero.Enabled = False

        If txt_AzonositoKod.Text.Length = txt_AzonositoKod.MaxLength Then

            txt_AzonositoKod.Text = BC(txt_AzonositoKod.Text)
            ' Puts the caret at the end, since setting Text moves it.
            txt_AzonositoKod.SelectionStart = txt_AzonositoKod.Text.Length

            ' LIMIT 1 means at most one row comes back, so zero rows is the unknown-card case.
            Dim dt As DataTable = SQL.Sql2DataTable("SELECT [Név] FROM pt_t_felhasznalo WHERE [Azonosító kód]='" & SqlT(txt_AzonositoKod.Text, -1, -1) & "' AND [Aktív]=TRUE LIMIT 1", False, Nothing)
            If dt.Rows.Count = 1 Then
                BuborekTipp(Me, Strim(dt.Rows(0).Item("Név"), "", False), "Név", ToolTipIcon.Info)
                RaiseEvent AzonositoBeolvasva()
            Else
                BuborekTipp(Me, "Ismeretlen kártya!", "Név", ToolTipIcon.Error)
            End If
        Else
            ' A code shorter than MaxLength is discarded, so the next entry starts from an empty
            ' box.
            txt_AzonositoKod.Text = ""
        End If
    End Sub

    Public Event AzonositoBeolvasva()

    Public Event GotFocus_TextBox()
    Public Event LostFocus_TextBox()

    Private Sub txt_AzonositoKod_GotFocus(sender As Object, e As EventArgs) Handles txt_AzonositoKod.GotFocus
        RaiseEvent GotFocus_TextBox()
    End Sub

    Private Sub txt_AzonositoKod_LostFocus(sender As Object, e As EventArgs) Handles txt_AzonositoKod.LostFocus
        RaiseEvent LostFocus_TextBox()
    End Sub

    Private Sub txt_AzonositoKod_TextChanged(sender As Object, e As EventArgs) Handles txt_AzonositoKod.TextChanged
        tmr_Mero.Enabled = True
    End Sub

    Private Sub pct_FelhasznaloKivalaszto_Click(sender As Object, e As EventArgs) Handles pct_FelhasznaloKivalaszto.Click
        ' The permission is read from the first row of dtPt_v_t_felhasznalo.
        If BVal(dtPt_v_t_felhasznalo.Rows(0).Item("Munkalap kiadás és visszavét proxy kártya nélkül")) Then
            Dim id As Integer = 0
            ' Only active users with a non-empty code are offered, and the chosen id is returned
            ' in id.
            If ComboFormalValaszt("SELECT [Név],[id] FROM pt_t_felhasznalo WHERE [Azonosító kód]<>'' AND [Aktív]=TRUE ORDER BY [Név]",
                                  "Felhasználó", "Felhasználó választása kártya olvasás helyett.", "", id, False, "Összes", True, -1) Then

                Dim dt As DataTable = SQL.Sql2DataTable("SELECT [Azonosító kód] FROM pt_t_felhasznalo WHERE [id]=" & id, False, Nothing)

                ' Setting the text raises TextChanged, so the chosen code is checked by the timer
                ' like any other entry.
                txt_AzonositoKod.Text = Strim(dt.Rows(0).Item("Azonosító kód"), "", False)
            End If
        Else
            ' The message box caption is the tooltip of the clicked control.
            MsgBox("Munkalap kiadás és visszavét proxy kártya nélkül önnek nincs engedélyezve.", MsgBoxStyle.Exclamation, ToolTip1.GetToolTip(CType(sender, Control)))
        End If
    End Sub

End Class
