''' <summary>
''' Plain data holder with an integer id, two Double values and a Megjegyzes string that starts
''' empty rather than Nothing.
''' </summary>
Public Class cls_BizonylatTetelAdat

        Public Property pt_t_tetel_id As Integer
        Public Property Mennyiseg As Double
        Public Property NettoEgysegar As Double

        Public Property Megjegyzes As String = ""

End Class
