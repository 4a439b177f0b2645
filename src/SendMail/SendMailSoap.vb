' Declares the SOAP contract for one mail-sending operation, sendMail, which takes and returns
' wrapped message types rather than plain parameters.
Option Strict On
Option Explicit On


Namespace SendMail
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute([Namespace]:="http://www.alsavex.at/MailSendWebservice/", ConfigurationName:="SendMail.SendMailSoap")>  _
    Public Interface SendMailSoap
        
        ''' <summary>
        ''' The Action string must match the server's SOAP action, or the call cannot be dispatched.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.alsavex.at/MailSendWebservice/sendMail", ReplyAction:="*")>  _
        Function sendMail(ByVal request As sendMailRequest) As sendMailResponse
    End Interface
End Namespace
