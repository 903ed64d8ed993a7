''' <summary>
''' Shared helpers for the download windows: the culture the workers parse and format with, the
''' error log, and the dates that the date checks compare against.
''' </summary>
Module Helper

    Private ReadOnly LogLock As New Object

    Public Function GetIndiaCurrentCulture() As Globalization.CultureInfo
        Return New Globalization.CultureInfo("en-IN")
    End Function

    ''' <summary>
    ''' Appends one line (time, key, message) to ErrorLog.txt beside the executable. The workers of
    ''' several windows may log at the same time, so the writes are serialised.
    ''' </summary>
    Public Sub HandleException(ByVal key As String, ByVal message As String)
        SyncLock LogLock
            IO.File.AppendAllText(Application.StartupPath & "\ErrorLog.txt", Now.ToString("yyyy-MM-dd HH:mm:ss") & vbTab & key & vbTab & message & vbCrLf)
        End SyncLock
    End Sub

    Public Function Get_Current_Market_Time() As Date
        Return Now
    End Function

    ''' <summary>
    ''' Now less one day, stepped back over Saturday and Sunday. The time of day is kept.
    ''' </summary>
    Public Function PreviousBusDay() As Date
        Dim d As Date = Now.AddDays(-1)
        While d.DayOfWeek = DayOfWeek.Saturday OrElse d.DayOfWeek = DayOfWeek.Sunday
            d = d.AddDays(-1)
        End While
        Return d
    End Function

    ''' <summary>
    ''' Midnight of the first day of next week, by the week of the India culture.
    ''' </summary>
    Public Function GetNextWeeksFirstDayDate() As Date
        Dim d As Date = Today.AddDays(1)
        While d.DayOfWeek <> GetIndiaCurrentCulture.DateTimeFormat.FirstDayOfWeek
            d = d.AddDays(1)
        End While
        Return d
    End Function

    ''' <summary>
    ''' The intraday column delimiter: the names that Settings > Intraday lists, COMMA and SPACE, as
    ''' their characters; a typed delimiter as it is.
    ''' </summary>
    Public Function IntradayDelimiter() As String
        Select Case My.Settings.iDelimiter
            Case "COMMA" : Return ","
            Case "SPACE" : Return " "
            Case Else : Return My.Settings.iDelimiter
        End Select
    End Function

    Public Function ReadSettingsDate() As String
        Return My.Settings.iFilterDataTime.ToString()
    End Function

End Module
