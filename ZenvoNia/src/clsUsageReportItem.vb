''' <summary>
''' Groups one song's copy, print and projection usage records into lists that each start empty. The
''' per-kind totals count list entries and ignore UsageQuantity, and TotalUsages adds those three
''' counts plus Created.
''' </summary>
Public Class clsUsageReportItem
    Public Property Song() As clsSong
    Public Property CopyUsages() As New List(Of clsUsage)
    Public Property PrintUsages() As New List(Of clsUsage)
    Public Property ProjectionUsages() As New List(Of clsUsage)
    Public Property Created() As Integer
    Friend Function TotalUsages() As Integer
        Return Me.TotalCopyUsages + Me.TotalPrintUsages + Me.TotalProjectionUsages + Created
    End Function

    Friend Function TotalCopyUsages() As Integer
        Return Me.CopyUsages.Count
    End Function

    Friend Function TotalPrintUsages() As Integer
        Return Me.PrintUsages.Count
    End Function
    Friend Function TotalProjectionUsages() As Integer
        Return Me.ProjectionUsages.Count
    End Function

End Class
