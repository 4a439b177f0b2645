' Defines the SOAP client for the backup web service: serializable request bodies plus a
' BackupSoapClient that sends them. Each operation on the client comes in two forms. One takes a
' whole request message and hands it straight to the service channel. A convenience overload takes
' plain arguments, copies them into a fresh request body, calls the message form through the
' BackupSoap interface, and returns the single result field of the response body. The body classes
' hold no logic: their DataContract namespace and DataMember Order values fix element names and
' sequence on the wire, so changing either changes the message the service receives.
Option Strict On
Option Explicit On


Namespace WebBackup
    
    ''' <summary>
    ''' Body for GetServerFileName. The DataContract namespace is part of every element's qualified
    ''' name, so it must stay identical across all bodies in this file and match the service
    ''' contract.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://www.backupvendor.example/WebBackup/")>  _
    Public Class GetServerFileNameRequestBody
        
        ''' <summary>
        ''' EmitDefaultValue false means a CustomerName of Nothing is left out of the message rather
        ''' than sent as a nil element; the same holds for every string and byte-array member below
        ''' that carries this setting.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public CustomerName As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public Local_FileName As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
        Public Local_SearchPath As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=3)>  _
        Public filedate As String
        
        ''' <summary>
        ''' No EmitDefaultValue setting here, so the default of True applies and the Boolean is
        ''' always written, even when False; a value type cannot be Nothing, so it is never omitted.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=4)>  _
        Public SaveOlderVersions As Boolean
        
        ''' <summary>
        ''' Parameterless form used by the convenience overloads in BackupSoapClient, which create
        ''' the body empty and then assign each field in turn.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Parameter names match the field names, so Me. is required on each assignment; without it
        ''' every line would assign a parameter to itself and leave the fields Nothing.
        ''' </summary>
        Public Sub New(ByVal CustomerName As String, ByVal Local_FileName As String, ByVal Local_SearchPath As String, ByVal filedate As String, ByVal SaveOlderVersions As Boolean)
            MyBase.New
            Me.CustomerName = CustomerName
            Me.Local_FileName = Local_FileName
            Me.Local_SearchPath = Local_SearchPath
            Me.filedate = filedate
            Me.SaveOlderVersions = SaveOlderVersions
        End Sub
    End Class
    
    ''' <summary>
    ''' Body for CheckServerFileVersion: the same identifying fields as the GetServerFileName body
    ''' but without SaveOlderVersions. The date is sent under the element name LocalFileDate rather
    ''' than filedate, so the two bodies cannot share one class.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://www.backupvendor.example/WebBackup/")>  _
    Public Class CheckServerFileVersionRequestBody
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public CustomerName As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public Local_FileName As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
        Public Local_SearchPath As String
        
        ''' <summary>
        ''' The date travels as a plain string, so its format is whatever the caller passes; nothing
        ''' here parses or validates it, and Nothing omits the element entirely.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=3)>  _
        Public LocalFileDate As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal CustomerName As String, ByVal Local_FileName As String, ByVal Local_SearchPath As String, ByVal LocalFileDate As String)
            MyBase.New
            Me.CustomerName = CustomerName
            Me.Local_FileName = Local_FileName
            Me.Local_SearchPath = Local_SearchPath
            Me.LocalFileDate = LocalFileDate
        End Sub
    End Class
    
    ''' <summary>
    ''' Body for BackupFile: carries the whole file content in filedata together with the customer,
    ''' name, path and date that identify it, so one message grows with the size of the file.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://www.backupvendor.example/WebBackup/")>  _
    Public Class BackupFileRequestBody
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public CustomerName As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public Local_FileName As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
        Public Local_SearchPath As String
        
        ''' <summary>
        ''' A Nothing array is omitted from the message, while an empty array is still written as an
        ''' empty element, so the service can tell the two cases apart.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=3)>  _
        Public filedata() As Byte
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=4)>  _
        Public filedate As String
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=5)>  _
        Public SaveOlderVersions As Boolean
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal CustomerName As String, ByVal Local_FileName As String, ByVal Local_SearchPath As String, ByVal filedata() As Byte, ByVal filedate As String, ByVal SaveOlderVersions As Boolean)
            MyBase.New
            Me.CustomerName = CustomerName
            Me.Local_FileName = Local_FileName
            Me.Local_SearchPath = Local_SearchPath
            ' The array reference is stored, not copied: changing the caller's array before the
            ' request is serialized changes what gets sent.
            Me.filedata = filedata
            Me.filedate = filedate
            Me.SaveOlderVersions = SaveOlderVersions
        End Sub
    End Class
    
    ''' <summary>
    ''' Body for StartWebBackup: identifies a file only by customer, local name and search path plus
    ''' the SaveOlderVersions flag; no content or date is sent.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://www.backupvendor.example/WebBackup/")>  _
    Public Class StartWebBackupRequestBody
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public CustomerName As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public Local_FileName As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
        Public Local_SearchPath As String
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=3)>  _
        Public SaveOlderVersions As Boolean
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal CustomerName As String, ByVal Local_FileName As String, ByVal Local_SearchPath As String, ByVal SaveOlderVersions As Boolean)
            MyBase.New
            Me.CustomerName = CustomerName
            Me.Local_FileName = Local_FileName
            Me.Local_SearchPath = Local_SearchPath
            Me.SaveOlderVersions = SaveOlderVersions
        End Sub
    End Class
    
    ''' <summary>
    ''' Body for UploadData: a block of bytes addressed only by ServerFileName, with no customer,
    ''' local name or path fields.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://www.backupvendor.example/WebBackup/")>  _
    Public Class UploadDataRequestBody
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public ServerFileName As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public Data() As Byte
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal ServerFileName As String, ByVal Data() As Byte)
            MyBase.New
            Me.ServerFileName = ServerFileName
            Me.Data = Data
        End Sub
    End Class
    
    ''' <summary>
    ''' Body for FindravaVan: combines ServerFileName with the local identifying fields, the version
    ''' flag, the date and the size in one message, and it is the only body with a numeric member.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://www.backupvendor.example/WebBackup/")>  _
    Public Class FindravaVanRequestBody
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public ServerFileName As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public CustomerName As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
        Public Local_FileName As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=3)>  _
        Public Local_SearchPath As String
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=4)>  _
        Public SaveOlderVersions As Boolean
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=5)>  _
        Public filedate As String
        
        ''' <summary>
        ''' Like SaveOlderVersions, filesize is always written; a size of 0 is sent as 0, not
        ''' omitted. A Double holds whole numbers exactly up to 2^53 (9,007,199,254,740,992), so
        ''' byte counts below that arrive unrounded.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=6)>  _
        Public filesize As Double
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal ServerFileName As String, ByVal CustomerName As String, ByVal Local_FileName As String, ByVal Local_SearchPath As String, ByVal SaveOlderVersions As Boolean, ByVal filedate As String, ByVal filesize As Double)
            MyBase.New
            Me.ServerFileName = ServerFileName
            Me.CustomerName = CustomerName
            Me.Local_FileName = Local_FileName
            Me.Local_SearchPath = Local_SearchPath
            Me.SaveOlderVersions = SaveOlderVersions
            Me.filedate = filedate
            Me.filesize = filesize
        End Sub
    End Class
    
    ''' <summary>
    ''' The client inherits ClientBase, which opens the channel on its first call. After a
    ''' communication failure the channel is faulted, and the instance has to be discarded and a new
    ''' one created.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class BackupSoapClient
        Inherits System.ServiceModel.ClientBase(Of DravaVan.WebBackup.BackupSoap)
        Implements DravaVan.WebBackup.BackupSoap
        
        ''' <summary>
        ''' Reads the endpoint for the BackupSoap contract from application configuration;
        ''' ClientBase throws if none is configured, or if several are and no name is given.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Picks the endpoint whose configuration name matches endpointConfigurationName, taking
        ''' both binding and address from it.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' Keeps the configured binding but replaces its address with remoteAddress, which must
        ''' parse as an absolute URI or construction fails.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Builds the client entirely in code from the given binding and address, with no
        ''' configuration file involved.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' No request or response wrapper for this operation: the Boolean comes straight back from
        ''' the channel.
        ''' </summary>
        Public Function testmet() As Boolean Implements DravaVan.WebBackup.BackupSoap.testmet
            Return MyBase.Channel.testmet
        End Function
        
        ''' <summary>
        ''' Message-level form of testConnection. It is published under a different name so the
        ''' plain testConnection(String) below can own the short name, and callers using the
        ''' BackupSoap interface land here.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function WebBackup_BackupSoap_testConnection(ByVal request As DravaVan.WebBackup.testConnectionRequest) As DravaVan.WebBackup.testConnectionResponse Implements DravaVan.WebBackup.BackupSoap.testConnection
            Return MyBase.Channel.testConnection(request)
        End Function
        
        ''' <summary>
        ''' Wraps val in a testConnectionRequestBody and sends it. The CType to BackupSoap is what
        ''' reaches WebBackup_BackupSoap_testConnection, because no public member named
        ''' testConnection accepts a request. The method returns testConnectionResult from the
        ''' reply, and reading it throws NullReferenceException if the reply body is Nothing.
        ''' </summary>
        Public Function testConnection(ByVal val As String) As String
            Dim inValue As DravaVan.WebBackup.testConnectionRequest = New DravaVan.WebBackup.testConnectionRequest
            inValue.Body = New DravaVan.WebBackup.testConnectionRequestBody
            inValue.Body.val = val
            Dim retVal As DravaVan.WebBackup.testConnectionResponse = CType(Me,DravaVan.WebBackup.BackupSoap).testConnection(inValue)
            Return retVal.Body.testConnectionResult
        End Function
        
        ''' <summary>
        ''' ReportToDatabase and Report take no arguments and pass the channel's Boolean through
        ''' unchanged.
        ''' </summary>
        Public Function ReportToDatabase() As Boolean Implements DravaVan.WebBackup.BackupSoap.ReportToDatabase
            Return MyBase.Channel.ReportToDatabase
        End Function
        
        Public Function Report() As Boolean Implements DravaVan.WebBackup.BackupSoap.Report
            Return MyBase.Channel.Report
        End Function
        
        ''' <summary>
        ''' Message form of GetServerFileName; the overload below builds its request and reaches it
        ''' through the interface.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function GetServerFileName(ByVal request As DravaVan.WebBackup.GetServerFileNameRequest) As DravaVan.WebBackup.GetServerFileNameResponse Implements DravaVan.WebBackup.BackupSoap.GetServerFileName
            Return MyBase.Channel.GetServerFileName(request)
        End Function
        
        ''' <summary>
        ''' Copies the five arguments into a new GetServerFileNameRequestBody, where Nothing strings
        ''' are omitted from the message, then returns GetServerFileNameResult from the response
        ''' body.
        ''' </summary>
        Public Function GetServerFileName(ByVal CustomerName As String, ByVal Local_FileName As String, ByVal Local_SearchPath As String, ByVal filedate As String, ByVal SaveOlderVersions As Boolean) As String
            Dim inValue As DravaVan.WebBackup.GetServerFileNameRequest = New DravaVan.WebBackup.GetServerFileNameRequest
            inValue.Body = New DravaVan.WebBackup.GetServerFileNameRequestBody
            inValue.Body.CustomerName = CustomerName
            inValue.Body.Local_FileName = Local_FileName
            inValue.Body.Local_SearchPath = Local_SearchPath
            inValue.Body.filedate = filedate
            inValue.Body.SaveOlderVersions = SaveOlderVersions
            ' Calling through the BackupSoap interface dispatches to the message overload above,
            ' which hands the request to the channel; service faults and transport errors surface
            ' here as exceptions.
            Dim retVal As DravaVan.WebBackup.GetServerFileNameResponse = CType(Me,DravaVan.WebBackup.BackupSoap).GetServerFileName(inValue)
            Return retVal.Body.GetServerFileNameResult
        End Function
        
        ''' <summary>
        ''' Message form of CheckServerFileVersion, used by the overload that takes plain arguments.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function CheckServerFileVersion(ByVal request As DravaVan.WebBackup.CheckServerFileVersionRequest) As DravaVan.WebBackup.CheckServerFileVersionResponse Implements DravaVan.WebBackup.BackupSoap.CheckServerFileVersion
            Return MyBase.Channel.CheckServerFileVersion(request)
        End Function
        
        ''' <summary>
        ''' Sends customer, local name, search path and LocalFileDate, then returns
        ''' CheckServerFileVersionResult as a Boolean.
        ''' </summary>
        Public Function CheckServerFileVersion(ByVal CustomerName As String, ByVal Local_FileName As String, ByVal Local_SearchPath As String, ByVal LocalFileDate As String) As Boolean
            Dim inValue As DravaVan.WebBackup.CheckServerFileVersionRequest = New DravaVan.WebBackup.CheckServerFileVersionRequest
            inValue.Body = New DravaVan.WebBackup.CheckServerFileVersionRequestBody
            inValue.Body.CustomerName = CustomerName
            inValue.Body.Local_FileName = Local_FileName
            inValue.Body.Local_SearchPath = Local_SearchPath
            inValue.Body.LocalFileDate = LocalFileDate
            Dim retVal As DravaVan.WebBackup.CheckServerFileVersionResponse = CType(Me,DravaVan.WebBackup.BackupSoap).CheckServerFileVersion(inValue)
            Return retVal.Body.CheckServerFileVersionResult
        End Function
        
        ''' <summary>
        ''' Message form of BackupFile; the whole byte array is serialized into this one request.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BackupFile(ByVal request As DravaVan.WebBackup.BackupFileRequest) As DravaVan.WebBackup.BackupFileResponse Implements DravaVan.WebBackup.BackupSoap.BackupFile
            Return MyBase.Channel.BackupFile(request)
        End Function
        
        ''' <summary>
        ''' Packs metadata and content into one BackupFileRequestBody and returns the service's
        ''' string result unchanged; any meaning of that string is left to the caller.
        ''' </summary>
        Public Function BackupFile(ByVal CustomerName As String, ByVal Local_FileName As String, ByVal Local_SearchPath As String, ByVal filedata() As Byte, ByVal filedate As String, ByVal SaveOlderVersions As Boolean) As String
            Dim inValue As DravaVan.WebBackup.BackupFileRequest = New DravaVan.WebBackup.BackupFileRequest
            inValue.Body = New DravaVan.WebBackup.BackupFileRequestBody
            inValue.Body.CustomerName = CustomerName
            inValue.Body.Local_FileName = Local_FileName
            inValue.Body.Local_SearchPath = Local_SearchPath
            inValue.Body.filedata = filedata
            inValue.Body.filedate = filedate
            inValue.Body.SaveOlderVersions = SaveOlderVersions
            Dim retVal As DravaVan.WebBackup.BackupFileResponse = CType(Me,DravaVan.WebBackup.BackupSoap).BackupFile(inValue)
            Return retVal.Body.BackupFileResult
        End Function
        
        ''' <summary>
        ''' Message form of StartWebBackup.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function StartWebBackup(ByVal request As DravaVan.WebBackup.StartWebBackupRequest) As DravaVan.WebBackup.StartWebBackupResponse Implements DravaVan.WebBackup.BackupSoap.StartWebBackup
            Return MyBase.Channel.StartWebBackup(request)
        End Function
        
        ''' <summary>
        ''' Returns the ArrayOfString from the response body as received, not as a plain String
        ''' array, so callers unwrap it themselves.
        ''' </summary>
        Public Function StartWebBackup(ByVal CustomerName As String, ByVal Local_FileName As String, ByVal Local_SearchPath As String, ByVal SaveOlderVersions As Boolean) As DravaVan.WebBackup.ArrayOfString
            Dim inValue As DravaVan.WebBackup.StartWebBackupRequest = New DravaVan.WebBackup.StartWebBackupRequest
            inValue.Body = New DravaVan.WebBackup.StartWebBackupRequestBody
            inValue.Body.CustomerName = CustomerName
            inValue.Body.Local_FileName = Local_FileName
            inValue.Body.Local_SearchPath = Local_SearchPath
            inValue.Body.SaveOlderVersions = SaveOlderVersions
            Dim retVal As DravaVan.WebBackup.StartWebBackupResponse = CType(Me,DravaVan.WebBackup.BackupSoap).StartWebBackup(inValue)
            Return retVal.Body.StartWebBackupResult
        End Function
        
        ''' <summary>
        ''' Message form of UploadData.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function UploadData(ByVal request As DravaVan.WebBackup.UploadDataRequest) As DravaVan.WebBackup.UploadDataResponse Implements DravaVan.WebBackup.BackupSoap.UploadData
            Return MyBase.Channel.UploadData(request)
        End Function
        
        ''' <summary>
        ''' Sends Data under ServerFileName and returns UploadDataResult as a string; Nothing for
        ''' either argument omits that element from the request.
        ''' </summary>
        Public Function UploadData(ByVal ServerFileName As String, ByVal Data() As Byte) As String
            Dim inValue As DravaVan.WebBackup.UploadDataRequest = New DravaVan.WebBackup.UploadDataRequest
            inValue.Body = New DravaVan.WebBackup.UploadDataRequestBody
            inValue.Body.ServerFileName = ServerFileName
            inValue.Body.Data = Data
            Dim retVal As DravaVan.WebBackup.UploadDataResponse = CType(Me,DravaVan.WebBackup.BackupSoap).UploadData(inValue)
            Return retVal.Body.UploadDataResult
        End Function
        
        ''' <summary>
        ''' Message form of FindravaVan; it returns the full response message to interface callers.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function FindravaVan(ByVal request As DravaVan.WebBackup.FindravaVanRequest) As DravaVan.WebBackup.FindravaVanResponse Implements DravaVan.WebBackup.BackupSoap.FindravaVan
            Return MyBase.Channel.FindravaVan(request)
        End Function
        
        ''' <summary>
        ''' Declared as a Sub: the reply is received but nothing from it reaches the caller, so the
        ''' call returning normally is the only success signal and an exception the only failure
        ''' signal.
        ''' </summary>
        Public Sub FindravaVan(ByVal ServerFileName As String, ByVal CustomerName As String, ByVal Local_FileName As String, ByVal Local_SearchPath As String, ByVal SaveOlderVersions As Boolean, ByVal filedate As String, ByVal filesize As Double)
            Dim inValue As DravaVan.WebBackup.FindravaVanRequest = New DravaVan.WebBackup.FindravaVanRequest
            inValue.Body = New DravaVan.WebBackup.FindravaVanRequestBody
            inValue.Body.ServerFileName = ServerFileName
            inValue.Body.CustomerName = CustomerName
            inValue.Body.Local_FileName = Local_FileName
            inValue.Body.Local_SearchPath = Local_SearchPath
            inValue.Body.SaveOlderVersions = SaveOlderVersions
            inValue.Body.filedate = filedate
            inValue.Body.filesize = filesize
            Dim retVal As DravaVan.WebBackup.FindravaVanResponse = CType(Me,DravaVan.WebBackup.BackupSoap).FindravaVan(inValue)
        End Sub
    End Class
End Namespace
