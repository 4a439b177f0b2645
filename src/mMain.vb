' Runs a command-line backup that uploads files from one or more source folders to a web backup
' service, then reports totals to a statistics service and by mail. StartBackup turns the
' arguments into fields and hands each existing source folder to DoBackupFolder, which handles a
' folder's files and then recurses into its subfolders. BackupFile does the per-file exchange with
' the backup client: an optional version check, StartWebBackup, one UploadData per chunk, then
' FindravaVan. Counts and sizes collect in the shared Stats object, which the final reports read.
Imports System.IO
Imports DravaVan.BackupStatisticsReportWebService
Imports DravaVan.SendMail
Imports DravaVan.WebBackup

Public Class mMain


    Dim ISH_Crypto As New ISH_Backup_Crypto.ISH_Backup_Crypto

    Dim WebBack As New WebBackup.BackupSoapClient
    Dim mStatisticsReportWebService As New BackupStatisticsReportSoapClient

    ''' <summary>
    ''' The settings value is the default; a -cust: argument overrides it, and it goes into every
    ''' backup service call and the report name.
    ''' </summary>
    Dim Customername As String = My.Settings.Customername

    ''' <summary>
    ''' Shared, so every mMain instance adds to the same statistics; StartBackup fills paths and
    ''' times, DoBackupFolder and BackupFile the counts.
    ''' </summary>
    Public Shared Stats As New Statistics.BackupStatistic()
    Dim mExcludePattern As New List(Of String)

    ''' <summary>
    ''' Stays empty unless -root: is given; StartBackup then fills it with the first existing source
    ''' folder.
    ''' </summary>
    Dim mRootPath As String

    Dim mLogging As New Backup_Logging.Logging("")

    ''' <summary>
    ''' Passed to StartWebBackup for every file; only -saveold: with no, n or false turns it off.
    ''' </summary>
    Dim mSaveOlderVersions As Boolean = True

    Dim mExcludeString As String = ""
    Dim mMail As String = ""

    Dim mDifferencial As Boolean = False
    Dim mCrypto As Boolean = False

    ''' <summary>
    ''' Used only to derive the key and IV that decrypt the customer key file, not to encrypt
    ''' uploads.
    ''' </summary>
    Dim PublicCryptoKey As String = "<PUBLIC_CRYPTO_KEY>"

    ''' <summary>
    ''' Runs the whole job; any exception that reaches the Catch here is logged and ends the run, so
    ''' neither report is sent.
    ''' </summary>
    Sub StartBackup()
        Try
            Backup_Logging.Logging.Logfile = Path.Combine(My.Application.Info.DirectoryPath, "Backup.log")
            Stats.JobName = "DravaVan"

            mLogging.LogProgrammStep("Programm Start")

            Stats.StartTime = Now
            ' Exactly one argument equal to REPORT, in any case, runs only the service report;
            ' alongside other arguments the word is read as a source path.
            If My.Application.CommandLineArgs.Count = 1 Then
                If My.Application.CommandLineArgs.Item(0).ToUpper = "REPORT" Then
                    mLogging.LogProgrammStep("Starte Report")
                    WebBack.Report()
                    Exit Sub
                End If
            End If

            mLogging.LogProgrammStep("Einlesen der globalen Excludes")
            ' Settings patterns are split on semicolons and trimmed; they are later compared with
            ' full subfolder paths.
            For Each Exclude As String In My.Settings.ExcludePattern.Split(";")
                mExcludePattern.Add(Exclude.Trim)
            Next

            mLogging.LogProgrammStep("Einlesen der Kommandozeilenparameter")
            ' Prefixes match without regard to case and the value is the rest after the prefix, so
            ' -CUST:Abc gives customer name Abc. A repeated option other than -source: keeps its
            ' last value.
            For Each cmd As String In My.Application.CommandLineArgs
                If cmd.ToLower.StartsWith("-cust:") Then 'Einlesen vom Custumername
                    mLogging.LogProgrammStep("Einlesen von Customername")
                    Customername = cmd.Substring(6)
                    Stats.CustomerName = Customername
                End If
                If cmd.ToLower.StartsWith("-ex:") Then 'Einlesen von Definierten Excludes
                    mLogging.LogProgrammStep("Einlesen der parametrisierten Excludes")
                    mExcludeString = cmd.Substring(4)
                End If
                If cmd.ToLower.StartsWith("-root:") Then 'Eienolesen von Root-Path
                    mLogging.LogProgrammStep("Einlesen von RootPath")
                    mRootPath = cmd.Substring(6)
                End If
                If cmd.ToLower.StartsWith("-mail:") Then
                    mLogging.LogProgrammStep("Einlesen der Mailadressen")
                    mMail = cmd.Substring(6)
                    mLogging.SET_MAIL(mMail)
                End If
                If cmd.ToLower.StartsWith("-saveold:") Then
                    mLogging.LogProgrammStep("Einlesen vom Speichern alter Versionen")
                    ' Only no, n or false switch saving off; any other value leaves the default
                    ' True.
                    If cmd.Substring(9).ToLower = "no" OrElse cmd.Substring(9).ToLower = "n" OrElse cmd.Substring(9).ToLower = "false" Then
                        mSaveOlderVersions = False
                    End If
                End If
                If cmd.ToLower.StartsWith("-source:") Then
                    ' Each value is appended with a trailing semicolon, so several sources build
                    ' one list.
                    Stats.SourcePath &= cmd.Substring(8)


                    If Not Stats.SourcePath Is String.Empty Then
                        Stats.SourcePath &= ";"
                    End If
                End If
                If cmd.ToLower.StartsWith("-diff:") Then 'Einlesen ob Diff-Backup
                    mLogging.LogProgrammStep("Einlesen ob Diff-Backup")

                    ' Values outside both lists leave the flag as it was, False by default;
                    ' -crypto: below works the same way.
                    If cmd.Substring(6).ToLower = "no" OrElse cmd.Substring(6).ToLower = "n" OrElse cmd.Substring(6).ToLower = "false" Then
                        mDifferencial = False
                    ElseIf cmd.Substring(6).ToLower = "true" OrElse cmd.Substring(6).ToLower = "t" OrElse cmd.Substring(6).ToLower = "yes" Then
                        mDifferencial = True
                    End If
                End If
                If cmd.ToLower.StartsWith("-crypto:") Then 'Einlesen ob Crypto
                    mLogging.LogProgrammStep("Einlesen ob Crypto")

                    If cmd.Substring(8).ToLower = "no" OrElse cmd.Substring(8).ToLower = "n" OrElse cmd.Substring(8).ToLower = "false" Then
                        mCrypto = False
                    ElseIf cmd.Substring(8).ToLower = "true" OrElse cmd.Substring(8).ToLower = "t" OrElse cmd.Substring(8).ToLower = "yes" Then
                        mCrypto = True
                    End If
                End If
                ' Any argument without a known prefix counts as a source path and is appended the
                ' same way as a -source: value.
                If Not cmd.ToLower.StartsWith("-cust:") Then
                    If Not cmd.ToLower.StartsWith("-ex:") Then
                        If Not cmd.ToLower.StartsWith("-root:") Then
                            If Not cmd.ToLower.StartsWith("-saveold:") Then
                                If Not cmd.ToLower.StartsWith("-source:") Then
                                    If Not cmd.ToLower.StartsWith("-mail:") Then
                                        If Not cmd.ToLower.StartsWith("-diff:") Then
                                            If Not cmd.ToLower.StartsWith("-crypto:") Then
                                                Stats.SourcePath &= cmd

                                                If Not Stats.SourcePath Is String.Empty Then
                                                    Stats.SourcePath &= ";"
                                                End If
                                            End If
                                        End If

                                    End If

                                End If

                            End If

                        End If

                    End If

                End If

            Next
            Stats.DestPath = "Alsavex_Cloud"


            Dim ExcludeStringList As String() = mExcludeString.Split(";")

            For Each Exclude As String In ExcludeStringList
                mExcludePattern.Add(Exclude.Trim)
            Next

            mLogging.LogProgrammStep("Starte Backup: " & Now.ToString("yyyy.MM.dd HH:mm"))


            ' Trimming the trailing semicolon avoids an empty last entry; quotes are removed and a
            ' backslash appended, so "C:\My Data" becomes C:\My Data\.
            For Each Source As String In Stats.SourcePath.TrimEnd(";").Split(";")
                Source = Source.Replace("""", "")
                If Not Source = String.Empty Then

                    If Not Source.EndsWith("\") Then
                        Source = Source & "\"
                    End If

                    ' Sources that do not exist are skipped without a log entry.
                    If Directory.Exists(Source) Then
                        ' Without -root:, the first existing source becomes the root for it and
                        ' every later source, so C:\A and D:\B are both sent with root C:\A\.
                        If String.IsNullOrEmpty(mRootPath) Then 'Entspricht CMD-Parrameter ROOT:
                            mRootPath = Source
                        End If


                        DoBackupFolder(Source, mRootPath, Stats, mExcludePattern, mDifferencial, mCrypto)
                    End If
                End If
            Next

            ' Hour precision, so runs within the same hour get the same report name.
            Dim BackupName As String = Customername & "_WebBackup_" & Now.ToString("yyyyMMddHH")

            Stats.EndTime = Now

            mLogging.LogProgrammStep("Starte Database-Report")
            ' Reached only if nothing above threw; status and message are fixed texts, while
            ' counts, size and times come from Stats.
            mStatisticsReportWebService.WriteIntoDB(Stats.SourcePath, Stats.DestPath, Stats.DataLength, Stats.FileCount, 0, "Erfolgreich", "Der Upload wurde auf dem Rechner " & My.Computer.Name & " ausgeführt", 0, "WebBackup", Customername, BackupName, Stats.StartTime, Stats.EndTime)

            mLogging.LogProgrammStep("Starte Mail-Report")

            Backup_Reporting.ReportFunctions.SendBackupOverview(Stats.SourcePath, Stats.DestPath, Stats.DataLength, Stats.FileCount, Stats, mLogging, 20, 10, 3, True, False, False)

        Catch ex As Exception
            mLogging.LogError("Error in MainFunction", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Backs up the files directly in folder first, then each subfolder by recursion; StartPath and
    ''' the flags pass unchanged to every level.
    ''' </summary>
    Private Sub DoBackupFolder(folder As String, StartPath As String, Stats As Statistics.BackupStatistic, excludedFolders As List(Of String), Optional Differencial As Boolean = False, Optional Crypto As Boolean = False)
        mLogging.LogProgrammStep("Starte Ordner: " & folder)

        Dim success As Boolean = True

        'Zuerst alles BackupFile(fileName) aufrufen FOR EACH file in Directory.GetFiles(folder)
        Try
            ' An exception here stops the remaining files of this folder only; the subfolder pass
            ' below still runs.
            For Each filePath As String In Directory.GetFiles(folder)

                success = BackupFile(filePath, StartPath, Stats, Differencial, Crypto)

                ' BackupFile also returns True for a file skipped as unchanged, so skipped files
                ' are counted and their local length is added too.
                If success Then
                    Dim finf As New System.IO.FileInfo(filePath)
                    Stats.DataLength += finf.Length
                    Stats.FileCount += 1
                End If
            Next
        Catch ex As Exception
            mLogging.LogFileError("Fehler beim Backup der Files des Pfades: " & folder, ex)
        End Try


        'Danach rekursiv alle Unterordner
        Try
            For Each subDirectory As String In Directory.GetDirectories(folder)
                ' Exclusion is an exact, case-sensitive match of the full subfolder path, so
                ' C:\Data\Temp excludes only that path, not every folder named Temp.
                If Not excludedFolders.Contains(subDirectory) Then
                    If Not subDirectory.Trim = "/" Then '> Zugriffsverweigerung im Folder ausgeschlossen
                        If Not subDirectory.Trim = "\" Then '> Zugriffsverweigerung im Folder ausgeschlossen
                            DoBackupFolder(subDirectory, StartPath, Stats, excludedFolders, Differencial, Crypto)
                        End If

                    End If


                End If
            Next

            ' Counted only when this loop finished without an exception, so each folder is counted
            ' after its descendants.
            Stats.DirectoryCount += 1

        Catch ex As Exception
            mLogging.LogFileError("Fehler beim Backup des Ordners: " & folder, ex)
        End Try
    End Sub

    ''' <summary>
    ''' FileMode.CreateNew throws if the path exists, so OK is returned only after a new one-byte
    ''' file holding a zero was written.
    ''' </summary>
    Function createEmptyFile(ServerFilePath As String) As String
        Using fs As FileStream = New FileStream(ServerFilePath, FileMode.CreateNew)
            fs.WriteByte(0)
        End Using
        Return "OK"


    End Function

    ''' <summary>
    ''' Returns True when the file was uploaded or skipped as unchanged, False when the server
    ''' refused to start it or any step inside the Try failed.
    ''' </summary>
    Private Function BackupFile(TargetFile As String, StartPath As String, Stats As Statistics.BackupStatistic, Optional Differential As Boolean = False, Optional Crypto As Boolean = False) As Boolean
        ' Read before the Try, so an exception here reaches DoBackupFolder. The same
        ' second-precision string goes to CheckServerFileVersion and FindravaVan.
        Dim LastWriteTime As String = System.IO.File.GetLastWriteTime(TargetFile).ToString("yyyyMMddHHmmss")
        Dim sameVersion As Boolean = False

        Try
            If Differential Then 'Überprüfe erst, ob Dateiversion bereits online ist.
                sameVersion = WebBack.CheckServerFileVersion(Customername, TargetFile, StartPath, LastWriteTime)
            End If

            ' Equivalent to uploading unless both Differential and sameVersion are true.
            If Not Differential OrElse (Differential AndAlso Not sameVersion) Then 'Nur Sichern, falls keine Differenz-Sicherung oder aber auch Differenzsicherung aber Version existiert online noch nicht

                Dim CryptoKey(), CryptoIV() As Byte

                ' The customer key file is decrypted again for every file, so its plain copy is
                ' written and removed once per file.
                If Crypto Then
                    Dim EncKeyFile As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Crypto\KEY.txt.ishcrypto")
                    Dim DecKeyFile As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Crypto\KEY.txt")
                    Dim CryptoKeyCustomer As String = ""

                    If File.Exists(EncKeyFile) Then
                        Dim ByteCryptoKey() As Byte = Nothing
                        Dim ByteCryptoIV() As Byte = Nothing

                        ByteCryptoKey = ISH_Crypto.CreateKey(PublicCryptoKey)
                        ByteCryptoIV = ISH_Crypto.CreateIV(PublicCryptoKey)

                        ISH_Crypto.EncryptOrDecryptFile(EncKeyFile, DecKeyFile, ByteCryptoKey, ByteCryptoIV, ISH_Backup_Crypto.ISH_Backup_Crypto.EnOrDeCrypt.Decrypt)

                        If File.Exists(DecKeyFile) Then
                            CryptoKeyCustomer = File.ReadAllText(DecKeyFile).Trim
                            ' The plain key is removed again as soon as it is read.
                            File.Delete(DecKeyFile)

                            ' The trimmed text of the key file is what the chunk key and IV are
                            ' derived from.
                            CryptoKey = ISH_Crypto.CreateKey(CryptoKeyCustomer)
                            CryptoIV = ISH_Crypto.CreateIV(CryptoKeyCustomer)
                        End If
                    End If
                    ' Without the customer key the file fails here, before anything is uploaded unencrypted.
                    If CryptoKey Is Nothing Then Throw New FileNotFoundException("Kein Kundenschlüssel gefunden", EncKeyFile)
                End If

                Dim finf As New FileInfo(TargetFile)
                ' Element 0 is the status, element 1 the server filename that UploadData and
                ' FindravaVan need.
                Dim WebBackupResult() As String = WebBack.StartWebBackup(Customername, TargetFile, StartPath, mSaveOlderVersions).ToArray

                ' Any other status ends the file with False and no log entry; nothing is uploaded.
                If WebBackupResult(0).ToUpper = "OK" Then
                    Dim ServerFilename As String = WebBackupResult(1)

                    Dim totalSize As Long = 0
                    Dim bufferSize As Integer = 4096
                    Dim ReadBytes As Integer = 0

                    ' Read access only, and sharing with other programs that have the file open, so
                    ' read-only and open files are backed up too.
                    Using myfs As FileStream = New FileStream(TargetFile, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                        ' finf.Length is taken once; bytes appended later are not sent. A
                        ' 10,000-byte file goes as 4096, 4096 and 1808 bytes; an empty file sends
                        ' no chunk and only calls FindravaVan.
                        While totalSize < finf.Length
                            ' Full 4096-byte chunks while more than 4096 bytes remain, otherwise
                            ' the rest; CInt cannot overflow since the rest is at most 4096.
                            If totalSize + bufferSize < finf.Length Then
                                ReadBytes = bufferSize
                            Else
                                ReadBytes = CInt(finf.Length - totalSize)
                            End If

                            Dim Buffer(ReadBytes - 1) As Byte
                            myfs.Read(Buffer, 0, ReadBytes)

                            'Encrypt Buffer
                            Buffer = ISH_Crypto.EncryptBytes(Buffer, CryptoKey, CryptoIV, ISH_Backup_Crypto.ISH_Backup_Crypto.EnOrDeCrypt.Encrypt)

                            ' Each chunk is encrypted on its own with the same key and IV and sent
                            ' under the one server filename.
                            WebBack.UploadData(ServerFilename, Buffer)

                            totalSize += ReadBytes
                        End While
                    End Using

                    ' Passes the LastWriteTime string the version check used and the local length
                    ' taken before the upload.
                    WebBack.FindravaVan(ServerFilename, Customername, TargetFile, StartPath, True, LastWriteTime, finf.Length)

                    Return True
                Else
                    Return False
                End If
            Else
                ' Unchanged files fall through to Return True below.
                Stats.SameVersionFileCount += 1
            End If
            Return True
        Catch ex As Exception
            ' Errors are logged per file and turned into False, so DoBackupFolder neither counts
            ' the file nor stops.
            mLogging.LogFileError("Allgemeiner Fehler beim Backup von Datei: " & TargetFile, ex)
            Return False
        Finally

        End Try
    End Function
End Class
