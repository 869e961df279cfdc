''' <summary>
''' Declares a class that has no fields, methods or behavior of its own.
''' </summary>
Public Class frmTransition

End Class
