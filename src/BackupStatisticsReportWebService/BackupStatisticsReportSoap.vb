' Declares the SOAP service contract the backup program uses to report the statistics of a backup
' run and to log its program version. The generated client implements this contract, and WCF
' builds the channel from it. Each operation takes and returns a wrapped request or response
' message.
Option Strict On
Option Explicit On


Namespace BackupStatisticsReportWebService
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute([Namespace]:="http://www.alsavex.at/BackupStatisticsReportWebService/", ConfigurationName:="BackupStatisticsReportWebService.BackupStatisticsReportSoap")>  _
    Public Interface BackupStatisticsReportSoap
        
        ''' <summary>
        ''' Each Action string names the SOAP action sent with the call, and it must match the
        ''' action the service expects.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.alsavex.at/BackupStatisticsReportWebService/WriteIntoDB", ReplyAction:="*")>  _
        Function WriteIntoDB(ByVal request As DravaVan.BackupStatisticsReportWebService.WriteIntoDBRequest) As DravaVan.BackupStatisticsReportWebService.WriteIntoDBResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.alsavex.at/BackupStatisticsReportWebService/LogProgrammVersion", ReplyAction:="*")>  _
        Function LogProgrammVersion(ByVal request As DravaVan.BackupStatisticsReportWebService.LogProgrammVersionRequest) As DravaVan.BackupStatisticsReportWebService.LogProgrammVersionResponse
    End Interface
    
End Namespace
