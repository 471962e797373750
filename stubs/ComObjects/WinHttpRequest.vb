' WinHttp.WinHttpRequest.5.1: helyettesíti a Windows WinHTTP COM-objektumát, amelyet a pt.GetPublicIP
' a CreateObject-tel hoz létre. COM itt nincs: a CreateObject a ProgId alapján ezt az osztályt
' példányosítja. A kérést a System.Net.Http.HttpClient küldi el, szinkron módon.
Imports System.Net.Http
Imports System.Runtime.InteropServices

<ComVisible(True), ProgId("WinHttp.WinHttpRequest.5.1")>
Public Class WinHttpRequest
    Private cMetodus As String
    Private cUrl As String
    Private valasz As HttpResponseMessage
    Private cValaszSzoveg As String = ""

    Public Sub Open(Method As String, Url As String, Optional Async As Object = False)
        cMetodus = Method
        cUrl = Url
    End Sub

    ''' <summary>Elküldi a kérést, és megvárja a választ.</summary>
    Public Sub Send(Optional Body As Object = Nothing)
        Using kliens As New HttpClient(), keres As New HttpRequestMessage(New HttpMethod(cMetodus), cUrl)
            If Body IsNot Nothing Then keres.Content = New StringContent(CStr(Body))
            valasz = kliens.SendAsync(keres).GetAwaiter().GetResult()
            cValaszSzoveg = valasz.Content.ReadAsStringAsync().GetAwaiter().GetResult()
        End Using
    End Sub

    Public ReadOnly Property Status As Integer
        Get
            Return CInt(valasz.StatusCode)
        End Get
    End Property

    Public ReadOnly Property ResponseText As String
        Get
            Return cValaszSzoveg
        End Get
    End Property
End Class
