''' <summary>
''' Gomb egy szöveg idegen nyelvű változatainak megadásához (frm_x_NyelvfuggoSzovegekBekerese). SzovegHUN
''' a magyar szöveg, vagy az a vezérlő, amelynek Text-je az. A változatok a vezérlő nevéhez kötve, minden
''' felhasználóra közösen a pt_x_reg-ben tárolódnak.
''' </summary>
Public Class usr_NyelvGomb

    Private oSzovegHUN As Object = Nothing

    Public Property SzovegHUN As Object
        Get
            Return oSzovegHUN
        End Get
        Set(value As Object)
            oSzovegHUN = value
        End Set
    End Property

    Private Function Kulcs(cNyelv As String) As String
        Return "NyelvGomb_" & Me.Name & "_" & cNyelv
    End Function

    Private Sub cmd_Nyelvek_Click(sender As Object, e As EventArgs) Handles cmd_Nyelvek.Click
        Dim f As New frm_x_NyelvfuggoSzovegekBekerese
        Dim aSzovegek() As TextBox = {f.Usr_NyelvfuggoSzovegekBekerese1.txt_ENG, f.Usr_NyelvfuggoSzovegekBekerese1.txt_GER, f.Usr_NyelvfuggoSzovegekBekerese1.txt_SLK, f.Usr_NyelvfuggoSzovegekBekerese1.txt_ROM, f.Usr_NyelvfuggoSzovegekBekerese1.txt_ITA}
        f.txt_MagyarSzoveg.Text = IIf(TypeOf oSzovegHUN Is Control, CType(oSzovegHUN, Control).Text, pt.Strim(oSzovegHUN))
        For Each t As TextBox In aSzovegek
            t.Text = pt.RegRead_AB(Kulcs(pt.SRight(t.Name, 3)), "", True, 0)
        Next
        If pt.ShowForm(f, ToolTip1, ParentForm, Nothing, True, True) = DialogResult.OK Then
            For Each t As TextBox In aSzovegek
                pt.RegWrite_AB(Kulcs(pt.SRight(t.Name, 3)), t.Text, True, 0)
            Next
        End If
    End Sub

End Class
