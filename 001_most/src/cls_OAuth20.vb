' Holds the client ID, redirect URI and scopes for a Microsoft Identity Client public client
' application, and builds that application whenever the class is instantiated.
Imports Microsoft.Identity.Client


Public Class cls_OAuth20


    ' Define your client ID and other required values here.
    Private clientID As String = "{your_client_id}"
    Private redirectUri As String = "urn:ietf:wg:oauth:2.0:oob"
    Private scopes As String() = {"https://outlook.office.com/POP.AccessAsUser.All"}
    ''' <summary>
    ''' Instance field initializers run in declaration order, so this must stay below clientID and
    ''' redirectUri, or the builder would read them before they are set.
    ''' </summary>
    Dim app As IPublicClientApplication = PublicClientApplicationBuilder.Create(clientID) _
    .WithRedirectUri(redirectUri) _
    .Build()

    Public Async Sub FetchEmails()

    End Sub
End Class
