Option Strict On
Option Explicit On


Namespace SendMail
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class sendMailRequest
        
        ''' <summary>
        ''' The class is unwrapped, so this member alone forms the SOAP body as a sendMail element.
        ''' The body class below declares the same namespace for its data contract, so the element
        ''' and its fields share one namespace.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="sendMail", [Namespace]:="http://www.alsavex.at/MailSendWebservice/", Order:=0)>  _
        Public Body As DravaVan.SendMail.sendMailRequestBody
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://www.alsavex.at/MailSendWebservice/")>  _
    Partial Public Class sendMailRequestBody
        
        ''' <summary>
        ''' Fields are written in Order 0 to 4: MailFrom, MailTo, Mailcc, subject, body. A field
        ''' left Nothing, such as an unused Mailcc, is omitted from the XML rather than sent as an
        ''' empty element.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public MailFrom As String
        
        ''' <summary>
        ''' Recipients travel as one string; nothing in this contract splits or checks it.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public MailTo As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
        Public Mailcc As String
        
        ''' <summary>
        ''' No Name is given on these attributes, so each XML element is named after its field.
        ''' Renaming a field, even only its case, renames the element on the wire.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=3)>  _
        Public subject As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=4)>  _
        Public body As String
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class sendMailResponse
        
        ''' <summary>
        ''' The reply's single body element, sendMailResponse, maps to Body.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="sendMailResponse", [Namespace]:="http://www.alsavex.at/MailSendWebservice/", Order:=0)>  _
        Public Body As DravaVan.SendMail.sendMailResponseBody
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://www.alsavex.at/MailSendWebservice/")>  _
    Partial Public Class sendMailResponseBody
        
        ''' <summary>
        ''' After reading, a reply without this element leaves the text Nothing, while an empty
        ''' result arrives as an empty string.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public sendMailResult As String
    End Class
End Namespace
