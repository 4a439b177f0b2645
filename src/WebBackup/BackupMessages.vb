Option Strict On
Option Explicit On


Namespace WebBackup
    
    ''' <summary>
    ''' The collection contract gives this type the contract name ArrayOfString and writes each item
    ''' as a child element named string, in list order. Because the class inherits List(Of String),
    ''' code fills and reads it like any list, and an empty list still produces its element with no
    ''' items inside.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.CollectionDataContractAttribute(Name:="ArrayOfString", [Namespace]:="http://www.backupvendor.example/WebBackup/", ItemName:="string")>  _
    Public Class ArrayOfString
        Inherits System.Collections.Generic.List(Of String)
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class testConnectionRequest
        
        ''' <summary>
        ''' Each request class in this file follows this shape: with IsWrapped false there is no
        ''' extra wrapper, so the body is exactly one element named after the operation. The fields
        ''' inside that element take the namespace of the body class's own data contract. The
        ''' classes are Partial, so members can be added in another declaration without editing this
        ''' one.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="testConnection", [Namespace]:="http://www.alsavex.at/WebBackup/", Order:=0)>  _
        Public Body As DravaVan.WebBackup.testConnectionRequestBody
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://www.backupvendor.example/WebBackup/")>  _
    Partial Public Class testConnectionRequestBody
        
        ''' <summary>
        ''' This is the only request field. Left Nothing, it is omitted from the XML, so the service
        ''' receives no val element at all instead of an empty one.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public val As String
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class testConnectionResponse
        
        ''' <summary>
        ''' Each response class in this file likewise has one unwrapped body element, named after
        ''' the operation plus Response and mapped to Body.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="testConnectionResponse", [Namespace]:="http://www.alsavex.at/WebBackup/", Order:=0)>  _
        Public Body As DravaVan.WebBackup.testConnectionResponseBody
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://www.backupvendor.example/WebBackup/")>  _
    Partial Public Class testConnectionResponseBody
        
        ''' <summary>
        ''' After reading, this is Nothing when the reply omits the element, which is also how a
        ''' Nothing result is sent.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public testConnectionResult As String
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class GetServerFileNameRequest
        
        ''' <summary>
        ''' Order 0 matters only if another body member is added. With IsWrapped false, further
        ''' members would appear as sibling elements in the SOAP body, placed by their Order after
        ''' this one.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="GetServerFileName", [Namespace]:="http://www.alsavex.at/WebBackup/", Order:=0)>  _
        Public Body As DravaVan.WebBackup.GetServerFileNameRequestBody
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class GetServerFileNameResponse
        
        ''' <summary>
        ''' The returned name is read from Body.GetServerFileNameResult.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="GetServerFileNameResponse", [Namespace]:="http://www.alsavex.at/WebBackup/", Order:=0)>  _
        Public Body As DravaVan.WebBackup.GetServerFileNameResponseBody
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://www.backupvendor.example/WebBackup/")>  _
    Partial Public Class GetServerFileNameResponseBody
        
        ''' <summary>
        ''' The name is plain text with no format enforced by the contract. A reply without the
        ''' element yields Nothing, which is distinct from an empty name.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public GetServerFileNameResult As String
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class CheckServerFileVersionRequest
        
        ''' <summary>
        ''' This is the request element for the version check, filled from the body type on the next
        ''' line.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="CheckServerFileVersion", [Namespace]:="http://www.alsavex.at/WebBackup/", Order:=0)>  _
        Public Body As DravaVan.WebBackup.CheckServerFileVersionRequestBody
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class CheckServerFileVersionResponse
        
        ''' <summary>
        ''' The Boolean answer is read from Body.CheckServerFileVersionResult.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="CheckServerFileVersionResponse", [Namespace]:="http://www.alsavex.at/WebBackup/", Order:=0)>  _
        Public Body As DravaVan.WebBackup.CheckServerFileVersionResponseBody
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://www.backupvendor.example/WebBackup/")>  _
    Partial Public Class CheckServerFileVersionResponseBody
        
        ''' <summary>
        ''' Unlike every other result field in this file, this one has no EmitDefaultValue false, so
        ''' False is written explicitly rather than dropped. On reading, a reply that lacks the
        ''' element leaves the field at its default of False, so an absent answer and a negative one
        ''' look the same to the caller.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=0)>  _
        Public CheckServerFileVersionResult As Boolean
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class BackupFileRequest
        
        ''' <summary>
        ''' This is the request element for BackupFile, built from the body type on the next line.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="BackupFile", [Namespace]:="http://www.alsavex.at/WebBackup/", Order:=0)>  _
        Public Body As DravaVan.WebBackup.BackupFileRequestBody
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class BackupFileResponse
        
        ''' <summary>
        ''' The text result is read from Body.BackupFileResult.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="BackupFileResponse", [Namespace]:="http://www.alsavex.at/WebBackup/", Order:=0)>  _
        Public Body As DravaVan.WebBackup.BackupFileResponseBody
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://www.backupvendor.example/WebBackup/")>  _
    Partial Public Class BackupFileResponseBody
        
        ''' <summary>
        ''' The field is omitted from the XML when Nothing. After reading, Nothing means the reply
        ''' had no result element, and an empty string means it had an empty one.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public BackupFileResult As String
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class StartWebBackupRequest
        
        ''' <summary>
        ''' This is the request element for StartWebBackup; its content comes from the body type on
        ''' the next line.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="StartWebBackup", [Namespace]:="http://www.alsavex.at/WebBackup/", Order:=0)>  _
        Public Body As DravaVan.WebBackup.StartWebBackupRequestBody
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class StartWebBackupResponse
        
        ''' <summary>
        ''' This is the only reply in this file that carries a list instead of a single value.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="StartWebBackupResponse", [Namespace]:="http://www.alsavex.at/WebBackup/", Order:=0)>  _
        Public Body As DravaVan.WebBackup.StartWebBackupResponseBody
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://www.backupvendor.example/WebBackup/")>  _
    Partial Public Class StartWebBackupResponseBody
        
        ''' <summary>
        ''' The result is serialized as ArrayOfString, with one string child per entry, in order.
        ''' EmitDefaultValue false drops the element only when the field is Nothing, and an empty
        ''' list is still sent. After reading, Nothing therefore means there was no element, and an
        ''' empty list means an element with no items.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public StartWebBackupResult As DravaVan.WebBackup.ArrayOfString
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class UploadDataRequest
        
        ''' <summary>
        ''' This is the request element for UploadData; its content comes from the body type on the
        ''' next line.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="UploadData", [Namespace]:="http://www.alsavex.at/WebBackup/", Order:=0)>  _
        Public Body As DravaVan.WebBackup.UploadDataRequestBody
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class UploadDataResponse
        
        ''' <summary>
        ''' The text result is read from Body.UploadDataResult.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="UploadDataResponse", [Namespace]:="http://www.alsavex.at/WebBackup/", Order:=0)>  _
        Public Body As DravaVan.WebBackup.UploadDataResponseBody
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://www.backupvendor.example/WebBackup/")>  _
    Partial Public Class UploadDataResponseBody
        
        ''' <summary>
        ''' This is Nothing when the reply omits the element, which is also how a Nothing result
        ''' travels.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public UploadDataResult As String
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class FindravaVanRequest
        
        ''' <summary>
        ''' This request element is named after its operation and filled from the body type on the
        ''' next line.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="FindravaVan", [Namespace]:="http://www.alsavex.at/WebBackup/", Order:=0)>  _
        Public Body As DravaVan.WebBackup.FindravaVanRequestBody
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class FindravaVanResponse
        
        ''' <summary>
        ''' The body class below declares no members, so this reply element carries no data, and a
        ''' completed call is all it reports.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="FindravaVanResponse", [Namespace]:="http://www.alsavex.at/WebBackup/", Order:=0)>  _
        Public Body As DravaVan.WebBackup.FindravaVanResponseBody
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://www.backupvendor.example/WebBackup/")>  _
    Partial Public Class FindravaVanResponseBody
    End Class
End Namespace
