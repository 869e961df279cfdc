' Stand-in for Microsoft PowerPoint's automation object ("PowerPoint.Application"), which the
' PowerPoint import makes through CreateObject. A host program, not rebuilt: there is no COM here
' and Mono's CreateObject makes the class whose ProgId fits. It opens the presentation file it is
' given and counts its slides: a .pptx (or .ppsx) is a zip that holds each slide
' as a part ppt/slides/slideN.xml; any other file fails to open. It renders nothing, so a slide
' exports as a blank (white) picture of the size asked, and a notes page holds no placeholders.
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions
Imports ICSharpCode.SharpZipLib.Zip

Namespace Global.PowerPointStandIn

    <ProgId("PowerPoint.Application")>
    Public Class Application
        Public ReadOnly Property Presentations As New Presentations
    End Class

    Public Class Presentations
        Public Function Open(ByVal FileName As String, Optional ByVal WithWindow As Boolean = True) As Presentation
            If Not File.Exists(FileName) Then Throw New FileNotFoundException("File not found: " & FileName, FileName)
            Dim Presentation As New Presentation
            Using Zip As New ZipFile(FileName)
                For Each Part As ZipEntry In Zip
                    If Regex.IsMatch(Part.Name, "^ppt/slides/slide\d+\.xml$") Then Presentation.Slides.Items.Add(New Slide)
                Next
            End Using
            Return Presentation
        End Function
    End Class

    Public Class Presentation
        Public ReadOnly Property Slides As New Slides
    End Class

    Public Class Slides
        Friend ReadOnly Items As New List(Of Slide)

        Public ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property

        ''' <summary>The slide at a one-based index.</summary>
        Default Public ReadOnly Property Item(ByVal Index As Integer) As Slide
            Get
                Return Items(Index - 1)
            End Get
        End Property
    End Class

    Public Class Slide
        Public ReadOnly Property NotesPage As New NotesPage

        ''' <summary>Writes a blank picture of the given size; only "jpg" pictures are made.</summary>
        Public Sub Export(ByVal FileName As String, ByVal FilterName As String, ByVal ScaleWidth As Integer, ByVal ScaleHeight As Integer)
            If LCase(FilterName) <> "jpg" Then Throw New NotSupportedException("No " & FilterName & " pictures are made here.")
            Using Picture As New Bitmap(ScaleWidth, ScaleHeight), Painter As Graphics = Graphics.FromImage(Picture), Out As FileStream = File.Create(FileName)
                Painter.Clear(Color.White)
                Picture.Save(Out, ImageFormat.Jpeg)
            End Using
        End Sub
    End Class

    Public Class NotesPage
        Public ReadOnly Property Shapes As New Shapes
    End Class

    Public Class Shapes
        ''' <summary>Nothing is rendered here, so there is no placeholder at any index.</summary>
        Public ReadOnly Property Placeholders(ByVal Index As Integer) As Object
            Get
                Throw New ArgumentOutOfRangeException(NameOf(Index), Index, "Placeholders: the notes page has no placeholder " & Index & ".")
            End Get
        End Property
    End Class
End Namespace
