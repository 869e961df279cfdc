Imports System.Threading
Imports ZenvoNia

''' <summary>
''' Starts ZenvoNia once for all tests, as My.MyApplication does: the default instance of frmMain
''' run by Application.Run on one UI thread, after a first start's settings. The data files are
''' put in the data folder as the README's start command does. A timer on the UI thread answers
''' the windows that open while a step runs: first the first-start prompts, then whatever a test
''' sets in Answer. A window is answered once it is enabled, as a user can only then click in it
''' (a dialog that opens a file dialog while it loads is visible but disabled until that closes). Tests run their steps on the UI thread with Ui, where the program's default
''' form instances live.
''' </summary>
Public Module ZenvoNiaApp

    Private UiThread As Thread
    Private Main As frmMain
    Private ReadOnly Loaded As New ManualResetEvent(False)
    Private StartError As Exception

    ''' <summary>Answers by form type name; each shown form is answered once.</summary>
    Public ReadOnly Answers As New Dictionary(Of String, Action(Of Form))
    ''' <summary>Texts of the message boxes that opened; each is closed with its first button.</summary>
    Public ReadOnly Messages As New List(Of String)
    Private ReadOnly Answered As New HashSet(Of Form)

    Public Function MainForm() As frmMain
        SyncLock Answers
            If UiThread Is Nothing Then Start()
        End SyncLock
        If StartError IsNot Nothing Then Throw New Exception("ZenvoNia did not start", StartError)
        Return Main
    End Function

    ''' <summary>Runs a step on the UI thread and lets the queued events run after it.</summary>
    Public Sub Ui(ByVal Stp As Action)
        MainForm().Invoke(Sub()
                              Stp()
                              Application.DoEvents()
                          End Sub)
    End Sub

    Public Function Ui(Of T)(ByVal Stp As Func(Of T)) As T
        Dim Result As T
        Ui(Sub() Result = Stp())
        Return Result
    End Function

    ''' <summary>Clicks a named button or menu item of a form.</summary>
    Public Sub Click(ByVal F As Form, ByVal Name As String)
        Member(F, Name).PerformClick()
    End Sub

    ''' <summary>
    ''' Runs a step of an answer from a timer on the UI thread once the answer has returned, for
    ''' steps that open further windows. (Control.BeginInvoke goes through an X client message,
    ''' which the feed threads' message pumps have been seen to take.)
    ''' </summary>
    Public Sub Later(ByVal Stp As Action)
        Dim T As New System.Windows.Forms.Timer With {.Interval = 10}
        AddHandler T.Tick, Sub()
                               T.Dispose()
                               Stp()
                           End Sub
        T.Start()
    End Sub

    ''' <summary>Waits a tenth of a second at a time, up to the given number of tenths, for the condition to hold.</summary>
    Public Sub WaitUntil(ByVal Condition As Func(Of Boolean), ByVal Tenths As Integer)
        For Tenth = 1 To Tenths
            If Condition() Then Exit Sub
            Thread.Sleep(100)
        Next
    End Sub

    ''' <summary>Answers the next file or folder dialog (Mono's DialogForm) with the given path.</summary>
    Public Sub AnswerFileDialog(ByVal PathToGive As String)
        Answers("DialogForm") = Sub(f) AnswerDialogForm(f, PathToGive)
    End Sub

    ''' <summary>Gives an open file or folder dialog a path and answers it.</summary>
    Public Sub AnswerDialogForm(ByVal F As Form, ByVal PathToGive As String)
        Const Flags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
        Dim Owner = F.GetType().GetField("owner", Flags).GetValue(F)
        ' The path goes to the dialog itself, not into its name box: the box selects its text, and a
        ' text box that scrolls to its caret waits in Mono's ScrollWindow for an X event that a feed
        ' thread can take first.
        If TypeOf Owner Is FolderBrowserDialog Then
            CType(Owner, FolderBrowserDialog).SelectedPath = PathToGive
            F.DialogResult = DialogResult.OK
            Return
        End If
        ' Mono's file dialog makes the listed pictures' thumbnails on a thread that holds a lock while
        ' it waits for this thread, and closing the dialog takes that lock: the dialog is closed only
        ' while the lock is free, else a moment later.
        Dim FileView = GetType(FileDialog).GetField("mwfFileView", Flags).GetValue(Owner)
        Dim Thumbnails = FileView.GetType().GetField("thumbCreator", Flags).GetValue(FileView)
        Dim ThumbnailLock = If(Thumbnails Is Nothing, New Object, Thumbnails.GetType().GetField("lockobject", Flags).GetValue(Thumbnails))
        If Not Monitor.TryEnter(ThumbnailLock) Then
            Later(Sub() AnswerDialogForm(F, PathToGive))
            Return
        End If
        Try
            CType(Owner, FileDialog).FileName = PathToGive
            F.DialogResult = DialogResult.OK
        Finally
            Monitor.Exit(ThumbnailLock)
        End Try
    End Sub

    ''' <summary>
    ''' A song as the editor saves one: a verse of the given lines, the default play order,
    ''' templates and transitions, and an empty CCLI number.
    ''' </summary>
    Public Function NewSong(ByVal Title As String, Optional ByVal Lines As String = "Line") As clsSong
        Dim Lyrics = SongTools.LyricStringToSongPieces("Verse 1" & ChrW(1) & Lines & ChrW(1) & "" & ChrW(1) & "")
        Return New clsSong With {.Title = Title, .CCLINumber = "", .Lyrics = Lyrics, .PlayOrder = SongTools.CreateDefaultPlayOrder(Lyrics),
            .ProjectorDisplayTemplateFilenames = SongTools.CreateDefaultTemplateList(), .PRJDefaults = SongTools.CreateDefaultPRJsUseDefaultList(),
            .Transitions = SongTools.CreateDefaultTransitionList()}
    End Function

    ''' <summary>A Friend control, field or property of a form of the program, by name.</summary>
    Public Function Member(ByVal Owner As Object, ByVal Name As String) As Object
        Const Flags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic
        Dim Prop = Owner.GetType().GetProperty(Name, Flags)
        If Prop IsNot Nothing Then Return Prop.GetValue(Owner)
        Return Owner.GetType().GetField(Name, Flags).GetValue(Owner)
    End Function

    Private Sub Start()
        InstallDataFiles()
        Answers("frmPowerOrLite") = Sub(f) Click(f, "cmdOK")
        Answers("frmMessage") = Sub(f) Click(f, "Button1")
        Answers("frmSingleMonitor") = Sub(f) Click(f, "cmdSingleMonDemoMode")
        UiThread = New Thread(AddressOf RunUi)
        UiThread.SetApartmentState(ApartmentState.STA)
        UiThread.IsBackground = True
        UiThread.Start()
        If Not Loaded.WaitOne(120000) Then Throw New TimeoutException("frmMain did not finish loading")
    End Sub

    Private Sub RunUi()
        Try
            ZenvoNia.My.MySettings.Default.Reset()
            ' One song in the library, as a user's database has, for the start to read. (A second
            ' run finds it there already, and the database refuses the duplicate.)
            SongData.AddSongToDatabase(NewSong("Fixture song", "Fixture line one" & vbCrLf & "Fixture line two"))
            Dim Watcher As New System.Windows.Forms.Timer With {.Interval = 100}
            AddHandler Watcher.Tick, AddressOf AnswerOpenForms
            Watcher.Start()
            Main = ZenvoNia.My.MyProject.Forms.frmMain
            AddHandler Main.Shown, Sub() Loaded.Set()
            Application.Run(Main)
        Catch ex As Exception
            StartError = ex
            Loaded.Set()
        End Try
    End Sub

    Private Sub AnswerOpenForms(sender As Object, e As EventArgs)
        ' A form shown again after it was hidden (a file dialog a form keeps) is answered again.
        Answered.RemoveWhere(Function(f) Not f.Visible)
        For Each F As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not F.Visible OrElse Not F.Enabled OrElse Answered.Contains(F) Then Continue For
            Dim Answer As Action(Of Form) = Nothing
            If Answers.TryGetValue(F.GetType().Name, Answer) Then
                Answered.Add(F)
                Answer(F)
            ElseIf F.GetType().Name = "MessageBoxForm" Then
                Answered.Add(F)
                Messages.Add(String.Join(" ", F.Controls.Cast(Of Control).Select(Function(c) c.Text)) & " " & F.Text)
                F.Controls.OfType(Of Button).First().PerformClick()
            End If
        Next
    End Sub

    ''' <summary>The installer's part: the shipped data files, where the program looks for them.</summary>
    Private Sub InstallDataFiles()
        Dim Source = AppDomain.CurrentDomain.BaseDirectory & "Data/"
        Dim DataFolder = Environment.GetFolderPath(Environment.SpecialFolder.CommonDocuments) & "/ZenvoNia Edition/data/"
        For Each FileName In Directory.GetFiles(Source, "*", SearchOption.AllDirectories)
            Dim Relative = FileName.Substring(Source.Length)
            Dim Target = DataFolder & Relative
            If Relative.StartsWith("Network remote control") Then Continue For
            If Not File.Exists(Target) Then
                Directory.CreateDirectory(Path.GetDirectoryName(Target))
                File.Copy(FileName, Target)
            End If
        Next
        Directory.CreateDirectory(DataFolder & "macros")
        Dim NetworkFolder = Environment.GetFolderPath(Environment.SpecialFolder.CommonDocuments) & "/ZenvoNia Edition/Network remote control/"
        Directory.CreateDirectory(NetworkFolder)
        For FeedNumber = 1 To 5
            If Not File.Exists(NetworkFolder & "Network Remote Feed" & FeedNumber & ".whn") Then
                File.Copy(Source & "Network remote control/Network Remote Feed1.whn", NetworkFolder & "Network Remote Feed" & FeedNumber & ".whn")
            End If
        Next
    End Sub

End Module
