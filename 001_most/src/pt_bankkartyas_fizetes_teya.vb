''' <summary>
''' Returns a payment result marked successful for any input, leaving the identifier and message
''' fields unset.
''' </summary>
Module pt_bankkartyas_fizetes_teya

    Public Function Fizetes(nOsszeg As Decimal, cPenznem As String, cBizonylatSzam As String) As sBankkartyasFizetesValasz

        Dim r As New sBankkartyasFizetesValasz

        r.Sikeres = True

        Return r

    End Function

End Module
