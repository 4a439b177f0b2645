' WCF client for the mail web service. The five-string sendMail overload builds a request, passes
' it through the contract implementation to ClientBase's Channel, and returns the service's result
' string. Logging creates this client with the parameterless constructor, so its endpoint comes
' from the application configuration.
Option Strict On
Option Explicit On

Imports System
Imports System.Diagnostics
Imports System.ServiceModel


Namespace SendMail
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class SendMailSoapClient
        Inherits System.ServiceModel.ClientBase(Of DravaVan.SendMail.SendMailSoap)
        Implements DravaVan.SendMail.SendMailSoap
        
        ''' <summary>
        ''' The endpoint settings come from the configuration entry for this contract. The other
        ''' constructors name a configuration, override the address, or take the binding and address
        ''' in code.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function sendMail(ByVal request As DravaVan.SendMail.sendMailRequest) As DravaVan.SendMail.sendMailResponse Implements DravaVan.SendMail.SendMailSoap.sendMail
            ' Forwards the request unchanged. Transport errors and SOAP faults reach the caller
            ' uncaught.
            Return MyBase.Channel.sendMail(request)
        End Function
        
        Public Function sendMail(ByVal MailFrom As String, ByVal MailTo As String, ByVal Mailcc As String, ByVal subject As String, ByVal body As String) As String
            ' A fresh request and body on every call keep one mail's fields from carrying over
            ' into the next.
            Dim inValue As sendMailRequest = New sendMailRequest()
            inValue.Body = New sendMailRequestBody()
            inValue.Body.MailFrom = MailFrom
            inValue.Body.MailTo = MailTo
            inValue.Body.Mailcc = Mailcc
            inValue.Body.subject = subject
            inValue.Body.body = body
            ' The cast to the interface sends the call through the Implements method above, which
            ' uses the channel.
            Dim retVal As sendMailResponse = CType(Me,DravaVan.SendMail.SendMailSoap).sendMail(inValue)
            Return retVal.Body.sendMailResult
        End Function
    End Class
End Namespace
