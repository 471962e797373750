''' <summary>
''' Records one cash-desk receipt or payment. It fills a voucher header and a single voucher line,
''' hands both to pt_PenztarbizonylatNyomtatasa.Letrehoz and returns the id that call gives back.
''' nIrany is stored on the header and defaults to 1.
''' </summary>
Module pt_hazipenztar

    Public Function KpPenztarBeKi(nPt_t_hazipenztar_alapadatok_id As Int32, cBeKiFizetoNeve As String, cJogCim As String, cSzoveg As String, cKonyvelesiSzamlaszam As String, nOsszeg As Double, Optional nIrany As Integer = 1) As Int32

        Dim FejX As pt_PenztarbizonylatNyomtatasa.sUjPenztarBizFejlec = Nothing
        ' Upper bound 0 makes a one-element array, so the voucher always has exactly one line.
        Dim TetelekX(0) As pt_PenztarbizonylatNyomtatasa.sUjPenztarBizTetelek

        FejX.dKelt = Now
        FejX.nPt_t_hazipenztar_alapadatok_id = nPt_t_hazipenztar_alapadatok_id
        FejX.cBeKiFizetoNeve = cBeKiFizetoNeve
        FejX.nIrany = nIrany

        TetelekX(0).cJogcim = cJogCim
        TetelekX(0).cKonyvelesiSzamlaszam = cKonyvelesiSzamlaszam
        TetelekX(0).cSzoveg = cSzoveg
        TetelekX(0).nErtek = nOsszeg

        Dim nPenztarBizonylatId As Int32 = pt_PenztarbizonylatNyomtatasa.Letrehoz(FejX, TetelekX)

        Return nPenztarBizonylatId

    End Function

End Module
