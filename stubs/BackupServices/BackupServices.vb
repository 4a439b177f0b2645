' Stand-in for the three outside web services that DravaVan calls: the backup service, the
' statistics service and the mail service. It hosts the program's own contracts on the client
' addresses of src/App.config (localhost only) and keeps everything in the data folder given as its
' one argument. Members that DravaVan does not call throw NotSupportedException.
Imports System.Configuration
Imports System.ServiceModel.Configuration
Imports DravaVan.BackupStatisticsReportWebService
Imports DravaVan.SendMail
Imports DravaVan.WebBackup

Module Program
    Sub Main(args As String())
        Directory.CreateDirectory(args(0))
        Dim services As New Dictionary(Of String, Object) From {
            {"WebBackup.BackupSoap", New BackupService(args(0))},
            {"BackupStatisticsReportWebService.BackupStatisticsReportSoap", New StatisticsService(args(0))},
            {"SendMail.SendMailSoap", New MailService(args(0))}}
        Dim client = CType(ConfigurationManager.GetSection("system.serviceModel/client"), ClientSection)
        For Each endpoint As ChannelEndpointElement In client.Endpoints
            Dim service = services(endpoint.Contract)
            Dim host As New ServiceHost(service)
            host.AddServiceEndpoint(service.GetType().GetInterfaces()(0), New BasicHttpBinding, endpoint.Address)
            host.Open()
        Next
        Console.WriteLine("Listening on " & String.Join(" ", client.Endpoints.Cast(Of ChannelEndpointElement).Select(Function(e) e.Address)))
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub
End Module

<ServiceBehavior(InstanceContextMode:=InstanceContextMode.Single)>
Public Class BackupService
    Implements BackupSoap

    Private ReadOnly Data As String
    ''' <summary>What FindravaVan recorded (filedate, filesize), by customer and local file name.</summary>
    Private ReadOnly Recorded As New Dictionary(Of String, FindravaVanRequestBody)

    Public Sub New(DataFolder As String)
        Data = DataFolder
    End Sub

    Public Function StartWebBackup(request As StartWebBackupRequest) As StartWebBackupResponse Implements BackupSoap.StartWebBackup
        Dim b = request.Body
        Dim result As New ArrayOfString
        If String.IsNullOrEmpty(b.CustomerName) Then
            result.Add("Kein Kundenname angegeben, die Sicherung wird abgelehnt.")
        Else
            Dim relative = b.Local_FileName
            If relative.StartsWith(b.Local_SearchPath) Then relative = relative.Substring(b.Local_SearchPath.Length)
            Dim serverFile = Path.Combine(Data, "backup", b.CustomerName, relative.Replace("\", "/").TrimStart("/"c))
            Directory.CreateDirectory(Path.GetDirectoryName(serverFile))
            If File.Exists(serverFile) AndAlso b.SaveOlderVersions Then
                File.Move(serverFile, serverFile & "." & Now.ToString("yyyyMMddHHmmssfff"))
            End If
            File.WriteAllBytes(serverFile, {})
            result.Add("OK")
            result.Add(serverFile)
        End If
        Return New StartWebBackupResponse With {.Body = New StartWebBackupResponseBody With {.StartWebBackupResult = result}}
    End Function

    Public Function UploadData(request As UploadDataRequest) As UploadDataResponse Implements BackupSoap.UploadData
        Using fs As New FileStream(request.Body.ServerFileName, FileMode.Append)
            fs.Write(request.Body.Data, 0, request.Body.Data.Length)
        End Using
        Return New UploadDataResponse With {.Body = New UploadDataResponseBody With {.UploadDataResult = "OK"}}
    End Function

    Public Function FindravaVan(request As FindravaVanRequest) As FindravaVanResponse Implements BackupSoap.FindravaVan
        Recorded(request.Body.CustomerName & "|" & request.Body.Local_FileName) = request.Body
        Return New FindravaVanResponse With {.Body = New FindravaVanResponseBody}
    End Function

    Public Function CheckServerFileVersion(request As CheckServerFileVersionRequest) As CheckServerFileVersionResponse Implements BackupSoap.CheckServerFileVersion
        Dim recordedFile As FindravaVanRequestBody = Nothing
        Dim same = Recorded.TryGetValue(request.Body.CustomerName & "|" & request.Body.Local_FileName, recordedFile) AndAlso recordedFile.filedate = request.Body.LocalFileDate
        Return New CheckServerFileVersionResponse With {.Body = New CheckServerFileVersionResponseBody With {.CheckServerFileVersionResult = same}}
    End Function

    ''' <summary>Writes report.txt: a line for each customer with its stored files and their bytes.</summary>
    Public Function Report() As Boolean Implements BackupSoap.Report
        Dim backup = Path.Combine(Data, "backup")
        Dim lines = If(Directory.Exists(backup), Directory.GetDirectories(backup), {}).Select(
            Function(customer)
                Dim files = New DirectoryInfo(customer).GetFiles("*", SearchOption.AllDirectories)
                Return Path.GetFileName(customer) & vbTab & files.Length & vbTab & files.Sum(Function(f) f.Length)
            End Function)
        File.WriteAllLines(Path.Combine(Data, "report.txt"), lines)
        Return True
    End Function

    Public Function testmet() As Boolean Implements BackupSoap.testmet
        Throw New NotSupportedException()
    End Function

    Public Function testConnection(request As testConnectionRequest) As testConnectionResponse Implements BackupSoap.testConnection
        Throw New NotSupportedException()
    End Function

    Public Function ReportToDatabase() As Boolean Implements BackupSoap.ReportToDatabase
        Throw New NotSupportedException()
    End Function

    Public Function GetServerFileName(request As GetServerFileNameRequest) As GetServerFileNameResponse Implements BackupSoap.GetServerFileName
        Throw New NotSupportedException()
    End Function

    Public Function BackupFile(request As BackupFileRequest) As BackupFileResponse Implements BackupSoap.BackupFile
        Throw New NotSupportedException()
    End Function
