' Stand-in for the Internet XML Bible web API that clsBibleWebService calls (no network here).
' A small HTTP server on 127.0.0.1: the program reaches it through WebRequest's proxy, so its
' URLs stay as written. It answers "?passage=<Book><Ch>:<V>-<Book><Ch>:<V>&version=<code>" with
' <bible><title/><range><item>bookname, chapter, verse, text</item>...</range></bible>, the
' verses read from a data file of lines "version|book|chapter|verse|text".
Imports System.IO
Imports System.Linq
Imports System.Net
Imports System.Net.Sockets
Imports System.Security
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Threading

Public Class BibleWebApiServer
    Implements IDisposable

    Private ReadOnly Listener As TcpListener
    Private ReadOnly DataFile As String
    ''' <summary>The request lines received, for a caller to see what was asked.</summary>
    Public ReadOnly Requests As New List(Of String)

    Public Sub New(ByVal PassedDataFile As String)
        DataFile = PassedDataFile
        Listener = New TcpListener(IPAddress.Loopback, 0)
        Listener.Start()
        Dim Worker As New Thread(AddressOf Serve) With {.IsBackground = True}
        Worker.Start()
    End Sub

    ''' <summary>The proxy address that sends the program's requests here.</summary>
    Public ReadOnly Property Address As String
        Get
            Return "http://127.0.0.1:" & CType(Listener.LocalEndpoint, IPEndPoint).Port & "/"
        End Get
    End Property

    Private Sub Serve()
        Try
            Do
                Using Client = Listener.AcceptTcpClient(), Stream = Client.GetStream()
                    Dim Reader As New StreamReader(Stream, Encoding.ASCII)
                    Dim RequestLine = Reader.ReadLine()
                    Dim Header As String = Reader.ReadLine()
                    Do While Header <> ""
                        Header = Reader.ReadLine()
                    Loop
                    SyncLock Requests
                        Requests.Add(RequestLine)
                    End SyncLock
                    Dim Body = Encoding.UTF8.GetBytes(Answer(RequestLine.Split(" "c)(1)))
                    Dim Head = Encoding.ASCII.GetBytes("HTTP/1.1 200 OK" & vbCrLf & "Content-Type: text/xml; charset=utf-8" & vbCrLf &
                        "Content-Length: " & Body.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                    Stream.Write(Head, 0, Head.Length)
                    Stream.Write(Body, 0, Body.Length)
                End Using
            Loop
        Catch ex As Exception
            ' The listener was stopped.
        End Try
    End Sub

    ''' <summary>The verses of the passage asked for, in the data file's order.</summary>
    Private Function Answer(ByVal Url As String) As String
        Dim Query = New Uri(Url).Query.TrimStart("?"c).Split("&"c).Select(Function(p) p.Split("="c)).
            ToDictionary(Function(p) p(0), Function(p) Uri.UnescapeDataString(p(1)), StringComparer.OrdinalIgnoreCase)
        Dim Ends = Regex.Match(Query("passage"), "^(.+?)\s*(\d+):(\d+)-(.+?)\s*(\d+):(\d+)$")
        Dim Out As New StringBuilder("<bible><title>" & SecurityElement.Escape(Query("passage")) & "</title><range>")
        Dim Inside = False
        For Each Line In File.ReadAllLines(DataFile)
            Dim F = Line.Split("|"c)
            If F.Length < 5 OrElse Not F(0).Equals(Query("version"), StringComparison.OrdinalIgnoreCase) Then Continue For
            If Ends.Success AndAlso F(1) = Ends.Groups(1).Value AndAlso F(2) = Ends.Groups(2).Value AndAlso F(3) = Ends.Groups(3).Value Then Inside = True
            If Inside Then Out.Append("<item><bookname>" & SecurityElement.Escape(F(1)) & "</bookname><chapter>" & F(2) & "</chapter><verse>" & F(3) &
                "</verse><text>" & SecurityElement.Escape(F(4)) & "</text></item>")
            If Inside AndAlso F(1) = Ends.Groups(4).Value AndAlso F(2) = Ends.Groups(5).Value AndAlso F(3) = Ends.Groups(6).Value Then Exit For
        Next
        Return Out.Append("</range></bible>").ToString()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Listener.Stop()
    End Sub

End Class
