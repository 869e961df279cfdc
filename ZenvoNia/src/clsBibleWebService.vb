' Fetches a Bible passage over HTTP from one of two providers and turns the raw reply into a list
' of clsBibleVerse objects. CallService hands off to CallServiceAsync, which builds the request
' address from Passage and Version and starts an asynchronous response. It then loops on the
' calling thread, pumping window messages, until the callbacks finish, the user cancels, or about
' ninety seconds pass. ResponseCallBack opens the response stream and ReadCallBack chains reads
' through a RequestState buffer, appending decoded text until the stream ends, then sets
' ResponseComplete and signals allDone. The collected text lands in ReturnValue, and ToVerseList,
' called after a successful call, parses it as XML or scans it as JSON text depending on
' ServiceProvider.
Option Compare Text
Option Explicit On

Imports System
Imports System.Net
Imports System.Xml
Imports System.IO
Imports System.Text
Imports System.Threading
Imports ZenvoNia.clsBiblePassage

''' <summary>
''' Carries one request across the asynchronous callbacks: the request, the response and its stream,
''' a read buffer, and the text collected so far.
''' </summary>
Public Class RequestState

    ''' <summary>
    ''' Grows on a thread-pool thread in ReadCallBack while the caller may read it, so both sides
    ''' lock on this object.
    ''' </summary>
    Public requestData As StringBuilder
    Public bufferRead() As Byte
    Private Const BUFFER_SIZE As Integer = 1024
    Public request As WebRequest = Nothing
    Public response As WebResponse = Nothing
    Public responseStream As Stream = Nothing

    Public Sub New()
        ' A VB array bound is the upper index, so this allocates BUFFER_SIZE + 1 bytes. Each read
        ' asks for at most BUFFER_SIZE, so the last slot is never filled.
        bufferRead = New Byte(BUFFER_SIZE) {}
        requestData = New StringBuilder("")
        request = Nothing
        responseStream = Nothing
    End Sub

End Class

