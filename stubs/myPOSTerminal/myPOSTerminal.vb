' myPOSTerminal: egyszerű helyettesítő a myPOS bankkártya-terminál SDK-hoz (myPOS névtér:
' myPOSTerminal, ProcessingResult, RequestResult, Currencies, Language) a frm_x_fizetes_bankkartyaval
' által hívott tagokkal. Fizetési terminál itt nem érhető el, és a terminál protokollját a helyettesítő
' nem beszéli: az állapotlekérdezés és a fizetési kérés úgy felel, ahogy a hiányzó eszközre.
Namespace myPOS
    Public Enum Language
        EN
        HU
    End Enum

    ''' <summary>ISO 4217 pénznemkódok.</summary>
    Public Enum Currencies
        HUF = 348
        EUR = 978
        USD = 840
        GBP = 826
        CHF = 756
        CZK = 203
        PLN = 985
        RON = 946
        BGN = 975
    End Enum

    Public Enum RequestResult
        Processing
        NotInitialized
        InvalidParams
        ConnectionError
    End Enum

    Public Enum Method
        PURCHASE
        REFUND
    End Enum

    Public Enum TransactionStatus
        Success
        Declined
    End Enum

    Public Class ProcessingResult
        Public Property Method As Method
        Public Property Status As TransactionStatus
    End Class

    Public Class myPOSTerminal
        Public Delegate Sub ProcessingResultHandler(r As ProcessingResult)
        ''' <summary>A terminál jelzi egy művelet végét (terminál híján nem következik be).</summary>
        Public Event ProcessingFinished As ProcessingResultHandler
        Public Event onCardDetected()

        Private cPort As String = ""
        Private eNyelv As Language = Language.EN

        Public Sub SetLanguage(nyelv As Language)
            eNyelv = nyelv
        End Sub

        ''' <summary>A terminál soros portjának kijelölése.</summary>
        Public Sub Initialize(cPortNeve As String)
            cPort = cPortNeve
        End Sub

        ''' <summary>Terminál híján: NotInitialized, ha nincs kijelölt port, különben ConnectionError.</summary>
        Public Function GetStatus() As RequestResult
            Return If(cPort = "", RequestResult.NotInitialized, RequestResult.ConnectionError)
        End Function

        Public Function Purchase(nOsszeg As Double, nPenznem As Currencies, cHivatkozas As String) As RequestResult
            If nOsszeg <= 0 OrElse Not [Enum].IsDefined(GetType(Currencies), nPenznem) Then Return RequestResult.InvalidParams
            Return GetStatus()
        End Function

        ''' <summary>Megszakítja a műveletet és lezárja a kapcsolatot a terminállal.</summary>
        Public Sub AbortOperation()
            Disconnect()
        End Sub
        Public Sub Disconnect()
            cPort = ""
        End Sub
    End Class
End Namespace
