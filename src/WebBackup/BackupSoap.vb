' Declares the SOAP operations of the web backup service that mMain reaches through
' BackupSoapClient. Each method maps to one SOAP action under the service namespace, and most take
' wrapped request and response message types rather than plain parameters.
Option Strict On
Option Explicit On


Namespace WebBackup
        
    ''' <summary>
    ''' Tool-generated backup service contract. Order used per file: CheckServerFileVersion on
    ''' differential runs, StartWebBackup, UploadData per chunk, then FindravaVan with the
    ''' server filename StartWebBackup returned.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute([Namespace]:="http://www.alsavex.at/WebBackup/", ConfigurationName:="WebBackup.BackupSoap")>  _
    Public Interface BackupSoap
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.alsavex.at/WebBackup/testmet", ReplyAction:="*")>  _
        Function testmet() As Boolean
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.alsavex.at/WebBackup/testConnection", ReplyAction:="*")>  _
        Function testConnection(ByVal request As DravaVan.WebBackup.testConnectionRequest) As DravaVan.WebBackup.testConnectionResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.alsavex.at/WebBackup/ReportToDatabase", ReplyAction:="*")>  _
        Function ReportToDatabase() As Boolean
        
        ''' <summary>
        ''' mMain calls this, and nothing else, when the only command-line argument is REPORT in any
        ''' letter case.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.alsavex.at/WebBackup/Report", ReplyAction:="*")>  _
        Function Report() As Boolean
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.alsavex.at/WebBackup/GetServerFileName", ReplyAction:="*")>  _
        Function GetServerFileName(ByVal request As DravaVan.WebBackup.GetServerFileNameRequest) As DravaVan.WebBackup.GetServerFileNameResponse
        
        ''' <summary>
        ''' mMain sends the customer name, full local path, root path and last write time as
        ''' yyyyMMddHHmmss, and skips the upload when the reply says that version is present.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.alsavex.at/WebBackup/CheckServerFileVersion", ReplyAction:="*")>  _
        Function CheckServerFileVersion(ByVal request As DravaVan.WebBackup.CheckServerFileVersionRequest) As DravaVan.WebBackup.CheckServerFileVersionResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.alsavex.at/WebBackup/BackupFile", ReplyAction:="*")>  _
        Function BackupFile(ByVal request As DravaVan.WebBackup.BackupFileRequest) As DravaVan.WebBackup.BackupFileResponse
        
        ''' <summary>
        ''' mMain uploads nothing for the file unless the first reply element equals OK, compared
        ''' without regard to case.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.alsavex.at/WebBackup/StartWebBackup", ReplyAction:="*")>  _
        Function StartWebBackup(ByVal request As DravaVan.WebBackup.StartWebBackupRequest) As DravaVan.WebBackup.StartWebBackupResponse
        
        ''' <summary>
        ''' Called once per chunk of at most 4096 bytes, in file order, always with the same server
        ''' filename; an empty file gets no call.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.alsavex.at/WebBackup/UploadData", ReplyAction:="*")>  _
        Function UploadData(ByVal request As DravaVan.WebBackup.UploadDataRequest) As DravaVan.WebBackup.UploadDataResponse
        
        ''' <summary>
        ''' mMain passes the same last write time string and the unencrypted local length, and calls
        ''' this only after the last chunk was sent.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.alsavex.at/WebBackup/FindravaVan", ReplyAction:="*")>  _
        Function FindravaVan(ByVal request As DravaVan.WebBackup.FindravaVanRequest) As DravaVan.WebBackup.FindravaVanResponse
    End Interface
    
End Namespace
