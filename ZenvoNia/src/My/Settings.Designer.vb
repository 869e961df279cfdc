Option Compare Text
Option Strict On
Option Explicit On


Namespace My
    
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "12.0.0.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase
        
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()),MySettings)
        
#Region "My.Settings Auto-Save Functionality"
#If _MyType = "WindowsForms" Then
    Private Shared addedHandler As Boolean

    Private Shared addedHandlerLockObject As New Object

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
        If My.Application.SaveMySettingsOnExit Then
            My.Settings.Save()
        End If
    End Sub
#End If
#End Region
        
        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                
#If _MyType = "WindowsForms" Then
               If Not addedHandler Then
                    SyncLock addedHandlerLockObject
                        If Not addedHandler Then
                            AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                            addedHandler = True
                        End If
                    End SyncLock
                End If
#End If
                Return defaultInstance
            End Get
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Default")>  _
        Public Property DataPath() As String
            Get
                Return CType(Me("DataPath"),String)
            End Get
            Set
                Me("DataPath") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Default")>  _
        Public Property GraphicsPath() As String
            Get
                Return CType(Me("GraphicsPath"),String)
            End Get
            Set
                Me("GraphicsPath") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("3")>  _
        Public Property SongMasterFontSizeAdjust() As Integer
            Get
                Return CType(Me("SongMasterFontSizeAdjust"),Integer)
            End Get
            Set
                Me("SongMasterFontSizeAdjust") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property BibleMasterFontSizeAdjust() As Integer
            Get
                Return CType(Me("BibleMasterFontSizeAdjust"),Integer)
            End Get
            Set
                Me("BibleMasterFontSizeAdjust") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property AnnouncementMasterFontSizeAdjust() As Integer
            Get
                Return CType(Me("AnnouncementMasterFontSizeAdjust"),Integer)
            End Get
            Set
                Me("AnnouncementMasterFontSizeAdjust") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("MySongsPE.mdb")>  _
        Public Property SongDatabaseFilename() As String
            Get
                Return CType(Me("SongDatabaseFilename"),String)
            End Get
            Set
                Me("SongDatabaseFilename") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("DefaultTemplateFolder\Time To Worship 4.prj")>  _
        Public Property DefaultProjectorDisplayTemplateSongsFeed1() As String
            Get
                Return CType(Me("DefaultProjectorDisplayTemplateSongsFeed1"),String)
            End Get
            Set
                Me("DefaultProjectorDisplayTemplateSongsFeed1") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0|True|130")>  _
        Public Property BrowserTitle() As String
            Get
                Return CType(Me("BrowserTitle"),String)
            End Get
            Set
                Me("BrowserTitle") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1|True|80")>  _
        Public Property BrowserAuthor() As String
            Get
                Return CType(Me("BrowserAuthor"),String)
            End Get
            Set
                Me("BrowserAuthor") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2|True|50")>  _
        Public Property BrowserPublisher() As String
            Get
                Return CType(Me("BrowserPublisher"),String)
            End Get
            Set
                Me("BrowserPublisher") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("3|True|50")>  _
        Public Property BrowserCategory() As String
            Get
                Return CType(Me("BrowserCategory"),String)
            End Get
            Set
                Me("BrowserCategory") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("4|True|30")>  _
        Public Property BrowserKey() As String
            Get
                Return CType(Me("BrowserKey"),String)
            End Get
            Set
                Me("BrowserKey") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("5|True|30")>  _
        Public Property BrowserHymnal() As String
            Get
                Return CType(Me("BrowserHymnal"),String)
            End Get
            Set
                Me("BrowserHymnal") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("6|True|70")>  _
        Public Property BrowserFirstLine() As String
            Get
                Return CType(Me("BrowserFirstLine"),String)
            End Get
            Set
                Me("BrowserFirstLine") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("7|True|60")>  _
        Public Property BrowserCopyRight() As String
            Get
                Return CType(Me("BrowserCopyRight"),String)
            End Get
            Set
                Me("BrowserCopyRight") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("8|True|50")>  _
        Public Property BrowserNotes() As String
            Get
                Return CType(Me("BrowserNotes"),String)
            End Get
            Set
                Me("BrowserNotes") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("9|True|40")>  _
        Public Property BrowserCustom1() As String
            Get
                Return CType(Me("BrowserCustom1"),String)
            End Get
            Set
                Me("BrowserCustom1") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10|True|40")>  _
        Public Property BrowserCustom2() As String
            Get
                Return CType(Me("BrowserCustom2"),String)
            End Get
            Set
                Me("BrowserCustom2") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property BrowserWindowTop() As Integer
            Get
                Return CType(Me("BrowserWindowTop"),Integer)
            End Get
            Set
                Me("BrowserWindowTop") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property BrowserWindowLeft() As Integer
            Get
                Return CType(Me("BrowserWindowLeft"),Integer)
            End Get
            Set
                Me("BrowserWindowLeft") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("800")>  _
        Public Property BrowserWindowWidth() As Integer
            Get
                Return CType(Me("BrowserWindowWidth"),Integer)
            End Get
            Set
                Me("BrowserWindowWidth") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("600")>  _
        Public Property BrowserWindowHeight() As Integer
            Get
                Return CType(Me("BrowserWindowHeight"),Integer)
            End Get
            Set
                Me("BrowserWindowHeight") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Title|Ascending")>  _
        Public Property BrowserSort() As String
            Get
                Return CType(Me("BrowserSort"),String)
            End Get
            Set
                Me("BrowserSort") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property MainWindowTop() As Integer
            Get
                Return CType(Me("MainWindowTop"),Integer)
            End Get
            Set
                Me("MainWindowTop") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property MainWindowLeft() As Integer
            Get
                Return CType(Me("MainWindowLeft"),Integer)
            End Get
            Set
                Me("MainWindowLeft") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1024")>  _
        Public Property MainWindowWidth() As Integer
            Get
                Return CType(Me("MainWindowWidth"),Integer)
            End Get
            Set
                Me("MainWindowWidth") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("730")>  _
        Public Property MainWindowHeight() As Integer
            Get
                Return CType(Me("MainWindowHeight"),Integer)
            End Get
            Set
                Me("MainWindowHeight") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property MainWindowState() As Integer
            Get
                Return CType(Me("MainWindowState"),Integer)
            End Get
            Set
                Me("MainWindowState") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property BrowserWindowState() As Integer
            Get
                Return CType(Me("BrowserWindowState"),Integer)
            End Get
            Set
                Me("BrowserWindowState") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10")>  _
        Public Property CueListAutorunDefaultTime() As Integer
            Get
                Return CType(Me("CueListAutorunDefaultTime"),Integer)
            End Get
            Set
                Me("CueListAutorunDefaultTime") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Blue")>  _
        Public Property ColorScheme() As String
            Get
                Return CType(Me("ColorScheme"),String)
            End Get
            Set
                Me("ColorScheme") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("4")>  _
        Public Property SongControllerLinesPerBox() As Short
            Get
                Return CType(Me("SongControllerLinesPerBox"),Short)
            End Get
            Set
                Me("SongControllerLinesPerBox") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property SongControllerShowAltLanguage() As Boolean
            Get
                Return CType(Me("SongControllerShowAltLanguage"),Boolean)
            End Get
            Set
                Me("SongControllerShowAltLanguage") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property SongControllerVariableSizeTextBoxes() As Boolean
            Get
                Return CType(Me("SongControllerVariableSizeTextBoxes"),Boolean)
            End Get
            Set
                Me("SongControllerVariableSizeTextBoxes") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property UseNarrowFontInSongController() As Boolean
            Get
                Return CType(Me("UseNarrowFontInSongController"),Boolean)
            End Get
            Set
                Me("UseNarrowFontInSongController") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ShowAeroMessage() As Boolean
            Get
                Return CType(Me("ShowAeroMessage"),Boolean)
            End Get
            Set
                Me("ShowAeroMessage") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("710")>  _
        Public Property frmPRJBrowserHeight() As Integer
            Get
                Return CType(Me("frmPRJBrowserHeight"),Integer)
            End Get
            Set
                Me("frmPRJBrowserHeight") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("980")>  _
        Public Property frmPRJBrowserWidth() As Integer
            Get
                Return CType(Me("frmPRJBrowserWidth"),Integer)
            End Get
            Set
                Me("frmPRJBrowserWidth") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property frmPRJBrowserTop() As Integer
            Get
                Return CType(Me("frmPRJBrowserTop"),Integer)
            End Get
            Set
                Me("frmPRJBrowserTop") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property frmPRJBrowserLeft() As Integer
            Get
                Return CType(Me("frmPRJBrowserLeft"),Integer)
            End Get
            Set
                Me("frmPRJBrowserLeft") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("DefaultTemplateFolder\Time To Worship 4.prj")>  _
        Public Property DefaultProjectorDisplayTemplateSongsFeed2() As String
            Get
                Return CType(Me("DefaultProjectorDisplayTemplateSongsFeed2"),String)
            End Get
            Set
                Me("DefaultProjectorDisplayTemplateSongsFeed2") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("DefaultTemplateFolder\Time To Worship 4.prj")>  _
        Public Property DefaultProjectorDisplayTemplateSongsFeed3() As String
            Get
                Return CType(Me("DefaultProjectorDisplayTemplateSongsFeed3"),String)
            End Get
            Set
                Me("DefaultProjectorDisplayTemplateSongsFeed3") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("DefaultTemplateFolder\Time To Worship 4.prj")>  _
        Public Property DefaultProjectorDisplayTemplateSongsFeed4() As String
            Get
                Return CType(Me("DefaultProjectorDisplayTemplateSongsFeed4"),String)
            End Get
            Set
                Me("DefaultProjectorDisplayTemplateSongsFeed4") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("DefaultTemplateFolder\Time To Worship 4.prj")>  _
        Public Property DefaultProjectorDisplayTemplateSongsFeed5() As String
            Get
                Return CType(Me("DefaultProjectorDisplayTemplateSongsFeed5"),String)
            End Get
            Set
                Me("DefaultProjectorDisplayTemplateSongsFeed5") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("4")>  _
        Public Property LiveVideoPauseSeconds() As String
            Get
                Return CType(Me("LiveVideoPauseSeconds"),String)
            End Get
            Set
                Me("LiveVideoPauseSeconds") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("King James")>  _
        Public Property BibleVersion() As String
            Get
                Return CType(Me("BibleVersion"),String)
            End Get
            Set
                Me("BibleVersion") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("5")>  _
        Public Property BibleAddPrevNextVerseQuantity() As Decimal
            Get
                Return CType(Me("BibleAddPrevNextVerseQuantity"),Decimal)
            End Get
            Set
                Me("BibleAddPrevNextVerseQuantity") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10")>  _
        Public Property BibleMaxLinesPerSlide() As Decimal
            Get
                Return CType(Me("BibleMaxLinesPerSlide"),Decimal)
            End Get
            Set
                Me("BibleMaxLinesPerSlide") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property BibleCenterReferenceLine() As Boolean
            Get
                Return CType(Me("BibleCenterReferenceLine"),Boolean)
            End Get
            Set
                Me("BibleCenterReferenceLine") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property BibleBlankLineAfterReference() As Boolean
            Get
                Return CType(Me("BibleBlankLineAfterReference"),Boolean)
            End Get
            Set
                Me("BibleBlankLineAfterReference") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property BibleEachVerseSeparateLine() As Boolean
            Get
                Return CType(Me("BibleEachVerseSeparateLine"),Boolean)
            End Get
            Set
                Me("BibleEachVerseSeparateLine") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property BibleEachVerseSeparateSlide() As Boolean
            Get
                Return CType(Me("BibleEachVerseSeparateSlide"),Boolean)
            End Get
            Set
                Me("BibleEachVerseSeparateSlide") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("DefaultTemplateFolder\Cross in sky.prj")>  _
        Public Property BibleDefaultPDTFeed1() As String
            Get
                Return CType(Me("BibleDefaultPDTFeed1"),String)
            End Get
            Set
                Me("BibleDefaultPDTFeed1") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("DefaultTemplateFolder\Cross in sky.prj")>  _
        Public Property BibleDefaultPDTFeed2() As String
            Get
                Return CType(Me("BibleDefaultPDTFeed2"),String)
            End Get
            Set
                Me("BibleDefaultPDTFeed2") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("DefaultTemplateFolder\Cross in sky.prj")>  _
        Public Property BibleDefaultPDTFeed3() As String
            Get
                Return CType(Me("BibleDefaultPDTFeed3"),String)
            End Get
            Set
                Me("BibleDefaultPDTFeed3") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("DefaultTemplateFolder\Cross in sky.prj")>  _
        Public Property BibleDefaultPDTFeed4() As String
            Get
                Return CType(Me("BibleDefaultPDTFeed4"),String)
            End Get
            Set
                Me("BibleDefaultPDTFeed4") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("DefaultTemplateFolder\Cross in sky.prj")>  _
        Public Property BibleDefaultPDTFeed5() As String
            Get
                Return CType(Me("BibleDefaultPDTFeed5"),String)
            End Get
            Set
                Me("BibleDefaultPDTFeed5") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1.25")>  _
        Public Property BibleLineSpacing() As Single
            Get
                Return CType(Me("BibleLineSpacing"),Single)
            End Get
            Set
                Me("BibleLineSpacing") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("DefaultTemplateFolder\Time To Worship 4.prj")>  _
        Public Property DefaultProjectorDisplayTemplateSongsFeed0() As String
            Get
                Return CType(Me("DefaultProjectorDisplayTemplateSongsFeed0"),String)
            End Get
            Set
                Me("DefaultProjectorDisplayTemplateSongsFeed0") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ShowSongEditPreview() As Boolean
            Get
                Return CType(Me("ShowSongEditPreview"),Boolean)
            End Get
            Set
                Me("ShowSongEditPreview") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property LastBackedUp() As Date
            Get
                Return CType(Me("LastBackedUp"),Date)
            End Get
            Set
                Me("LastBackedUp") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-1")>  _
        Public Property SongEditWindowTop() As Integer
            Get
                Return CType(Me("SongEditWindowTop"),Integer)
            End Get
            Set
                Me("SongEditWindowTop") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-1")>  _
        Public Property SongEditWindowLeft() As Integer
            Get
                Return CType(Me("SongEditWindowLeft"),Integer)
            End Get
            Set
                Me("SongEditWindowLeft") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property SongDeleteConfirmation() As Boolean
            Get
                Return CType(Me("SongDeleteConfirmation"),Boolean)
            End Get
            Set
                Me("SongDeleteConfirmation") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property SpellCheckEnabled() As Boolean
            Get
                Return CType(Me("SpellCheckEnabled"),Boolean)
            End Get
            Set
                Me("SpellCheckEnabled") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Feed 1|2|True|False|0|False|True|False|False|False|False|Whole screen|-1")>  _
        Public Property Feed1Settings() As String
            Get
                Return CType(Me("Feed1Settings"),String)
            End Get
            Set
                Me("Feed1Settings") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Feed 2|3|True|False|0|False|True|False|False|False|False|Whole screen|-1")>  _
        Public Property Feed2Settings() As String
            Get
                Return CType(Me("Feed2Settings"),String)
            End Get
            Set
                Me("Feed2Settings") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Feed 3|4|True|False|0|False|True|False|False|False|False|Whole screen|-1")>  _
        Public Property Feed3Settings() As String
            Get
                Return CType(Me("Feed3Settings"),String)
            End Get
            Set
                Me("Feed3Settings") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Feed 4|5|True|False|0|False|True|False|False|False|False|Whole screen|-1")>  _
        Public Property Feed4Settings() As String
            Get
                Return CType(Me("Feed4Settings"),String)
            End Get
            Set
                Me("Feed4Settings") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Feed 5|6|True|False|0|False|True|False|False|False|False|Whole screen|-1")>  _
        Public Property Feed5Settings() As String
            Get
                Return CType(Me("Feed5Settings"),String)
            End Get
            Set
                Me("Feed5Settings") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("None")>  _
        Public Property BibleAltLangVersion() As String
            Get
                Return CType(Me("BibleAltLangVersion"),String)
            End Get
            Set
                Me("BibleAltLangVersion") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("WAV")>  _
        Public Property SoundRecorderFormat() As String
            Get
                Return CType(Me("SoundRecorderFormat"),String)
            End Get
            Set
                Me("SoundRecorderFormat") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property SoundRecorderStereo() As Boolean
            Get
                Return CType(Me("SoundRecorderStereo"),Boolean)
            End Get
            Set
                Me("SoundRecorderStereo") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("44100")>  _
        Public Property SoundRecorderWAVSamples() As Integer
            Get
                Return CType(Me("SoundRecorderWAVSamples"),Integer)
            End Get
            Set
                Me("SoundRecorderWAVSamples") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("16")>  _
        Public Property SoundRecorderWAVBits() As Integer
            Get
                Return CType(Me("SoundRecorderWAVBits"),Integer)
            End Get
            Set
                Me("SoundRecorderWAVBits") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("50")>  _
        Public Property SoundRecorderInputLevel() As Integer
            Get
                Return CType(Me("SoundRecorderInputLevel"),Integer)
            End Get
            Set
                Me("SoundRecorderInputLevel") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property SoundRecorderDeviceIndex() As Integer
            Get
                Return CType(Me("SoundRecorderDeviceIndex"),Integer)
            End Get
            Set
                Me("SoundRecorderDeviceIndex") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property SoundRecorderMP3BitRate() As Integer
            Get
                Return CType(Me("SoundRecorderMP3BitRate"),Integer)
            End Get
            Set
                Me("SoundRecorderMP3BitRate") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("None 30 Background FadeIn 30 False 0*None 30 Background FadeIn 30 False 0*None 30" & _ 
            " Background FadeIn 30 False 0*None 30 Background FadeIn 30 False 0*None 30 Back"& _ 
            "ground FadeIn 30 False 0")>  _
        Public Property DefaultTransitionsSongs() As String
            Get
                Return CType(Me("DefaultTransitionsSongs"),String)
            End Get
            Set
                Me("DefaultTransitionsSongs") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Random 15 Background Compliment 15 False 0*Random 15 Background Compliment 15 Fal"& _ 
            "se 0*Random 15 Background Compliment 15 False 0*Random 15 Background Compliment "& _ 
            "15 False 0*Random 15 Background Compliment 15 False 0")>  _
        Public Property AnnouncementTransitions() As String
            Get
                Return CType(Me("AnnouncementTransitions"),String)
            End Get
            Set
                Me("AnnouncementTransitions") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("ScrollHorizIn 25 Background ScrollHorizOut 25 False 0*ScrollHorizIn 25 Background S"& _ 
            "crollHorizOut 25 False 0*ScrollHorizIn 25 Background ScrollHorizOut 25 False 0*S"& _ 
            "crollHorizIn 25 Background ScrollHorizOut 25 False 0*ScrollHorizIn 25 Background"& _ 
            " ScrollHorizOut 25 False 0")>  _
        Public Property BibleTransitions() As String
            Get
                Return CType(Me("BibleTransitions"),String)
            End Get
            Set
                Me("BibleTransitions") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("None 10 Background FadeIn 10 False 0*None 10 Background FadeIn 10 False 0*None 10 B"& _ 
            "ackground FadeIn 10 False 0*None 10 Background FadeIn 10 False 0*None 10 Backgro"& _ 
            "und FadeIn 10 False 0")>  _
        Public Property FadeToBlackTransitions() As String
            Get
                Return CType(Me("FadeToBlackTransitions"),String)
            End Get
            Set
                Me("FadeToBlackTransitions") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("None 10 Background FadeIn 10 False 0*None 10 Background FadeIn 10 False 0*None 10 B"& _ 
            "ackground FadeIn 10 False 0*None 10 Background FadeIn 10 False 0*None 10 Backgro"& _ 
            "und FadeIn 10 False 0")>  _
        Public Property FadeToBackgroundTransitions() As String
            Get
                Return CType(Me("FadeToBackgroundTransitions"),String)
            End Get
            Set
                Me("FadeToBackgroundTransitions") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property CCLIImportFolder() As String
            Get
                Return CType(Me("CCLIImportFolder"),String)
            End Get
            Set
                Me("CCLIImportFolder") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property TextFileImportExportFolder() As String
            Get
                Return CType(Me("TextFileImportExportFolder"),String)
            End Get
            Set
                Me("TextFileImportExportFolder") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property SongExportFolder() As String
            Get
                Return CType(Me("SongExportFolder"),String)
            End Get
            Set
                Me("SongExportFolder") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Arial")>  _
        Public Property PrinterFontName() As String
            Get
                Return CType(Me("PrinterFontName"),String)
            End Get
            Set
                Me("PrinterFontName") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("12")>  _
        Public Property PrinterFontSize() As Integer
            Get
                Return CType(Me("PrinterFontSize"),Integer)
            End Get
            Set
                Me("PrinterFontSize") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property PrinterFontBold() As Boolean
            Get
                Return CType(Me("PrinterFontBold"),Boolean)
            End Get
            Set
                Me("PrinterFontBold") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property PrinterFontItalic() As Boolean
            Get
                Return CType(Me("PrinterFontItalic"),Boolean)
            End Get
            Set
                Me("PrinterFontItalic") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property PrinterFontUnderline() As Boolean
            Get
                Return CType(Me("PrinterFontUnderline"),Boolean)
            End Get
            Set
                Me("PrinterFontUnderline") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Single")>  _
        Public Property FormattedLineSpacing() As String
            Get
                Return CType(Me("FormattedLineSpacing"),String)
            End Get
            Set
                Me("FormattedLineSpacing") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("DefaultTemplateFolder\Announcement 1.prj")>  _
        Public Property DefaultProjectorDisplayTemplateAnnouncementsFeed1() As String
            Get
                Return CType(Me("DefaultProjectorDisplayTemplateAnnouncementsFeed1"),String)
            End Get
            Set
                Me("DefaultProjectorDisplayTemplateAnnouncementsFeed1") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("DefaultTemplateFolder\Announcement 1.prj")>  _
        Public Property DefaultProjectorDisplayTemplateAnnouncementsFeed2() As String
            Get
                Return CType(Me("DefaultProjectorDisplayTemplateAnnouncementsFeed2"),String)
            End Get
            Set
                Me("DefaultProjectorDisplayTemplateAnnouncementsFeed2") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("DefaultTemplateFolder\Announcement 1.prj")>  _
        Public Property DefaultProjectorDisplayTemplateAnnouncementsFeed3() As String
            Get
                Return CType(Me("DefaultProjectorDisplayTemplateAnnouncementsFeed3"),String)
            End Get
            Set
                Me("DefaultProjectorDisplayTemplateAnnouncementsFeed3") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("DefaultTemplateFolder\Announcement 1.prj")>  _
        Public Property DefaultProjectorDisplayTemplateAnnouncementsFeed4() As String
            Get
                Return CType(Me("DefaultProjectorDisplayTemplateAnnouncementsFeed4"),String)
            End Get
            Set
                Me("DefaultProjectorDisplayTemplateAnnouncementsFeed4") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("DefaultTemplateFolder\Announcement 1.prj")>  _
        Public Property DefaultProjectorDisplayTemplateAnnouncementsFeed5() As String
            Get
                Return CType(Me("DefaultProjectorDisplayTemplateAnnouncementsFeed5"),String)
            End Get
            Set
                Me("DefaultProjectorDisplayTemplateAnnouncementsFeed5") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property AutoBackupsEnabled() As Boolean
            Get
                Return CType(Me("AutoBackupsEnabled"),Boolean)
            End Get
            Set
                Me("AutoBackupsEnabled") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Weekly")>  _
        Public Property AutoBackupsDuration() As String
            Get
                Return CType(Me("AutoBackupsDuration"),String)
            End Get
            Set
                Me("AutoBackupsDuration") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("5")>  _
        Public Property AutoBackupFilesToKeep() As Integer
            Get
                Return CType(Me("AutoBackupFilesToKeep"),Integer)
            End Get
            Set
                Me("AutoBackupFilesToKeep") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Default")>  _
        Public Property AutoBackupFolder() As String
            Get
                Return CType(Me("AutoBackupFolder"),String)
            End Get
            Set
                Me("AutoBackupFolder") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property AutobackupIndex() As Integer
            Get
                Return CType(Me("AutobackupIndex"),Integer)
            End Get
            Set
                Me("AutobackupIndex") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property FeedIndexCode() As String
            Get
                Return CType(Me("FeedIndexCode"),String)
            End Get
            Set
                Me("FeedIndexCode") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property ShowPictureBorderColor() As Integer
            Get
                Return CType(Me("ShowPictureBorderColor"),Integer)
            End Get
            Set
                Me("ShowPictureBorderColor") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property ShowPicturesFolder() As String
            Get
                Return CType(Me("ShowPicturesFolder"),String)
            End Get
            Set
                Me("ShowPicturesFolder") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property PictureBrowserTop() As Integer
            Get
                Return CType(Me("PictureBrowserTop"),Integer)
            End Get
            Set
                Me("PictureBrowserTop") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property PictureBrowserLeft() As Integer
            Get
                Return CType(Me("PictureBrowserLeft"),Integer)
            End Get
            Set
                Me("PictureBrowserLeft") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("532")>  _
        Public Property PictureBrowserHeight() As String
            Get
                Return CType(Me("PictureBrowserHeight"),String)
            End Get
            Set
                Me("PictureBrowserHeight") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("793")>  _
        Public Property PictureBrowserWidth() As Integer
            Get
                Return CType(Me("PictureBrowserWidth"),Integer)
            End Get
            Set
                Me("PictureBrowserWidth") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ShowPictureStretchToFit() As Boolean
            Get
                Return CType(Me("ShowPictureStretchToFit"),Boolean)
            End Get
            Set
                Me("ShowPictureStretchToFit") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ShowPPTPictureStretchToFit() As Boolean
            Get
                Return CType(Me("ShowPPTPictureStretchToFit"),Boolean)
            End Get
            Set
                Me("ShowPPTPictureStretchToFit") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1024 X 768")>  _
        Public Property ShowPPTPictureResolution() As String
            Get
                Return CType(Me("ShowPPTPictureResolution"),String)
            End Get
            Set
                Me("ShowPPTPictureResolution") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("None 20 Background FadeIn 20 False 0*None 20 Background FadeIn 20 False 0*None 20 B"& _ 
            "ackground FadeIn 20 False 0*None 20 Background FadeIn 20 False 0*None 20 Backgro"& _ 
            "und FadeIn 20 False 0")>  _
        Public Property ShowPictureTransitions() As String
            Get
                Return CType(Me("ShowPictureTransitions"),String)
            End Get
            Set
                Me("ShowPictureTransitions") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("None 20 Background FadeIn 20 False 0*None 20 Background FadeIn 20 False 0*None 20 B"& _ 
            "ackground FadeIn 20 False 0*None 20 Background FadeIn 20 False 0*None 20 Backgro"& _ 
            "und FadeIn 20 False 0")>  _
        Public Property ShowPPTPictureTransitions() As String
            Get
                Return CType(Me("ShowPPTPictureTransitions"),String)
            End Get
            Set
                Me("ShowPPTPictureTransitions") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ToolTips() As Boolean
            Get
                Return CType(Me("ToolTips"),Boolean)
            End Get
            Set
                Me("ToolTips") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property VideoFolder() As String
            Get
                Return CType(Me("VideoFolder"),String)
            End Get
            Set
                Me("VideoFolder") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("20")>  _
        Public Property VideoPlayerVolume() As Integer
            Get
                Return CType(Me("VideoPlayerVolume"),Integer)
            End Get
            Set
                Me("VideoPlayerVolume") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Complex|Cross.jpg|*You"& _ 
            "r church name here*|Time To Worship 1.prj*Time To Worship 1.prj*Time To Worship "& _ 
            "1.prj*Time To Worship 1.prj*Time To Worship 1.prj|Framed|13711873|16777215|Top q"& _ 
            "uarter*25*100*0*0|5")>  _
        Public Property LogoSettings() As String
            Get
                Return CType(Me("LogoSettings"),String)
            End Get
            Set
                Me("LogoSettings") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("None 20 Background FadeIn 20 True 0*None 20 Background FadeIn 20 True 0*None 20 Bac"& _ 
            "kground FadeIn 20 True 0*None 20 Background FadeIn 20 True 0*None 20 Background "& _ 
            "FadeIn 20 True 0")>  _
        Public Property ShowLogoTransitions() As String
            Get
                Return CType(Me("ShowLogoTransitions"),String)
            End Get
            Set
                Me("ShowLogoTransitions") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Primary monitor feed|1|True|False|0|False|True|False|False|False|False|Whole screen"& _ 
            "")>  _
        Public Property Feed0Settings() As String
            Get
                Return CType(Me("Feed0Settings"),String)
            End Get
            Set
                Me("Feed0Settings") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property SimpleLogoFolder() As String
            Get
                Return CType(Me("SimpleLogoFolder"),String)
            End Get
            Set
                Me("SimpleLogoFolder") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property PowerPointFolder() As String
            Get
                Return CType(Me("PowerPointFolder"),String)
            End Get
            Set
                Me("PowerPointFolder") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property AutoIdentifyFeedsAtStartup() As Boolean
            Get
                Return CType(Me("AutoIdentifyFeedsAtStartup"),Boolean)
            End Get
            Set
                Me("AutoIdentifyFeedsAtStartup") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Banner")>  _
        Public Property MessageStyle() As String
            Get
                Return CType(Me("MessageStyle"),String)
            End Get
            Set
                Me("MessageStyle") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10")>  _
        Public Property MessageDuration() As Decimal
            Get
                Return CType(Me("MessageDuration"),Decimal)
            End Get
            Set
                Me("MessageDuration") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Tahoma")>  _
        Public Property MessageFontName() As String
            Get
                Return CType(Me("MessageFontName"),String)
            End Get
            Set
                Me("MessageFontName") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property MessageFontBold() As Boolean
            Get
                Return CType(Me("MessageFontBold"),Boolean)
            End Get
            Set
                Me("MessageFontBold") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("32")>  _
        Public Property MessageFontSize() As Integer
            Get
                Return CType(Me("MessageFontSize"),Integer)
            End Get
            Set
                Me("MessageFontSize") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property MessageFontUnderline() As Boolean
            Get
                Return CType(Me("MessageFontUnderline"),Boolean)
            End Get
            Set
                Me("MessageFontUnderline") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property MessageFontItalic() As Boolean
            Get
                Return CType(Me("MessageFontItalic"),Boolean)
            End Get
            Set
                Me("MessageFontItalic") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("12352573")>  _
        Public Property MessageBackColor() As Integer
            Get
                Return CType(Me("MessageBackColor"),Integer)
            End Get
            Set
                Me("MessageBackColor") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("16777215")>  _
        Public Property MessageTextColor() As Integer
            Get
                Return CType(Me("MessageTextColor"),Integer)
            End Get
            Set
                Me("MessageTextColor") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("UpperRight")>  _
        Public Property MessageBoxLocation() As String
            Get
                Return CType(Me("MessageBoxLocation"),String)
            End Get
            Set
                Me("MessageBoxLocation") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Top")>  _
        Public Property MessageBannerLocation() As String
            Get
                Return CType(Me("MessageBannerLocation"),String)
            End Get
            Set
                Me("MessageBannerLocation") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property MessageScroll() As Boolean
            Get
                Return CType(Me("MessageScroll"),Boolean)
            End Get
            Set
                Me("MessageScroll") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property MessageFlash() As Boolean
            Get
                Return CType(Me("MessageFlash"),Boolean)
            End Get
            Set
                Me("MessageFlash") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property PreviousMessages() As String
            Get
                Return CType(Me("PreviousMessages"),String)
            End Get
            Set
                Me("PreviousMessages") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property WirelessPresenterModeEnabledAtStartup() As Boolean
            Get
                Return CType(Me("WirelessPresenterModeEnabledAtStartup"),Boolean)
            End Get
            Set
                Me("WirelessPresenterModeEnabledAtStartup") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property WirelessPresenterBLogo() As Boolean
            Get
                Return CType(Me("WirelessPresenterBLogo"),Boolean)
            End Get
            Set
                Me("WirelessPresenterBLogo") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property WirelessPresenterShowInPrimaryMon() As Boolean
            Get
                Return CType(Me("WirelessPresenterShowInPrimaryMon"),Boolean)
            End Get
            Set
                Me("WirelessPresenterShowInPrimaryMon") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Feed 5")>  _
        Public Property PrimaryMonitorFeed() As String
            Get
                Return CType(Me("PrimaryMonitorFeed"),String)
            End Get
            Set
                Me("PrimaryMonitorFeed") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property WebYouTubeFullScreen() As Boolean
            Get
                Return CType(Me("WebYouTubeFullScreen"),Boolean)
            End Get
            Set
                Me("WebYouTubeFullScreen") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property WebHideScrollbar() As Boolean
            Get
                Return CType(Me("WebHideScrollbar"),Boolean)
            End Get
            Set
                Me("WebHideScrollbar") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property OOImpressFolder() As String
            Get
                Return CType(Me("OOImpressFolder"),String)
            End Get
            Set
                Me("OOImpressFolder") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property DVDStretch() As Boolean
            Get
                Return CType(Me("DVDStretch"),Boolean)
            End Get
            Set
                Me("DVDStretch") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property SongUsageTrackingEnabled() As Boolean
            Get
                Return CType(Me("SongUsageTrackingEnabled"),Boolean)
            End Get
            Set
                Me("SongUsageTrackingEnabled") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property CDDrive() As String
            Get
                Return CType(Me("CDDrive"),String)
            End Get
            Set
                Me("CDDrive") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property AudioFolder() As String
            Get
                Return CType(Me("AudioFolder"),String)
            End Get
            Set
                Me("AudioFolder") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("20")>  _
        Public Property AudioPlayerVolume() As Integer
            Get
                Return CType(Me("AudioPlayerVolume"),Integer)
            End Get
            Set
                Me("AudioPlayerVolume") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property SingleClickPreviewEnabled() As Boolean
            Get
                Return CType(Me("SingleClickPreviewEnabled"),Boolean)
            End Get
            Set
                Me("SingleClickPreviewEnabled") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property SongUsageTrackingMinimum() As Integer
            Get
                Return CType(Me("SongUsageTrackingMinimum"),Integer)
            End Get
            Set
                Me("SongUsageTrackingMinimum") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("5/18/2011")>  _
        Public Property SongUsageTrackingReportBeginDate() As String
            Get
                Return CType(Me("SongUsageTrackingReportBeginDate"),String)
            End Get
            Set
                Me("SongUsageTrackingReportBeginDate") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("5/18/2020")>  _
        Public Property SongUsageTrackingReportEndDate() As String
            Get
                Return CType(Me("SongUsageTrackingReportEndDate"),String)
            End Get
            Set
                Me("SongUsageTrackingReportEndDate") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property AlarmTime() As String
            Get
                Return CType(Me("AlarmTime"),String)
            End Get
            Set
                Me("AlarmTime") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property AlarmEnabled() As Boolean
            Get
                Return CType(Me("AlarmEnabled"),Boolean)
            End Get
            Set
                Me("AlarmEnabled") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Count-down, off-screen")>  _
        Public Property TimerType() As String
            Get
                Return CType(Me("TimerType"),String)
            End Get
            Set
                Me("TimerType") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property TimerBeep() As Boolean
            Get
                Return CType(Me("TimerBeep"),Boolean)
            End Get
            Set
                Me("TimerBeep") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10")>  _
        Public Property TimerIntervalMinutes() As Decimal
            Get
                Return CType(Me("TimerIntervalMinutes"),Decimal)
            End Get
            Set
                Me("TimerIntervalMinutes") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property TimerIntervalSeconds() As Decimal
            Get
                Return CType(Me("TimerIntervalSeconds"),Decimal)
            End Get
            Set
                Me("TimerIntervalSeconds") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property AlarmBeep() As Boolean
            Get
                Return CType(Me("AlarmBeep"),Boolean)
            End Get
            Set
                Me("AlarmBeep") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property FirstRun() As Boolean
            Get
                Return CType(Me("FirstRun"),Boolean)
            End Get
            Set
                Me("FirstRun") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("English")>  _
        Public Property SpellCheckPrimaryDict() As String
            Get
                Return CType(Me("SpellCheckPrimaryDict"),String)
            End Get
            Set
                Me("SpellCheckPrimaryDict") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Spanish")>  _
        Public Property SpellCheckAlternateDict() As String
            Get
                Return CType(Me("SpellCheckAlternateDict"),String)
            End Get
            Set
                Me("SpellCheckAlternateDict") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Default")>  _
        Public Property SongControllerFontSize() As String
            Get
                Return CType(Me("SongControllerFontSize"),String)
            End Get
            Set
                Me("SongControllerFontSize") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property PreviousSpontaneous() As String
            Get
                Return CType(Me("PreviousSpontaneous"),String)
            End Get
            Set
                Me("PreviousSpontaneous") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property SpellCheckAltLangEnabled() As Boolean
            Get
                Return CType(Me("SpellCheckAltLangEnabled"),Boolean)
            End Get
            Set
                Me("SpellCheckAltLangEnabled") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("DX7")>  _
        Public Property VideoRenderer() As String
            Get
                Return CType(Me("VideoRenderer"),String)
            End Get
            Set
                Me("VideoRenderer") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("50")>  _
        Public Property VideoCodecQuality() As Integer
            Get
                Return CType(Me("VideoCodecQuality"),Integer)
            End Get
            Set
                Me("VideoCodecQuality") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ShowSingleMonitorPrompt() As Boolean
            Get
                Return CType(Me("ShowSingleMonitorPrompt"),Boolean)
            End Get
            Set
                Me("ShowSingleMonitorPrompt") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("None 20 Background FadeIn 20 False 0*None 20 Background FadeIn 20 False 0*None 20 B"& _ 
            "ackground FadeIn 20 False 0*None 20 Background FadeIn 20 False 0*None 20 Backgro"& _ 
            "und FadeIn 20 False 0")>  _
        Public Property ShowWebTransitions() As String
            Get
                Return CType(Me("ShowWebTransitions"),String)
            End Get
            Set
                Me("ShowWebTransitions") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("None 20 Background FadeIn 20 False 0*None 20 Background FadeIn 20 False 0*None 20 B"& _ 
            "ackground FadeIn 20 False 0*None 20 Background FadeIn 20 False 0*None 20 Backgro"& _ 
            "und FadeIn 20 False 0")>  _
        Public Property ShowVideoTransitions() As String
            Get
                Return CType(Me("ShowVideoTransitions"),String)
            End Get
            Set
                Me("ShowVideoTransitions") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property SuitcaseIncludeBackgrounds() As Boolean
            Get
                Return CType(Me("SuitcaseIncludeBackgrounds"),Boolean)
            End Get
            Set
                Me("SuitcaseIncludeBackgrounds") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property SuitcasePath() As String
            Get
                Return CType(Me("SuitcasePath"),String)
            End Get
            Set
                Me("SuitcasePath") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property MacroRecordWindowTop() As Integer
            Get
                Return CType(Me("MacroRecordWindowTop"),Integer)
            End Get
            Set
                Me("MacroRecordWindowTop") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property MacroRecordWindowLeft() As Integer
            Get
                Return CType(Me("MacroRecordWindowLeft"),Integer)
            End Get
            Set
                Me("MacroRecordWindowLeft") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("75")>  _
        Public Property CDVolume() As Integer
            Get
                Return CType(Me("CDVolume"),Integer)
            End Get
            Set
                Me("CDVolume") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("75")>  _
        Public Property DVDVolume() As Integer
            Get
                Return CType(Me("DVDVolume"),Integer)
            End Get
            Set
                Me("DVDVolume") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property NetworkSlaveModeFormTop() As Integer
            Get
                Return CType(Me("NetworkSlaveModeFormTop"),Integer)
            End Get
            Set
                Me("NetworkSlaveModeFormTop") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property NetworkSlaveModeFormLeft() As Integer
            Get
                Return CType(Me("NetworkSlaveModeFormLeft"),Integer)
            End Get
            Set
                Me("NetworkSlaveModeFormLeft") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property NetworkRemoteSlaveFilename() As String
            Get
                Return CType(Me("NetworkRemoteSlaveFilename"),String)
            End Get
            Set
                Me("NetworkRemoteSlaveFilename") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property TransitionWhenSongChangesOnly() As Boolean
            Get
                Return CType(Me("TransitionWhenSongChangesOnly"),Boolean)
            End Get
            Set
                Me("TransitionWhenSongChangesOnly") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-1")>  _
        Public Property frmTutorialTop() As Integer
            Get
                Return CType(Me("frmTutorialTop"),Integer)
            End Get
            Set
                Me("frmTutorialTop") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-1")>  _
        Public Property frmTutorialLeft() As Integer
            Get
                Return CType(Me("frmTutorialLeft"),Integer)
            End Get
            Set
                Me("frmTutorialLeft") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("700")>  _
        Public Property frmTutorialWidth() As Integer
            Get
                Return CType(Me("frmTutorialWidth"),Integer)
            End Get
            Set
                Me("frmTutorialWidth") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("500")>  _
        Public Property frmTutorialHeight() As Integer
            Get
                Return CType(Me("frmTutorialHeight"),Integer)
            End Get
            Set
                Me("frmTutorialHeight") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ShowDVDMessage() As Boolean
            Get
                Return CType(Me("ShowDVDMessage"),Boolean)
            End Get
            Set
                Me("ShowDVDMessage") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property ColorSchemeChangeTo() As String
            Get
                Return CType(Me("ColorSchemeChangeTo"),String)
            End Get
            Set
                Me("ColorSchemeChangeTo") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property NeedToUpgradeSettings() As Boolean
            Get
                Return CType(Me("NeedToUpgradeSettings"),Boolean)
            End Get
            Set
                Me("NeedToUpgradeSettings") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ShowQuickStartGuideOnStartup() As Boolean
            Get
                Return CType(Me("ShowQuickStartGuideOnStartup"),Boolean)
            End Get
            Set
                Me("ShowQuickStartGuideOnStartup") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property SongLicense() As String
            Get
                Return CType(Me("SongLicense"),String)
            End Get
            Set
                Me("SongLicense") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-1")>  _
        Public Property frmHelpTop() As Integer
            Get
                Return CType(Me("frmHelpTop"),Integer)
            End Get
            Set
                Me("frmHelpTop") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-1")>  _
        Public Property frmHelpLeft() As Integer
            Get
                Return CType(Me("frmHelpLeft"),Integer)
            End Get
            Set
                Me("frmHelpLeft") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-1")>  _
        Public Property frmHelpHeight() As Integer
            Get
                Return CType(Me("frmHelpHeight"),Integer)
            End Get
            Set
                Me("frmHelpHeight") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-1")>  _
        Public Property frmHelpWidth() As String
            Get
                Return CType(Me("frmHelpWidth"),String)
            End Get
            Set
                Me("frmHelpWidth") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property SundayPlusImportFolder() As String
            Get
                Return CType(Me("SundayPlusImportFolder"),String)
            End Get
            Set
                Me("SundayPlusImportFolder") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property SongEditPreviewTempOff() As Boolean
            Get
                Return CType(Me("SongEditPreviewTempOff"),Boolean)
            End Get
            Set
                Me("SongEditPreviewTempOff") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property AlarmStopLooping() As Boolean
            Get
                Return CType(Me("AlarmStopLooping"),Boolean)
            End Get
            Set
                Me("AlarmStopLooping") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property TimerStopLooping() As Boolean
            Get
                Return CType(Me("TimerStopLooping"),Boolean)
            End Get
            Set
                Me("TimerStopLooping") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Do nothing")>  _
        Public Property TimerCurrentAction() As String
            Get
                Return CType(Me("TimerCurrentAction"),String)
            End Get
            Set
                Me("TimerCurrentAction") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Do nothing")>  _
        Public Property AlarmCurrentAction() As String
            Get
                Return CType(Me("AlarmCurrentAction"),String)
            End Get
            Set
                Me("AlarmCurrentAction") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True|False|False|False"& _ 
            "|False")>  _
        Public Property AlarmFeedCheckBoxes() As String
            Get
                Return CType(Me("AlarmFeedCheckBoxes"),String)
            End Get
            Set
                Me("AlarmFeedCheckBoxes") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True|False|False|False"& _ 
            "|False")>  _
        Public Property TimerFeedCheckBoxes() As String
            Get
                Return CType(Me("TimerFeedCheckBoxes"),String)
            End Get
            Set
                Me("TimerFeedCheckBoxes") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property AlarmActionVideoFilename() As String
            Get
                Return CType(Me("AlarmActionVideoFilename"),String)
            End Get
            Set
                Me("AlarmActionVideoFilename") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property TimerActionVideoFilename() As String
            Get
                Return CType(Me("TimerActionVideoFilename"),String)
            End Get
            Set
                Me("TimerActionVideoFilename") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property AlarmActionAudioFilename() As String
            Get
                Return CType(Me("AlarmActionAudioFilename"),String)
            End Get
            Set
                Me("AlarmActionAudioFilename") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property TimerActionAudioFilename() As String
            Get
                Return CType(Me("TimerActionAudioFilename"),String)
            End Get
            Set
                Me("TimerActionAudioFilename") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property AlarmActionMessage() As String
            Get
                Return CType(Me("AlarmActionMessage"),String)
            End Get
            Set
                Me("AlarmActionMessage") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property TimerActionMessage() As String
            Get
                Return CType(Me("TimerActionMessage"),String)
            End Get
            Set
                Me("TimerActionMessage") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property TimerActionPictureFilename() As String
            Get
                Return CType(Me("TimerActionPictureFilename"),String)
            End Get
            Set
                Me("TimerActionPictureFilename") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property AlarmActionPictureFilename() As String
            Get
                Return CType(Me("AlarmActionPictureFilename"),String)
            End Get
            Set
                Me("AlarmActionPictureFilename") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property BibleAutoReplaceJehovahYHVH() As Boolean
            Get
                Return CType(Me("BibleAutoReplaceJehovahYHVH"),Boolean)
            End Get
            Set
                Me("BibleAutoReplaceJehovahYHVH") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property BibleAutoReplaceJesusYeshua() As Boolean
            Get
                Return CType(Me("BibleAutoReplaceJesusYeshua"),Boolean)
            End Get
            Set
                Me("BibleAutoReplaceJesusYeshua") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property BibleAutoReplaceChristMashiach() As Boolean
            Get
                Return CType(Me("BibleAutoReplaceChristMashiach"),Boolean)
            End Get
            Set
                Me("BibleAutoReplaceChristMashiach") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property RememberCueListFolder() As Boolean
            Get
                Return CType(Me("RememberCueListFolder"),Boolean)
            End Get
            Set
                Me("RememberCueListFolder") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property CueListFolder() As String
            Get
                Return CType(Me("CueListFolder"),String)
            End Get
            Set
                Me("CueListFolder") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ShowLogoAtStartup() As Boolean
            Get
                Return CType(Me("ShowLogoAtStartup"),Boolean)
            End Get
            Set
                Me("ShowLogoAtStartup") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property HymnalNumberExactMatch() As Boolean
            Get
                Return CType(Me("HymnalNumberExactMatch"),Boolean)
            End Get
            Set
                Me("HymnalNumberExactMatch") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ReopenCueLists() As Boolean
            Get
                Return CType(Me("ReopenCueLists"),Boolean)
            End Get
            Set
                Me("ReopenCueLists") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property CueListsToReopen() As String
            Get
                Return CType(Me("CueListsToReopen"),String)
            End Get
            Set
                Me("CueListsToReopen") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ShowSongNotFoundPrompt() As Boolean
            Get
                Return CType(Me("ShowSongNotFoundPrompt"),Boolean)
            End Get
            Set
                Me("ShowSongNotFoundPrompt") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property PromptBeforeDeletePictureFromSlideshow() As Boolean
            Get
                Return CType(Me("PromptBeforeDeletePictureFromSlideshow"),Boolean)
            End Get
            Set
                Me("PromptBeforeDeletePictureFromSlideshow") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property MediaTabPageOrder() As String
            Get
                Return CType(Me("MediaTabPageOrder"),String)
            End Get
            Set
                Me("MediaTabPageOrder") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property VideoPlayerLiveDeviceIndex() As Short
            Get
                Return CType(Me("VideoPlayerLiveDeviceIndex"),Short)
            End Get
            Set
                Me("VideoPlayerLiveDeviceIndex") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property LaunchOtherProcesses() As String
            Get
                Return CType(Me("LaunchOtherProcesses"),String)
            End Get
            Set
                Me("LaunchOtherProcesses") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property CountdownVideosFolder() As String
            Get
                Return CType(Me("CountdownVideosFolder"),String)
            End Get
            Set
                Me("CountdownVideosFolder") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property VJToBibleToo() As Boolean
            Get
                Return CType(Me("VJToBibleToo"),Boolean)
            End Get
            Set
                Me("VJToBibleToo") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property VJTop() As Integer
            Get
                Return CType(Me("VJTop"),Integer)
            End Get
            Set
                Me("VJTop") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property VJLeft() As Integer
            Get
                Return CType(Me("VJLeft"),Integer)
            End Get
            Set
                Me("VJLeft") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("600")>  _
        Public Property VJWidth() As Integer
            Get
                Return CType(Me("VJWidth"),Integer)
            End Get
            Set
                Me("VJWidth") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("525")>  _
        Public Property VJHeight() As Integer
            Get
                Return CType(Me("VJHeight"),Integer)
            End Get
            Set
                Me("VJHeight") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("None 30 Background FadeIn 30 False 0")>  _
        Public Property VJTransition() As String
            Get
                Return CType(Me("VJTransition"),String)
            End Get
            Set
                Me("VJTransition") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property VJSyncSpeedSliders() As Boolean
            Get
                Return CType(Me("VJSyncSpeedSliders"),Boolean)
            End Get
            Set
                Me("VJSyncSpeedSliders") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property VJLeaveTransAlone() As Boolean
            Get
                Return CType(Me("VJLeaveTransAlone"),Boolean)
            End Get
            Set
                Me("VJLeaveTransAlone") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property frmDVDUnDockedTop() As Integer
            Get
                Return CType(Me("frmDVDUnDockedTop"),Integer)
            End Get
            Set
                Me("frmDVDUnDockedTop") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property frmDVDUndockedLeft() As Integer
            Get
                Return CType(Me("frmDVDUndockedLeft"),Integer)
            End Get
            Set
                Me("frmDVDUndockedLeft") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("250")>  _
        Public Property frmDVDUndockedHeight() As Integer
            Get
                Return CType(Me("frmDVDUndockedHeight"),Integer)
            End Get
            Set
                Me("frmDVDUndockedHeight") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("400")>  _
        Public Property frmDVDUndockedWidth() As String
            Get
                Return CType(Me("frmDVDUndockedWidth"),String)
            End Get
            Set
                Me("frmDVDUndockedWidth") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property frmDVDDocked() As Boolean
            Get
                Return CType(Me("frmDVDDocked"),Boolean)
            End Get
            Set
                Me("frmDVDDocked") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property VideoClipStretch() As Boolean
            Get
                Return CType(Me("VideoClipStretch"),Boolean)
            End Get
            Set
                Me("VideoClipStretch") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property BibleVersionsSourceSelectedIndex() As Integer
            Get
                Return CType(Me("BibleVersionsSourceSelectedIndex"),Integer)
            End Get
            Set
                Me("BibleVersionsSourceSelectedIndex") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property AltBibleVersionSourceIndex() As Integer
            Get
                Return CType(Me("AltBibleVersionSourceIndex"),Integer)
            End Get
            Set
                Me("AltBibleVersionSourceIndex") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("AutoDetect")>  _
        Public Property DVDMethod() As String
            Get
                Return CType(Me("DVDMethod"),String)
            End Get
            Set
                Me("DVDMethod") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property SelectedVLCPath() As String
            Get
                Return CType(Me("SelectedVLCPath"),String)
            End Get
            Set
                Me("SelectedVLCPath") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property DVDDrive() As String
            Get
                Return CType(Me("DVDDrive"),String)
            End Get
            Set
                Me("DVDDrive") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ShowBibleAPIShortMessage() As Boolean
            Get
                Return CType(Me("ShowBibleAPIShortMessage"),Boolean)
            End Get
            Set
                Me("ShowBibleAPIShortMessage") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property MessageTransparantBackground() As Boolean
            Get
                Return CType(Me("MessageTransparantBackground"),Boolean)
            End Get
            Set
                Me("MessageTransparantBackground") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ResetSettingsToDefault() As Boolean
            Get
                Return CType(Me("ResetSettingsToDefault"),Boolean)
            End Get
            Set
                Me("ResetSettingsToDefault") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property DemoLite() As Boolean
            Get
                Return CType(Me("DemoLite"),Boolean)
            End Get
            Set
                Me("DemoLite") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("200")>  _
        Public Property frmPicBrowseSplitterPos() As Integer
            Get
                Return CType(Me("frmPicBrowseSplitterPos"),Integer)
            End Get
            Set
                Me("frmPicBrowseSplitterPos") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("200")>  _
        Public Property frmPPTPicBrowseSplitterPos() As Integer
            Get
                Return CType(Me("frmPPTPicBrowseSplitterPos"),Integer)
            End Get
            Set
                Me("frmPPTPicBrowseSplitterPos") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property MIDIFolder() As String
            Get
                Return CType(Me("MIDIFolder"),String)
            End Get
            Set
                Me("MIDIFolder") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property MIDIDeviceIndex() As Integer
            Get
                Return CType(Me("MIDIDeviceIndex"),Integer)
            End Get
            Set
                Me("MIDIDeviceIndex") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property PPTDefaultFeedToTurnOff() As Short
            Get
                Return CType(Me("PPTDefaultFeedToTurnOff"),Short)
            End Get
            Set
                Me("PPTDefaultFeedToTurnOff") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Nothing")>  _
        Public Property OriginalWallPaper() As String
            Get
                Return CType(Me("OriginalWallPaper"),String)
            End Get
            Set
                Me("OriginalWallPaper") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property OpenSongBibles() As String
            Get
                Return CType(Me("OpenSongBibles"),String)
            End Get
            Set
                Me("OpenSongBibles") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property OpenSongBibleFolder() As String
            Get
                Return CType(Me("OpenSongBibleFolder"),String)
            End Get
            Set
                Me("OpenSongBibleFolder") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property OpenSongSongFolder() As String
            Get
                Return CType(Me("OpenSongSongFolder"),String)
            End Get
            Set
                Me("OpenSongSongFolder") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property FormattedCPUseAltLang() As Boolean
            Get
                Return CType(Me("FormattedCPUseAltLang"),Boolean)
            End Get
            Set
                Me("FormattedCPUseAltLang") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property FormattedCPIncludeKey() As Boolean
            Get
                Return CType(Me("FormattedCPIncludeKey"),Boolean)
            End Get
            Set
                Me("FormattedCPIncludeKey") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property FormattedCPIncludeHymnal() As Boolean
            Get
                Return CType(Me("FormattedCPIncludeHymnal"),Boolean)
            End Get
            Set
                Me("FormattedCPIncludeHymnal") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property FormattedCPIncludeChords() As Boolean
            Get
                Return CType(Me("FormattedCPIncludeChords"),Boolean)
            End Get
            Set
                Me("FormattedCPIncludeChords") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property PromptFixedWidthCopy() As Boolean
            Get
                Return CType(Me("PromptFixedWidthCopy"),Boolean)
            End Get
            Set
                Me("PromptFixedWidthCopy") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property SongControllerRemoveExtraSpacesSongs() As Boolean
            Get
                Return CType(Me("SongControllerRemoveExtraSpacesSongs"),Boolean)
            End Get
            Set
                Me("SongControllerRemoveExtraSpacesSongs") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-1")>  _
        Public Property SongEditWindowHeight() As Integer
            Get
                Return CType(Me("SongEditWindowHeight"),Integer)
            End Get
            Set
                Me("SongEditWindowHeight") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ShowTimerPrompt() As Boolean
            Get
                Return CType(Me("ShowTimerPrompt"),Boolean)
            End Get
            Set
                Me("ShowTimerPrompt") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property TimerOnScreen() As Boolean
            Get
                Return CType(Me("TimerOnScreen"),Boolean)
            End Get
            Set
                Me("TimerOnScreen") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Service will start in:")>  _
        Public Property TimerOnScreenMessage() As String
            Get
                Return CType(Me("TimerOnScreenMessage"),String)
            End Get
            Set
                Me("TimerOnScreenMessage") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True|False|False|False"& _ 
            "|False")>  _
        Public Property TimerOnScreenFeedCheckBoxes() As String
            Get
                Return CType(Me("TimerOnScreenFeedCheckBoxes"),String)
            End Get
            Set
                Me("TimerOnScreenFeedCheckBoxes") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("UpperLeft")>  _
        Public Property TimerOnScreenPos() As String
            Get
                Return CType(Me("TimerOnScreenPos"),String)
            End Get
            Set
                Me("TimerOnScreenPos") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property AutoStartCueListAutorun() As Boolean
            Get
                Return CType(Me("AutoStartCueListAutorun"),Boolean)
            End Get
            Set
                Me("AutoStartCueListAutorun") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property TimerOnScreenBackColor() As Integer
            Get
                Return CType(Me("TimerOnScreenBackColor"),Integer)
            End Get
            Set
                Me("TimerOnScreenBackColor") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("16777215")>  _
        Public Property TimerOnScreenTextColor() As Integer
            Get
                Return CType(Me("TimerOnScreenTextColor"),Integer)
            End Get
            Set
                Me("TimerOnScreenTextColor") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Medium")>  _
        Public Property TimerOnScreenSize() As String
            Get
                Return CType(Me("TimerOnScreenSize"),String)
            End Get
            Set
                Me("TimerOnScreenSize") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property RecentFiles() As String
            Get
                Return CType(Me("RecentFiles"),String)
            End Get
            Set
                Me("RecentFiles") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property BibleKeepVersesTogether() As Boolean
            Get
                Return CType(Me("BibleKeepVersesTogether"),Boolean)
            End Get
            Set
                Me("BibleKeepVersesTogether") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property OpenSongExportFolder() As String
            Get
                Return CType(Me("OpenSongExportFolder"),String)
            End Get
            Set
                Me("OpenSongExportFolder") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property OpenLyricsExportFolder() As String
            Get
                Return CType(Me("OpenLyricsExportFolder"),String)
            End Get
            Set
                Me("OpenLyricsExportFolder") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FormBackColor() As Global.System.Drawing.Color
            Get
                Return CType(Me("FormBackColor"),Global.System.Drawing.Color)
            End Get
            Set
                Me("FormBackColor") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property OpenLyricsSongFolder() As String
            Get
                Return CType(Me("OpenLyricsSongFolder"),String)
            End Get
            Set
                Me("OpenLyricsSongFolder") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property VideoClipAutoClearAllAtEnd() As Boolean
            Get
                Return CType(Me("VideoClipAutoClearAllAtEnd"),Boolean)
            End Get
            Set
                Me("VideoClipAutoClearAllAtEnd") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property BibleAllowEditOnSelect() As Boolean
            Get
                Return CType(Me("BibleAllowEditOnSelect"),Boolean)
            End Get
            Set
                Me("BibleAllowEditOnSelect") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property TurnOffFeedIfMonitorLost() As Boolean
            Get
                Return CType(Me("TurnOffFeedIfMonitorLost"),Boolean)
            End Get
            Set
                Me("TurnOffFeedIfMonitorLost") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property dintr() As String
            Get
                Return CType(Me("dintr"),String)
            End Get
            Set
                Me("dintr") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property aedt() As Short
            Get
                Return CType(Me("aedt"),Short)
            End Get
            Set
                Me("aedt") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property PPTOptions() As String
            Get
                Return CType(Me("PPTOptions"),String)
            End Get
            Set
                Me("PPTOptions") = value
            End Set
        End Property
    End Class
End Namespace

Namespace My
    
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Friend Module MySettingsProperty
        
        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")> _
        Friend ReadOnly Property Settings() As Global.ZenvoNia.My.MySettings
            Get
                Return Global.ZenvoNia.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
