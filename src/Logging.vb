' Writes timestamped log lines to a shared log file and to the console, records errors, warnings
' and information in mMain.Stats, and mails messages through the SendMail web service. Logfile and
' mMail are Shared, so every instance writes to the same file and mails the same recipients.
' Logfile and mMain.Stats must be ready before the constructor runs, because an invalid address
' passed there already logs a warning.
Imports System.IO
Imports DravaVan.SendMail

Namespace Backup_Logging
Public Class Logging
    Public Shared Logfile As String = ""
    Private WebServ_SendMail As SendMailSoapClient
    Public Shared mMail As String = ""
    Public Sub New(tmailadress As String)
        WebServ_SendMail = New SendMailSoapClient
        SET_MAIL(tmailadress)
    End Sub
    Private Sub Logline(line As String)
        ' The timestamp is followed directly by the text with no separator. AppendAllText creates
        ' the file if it does not exist.
        File.AppendAllText(Logfile, Datumsfunktionen.ToX14Date(Now) & line & vbCrLf)
        Console.WriteLine(line)
    End Sub
    Public Sub LogError(Message As String, ex As Exception)
        Logline(Message & vbCrLf & ex.Message)
        mMain.Stats.CommonErrors.Add(ex)
    End Sub
    Public Sub LogFileError(File As String, ex As Exception)
        Logline(File & vbCrLf & ex.Message)
        mMain.Stats.FileErrors.Add(File, ex)
    End Sub
    Public Sub LogInformation(InformationText As String)
        Logline(vbCrLf & InformationText & vbCrLf)
        mMain.Stats.Information.Add(InformationText)
    End Sub
    Public Sub LogWarning(Message As String)
        Logline(vbCrLf & Message & vbCrLf)
        ' Warnings are stored as Exception objects in the same list as common errors.
        mMain.Stats.CommonErrors.Add(New Exception(Message))
    End Sub
    Public Sub LogProgrammStep(Message As String)
        Logline(vbCrLf & Message & vbCrLf)
    End Sub
    Friend Sub SendLogMail(tText As String)
        Dim tEmpfaenger As String = ""
        If mMail = String.Empty Then
            tEmpfaenger = "Backup@company.example"
        Else
            tEmpfaenger = mMail
        End If
        ' Multiple recipients are separated by semicolons, and each one gets its own mail.
        For Each sMailempfaenger As String In tEmpfaenger.Split(";"c)
            WebServ_SendMail.sendMail("WebBackup@company.example", sMailempfaenger, "", "Meldung von WebBackup", tText)
        Next sMailempfaenger
    End Sub
    Public Sub SET_MAIL(tmailadress As String)
        If String.IsNullOrEmpty(tmailadress) = False Then
            ' The only check on the address is that it contains an at sign.
            If tmailadress.Contains("@") Then
                mMail = tmailadress
            Else
                LogWarning("Es wurde mindestens eine ungültige Mailadresse eingegeben. ")
            End If
        End If
    End Sub
End Class
End Namespace
