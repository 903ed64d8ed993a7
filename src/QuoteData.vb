''' <summary>
''' The settings of one MCX EOD run, handed to the worker.
''' </summary>
Public Class QuoteData
    ''' <summary>
    ''' Each field has a Set method and a getter. The flag's getter is IsHeaderNeeded, and the other
    ''' getters are Get methods named after their field. Every value is stored as given.
    ''' </summary>
    Private _headerFlag As Boolean
    Private _outputPath As String
    ''' <summary>
    ''' _startDate and _endDate are kept independently: nothing here requires the start to come
    ''' before the end, and both are Date.MinValue until set.
    ''' </summary>
    Private _startDate As Date
    Private _fileExtention As String
    Private _outputFormat As String
    ''' <summary>
    ''' _headerString and _outputFormat are plain strings, Nothing until set, and are not checked
    ''' against each other.
    ''' </summary>
    Private _headerString As String
    Private _endDate As Date
    ''' <summary>
    ''' _downloadMode is a bare Integer, zero until set; this class accepts any value and gives none
    ''' a meaning.
    ''' </summary>
    Private _downloadMode As Integer

    Public Sub SetHeaderFlag(ByVal value As Boolean)
        _headerFlag = value
    End Sub
    Public Function IsHeaderNeeded() As Boolean
        Return _headerFlag
    End Function

    Public Sub SetOutputPath(ByVal value As String)
        _outputPath = value
    End Sub
    Public Function GetOutputPath() As String
        Return _outputPath
    End Function

    Public Sub SetStartDate(ByVal value As Date)
        _startDate = value
    End Sub
    Public Function GetStartDate() As Date
        Return _startDate
    End Function

    Public Sub SetFileExtention(ByVal value As String)
        _fileExtention = value
    End Sub
    Public Function GetFileExtention() As String
        Return _fileExtention
    End Function

    Public Sub SetOutputFormat(ByVal value As String)
        _outputFormat = value
    End Sub
    Public Function GetOutputFormat() As String
        Return _outputFormat
    End Function

    Public Sub SetHeaderString(ByVal value As String)
        _headerString = value
    End Sub
    Public Function GetHeaderString() As String
        Return _headerString
    End Function

    Public Sub SetEndDate(ByVal value As Date)
        _endDate = value
    End Sub
    Public Function GetEndDate() As Date
        Return _endDate
    End Function

    Public Sub SetDownloadMode(ByVal value As Integer)
        _downloadMode = value
    End Sub
    Public Function GetDownloadMode() As Integer
        Return _downloadMode
    End Function
End Class
