''' <summary>
''' Holds one usage record: a quantity, a date, a type and a record ID.
''' </summary>
Public Class clsUsage
    Public Property UsageQuantity() As Integer
    Public Property UsageDate() As Date
    Public Property UsageType() As String
    Public Property RecordID() As Integer
End Class
