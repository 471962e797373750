''' <summary>
''' Defines the card payment result record and hands every payment request unchanged to
''' pt_bankkartyas_fizetes_teya.Fizetes, returning its result as is.
''' </summary>
Module pt_bankkartyas_fizetes

    Structure sBankkartyasFizetesValasz
        Dim Sikeres As Boolean
        Dim TranzakcioAzonosito As String
        Dim BizonylatAzonosito As String
        Dim Hibauzenet As String
    End Structure

    Public Function Fizetes(nOsszeg As Decimal, cPenznem As String, cBizonylatSzam As String) As sBankkartyasFizetesValasz
        Return pt_bankkartyas_fizetes_teya.Fizetes(nOsszeg, cPenznem, cBizonylatSzam)
    End Function

End Module
