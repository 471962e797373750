' Handler signatures for the completion events of the asynchronous calls of a second web-service
' proxy. Each delegate is bound to its own event-args type, so a handler written for one operation
' cannot be attached to another. MukodesEllenorzesCompletedEventHandler repeats a name from the
' eszamla2 namespace but refers to this namespace's args type.
Option Strict Off
Option Explicit On

Namespace hu.zaldavik.tavszamla

    ' Handler types of the *Completed events of the proxy class beside this file.
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub MukodesEllenorzesCompletedEventHandler(ByVal sender As Object, ByVal e As MukodesEllenorzesCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub TavszamlaKuldesCompletedEventHandler(ByVal sender As Object, ByVal e As TavszamlaKuldesCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub ErtesitoEmailKuldeseCompletedEventHandler(ByVal sender As Object, ByVal e As ErtesitoEmailKuldeseCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub TavszamlaNyomtatasTiltasaCompletedEventHandler(ByVal sender As Object, ByVal e As TavszamlaNyomtatasTiltasaCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub TavszamlaKiNyomtatvaCompletedEventHandler(ByVal sender As Object, ByVal e As TavszamlaKiNyomtatvaCompletedEventArgs)

    ''' <summary>
    ''' SetTavszamlaKiNyomtatva and TavszamlaKiNyomtatva are separate operations with separate args
    ''' types, so their handlers are not interchangeable.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub SetTavszamlaKiNyomtatvaCompletedEventHandler(ByVal sender As Object, ByVal e As SetTavszamlaKiNyomtatvaCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub TavszamlaNyomtatasiDatumanakLekerdezeseCompletedEventHandler(ByVal sender As Object, ByVal e As TavszamlaNyomtatasiDatumanakLekerdezeseCompletedEventArgs)

End Namespace
