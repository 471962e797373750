' Delegate types for the completion events of an asynchronous web-service proxy, one per
' operation, each taking the sender and a typed event-args object. The tavszamla namespace
' declares its own MukodesEllenorzesCompletedEventHandler, so code that imports both namespaces
' must qualify that name.
Option Strict Off
Option Explicit On

Namespace hu.zaldavik.eszamla2

    ' Handler types of the *Completed events of the proxy class beside this file.
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub MukodesEllenorzesCompletedEventHandler(ByVal sender As Object, ByVal e As MukodesEllenorzesCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub EgyenlegLekerdezesCompletedEventHandler(ByVal sender As Object, ByVal e As EgyenlegLekerdezesCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub Pdf2EszamlaCompletedEventHandler(ByVal sender As Object, ByVal e As Pdf2EszamlaCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub BizonylatSorszam2SidCompletedEventHandler(ByVal sender As Object, ByVal e As BizonylatSorszam2SidCompletedEventArgs)

    ''' <summary>
    ''' Like the others, this is only a signature. The event-args class named here carries the
    ''' outcome of the call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub BizonylatSorszam2LetoltesLinkCompletedEventHandler(ByVal sender As Object, ByVal e As BizonylatSorszam2LetoltesLinkCompletedEventArgs)

End Namespace
