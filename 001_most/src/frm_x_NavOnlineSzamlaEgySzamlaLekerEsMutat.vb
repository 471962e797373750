''' <summary>
''' Form whose only code is two empty Load handlers, one for itself and one for its
''' Usr_NavOnlineSzamlaXmlNezo1 control.
''' </summary>
Public Class frm_x_NavOnlineSzamlaEgySzamlaLekerEsMutat

    Private Sub Usr_NavOnlineSzamlaXmlNezo1_Load(sender As Object, e As EventArgs) Handles Usr_NavOnlineSzamlaXmlNezo1.Load

    End Sub

    Private Sub frm_x_NavOnlineSzamlaEgySzamlaLekerEsMutat_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub

End Class