Public Class clsBibleWebService

    ''' <summary>
    ''' Shared by all instances and replaced at the start of each CallServiceAsync. ReadCallBack
    ''' sets it when the stream ends, and the caller waits on it for up to one more second after
    ''' polling stops.
    ''' </summary>
    Public Shared allDone As Threading.ManualResetEvent
    Public RequestCancelled As Boolean = False
    ''' <summary>
    ''' Set True by the callbacks when the response has been read fully or any step failed; the
    ''' polling loop in CallServiceAsync watches it.
    ''' </summary>
    Private ResponseComplete As Boolean = False
    Private MyRequest As System.Net.HttpWebRequest
    Private myResponse As System.Net.HttpWebResponse
    Private strReader As StreamReader
    Public ErrorMessage As String = ""
    ''' <summary>
    ''' Exception text from a callback, used to explain an empty result. CallServiceAsync puts
    ''' "Timeout." here when it is still empty.
    ''' </summary>
    Private FailMessage As String = ""
    ''' <summary>
    ''' The full request address, kept so FinishWebRequest can write it into the request body.
    ''' </summary>
    Private RequestString As String = ""

    Private LicenseKey As String = ""
    Private ServiceBaseURL As String = ""
    Private Username As String = ""
    Private Password As String = ""
    Private SearchCommand As String = ""
    Private PassageCommand As String = ""
    Private GetVersionsCommand As String = ""
    Private Const BUFFER_SIZE As Integer = 1024

    Private InternalServiceProvider As WHBibleWebProviders
    Public Property ServiceProvider() As WHBibleWebProviders
        Get
            Return InternalServiceProvider
        End Get
        Set(ByVal value As WHBibleWebProviders)
            InternalServiceProvider = value
        End Set
    End Property

    Private InternalVersion As String
    Public Property Version() As String
        Get
            Return InternalVersion
        End Get
        Set(ByVal value As String)
            InternalVersion = value
        End Set
    End Property

    Private InternalPassage As String
    Public Property Passage() As String
        Get
            Return InternalPassage
        End Get
        Set(ByVal value As String)
            InternalPassage = value
        End Set
    End Property

    Private InternalSearchString As String
    Public Property SearchString() As String
        Get
            Return InternalSearchString
        End Get
        Set(ByVal value As String)
            InternalSearchString = value
        End Set
    End Property

    Private InternalReturnValueXML As String
    ''' <summary>
    ''' Raw response text despite the name: XML for XMLBibleAPI and JSON-style text for EasyJquery.
    ''' ToVerseList parses whatever is stored here.
    ''' </summary>
    Public Property ReturnValue() As String
        Get
            Return InternalReturnValueXML
        End Get
        Set(ByVal value As String)
            InternalReturnValueXML = value
        End Set
    End Property

    ''' <summary>
    ''' Blocks the caller until the reply is in, but keeps the UI responsive through
    ''' Application.DoEvents, which also lets a frmProgress set Cancelled. Returns True only when
    ''' some response text arrived; on False, ErrorMessage says why. Providers other than the two
    ''' listed return False without sending a request.
    ''' </summary>
    Friend Function CallServiceAsync(ByVal PassedCallType As ServiceCommandTypes, Optional ByRef PassedCancelForm As frmProgress = Nothing) As Boolean
        ErrorMessage = ""
        RequestCancelled = False
        Dim ReturnValue As Boolean = False

        Select Case Me.InternalServiceProvider
            Case WHBibleWebProviders.EasyJquery, WHBibleWebProviders.XMLBibleAPI
                Try
                    ' Restful call to XMLBibleAPI.
                    MyRequest = WebRequest.Create(CreateRequestURL(PassedCallType))
                    ' CreateRequestURL returns an empty string for any command other than
                    ' GetPassage. WebRequest.Create then throws, and the Catch below reports its
                    ' message.
                    RequestString = CreateRequestURL(PassedCallType)
                    MyRequest.Timeout = 30000
                    Dim State As New RequestState()
                    State.request = MyRequest
                    MyRequest.Method = "POST"
                    ' A fresh unsignalled event and a cleared flag must be in place before
                    ' BeginGetResponse, because its callback may run at once on another thread.
                    allDone = New ManualResetEvent(False)
                    ResponseComplete = False
                    Dim ar As IAsyncResult = MyRequest.BeginGetResponse(New AsyncCallback(AddressOf ResponseCallBack), State)
                    ' wait till we're done
                    Dim intCounter As Integer = 0
                    ' Each pass sleeps 100 ms, so the cap of 900 passes is roughly ninety seconds
                    ' of sleeping, plus the time spent in DoEvents.
                    Do
                        Application.DoEvents()
                        System.Threading.Thread.Sleep(100)
                        Application.DoEvents()
                        intCounter += 1
                        ' Abort makes the pending callback fail with a WebException, which fills
                        ' FailMessage. The text is then usually empty, so the call returns False
                        ' with RequestCancelled set.
                        If PassedCancelForm IsNot Nothing AndAlso PassedCancelForm.Cancelled Then
                            MyRequest.Abort()
                            RequestCancelled = True
                            Exit Do
                        End If
                    Loop Until ResponseComplete Or intCounter >= 900
                    ' Covers the gap between ResponseComplete and allDone being set in
                    ' ReadCallBack, and adds up to one second of waiting after a cancel or the
                    ' cap.
                    allDone.WaitOne(1000)

                    SyncLock State.requestData
                        InternalReturnValueXML = State.requestData.ToString()
                    End SyncLock
                    ' Any non-empty text counts as success; its content is checked only later, by
                    ' ToVerseList.
                    If InternalReturnValueXML <> "" Then
                        ReturnValue = True
                    Else
                        ReturnValue = False
                        If FailMessage = "" Then
                            FailMessage = "Timeout."
                        End If
                        ErrorMessage = "Web service call failed: " & FailMessage
                    End If
                    ' Stops a request that is still running after a cancel or the cap, so its
                    ' callbacks end.
                    If Not ResponseComplete Then
                        MyRequest.Abort()
                    End If
                    ' Closing the response releases the connection; on a normal finish
                    ' ReadCallBack has already disposed the stream.
                    If State.response IsNot Nothing Then
                        State.response.Close()
                    End If
                Catch ex As Exception
                    ReturnValue = False
                    InternalReturnValueXML = ""
                    ErrorMessage = ex.Message
                End Try
        End Select

        Return ReturnValue

    End Function

    ''' <summary>
    ''' Dispatches by provider. Both supported providers share the same path, and any other provider
    ''' returns False with ErrorMessage cleared.
    ''' </summary>
    Friend Function CallService(ByVal PassedCallType As ServiceCommandTypes, Optional ByRef PassedCancelForm As frmProgress = Nothing) As Boolean
        Dim ReturnValue As Boolean = False
        ErrorMessage = ""
        Select Case Me.InternalServiceProvider
            Case WHBibleWebProviders.XMLBibleAPI
                ' Restful call to XMLBibleAPI.
                Return CallServiceAsync(PassedCallType, PassedCancelForm)
            Case WHBibleWebProviders.EasyJquery
                ' Restful call to EasyJQuery.
                Return CallServiceAsync(PassedCallType, PassedCancelForm)
        End Select
        Return ReturnValue
    End Function

    ''' <summary>
    ''' Callback shaped for BeginGetRequestStream: it writes RequestString into the request body and
    ''' signals allDone.
    ''' </summary>
    Private Sub FinishWebRequest(ByVal asynchronousResult As IAsyncResult)
        Dim state As RequestState = DirectCast(asynchronousResult.AsyncState, RequestState)
        Dim req As WebRequest = state.request
        Dim postStream As Stream = req.EndGetRequestStream(asynchronousResult)

        Dim postString As String = RequestString
        Dim byteArray As Byte() = Encoding.ASCII.GetBytes(postString)
        ' ASCII gives one byte per character, so the string length equals the byte count;
        ' characters outside ASCII are encoded as '?'.
        postStream.Write(byteArray, 0, postString.Length)
        postStream.Dispose()
        allDone.Set()
    End Sub

    ''' <summary>
    ''' Runs on a thread-pool thread when headers arrive and starts the first chunked read. Any
    ''' failure, including the WebException raised after Abort or an HTTP error status, ends the
    ''' caller's wait by setting ResponseComplete.
    ''' </summary>
    Private Sub ResponseCallBack(ByVal asynchronousResult As IAsyncResult)
        Try
            Dim state As RequestState = DirectCast(asynchronousResult.AsyncState, RequestState)
            Dim requestObj As WebRequest = state.request
            state.response = requestObj.EndGetResponse(asynchronousResult)
            ' Read the response into a Stream object.
            Dim responseStream As Stream = state.response.GetResponseStream()
            state.responseStream = responseStream
            ' Reads at most BUFFER_SIZE bytes; ReadCallBack takes over from here and keeps
            ' reading.
            Dim IaResponse As IAsyncResult = responseStream.BeginRead(state.bufferRead, _
                0, BUFFER_SIZE, AddressOf ReadCallBack, state)

        Catch exp As WebException
            FailMessage = exp.Message
            ResponseComplete = True
        Catch exp As Exception
            FailMessage = exp.Message
            ResponseComplete = True
        End Try
    End Sub

    ''' <summary>
    ''' Appends each chunk as UTF-8 and starts the next read from inside this callback. The reads
    ''' form a chain until EndRead returns zero at the end of the stream.
    ''' </summary>
    Private Sub ReadCallBack(ByVal asyncResult As IAsyncResult)
        Try
            Dim myRequestState As RequestState = DirectCast(asyncResult.AsyncState, RequestState)
            Dim responseStream As Stream = myRequestState.responseStream
            Dim read As Integer = responseStream.EndRead(asyncResult)
            If read > 0 Then
                SyncLock myRequestState.requestData
                    myRequestState.requestData.Append( _
                        Encoding.UTF8.GetString(myRequestState.bufferRead, 0, read))
                End SyncLock
                ' The next read can reuse the same buffer because the chunk has already been
                ' copied into requestData.
                Dim asynchronousResult As IAsyncResult = responseStream.BeginRead( _
                   myRequestState.bufferRead, 0, BUFFER_SIZE, AddressOf ReadCallBack, myRequestState)
            Else
                If myRequestState.requestData.Length > 1 Then
                    Dim stringContent As String
                    stringContent = myRequestState.requestData.ToString()
                End If
                responseStream.Dispose()
                ' ResponseComplete is set before allDone, which is why the caller still waits on
                ' allDone after its loop.
                ResponseComplete = True
                allDone.Set()
            End If

        Catch exp As WebException
            FailMessage = exp.Message
            ResponseComplete = True
        Catch exp As Exception
            FailMessage = exp.Message
            ResponseComplete = True
        End Try
    End Sub

    ''' <summary>
    ''' Only GetPassage yields an address. It is the provider base address plus query values, with
    ''' Passage and Version appended as given.
    ''' </summary>
    Private Function CreateRequestURL(ByVal PassedRequestType As ServiceCommandTypes) As String
        Select Case Me.InternalServiceProvider
            Case WHBibleWebProviders.XMLBibleAPI
                Select Case PassedRequestType
                    Case ServiceCommandTypes.GetPassage
                        Return Me.GetBaseUrl() & "?passage=" & Passage & "&version=" & Version
                    Case Else
                        Return ""
                End Select
            Case WHBibleWebProviders.EasyJquery
                Select Case PassedRequestType
                    Case ServiceCommandTypes.GetPassage
                        ' The lookup value comes from FormatPassageForEasyJQuery, e.g.
                        ' John|3:16-18, followed by the version as stored.
                        Return Me.GetBaseUrl() & "?lookup=" & FormatPassageForEasyJQuery() & "&version=" & Version
                    Case Else
                        Return ""
                End Select
            Case Else
                Return ""
        End Select

    End Function

    ''' <summary>
    ''' Returns the fixed endpoint for the current provider, or an empty string for any other
    ''' provider. It has no declared return type, so it returns Object.
    ''' </summary>
    Private Function GetBaseUrl()
        Select Case ServiceProvider
            Case WHBibleWebProviders.XMLBibleAPI
                Return "http://api.preachingcentral.com/bible.php"
            Case WHBibleWebProviders.EasyJquery
                Return "http://api.easyjquery.com/bible/"
            Case Else
                Return ""
        End Select
    End Function

    Private InternalTitle As String
    Public Property Title() As String
        Get
            Return InternalTitle
        End Get
        Set(ByVal value As String)
            InternalTitle = value
        End Set
    End Property

    ''' <summary>
    ''' Call only after a successful CallService. Returns Nothing when the provider is neither
    ''' listed one or when the XML holds no items. Parse errors, such as a missing title node or a
    ''' non-numeric chapter, are not caught and reach the caller.
    ''' </summary>
    Public Function ToVerseList() As List(Of clsBibleVerse)
        ' Splits the xml and populates and returns the list of verses.
        Dim BibleVerse As clsBibleVerse
        Dim FromPos As Integer = 0
        Dim ToPos As Integer = 0
        Dim ReturnValue As List(Of clsBibleVerse) = Nothing
        Dim X As Integer = 0
        Dim XCount As Integer = 0

        Select Case Me.InternalServiceProvider
            Case WHBibleWebProviders.XMLBibleAPI
                Dim xmldoc As New XmlDocument
                Dim node, subnode As XmlNode
                Dim ItemNodes As XmlNodeList
                ' With no resolver set, LoadXml does not fetch external DTDs or entities named in
                ' the response.
                xmldoc.XmlResolver = Nothing
                xmldoc.LoadXml(Me.ReturnValue)
                InternalTitle = xmldoc.SelectSingleNode("/bible/title").InnerText
                ItemNodes = xmldoc.SelectNodes("/bible/range/item")
                If ItemNodes.Count > 0 Then
                    ' Convert XML to list of verses.
                    ReturnValue = New List(Of clsBibleVerse)
                    For Each subnode In ItemNodes
                        ' For each verse in range.
                        BibleVerse = New clsBibleVerse
                        With BibleVerse
                            ' Version may hold bar-separated parts; only the second piece is used,
                            ' so "1|kjv" becomes KJV.
                            If InStr(Me.Version, "|") > 0 Then
                                .Version = Split(Me.Version, "|")(1).ToUpper
                            Else
                                .Version = Me.Version.ToUpper
                            End If
                            .BookTitle = subnode.SelectSingleNode("bookname").InnerText
                            .ChapterNumber = CInt(subnode.SelectSingleNode("chapter").InnerText)
                            .VerseNumber = CInt(subnode.SelectSingleNode("verse").InnerText)
                            .VerseText = subnode.SelectSingleNode("text").InnerText
                            ' Reference is the slide heading: book John, chapter 3, verse 16 and
                            ' version KJV give "John 3:16 KJV".
                            .Reference = .BookTitle & " " & .ChapterNumber.ToString & ":" & .VerseNumber.ToString & " "
                            .Reference &= .Version.ToUpper
                        End With
                        ReturnValue.Add(BibleVerse)
                    Next
                End If
            Case WHBibleWebProviders.EasyJquery
                ' Parse JSON.
                Dim BibleVersePassage As clsBiblePassage
                ' Book, chapter and start verse come from the requested passage, not from the
                ' reply; the reply supplies only the verse count and the verse texts.
                BibleVersePassage = PassageParse(Me.InternalPassage, False)
                XCount = Me.GetTotalVersesEasyJquery
                X = 0
                ' For each verse in range.
                ReturnValue = New List(Of clsBibleVerse)
                ' Verse numbers count up from FromVerse by X, and every verse gets FromChapter, so
                ' the whole range is numbered within one chapter.
                For VerseIndex As Integer = 0 To XCount - 1
                    BibleVerse = New clsBibleVerse
                    With BibleVerse
                        If InStr(Version, "|") > 0 Then
                            .Version = Split(Me.Version, "|")(1).ToUpper
                        Else
                            .Version = Me.Version.ToUpper
                        End If
                        .BookTitle = BibleVersePassage.FromBook
                        .ChapterNumber = CInt(BibleVersePassage.FromChapter)
                        .VerseNumber = CInt(BibleVersePassage.FromVerse + X)
                        ' Each search starts one position past the previous match, so the Nth
                        ' "text": key feeds the Nth verse. The value is taken to end at the next
                        ' quote that is followed by a closing brace.
                        FromPos = InStr(FromPos + 1, Me.ReturnValue, Chr(34) & "text" & Chr(34) & ":", CompareMethod.Text)
                        ToPos = InStr(FromPos + 1, Me.ReturnValue, Chr(34) & "}", CompareMethod.Text)
                        ' Stops early when the key is not found or no closing quote and brace follows it.
                        If FromPos <= 0 OrElse ToPos <= FromPos Then
                            Exit For
                        End If
                        ' FromPos is the 1-based position of the key's opening quote, so the
                        ' 0-based index FromPos + 7 skips the 7-character key and the value's
                        ' opening quote, and the length stops before the closing quote. For
                        ' {"text":"Hi"}, FromPos is 2 and ToPos is 12, giving Substring(9, 2) =
                        ' Hi.
                        .VerseText = Me.FixVerseTextEasyJQuery(Me.ReturnValue.Substring(FromPos + 7, ToPos - FromPos - 8))
                        .Reference = BibleVersePassage.FromBook & " " & BibleVersePassage.FromChapter & ":" & (CInt(BibleVersePassage.FromVerse) + X).ToString & " "
                        .Reference &= .Version.ToUpper
                    End With
                    ReturnValue.Add(BibleVerse)
                    X = X + 1
                Next
        End Select

        Return ReturnValue

    End Function

    ''' <summary>
    ''' Replaces decimal character references such as &amp;#39; with the character Chr returns for
    ''' the number, one at a time from left to right, so it&amp;#39;s becomes it's.
    ''' </summary>
    Private Function FixVerseTextEasyJQuery(ByVal PassedText As String) As String
        Dim ReturnValue As String = PassedText
        Dim Counter As Integer = 0
        Dim FromPos As Integer
        Dim ToPos As Integer
        Dim FromPosChar As Integer
        Dim ToPosChar As Integer
        Dim X As Integer
        FromPos = 1
        ToPos = 0
        FromPosChar = 0
        ToPosChar = 0
        X = 0

        ' FromPos is not advanced after a replacement. The next search resumes at the same
        ' position, which now holds the replacement character or the text that followed the
        ' reference.
        Do While FromPos < ReturnValue.Length
            FromPos = InStr(FromPos, ReturnValue, "&#", CompareMethod.Text)
            If FromPos <= 0 Then
                Exit Do
            End If
            ToPos = InStr(FromPos, ReturnValue, ";", CompareMethod.Text)
            If ToPos <= FromPos Then
                Exit Do
            End If
            ' FromPosChar is the 0-based index of the first digit after "&#". The digit count is
            ' ToPos - FromPos - 2. Example: in "a&#39;b", FromPos is 2 and ToPos is 6, so two
            ' digits "39" are read.
            FromPosChar = FromPos + 1
            ToPosChar = ToPos + 1
            X = ToPos - FromPos

            Try
                ' Replace with start 1 and count 1 swaps the first occurrence of the exact
                ' reference text, which is the one just found because every earlier reference has
                ' already been replaced or removed. A hex form such as &#x27; fails CInt and goes
                ' to the Catch.
                ReturnValue = Replace(ReturnValue, ReturnValue.Substring(FromPos - 1, ToPos - FromPos + 1), CStr(Chr(CInt(ReturnValue.Substring(FromPosChar, ToPosChar - FromPosChar - 2)))), 1, 1, CompareMethod.Text)
            Catch
                ' Can Replace the entire apostrophe - better than not displaying anything at all.
                ReturnValue = Replace(ReturnValue, ReturnValue.Substring(FromPos - 1, ToPos - FromPos + 1), "", 1, 1, CompareMethod.Text)
            End Try

        Loop

        Return ReturnValue

    End Function

    ''' <summary>
    ''' Reads the number that follows the "total": key. The key is 8 characters, so its digits start
    ''' at 0-based index TotalstringPos + 7, where TotalstringPos is the 1-based position of its
    ''' quote. For {"total":3, the quote is at 2 and index 9 holds 3.
    ''' </summary>
    Private Function GetTotalVersesEasyJquery() As Integer
        Dim TotalstringPos As Integer
        Dim DigitCount As Integer = 0
        TotalstringPos = InStr(Me.ReturnValue.ToLower, Chr(34) & "total" & Chr(34) & ":", CompareMethod.Text)

        Try
            Do While TotalstringPos + 7 + DigitCount < Me.ReturnValue.Length AndAlso Char.IsDigit(Me.ReturnValue.Chars(TotalstringPos + 7 + DigitCount))
                DigitCount += 1
            Loop
            ' At least one character is read, so a non-digit value makes CInt throw and the method
            ' return 0, which leaves ToVerseList with an empty list.
            Return CInt(Me.ReturnValue.Substring(TotalstringPos + 7, Math.Max(DigitCount, 1)))
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Builds the lookup text Book|Chapter:Verse, adding -ToVerse when a closing verse is set, e.g.
    ''' John|3:16-18.
    ''' </summary>
    Private Function FormatPassageForEasyJQuery() As String
        ' Format passage to match new easy jquery service.
        Dim ReturnPassage As String
        Dim BibleVersePassage As clsBiblePassage
        BibleVersePassage = PassageParse(Me.InternalPassage, True)
        ' A book name longer than two characters that begins with PS, in any case, is sent as PS,
        ' so Psalms becomes PS.
        If BibleVersePassage.FromBook.Length > 2 Then
            If BibleVersePassage.FromBook.Substring(0, 2).ToUpper = "PS" Then
                BibleVersePassage.FromBook = "PS"
            End If
        End If
        Dim RemoveAmount As Integer = 0
        For Each c As Char In Me.InternalPassage
            If IsNumeric(c) Then
                Exit For
            Else
                RemoveAmount = RemoveAmount + 1
            End If
        Next

        Try
            ReturnPassage = BibleVersePassage.FromBook & "|" & BibleVersePassage.FromChapter & ":" & BibleVersePassage.FromVerse
            If BibleVersePassage.ToVerse <> "" Then
                ReturnPassage = ReturnPassage & "-" & BibleVersePassage.ToVerse
            End If
        Catch ex As Exception
            ' An exception while joining leaves an empty passage, and the request is still built
            ' with it.
            ReturnPassage = ""
        End Try

        Return ReturnPassage

    End Function
End Class
