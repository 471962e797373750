''' <summary>
''' Shows a MsgBox-style dialog through Windows Forms. MsgBox takes a classic MsgBoxStyle bit set,
''' translates it into MessageBox buttons, icon and default button, shows the dialog, and converts
''' the DialogResult back into a MsgBoxResult. Four private helpers each decode one thing: the
''' button set, the icon, the default button and the result. Because each helper masks the same
''' style value on its own, one combined flag drives all three dialog settings.
''' </summary>
Public Module pt_MsgBox

    Public Function MsgBox(prompt As Object, Optional buttons As MsgBoxStyle = MsgBoxStyle.OkOnly, Optional title As Object = Nothing) As MsgBoxResult
        Dim text As String = If(prompt?.ToString(), "")
        ' A missing or empty title falls back to the application's product name, so the caption is
        ' never blank.
        Dim caption As String = If(title Is Nothing OrElse title.ToString() = "", Application.ProductName, title.ToString())
        Dim parent As Form = Form.ActiveForm
        Dim mbButtons As MessageBoxButtons = MapButtons(buttons)
        Dim mbIcon As MessageBoxIcon = MapIcon(buttons)
        Dim mbDefault As MessageBoxDefaultButton = MapDefault(buttons)

        Dim dr As DialogResult
        ' When the active form belongs to another thread, the dialog is marshalled onto that
        ' form's thread through Invoke, which blocks here until the user closes it. The form is
        ' never used as owner from the wrong thread.
        If parent IsNot Nothing AndAlso parent.InvokeRequired Then
            dr = CType(parent.Invoke(New Func(Of DialogResult)(Function()
                                                                   Return MessageBox.Show(parent, text, caption, mbButtons, mbIcon, mbDefault)
                                                               End Function)), DialogResult)
        ElseIf parent IsNot Nothing Then
            dr = MessageBox.Show(parent, text, caption, mbButtons, mbIcon, mbDefault)
        Else
            dr = MessageBox.Show(text, caption, mbButtons, mbIcon, mbDefault)
        End If

        Return MapResult(dr)
    End Function

    '------------- segédfüggvények -------------
    Private Function MapButtons(s As MsgBoxStyle) As MessageBoxButtons
        ' The low three bits hold the button set. For example, YesNo + Question + DefaultButton2
        ' is 4 + 32 + 256 = 292, and 292 And 7 = 4 selects YesNo. Codes with no match give OK.
        Dim kind As MsgBoxStyle = CType(s And &H7, MsgBoxStyle)
        If kind = MsgBoxStyle.YesNoCancel Then Return MessageBoxButtons.YesNoCancel
        If kind = MsgBoxStyle.YesNo Then Return MessageBoxButtons.YesNo
        If kind = MsgBoxStyle.RetryCancel Then Return MessageBoxButtons.RetryCancel
        If kind = MsgBoxStyle.AbortRetryIgnore Then Return MessageBoxButtons.AbortRetryIgnore
        If kind = MsgBoxStyle.OkCancel Then Return MessageBoxButtons.OKCancel
        Return MessageBoxButtons.OK
    End Function

    Private Function MapIcon(s As MsgBoxStyle) As MessageBoxIcon
        ' Bits &H70 hold the icon, so for 292 the mask gives 292 And &H70 = 32, which selects
        ' Question.
        Dim kind As MsgBoxStyle = CType(s And &H70, MsgBoxStyle)
        If kind = MsgBoxStyle.Critical Then Return MessageBoxIcon.Error
        If kind = MsgBoxStyle.Exclamation Then Return MessageBoxIcon.Warning
        If kind = MsgBoxStyle.Information Then Return MessageBoxIcon.Information
        If kind = MsgBoxStyle.Question Then Return MessageBoxIcon.Question
        Return MessageBoxIcon.None
    End Function

    Private Function MapDefault(s As MsgBoxStyle) As MessageBoxDefaultButton
        ' Button2 is tested first, so a style with both default-button bits set yields Button2.
        If (s And MsgBoxStyle.DefaultButton2) = MsgBoxStyle.DefaultButton2 Then Return MessageBoxDefaultButton.Button2
        If (s And MsgBoxStyle.DefaultButton3) = MsgBoxStyle.DefaultButton3 Then Return MessageBoxDefaultButton.Button3
        Return MessageBoxDefaultButton.Button1
    End Function

    Private Function MapResult(dr As DialogResult) As MsgBoxResult
        Select Case dr
            Case DialogResult.OK : Return MsgBoxResult.Ok
            Case DialogResult.Cancel : Return MsgBoxResult.Cancel
            Case DialogResult.Yes : Return MsgBoxResult.Yes
            Case DialogResult.No : Return MsgBoxResult.No
            Case DialogResult.Abort : Return MsgBoxResult.Abort
            Case DialogResult.Retry : Return MsgBoxResult.Retry
            Case DialogResult.Ignore : Return MsgBoxResult.Ignore
            ' Any other result, such as None, is reported as Ok.
            Case Else : Return MsgBoxResult.Ok
        End Select
    End Function

End Module
