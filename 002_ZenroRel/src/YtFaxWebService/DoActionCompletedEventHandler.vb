' Declares the delegate signature a handler must match to receive a web service call's completion,
' getting the sender and a YtDoActionCompletedEventArgs.
Imports System.CodeDom.Compiler
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace YtFaxWebService

    <GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")> _
    Public Delegate Sub YtDoActionCompletedEventHandler(ByVal sender As Object, ByVal e As YtDoActionCompletedEventArgs)

End Namespace
