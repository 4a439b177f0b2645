Namespace Statistics
    ''' <summary>
    ''' Totals and messages of one backup run, filled by mMain and Logging and read by the reports.
    ''' </summary>
    Public Class BackupStatistic
        Public JobName As String
        Public CustomerName As String
        Public SourcePath As String = ""
        Public DestPath As String
        Public StartTime As DateTime
        Public EndTime As DateTime
        Public DataLength As Long
        Public FileCount As Integer
        Public DirectoryCount As Integer
        Public SameVersionFileCount As Integer
        Public CommonErrors As New List(Of Exception)
        Public FileErrors As New Dictionary(Of String, Exception)
        Public Information As New List(Of String)
    End Class
End Namespace
