''' <summary>
''' The settings of one MCX EOD run, handed to the worker. The trading date is the first day of
''' the range and the commodity date its last.
''' </summary>
Public Class QuoteData
    Private _headerFlag As Boolean
    Private _outputPath As String
    Private _tradingDate As Date
    Private _fileExtention As String
    Private _outputFormat As String
    Private _headerString As String
    Private _commodity As Date
    Private _volumeDeliveryMode As Integer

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

    Public Sub SetTradingDate(ByVal value As Date)
        _tradingDate = value
    End Sub
    Public Function GetTradingDate() As Date
        Return _tradingDate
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

    Public Sub SetCommodity(ByVal value As Date)
        _commodity = value
    End Sub
    Public Function GetCommodity() As Date
        Return _commodity
    End Function

    Public Sub SetVolumeDeliveryMode(ByVal value As Integer)
        _volumeDeliveryMode = value
    End Sub
    Public Function GetVolumeDeliveryMode() As Integer
        Return _volumeDeliveryMode
    End Function
End Class
