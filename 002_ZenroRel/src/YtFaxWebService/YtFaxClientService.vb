Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace YtFaxWebService

    ''' <summary>
    ''' Client proxy of the fax service: one web method, YtDoAction, that takes the request XML and
    ''' returns the reply XML. The address comes from My.Settings and the proxy server from Gv's
    ''' settings (WebProxy).
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Web.Services.WebServiceBindingAttribute(Name:="YtFaxClientServiceSoap", [Namespace]:="http://tempuri.org/")> _
    Partial Public Class YtFaxClientService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        Private YtDoActionOperationCompleted As System.Threading.SendOrPostCallback

        Public Sub New()
            MyBase.New()
            Me.Url = Global.ZenroRel.My.MySettings.Default.ZenroRel_YtFaxWebService_Service_YtFaxClientService
            If WebProxy IsNot Nothing Then Me.Proxy = WebProxy
        End Sub

        Public Event YtDoActionCompleted As YtDoActionCompletedEventHandler

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/YtDoAction", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function YtDoAction(ByVal strXml As String) As String
            Dim results() As Object = Me.Invoke("YtDoAction", New Object() {strXml})
            Return CType(results(0), String)
        End Function

        Public Overloads Sub YtDoActionAsync(ByVal strXml As String)
            Me.YtDoActionAsync(strXml, Nothing)
        End Sub

        Public Overloads Sub YtDoActionAsync(ByVal strXml As String, ByVal userState As Object)
            If (Me.YtDoActionOperationCompleted Is Nothing) Then
                Me.YtDoActionOperationCompleted = AddressOf Me.OnYtDoActionOperationCompleted
            End If
            Me.InvokeAsync("YtDoAction", New Object() {strXml}, Me.YtDoActionOperationCompleted, userState)
        End Sub

        Private Sub OnYtDoActionOperationCompleted(ByVal arg As Object)
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent YtDoActionCompleted(Me, New YtDoActionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End Sub

        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
    End Class
End Namespace
