' Declares an empty event handler in this part of the Form-derived class.
Partial Public Class frm_M_UjBizonylatRogzitese
    Inherits Form

    Private Sub Usr_ArfolyamForintosSzamlaEurArfolyama_Load(sender As Object, e As EventArgs)
    End Sub
End Class