End Class

<ServiceBehavior(InstanceContextMode:=InstanceContextMode.Single)>
Public Class StatisticsService
    Implements BackupStatisticsReportSoap

    Private ReadOnly Data As String

    Public Sub New(DataFolder As String)
        Data = DataFolder
    End Sub

    ''' <summary>Appends all thirteen values as one tab-separated line to statistics.txt.</summary>
    Public Function WriteIntoDB(request As WriteIntoDBRequest) As WriteIntoDBResponse Implements BackupStatisticsReportSoap.WriteIntoDB
        Dim b = request.Body
        File.AppendAllText(Path.Combine(Data, "statistics.txt"), String.Join(vbTab, b.SourcePath, b.DestinationPath, b.DataSize, b.DataCount, b.StatusInt, b.Status, b.MessageText, b.SameVersionFileCount, b.JobName, b.CustomerName, b.JobID, b.StartTime.ToString("s"), b.EndTime.ToString("s")) & vbLf)
        Return New WriteIntoDBResponse With {.Body = New WriteIntoDBResponseBody With {.WriteIntoDBResult = "OK"}}
    End Function

    Public Function LogProgrammVersion(request As LogProgrammVersionRequest) As LogProgrammVersionResponse Implements BackupStatisticsReportSoap.LogProgrammVersion
        Throw New NotSupportedException()
    End Function
End Class

<ServiceBehavior(InstanceContextMode:=InstanceContextMode.Single)>
Public Class MailService
    Implements SendMailSoap

    Private ReadOnly Folder As String

    Public Sub New(DataFolder As String)
        Folder = Path.Combine(DataFolder, "mail")
    End Sub

    ''' <summary>Writes each mail as the next numbered file in mail/.</summary>
    Public Function sendMail(request As sendMailRequest) As sendMailResponse Implements SendMailSoap.sendMail
        Dim b = request.Body
        Directory.CreateDirectory(Folder)
        Dim number = Directory.GetFiles(Folder).Length + 1
        File.WriteAllText(Path.Combine(Folder, number & ".txt"), "From: " & b.MailFrom & vbLf & "To: " & b.MailTo & vbLf & "Cc: " & b.Mailcc & vbLf & "Subject: " & b.subject & vbLf & vbLf & b.body)
        Return New sendMailResponse With {.Body = New sendMailResponseBody With {.sendMailResult = "OK"}}
    End Function
End Class
