' Declares the handler delegate types for the asynchronous *Completed events of the web service
' proxy, one per remote operation, each with the get/set pair mirrored for customers, newsletters,
' orders, products and stock. Every handler takes the sending proxy and an event-args object of a
' type specific to that operation, which carries the call's outcome. Option Strict Off lets code
' in this file rely on late binding and implicit narrowing conversions.
Option Strict Off
Option Explicit On

Namespace unas_ServiceReference

    ' Handler types of the *Completed events of the proxy class beside this file.
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub getAuthCompletedEventHandler(ByVal sender As Object, ByVal e As getAuthCompletedEventArgs)

    ''' <summary>
    ''' The e parameter type differs for every operation, so a handler written for one event cannot
    ''' be reused as is for another.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub getCustomerCompletedEventHandler(ByVal sender As Object, ByVal e As getCustomerCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub getNewsletterCompletedEventHandler(ByVal sender As Object, ByVal e As getNewsletterCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub getOrderCompletedEventHandler(ByVal sender As Object, ByVal e As getOrderCompletedEventArgs)

    ''' <summary>
    ''' getProduct and getProductDB are separate operations with separate argument types, so each
    ''' needs its own subscription.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub getProductCompletedEventHandler(ByVal sender As Object, ByVal e As getProductCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub getProductDBCompletedEventHandler(ByVal sender As Object, ByVal e As getProductDBCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub getStockCompletedEventHandler(ByVal sender As Object, ByVal e As getStockCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub setNewsletterCompletedEventHandler(ByVal sender As Object, ByVal e As setNewsletterCompletedEventArgs)

    ''' <summary>
    ''' The XML variants of the set operations (newsletter, order, product, stock) have their own
    ''' delegates and argument types, distinct from the plain set calls.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub setNewsletterXMLCompletedEventHandler(ByVal sender As Object, ByVal e As setNewsletterXMLCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub setOrderCompletedEventHandler(ByVal sender As Object, ByVal e As setOrderCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub setOrderXMLCompletedEventHandler(ByVal sender As Object, ByVal e As setOrderXMLCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub setProductCompletedEventHandler(ByVal sender As Object, ByVal e As setProductCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub setProductDBCompletedEventHandler(ByVal sender As Object, ByVal e As setProductDBCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub setProductXMLCompletedEventHandler(ByVal sender As Object, ByVal e As setProductXMLCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub setStockCompletedEventHandler(ByVal sender As Object, ByVal e As setStockCompletedEventArgs)

    ''' <summary>
    ''' Set operations complete through these handlers just like the get operations, so their
    ''' results are read from the event arguments and not from a return value.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub setStockXMLCompletedEventHandler(ByVal sender As Object, ByVal e As setStockXMLCompletedEventArgs)

End Namespace
