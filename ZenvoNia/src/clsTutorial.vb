' Loads a tutorial description from a text file. The file has CRLF-separated lines: title, folder,
' comma-separated step titles, then comma-separated step file names. The two step lists are
' expected to match by index.
Option Compare Text

Imports System.IO

Public Class clsTutorial
    Public Property Title() As String
    Public Property StepFilenames() As List(Of String)
    Public Property StepTitles() As List(Of String)
    Private InternalFolderName As String
    Public Property FolderName() As String
        Get
            'Return with a trailing slash
            If InternalFolderName.Substring(InternalFolderName.Length - 1, 1) <> "\" Then
                InternalFolderName = InternalFolderName & "\"
            End If
            Return InternalFolderName
        End Get
        Set(ByVal Value As String)
            InternalFolderName = Value
        End Set
    End Property
    Friend Function LoadFromTextFiles(ByVal PassedTextFile As String) As Boolean
        Dim blnGood As Boolean = True

        Dim colAllFiles As StreamReader
        Dim arrLines() As String

        Try
            colAllFiles = New StreamReader(PassedTextFile)
            ' The file is split only on CRLF, so a file using bare LF line endings yields one line
            ' and the indexing below fails.
            arrLines = Split(colAllFiles.ReadToEnd, vbCrLf)
            colAllFiles.Close()
            colAllFiles.Dispose()

            ' A file with only three lines sets Title, the folder and StepTitles, then fails on
            ' line index 3, leaving StepFilenames unchanged and returning False.
            Me.Title = arrLines(0)
            Me.InternalFolderName = arrLines(1)
            Me.StepTitles = Split(arrLines(2), ",").ToList
            Me.StepFilenames = Split(arrLines(3), ",").ToList

        Catch ex As Exception
            DisplayErrorMessage(ex, "Error loading tutorial")
            blnGood = False
        End Try

        Return blnGood
    End Function
End Class
