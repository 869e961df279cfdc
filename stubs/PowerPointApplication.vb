' Stand-in for Microsoft PowerPoint's automation object ("PowerPoint.Application"), which the
' PowerPoint import makes through CreateObject. A host program, not rebuilt: there is no COM here
' and Mono's CreateObject makes the class whose ProgId fits. It opens the presentation file it is
' given, keeps its name, but renders nothing, so it reports no slides to export.
Imports System.IO
Imports System.Runtime.InteropServices

Namespace Global.PowerPointStandIn

    <ProgId("PowerPoint.Application")>
    Public Class Application
        Public ReadOnly Property Presentations As New Presentations
    End Class

    Public Class Presentations
        ''' <summary>The last presentation file opened.</summary>
        Public Shared LastOpened As String = ""

        Public Function Open(ByVal FileName As String, Optional ByVal WithWindow As Boolean = True) As Presentation
            If Not File.Exists(FileName) Then Throw New FileNotFoundException("File not found: " & FileName, FileName)
            LastOpened = FileName
            Return New Presentation
        End Function
    End Class

    Public Class Presentation
        Public ReadOnly Property Slides As New Slides
    End Class

    ''' <summary>No slide is rendered here, so the collection is empty.</summary>
    Public Class Slides
        Public ReadOnly Property Count As Integer
            Get
                Return 0
            End Get
        End Property
    End Class
End Namespace
