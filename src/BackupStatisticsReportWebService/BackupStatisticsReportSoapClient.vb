' Defines the client side of the backup statistics service: a data contract that holds one backup
' run's figures, and a WCF client that sends them. Callers usually use the flat overloads. These
' fill a new request wrapper's Body, pass it through the contract implementation to ClientBase's
' Channel, and unwrap the single result from the response body. The wrapper-based overloads
' implement the contract and can also be called directly with a prepared request.
Option Strict On
Option Explicit On

Imports System
Imports System.Diagnostics
Imports System.Runtime.Serialization
Imports System.ServiceModel


Namespace BackupStatisticsReportWebService
    
    ''' <summary>
    ''' This is the message body for WriteIntoDB. The Order values fix the sequence of elements in
    ''' the serialized XML, so reordering or renumbering them changes the wire format the service
    ''' reads.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute(Namespace:="http://www.company.example/BackupStatisticsReportWebService/")>  _
    Public Class WriteIntoDBRequestBody
        
        ''' <summary>
        ''' Because EmitDefaultValue is False on the string members, a Nothing string is left out of
        ''' the message entirely instead of being sent as an empty element.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public SourcePath As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public DestinationPath As String
        
        ''' <summary>
        ''' The Double, Integer and Date members have no EmitDefaultValue setting, so they are
        ''' always written, even when they are zero or hold their default value.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=2)>  _
        Public DataSize As Double
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=3)>  _
        Public DataCount As Double
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=4)>  _
        Public StatusInt As Integer
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=5)>  _
        Public Status As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=6)>  _
        Public MessageText As String
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=7)>  _
        Public SameVersionFileCount As Double
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=8)>  _
        Public JobName As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=9)>  _
        Public CustomerName As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=10)>  _
        Public JobID As String
        
        ''' <summary>
        ''' StartTime and EndTime are serialized with whatever DateTimeKind they carry, because
        ''' nothing here converts them to UTC or local time.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=11)>  _
        Public StartTime As Date
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=12)>  _
        Public EndTime As Date
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Copies every argument into the field of the same name, so a complete body can be built
        ''' in one expression.
        ''' </summary>
        Public Sub New(ByVal SourcePath As String, ByVal DestinationPath As String, ByVal DataSize As Double, ByVal DataCount As Double, ByVal StatusInt As Integer, ByVal Status As String, ByVal MessageText As String, ByVal SameVersionFileCount As Double, ByVal JobName As String, ByVal CustomerName As String, ByVal JobID As String, ByVal StartTime As Date, ByVal EndTime As Date)
            MyBase.New
            Me.SourcePath = SourcePath
            Me.DestinationPath = DestinationPath
            Me.DataSize = DataSize
            Me.DataCount = DataCount
            Me.StatusInt = StatusInt
            Me.Status = Status
            Me.MessageText = MessageText
            Me.SameVersionFileCount = SameVersionFileCount
            Me.JobName = JobName
            Me.CustomerName = CustomerName
            Me.JobID = JobID
            Me.StartTime = StartTime
            Me.EndTime = EndTime
        End Sub
    End Class
    
    ''' <summary>
    ''' The channel, endpoint and lifetime come from ClientBase. An instance can serve several calls
    ''' until it is closed or its channel faults.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class BackupStatisticsReportSoapClient
        Inherits System.ServiceModel.ClientBase(Of DravaVan.BackupStatisticsReportWebService.BackupStatisticsReportSoap)
        Implements DravaVan.BackupStatisticsReportWebService.BackupStatisticsReportSoap
        
        ''' <summary>
        ''' With no arguments, the endpoint is read from the application configuration for this
        ''' contract. The other constructors pick a named configuration, override the address, or
        ''' supply the binding and address in code.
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
        Public Function WriteIntoDB(ByVal request As DravaVan.BackupStatisticsReportWebService.WriteIntoDBRequest) As DravaVan.BackupStatisticsReportWebService.WriteIntoDBResponse Implements DravaVan.BackupStatisticsReportWebService.BackupStatisticsReportSoap.WriteIntoDB
            ' Forwards the wrapped request unchanged to the channel. Transport errors and SOAP
            ' faults propagate to the caller, because nothing here catches them.
            Return MyBase.Channel.WriteIntoDB(request)
        End Function
        
        Public Function WriteIntoDB(ByVal SourcePath As String, ByVal DestinationPath As String, ByVal DataSize As Double, ByVal DataCount As Double, ByVal StatusInt As Integer, ByVal Status As String, ByVal MessageText As String, ByVal SameVersionFileCount As Double, ByVal JobName As String, ByVal CustomerName As String, ByVal JobID As String, ByVal StartTime As Date, ByVal EndTime As Date) As String
            ' A new request and body are created on every call, so no field values carry over from
            ' an earlier call.
            Dim inValue As WriteIntoDBRequest = New WriteIntoDBRequest()
            inValue.Body = New BackupStatisticsReportWebService.WriteIntoDBRequestBody()
            inValue.Body.SourcePath = SourcePath
            inValue.Body.DestinationPath = DestinationPath
            inValue.Body.DataSize = DataSize
            inValue.Body.DataCount = DataCount
            inValue.Body.StatusInt = StatusInt
            inValue.Body.Status = Status
            inValue.Body.MessageText = MessageText
            inValue.Body.SameVersionFileCount = SameVersionFileCount
            inValue.Body.JobName = JobName
            inValue.Body.CustomerName = CustomerName
            inValue.Body.JobID = JobID
            inValue.Body.StartTime = StartTime
            inValue.Body.EndTime = EndTime
            ' The cast to the contract interface routes the call into the Implements method above,
            ' which sends it over the channel.
            Dim retVal As WriteIntoDBResponse = CType(Me,DravaVan.BackupStatisticsReportWebService.BackupStatisticsReportSoap).WriteIntoDB(inValue)
            ' The caller receives only the WriteIntoDBResult string from the response body.
            Return retVal.Body.WriteIntoDBResult
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function LogProgrammVersion(ByVal request As DravaVan.BackupStatisticsReportWebService.LogProgrammVersionRequest) As DravaVan.BackupStatisticsReportWebService.LogProgrammVersionResponse Implements DravaVan.BackupStatisticsReportWebService.BackupStatisticsReportSoap.LogProgrammVersion
            Return MyBase.Channel.LogProgrammVersion(request)
        End Function
        
        ''' <summary>
        ''' Follows the same pattern as WriteIntoDB, but with four strings. The result is typed
        ''' Object, so callers must convert it themselves.
        ''' </summary>
        Public Function LogProgrammVersion(ByVal Customername As String, ByVal Computername As String, ByVal Programm As String, ByVal Version As String) As Object
            Dim inValue As LogProgrammVersionRequest = New LogProgrammVersionRequest()
            inValue.Body = New BackupStatisticsReportWebService.LogProgrammVersionRequestBody()
            inValue.Body.Customername = Customername
            inValue.Body.Computername = Computername
            inValue.Body.Programm = Programm
            inValue.Body.Version = Version
            Dim retVal As LogProgrammVersionResponse = CType(Me,DravaVan.BackupStatisticsReportWebService.BackupStatisticsReportSoap).LogProgrammVersion(inValue)
            Return retVal.Body.LogProgrammVersionResult
        End Function
    End Class
End Namespace
