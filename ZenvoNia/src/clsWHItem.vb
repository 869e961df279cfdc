''' <summary>
''' Data holder for a title, a type string and a launched-on-the-fly flag.
''' </summary>
Public Class clsWHItem
    Public Property LaunchedOnTheFly() As Boolean
    Public Property Title() As String
    Public Property Type() As String

End Class
