Option Strict On
Option Explicit On


Namespace BackupStatisticsReportWebService
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class WriteIntoDBRequest
        
        ''' <summary>
        ''' With IsWrapped false on the class there is no extra wrapper element, so this single
        ''' member is the whole SOAP body. The outer element takes the name and namespace given
        ''' here, while the fields inside it take the namespace of the body class's own data
        ''' contract.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="WriteIntoDB", [Namespace]:="http://www.alsavex.at/BackupStatisticsReportWebService/", Order:=0)>  _
        Public Body As DravaVan.BackupStatisticsReportWebService.WriteIntoDBRequestBody
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class WriteIntoDBResponse
        
        ''' <summary>
        ''' This is the reply counterpart: the single WriteIntoDBResponse element becomes Body, and
        ''' the result text is read from Body.WriteIntoDBResult.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="WriteIntoDBResponse", [Namespace]:="http://www.alsavex.at/BackupStatisticsReportWebService/", Order:=0)>  _
        Public Body As DravaVan.BackupStatisticsReportWebService.WriteIntoDBResponseBody
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://www.company.example/BackupStatisticsReportWebService/")>  _
    Partial Public Class WriteIntoDBResponseBody
        
        ''' <summary>
        ''' EmitDefaultValue false leaves a Nothing result out of the XML entirely, but an empty
        ''' string is still written as an empty element. On reading, a missing element leaves the
        ''' field Nothing, so Nothing and empty text reach the caller as different values.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public WriteIntoDBResult As String
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class LogProgrammVersionRequest
        
        ''' <summary>
        ''' The request uses the same single-element body layout, here named LogProgrammVersion; the
        ''' four fields of the body class below become its children.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="LogProgrammVersion", [Namespace]:="http://www.alsavex.at/BackupStatisticsReportWebService/", Order:=0)>  _
        Public Body As DravaVan.BackupStatisticsReportWebService.LogProgrammVersionRequestBody
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://www.company.example/BackupStatisticsReportWebService/")>  _
    Partial Public Class LogProgrammVersionRequestBody
        
        ''' <summary>
        ''' Order fixes the sequence of the child elements as Customername, Computername, Programm,
        ''' Version, instead of the alphabetical order the serializer would use without it. A field
        ''' left Nothing is omitted rather than sent empty.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public Customername As String
        
        ''' <summary>
        ''' To send an empty element instead of none, set the field to an empty string rather than
        ''' Nothing.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public Computername As String
        
        ''' <summary>
        ''' A reader that expects this sequence can skip an element found out of place and lose its
        ''' value, so changing an Order here changes what the service sees.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
        Public Programm As String
        
        ''' <summary>
        ''' This is the last element, so a new field should take an Order above 3 to keep the
        ''' existing four in their positions.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=3)>  _
        Public Version As String
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class LogProgrammVersionResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="LogProgrammVersionResponse", [Namespace]:="http://www.alsavex.at/BackupStatisticsReportWebService/", Order:=0)>  _
        Public Body As DravaVan.BackupStatisticsReportWebService.LogProgrammVersionResponseBody
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://www.company.example/BackupStatisticsReportWebService/")>  _
    Partial Public Class LogProgrammVersionResponseBody
        
        ''' <summary>
        ''' The field is declared as Object, so with Option Strict On a caller needs an explicit
        ''' conversion before using the result as any other type. A Nothing result is not written at
        ''' all.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public LogProgrammVersionResult As Object
    End Class
End Namespace
