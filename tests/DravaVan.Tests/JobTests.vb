''' <summary>
''' Each job as a user runs it: the stand-in services on a new data folder, then DravaVan.exe under
''' mono with MONO_IOMAP=all and its own DravaVan.exe.config.
''' </summary>
Public Class JobTests
    Implements IDisposable

    ''' <summary>
    ''' BaseDirectory is the test output folder, for example bin/Debug/net48. Its parent's name is
    ''' the build configuration, so the program is taken from the same configuration as the tests.
    ''' </summary>
    Shared ReadOnly Configuration As String = New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory).Parent.Name
    ''' <summary>
    ''' Going up five levels from net48 passes Debug, bin, DravaVan.Tests and tests, and ends at the
    ''' repository root.
    ''' </summary>
    Shared ReadOnly Root As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", ".."))
    Shared ReadOnly ProgramFolder As String = Path.Combine(Root, "src", "bin", Configuration, "net48")
    ''' <summary>
    ''' xUnit makes a new instance for each test, so every test gets its own empty data and source
    ''' folders under the temp path.
    ''' </summary>
    ReadOnly Data As String = NewFolder()
    ReadOnly Source As String = NewFolder()
    ''' <summary>
    ''' 10000 bytes. Together with the 5-byte small.txt this gives the 10005 bytes the reports are
    ''' checked against.
    ''' </summary>
    ReadOnly Big(9999) As Byte
    ReadOnly StandIn As Process

    Sub New()
        ' A fixed seed keeps the content the same on every run.
        Call New Random(2).NextBytes(Big)
        File.WriteAllBytes(Path.Combine(Source, "big.bin"), Big)
        File.WriteAllText(Path.Combine(Source, "small.txt"), "klein")
        Directory.CreateDirectory(Path.Combine(Source, "skip"))
        File.WriteAllText(Path.Combine(Source, "skip", "hidden.txt"), "nicht sichern")
        ' The BackupServices process is given the data folder, where it writes the backup,
        ' statistics, report and mail files that the tests read.
        StandIn = Start(Path.Combine(Root, "stubs", "BackupServices", "bin", Configuration, "net48", "BackupServices.exe"), Data)
        ' Reading the first output line blocks until the services report they are listening, so
        ' the program never starts before they are ready.
        Assert.StartsWith("Listening", StandIn.StandardOutput.ReadLine())
    End Sub

    Sub Dispose() Implements IDisposable.Dispose
        StandIn.Kill()
        ' Waits so the services have actually exited before the next test starts its own.
        StandIn.WaitForExit()
    End Sub

    Shared Function NewFolder() As String
        Return Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())).FullName
    End Function

    Shared Function Start(exe As String, ParamArray args As String()) As Process
        ' Each argument is wrapped in double quotes so that temp paths pass through as single
        ' arguments.
        Dim info As New ProcessStartInfo("mono", String.Join(" ", {exe}.Concat(args).Select(Function(a) """" & a & """"))) With {
            .UseShellExecute = False, .RedirectStandardOutput = True}
        info.EnvironmentVariables("MONO_IOMAP") = "all"
        Return Process.Start(info)
    End Function

    Sub RunProgram(ParamArray args As String())
        Using run = Start(Path.Combine(ProgramFolder, "DravaVan.exe"), args)
            ' Output is drained before waiting, so a full output pipe cannot stall the child
            ' process. The run must end within two minutes and exit with 0.
            run.StandardOutput.ReadToEnd()
            Assert.True(run.WaitForExit(120000))
            Assert.Equal(0, run.ExitCode)
        End Using
    End Sub

    Function Stored(customer As String, name As String) As String
        Return Path.Combine(Data, "backup", customer, name)
    End Function

    Function StoredCount() As Integer
        ' Counts every file the services stored, in all customer folders.
        Return Directory.GetFiles(Path.Combine(Data, "backup"), "*", SearchOption.AllDirectories).Length
    End Function

    Function Mail(number As Integer) As String
        Return File.ReadAllText(Path.Combine(Data, "mail", number & ".txt"))
    End Function

    <Fact>
    Sub BackupRunStoresFilesAndReports()
        ' Immutable, so that even root may only read it.
        Dim readOnlyFile = Path.Combine(Source, "small.txt")
        Process.Start("chattr", "+i " & readOnlyFile).WaitForExit()
        Try
            RunProgram("-cust:Kunde", "-ex:" & Source & "\/skip", "-mail:kunde@example.org", Source)
        Finally
            ' The Finally clears the flag even when the run fails, because otherwise the file
            ' could not be deleted afterwards.
            Process.Start("chattr", "-i " & readOnlyFile).WaitForExit()
        End Try

        ' hidden.txt must be missing, so the -ex path was matched against Source/skip.
        Assert.Equal(Big, File.ReadAllBytes(Stored("Kunde", "big.bin")))
        Assert.Equal("klein", File.ReadAllText(Stored("Kunde", "small.txt")))
        Assert.False(File.Exists(Stored("Kunde", "skip/hidden.txt")))
        Dim statistics = File.ReadAllLines(Path.Combine(Data, "statistics.txt")).Single.Split(vbTab)
        ' A single tab-separated statistics line holds the source list with a trailing semicolon,
        ' the target, the byte count 10000 + 5 = 10005, and the file count 2.
        Assert.Equal({Source & ";", "Alsavex_Cloud", "10005", "2"}, statistics.Take(4))
        Dim overview = Mail(1).Split(vbLf)
        Assert.Contains("To: kunde@example.org", overview)
        Assert.Contains("Dateien: 2", overview)
        Assert.Contains("Bytes: 10005", overview)
    End Sub

    <Fact>
    Sub DifferentialRunUploadsOnlyChangedFiles()
        ' No exclusion is given here, so all three files are stored and Mail(1) belongs to this
        ' run.
        RunProgram("-cust:Kunde", Source)
        RunProgram("-cust:Kunde", "-diff:yes", Source)
        Assert.Equal(3, StoredCount())
        Assert.Contains("Unveränderte Dateien: 3", Mail(2))

        ' Changing the write time makes small.txt count as changed, so the next differential run
        ' stores it again: 3 + 1 = 4 files, and 2 unchanged.
        File.SetLastWriteTime(Path.Combine(Source, "small.txt"), Now.AddHours(-1))
        RunProgram("-cust:Kunde", "-diff:yes", Source)
        Assert.Equal(4, StoredCount())
        Assert.Contains("Unveränderte Dateien: 2", Mail(3))
    End Sub

    <Fact>
    Sub EncryptedRunStoresAesBlocks()
        Dim crypto As New ISH_Backup_Crypto.ISH_Backup_Crypto
        ' The program's public key is read from a private field, so the test can encrypt a key
        ' file the program can open.
        Dim publicKey = CStr(GetType(mMain).GetField("PublicCryptoKey", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(New mMain))
        RunProgram("-cust:OhneSchluessel", "-crypto:yes", Source)
        ' Without a key file, an encrypted run stores nothing for its customer.
        Assert.False(Directory.Exists(Stored("OhneSchluessel", "")))
        Dim keyFolder = Directory.CreateDirectory(Path.Combine(ProgramFolder, "Crypto")).FullName
        Try
            File.WriteAllBytes(Path.Combine(keyFolder, "KEY.txt.ishcrypto"), crypto.EncryptBytes(Text.Encoding.UTF8.GetBytes("Kundenschlüssel" & vbLf), crypto.CreateKey(publicKey), crypto.CreateIV(publicKey), ISH_Backup_Crypto.ISH_Backup_Crypto.EnOrDeCrypt.Encrypt))
            RunProgram("-crypto:yes", Source)
            ' The decrypted key file must not be left as plain text in the program folder.
            Assert.False(File.Exists(Path.Combine(keyFolder, "KEY.txt")))
        Finally
            Directory.Delete(keyFolder, True)
        End Try

        ' This run gives no -cust option and the stored files are expected under DemoKunde.
        Dim uploaded = File.ReadAllBytes(Stored("DemoKunde", "big.bin"))
        Assert.NotEqual(Big, uploaded)
        Dim key = crypto.CreateKey("Kundenschlüssel"), iv = crypto.CreateIV("Kundenschlüssel")
        ' Uploads are decrypted in 4112-byte blocks, each being one encrypted 4096-byte chunk.
        ' Here 2 full chunks give 8224 bytes and the 1808-byte tail pads to 1824, for 10048 bytes.
        ' Then (10048 + 4111) \ 4112 = 3 blocks, with the last one short.
        Dim plain = Enumerable.Range(0, (uploaded.Length + 4111) \ 4112).SelectMany(
            Function(i) crypto.EncryptBytes(uploaded.Skip(i * 4112).Take(4112).ToArray, key, iv, ISH_Backup_Crypto.ISH_Backup_Crypto.EnOrDeCrypt.Decrypt))
        Assert.Equal(Big, plain.ToArray)
    End Sub

    <Fact>
    Sub ReportAloneRunsNoBackup()
        Directory.CreateDirectory(Path.Combine(Data, "backup", "Kunde"))
        File.WriteAllText(Stored("Kunde", "a.txt"), "1234")
        RunProgram("REPORT")
        ' The report line is customer, file count and byte count, here one 4-byte file.
        Assert.Equal({"Kunde" & vbTab & "1" & vbTab & "4"}, File.ReadAllLines(Path.Combine(Data, "report.txt")))
        ' No statistics file means the REPORT run did no backup.
        Assert.False(File.Exists(Path.Combine(Data, "statistics.txt")))
    End Sub

    <Fact>
    Sub EmptyCustomerIsRefused()
        RunProgram("-cust:", Source)
        Assert.False(Directory.Exists(Path.Combine(Data, "backup")))
        ' The fourth statistics field is the file count, the same position as in the full backup
        ' test.
        Assert.Equal("0", File.ReadAllText(Path.Combine(Data, "statistics.txt")).Split(vbTab)(3))
    End Sub
End Class
