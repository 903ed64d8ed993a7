''' <summary>
''' Plain holder of three Integer counts, each zero until assigned.
''' </summary>
Public Class AdvanceDecline
    Public Property Advances As Integer
    Public Property Declines As Integer
    Public Property UnChanged As Integer
End Class
