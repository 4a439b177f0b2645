''' <summary>
''' Unit tests that call the program's classes directly, in the test process, without starting any
''' external process. They cover the date format conversions, a crypto round trip on a byte array
''' and on a file, createEmptyFile, mail address checking in the logger, and the text of the backup
''' overview. mMain.Stats and Backup_Logging.Logging.Logfile are shared static state. Because of
''' that, the tests point the log file at a fresh temp file before creating a logger. They also
''' compare warning counts against a value taken before the call, not against fixed numbers.
''' </summary>
Public Class ProgramTests
    <Fact>
    Sub DatesConvertEachWay()
        Dim d As New DateTime(1985, 7, 8, 13, 45, 30)
        Assert.Equal("19850708134530", Datumsfunktionen.ToX14Date(d))
        Assert.Equal(d, Datumsfunktionen.FromX14Date("19850708134530"))
        Assert.Equal("19850708", Datumsfunktionen.ToX8Date(d))
        Assert.Equal(d.Date, Datumsfunktionen.FromX8Date("19850708"))
        ' An all-zero eight-digit date maps to DateTime.MinValue and does not throw.
        Assert.Equal(DateTime.MinValue, Datumsfunktionen.FromX8Date("00000000"))
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        ' The dotted form is parsed under de-DE. The Finally restores the thread's culture so
        ' later tests on the same thread are not affected.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
        Try
            Assert.Equal(d.Date, Datumsfunktionen.FromX8Date("08.07.1985"))
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
        ' This check and the next run under the original culture, after it has been restored.
        Assert.Equal("08.07.1985", Datumsfunktionen.ToReadableDate(d))
        Assert.Equal(d.Date, Datumsfunktionen.FromReadableDate("08.07.1985"))
    End Sub

    <Fact>
    Sub CryptoRoundTrips()
        Dim crypto As New ISH_Backup_Crypto.ISH_Backup_Crypto
        Dim key = crypto.CreateKey("Kundenschlüssel")
        Dim iv = crypto.CreateIV("Kundenschlüssel")
        Dim chunk(4095) As Byte
        Call New Random(1).NextBytes(chunk)
        ' With Nothing for both key and IV, the input array itself comes back unchanged, which is
        ' what Assert.Same checks.
        Assert.Same(chunk, crypto.EncryptBytes(chunk, Nothing, Nothing, ISH_Backup_Crypto.ISH_Backup_Crypto.EnOrDeCrypt.Encrypt))
        Dim encrypted = crypto.EncryptBytes(chunk, key, iv, ISH_Backup_Crypto.ISH_Backup_Crypto.EnOrDeCrypt.Encrypt)
        ' 4096 input bytes give 4112 output bytes, 16 more. JobTests relies on this size to split
        ' uploaded files into blocks.
        Assert.Equal(4112, encrypted.Length)
        Assert.NotEqual(chunk, encrypted.Take(4096).ToArray)
        ' Decrypting the whole 4112-byte block with the same key and IV gives back the original
        ' 4096 bytes.
        Assert.Equal(chunk, crypto.EncryptBytes(encrypted, key, iv, ISH_Backup_Crypto.ISH_Backup_Crypto.EnOrDeCrypt.Decrypt))

        Dim plain = Path.GetTempFileName()
        File.WriteAllText(plain, "geheim")
        crypto.EncryptOrDecryptFile(plain, plain & ".enc", key, iv, ISH_Backup_Crypto.ISH_Backup_Crypto.EnOrDeCrypt.Encrypt)
        Assert.NotEqual("geheim", File.ReadAllText(plain & ".enc"))
        ' Decrypts over the original plain file, so the final read shows the round trip.
        crypto.EncryptOrDecryptFile(plain & ".enc", plain, key, iv, ISH_Backup_Crypto.ISH_Backup_Crypto.EnOrDeCrypt.Decrypt)
        Assert.Equal("geheim", File.ReadAllText(plain))
    End Sub

    <Fact>
    Sub CreateEmptyFileOnlyMakesNewFiles()
        Dim target = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())
        Dim main As New mMain
        Assert.Equal("OK", main.createEmptyFile(target))
        Assert.Equal(1, New FileInfo(target).Length)
        ' The first call made the file, so a second call on the same path throws IOException
        ' instead of overwriting it.
        Assert.Throws(Of IOException)(Function() main.createEmptyFile(target))
    End Sub

    <Fact>
    Sub MailAddressWithoutAtIsAWarning()
        Backup_Logging.Logging.Logfile = Path.GetTempFileName()
        Dim log As New Backup_Logging.Logging("kunde@example.org")
        ' The count is taken first because CommonErrors is shared and other tests may already have
        ' added entries.
        Dim warnings = mMain.Stats.CommonErrors.Count
        log.SET_MAIL("keine-adresse")
        Assert.Equal(warnings + 1, mMain.Stats.CommonErrors.Count)
        ' A rejected address leaves the one given to the constructor in place.
        Assert.Equal("kunde@example.org", Backup_Logging.Logging.mMail)
    End Sub

    <Fact>
    Sub OverviewCutsListsAndMailsOnlyOnErrors()
        Backup_Logging.Logging.Logfile = Path.GetTempFileName()
        Dim log As New Backup_Logging.Logging("")
        Dim stats As New Statistics.BackupStatistic With {.JobName = "DravaVan", .SameVersionFileCount = 4}
        ' Without errors and with OnlyOnErrors no mail goes out, so no mail service is needed.
        Backup_Reporting.ReportFunctions.SendBackupOverview("/quelle;", "Ziel", 1234, 5, stats, log, 2, 10, 3, True, True, True)
        ' The overview text is read back as the latest entry in mMain.Stats.Information, one line
        ' per element.
        Dim overview = mMain.Stats.Information.Last.Split({Environment.NewLine}, StringSplitOptions.None)
        Assert.Contains("Dateien: 5", overview)
        Assert.Contains("Unveränderte Dateien: 4", overview)
        Assert.Contains("Bytes: 1234", overview)

        For i = 1 To 3
            ' Three errors against the same arguments show how the list is cut: two entries are
            ' shown, then a line counting the rest.
            stats.FileErrors.Add("/quelle/" & i, New IOException("gesperrt"))
        Next
        Backup_Reporting.ReportFunctions.SendBackupOverview("/quelle;", "Ziel", 1234, 5, stats, log, 2, 10, 3, False, True, True)
        overview = mMain.Stats.Information.Last.Split({Environment.NewLine}, StringSplitOptions.None)
        Assert.Contains("/quelle/2: gesperrt", overview)
        Assert.DoesNotContain("/quelle/3: gesperrt", overview)
        Assert.Contains("... und 1 weitere", overview)
    End Sub
End Class
