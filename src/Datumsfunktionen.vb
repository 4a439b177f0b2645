''' <summary>
''' Converts between DateTime and compact digit strings (yyyyMMdd and yyyyMMddHHmmss) and the dotted
''' day.month.year form. The parsing functions rely on implicit conversion from string to Integer.
''' </summary>
Public Class Datumsfunktionen
    Public Shared Function FromX14Date(datestr As String) As DateTime
        ' The fields are cut by position: characters 0-3 are the year, 4-5 the month, 6-7 the day,
        ' 8-9 the hour, 10-11 the minute and 12-13 the second. A shorter string throws
        ' ArgumentOutOfRangeException.
        Return New DateTime(datestr.Substring(0, 4),
                            datestr.Substring(4, 2),
                            datestr.Substring(6, 2),
                            datestr.Substring(8, 2),
                            datestr.Substring(10, 2),
                            datestr.Substring(12, 2))
    End Function
    Public Shared Function FromX8Date(datestr As String) As DateTime
        ' WENN DATUMSSTRING mit .. übergeben wird liegt kein x8 Format sondern ein Deutsches Datumformat vor
        If datestr.Contains(".") = False Then
            If Not datestr = "00000000" Then
                Return New DateTime(datestr.Substring(0, 4),
                                    datestr.Substring(4, 2),
                                    datestr.Substring(6, 2))
            Else
                ' Returning Nothing for a DateTime yields DateTime.MinValue, which stands in for
                ' the all-zero placeholder.
                Return Nothing
            End If
        Else
            ' CDate parses the text using the current culture's date rules.
            Return CDate(datestr)
        End If
    End Function
    Public Shared Function ToX8Date(d As DateTime) As String
        Return d.ToString("yyyyMMdd")
    End Function
    Public Shared Function ToX14Date(d As DateTime) As String
        Return d.ToString("yyyyMMddHHmmss")
    End Function
    Public Shared Function ToX14DateNulled(d As DateTime) As String
        ' The six time digits are always zeros, whatever time d holds.
        Return d.ToString("yyyyMMdd") & "000000"
    End Function
    Public Shared Function FromReadableDate(s As String) As DateTime
        ' 08.07.1985
        Return New DateTime(Right(s, 4),
                            s.Substring(3, 2),
                            s.Substring(0, 2))
    End Function
    Public Shared Function ToReadableDate(d As DateTime) As String
        Return d.ToString("dd.MM.yyyy")
    End Function
End Class
