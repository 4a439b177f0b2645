Imports System.Text

Namespace Backup_Reporting
    ''' <summary>
    ''' Builds the plain-text overview of a run and sends it by mail through Logging.
    ''' </summary>
    Public Module ReportFunctions
        ''' <summary>
        ''' Each list is cut to its maximum, with a line telling how many more there are. With
        ''' OnlyOnErrors nothing is sent unless file or common errors were recorded.
        ''' </summary>
        Public Sub SendBackupOverview(SourcePath As String, DestPath As String, DataLength As Long, FileCount As Integer, Stats As Statistics.BackupStatistic, Logging As Backup_Logging.Logging, MaxFileErrors As Integer, MaxCommonErrors As Integer, MaxInformation As Integer, SendMail As Boolean, OnlyOnErrors As Boolean, LogOverview As Boolean)
            Dim sb As New StringBuilder
            sb.AppendLine("Job: " & Stats.JobName)
            sb.AppendLine("Kunde: " & Stats.CustomerName)
            sb.AppendLine("Quelle: " & SourcePath)
            sb.AppendLine("Ziel: " & DestPath)
            ' In a custom format string the dots are literal, but each colon is replaced by the
            ' current culture's time separator, so the time text can differ between machines.
            sb.AppendLine("Start: " & Stats.StartTime.ToString("dd.MM.yyyy HH:mm:ss"))
            sb.AppendLine("Ende: " & Stats.EndTime.ToString("dd.MM.yyyy HH:mm:ss"))
            ' The file count, the byte count and both paths come from the parameters, not from
            ' Stats, so a caller can report values other than those stored on it.
            sb.AppendLine("Dateien: " & FileCount)
            sb.AppendLine("Unveränderte Dateien: " & Stats.SameVersionFileCount)
            sb.AppendLine("Ordner: " & Stats.DirectoryCount)
            sb.AppendLine("Bytes: " & DataLength)
            ' This writes one line per dictionary key, as key, colon, message. Every exception
            ' stored there must be non-null, or building the line throws.
            AppendList(sb, "Dateifehler", Stats.FileErrors.Select(Function(e) e.Key & ": " & e.Value.Message).ToList, MaxFileErrors)
            AppendList(sb, "Allgemeine Fehler", Stats.CommonErrors.Select(Function(e) e.Message).ToList, MaxCommonErrors)
            AppendList(sb, "Informationen", Stats.Information, MaxInformation)
            Dim Overview As String = sb.ToString

            If LogOverview Then
                Logging.LogInformation(Overview)
            End If
            ' The logging above depends only on LogOverview and happens with or without errors,
            ' whatever is decided here about the mail.
            If SendMail AndAlso (Not OnlyOnErrors OrElse Stats.FileErrors.Count > 0 OrElse Stats.CommonErrors.Count > 0) Then
                Logging.SendLogMail(Overview)
            End If
        End Sub

        ''' <summary>
        ''' The heading shows the full count, not the number printed. With Max 3 and five lines it
        ''' prints the heading with 5, three lines and then "... und 2 weitere"; with Max 0 only the
        ''' heading and the remainder line appear; an empty list prints just the heading with 0.
        ''' </summary>
        Private Sub AppendList(sb As StringBuilder, Title As String, Lines As List(Of String), Max As Integer)
            sb.AppendLine()
            sb.AppendLine(Title & ": " & Lines.Count)
            For Each Line As String In Lines.Take(Max)
                sb.AppendLine(Line)
            Next
            If Lines.Count > Max Then
                sb.AppendLine("... und " & (Lines.Count - Max) & " weitere")
            End If
        End Sub
    End Module
End Namespace
