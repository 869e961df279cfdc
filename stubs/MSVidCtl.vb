' Stand-in for the Microsoft Video Control ActiveX (AxMSVidCtlLib / MSVidCtlLib): the DVD device
' used by the DVD form when VLC is not used. A device, not rebuilt: a plain Control whose DVD input
' keeps the title, time, position and rate it is given. It offers no features (closed captions)
' and plays nothing.
Imports System.ComponentModel

Namespace Global.MSVidCtlLib

    Public Enum DVDMenuIDConstants
        dvdMenu_Title
        dvdMenu_Root
    End Enum

    Public Interface IMSVidFeature
        ReadOnly Property ClassID As String
    End Interface

    Public Interface MSVidClosedCaptioning
        Inherits IMSVidFeature
    End Interface

    Public Interface MSVidFeatures
        Inherits IEnumerable
        Sub Add(ByVal Feature As IMSVidFeature)
    End Interface

    Public Class MSVidFeaturesClass
        Implements MSVidFeatures

        Private ReadOnly Items As New List(Of IMSVidFeature)

        Public Sub Add(ByVal Feature As IMSVidFeature) Implements MSVidFeatures.Add
            Items.Add(Feature)
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Items.GetEnumerator()
        End Function
    End Class

    Public Class MSVidWebDVDAdm
    End Class

    Public Interface IMSVidWebDVD
        ReadOnly Property CurrentTitle As Integer
        ReadOnly Property CurrentTime As String
        Property CurrentPosition As Integer
        Property Rate As Double
        Sub PlayAtTimeInTitle(ByVal Title As Integer, ByVal Time As String)
        Sub SelectUpperButton()
        Sub SelectLowerButton()
        Sub SelectRightButton()
        Sub SelectLeftButton()
        Sub ActivateButton()
        Sub ShowMenu(ByVal MenuID As DVDMenuIDConstants)
        Sub PlayNextChapter()
        Sub PlayPrevChapter()
    End Interface

    ''' <summary>The DVD input: keeps the title, time, position and rate it is given.</summary>
    Public Class MSVidWebDVD
        Implements IMSVidWebDVD

        Public ReadOnly Property DVDAdm As New MSVidWebDVDAdm
        ''' <summary>
        ''' CurrentTitle and CurrentTime only echo the last PlayAtTimeInTitle call and never
        ''' advance, while the real DVD input reports where playback is.
        ''' </summary>
        Public ReadOnly Property CurrentTitle As Integer Implements IMSVidWebDVD.CurrentTitle
        Public ReadOnly Property CurrentTime As String = "" Implements IMSVidWebDVD.CurrentTime
        Public Property CurrentPosition As Integer Implements IMSVidWebDVD.CurrentPosition
        Public Property Rate As Double = 1 Implements IMSVidWebDVD.Rate

        Public Sub PlayAtTimeInTitle(ByVal Title As Integer, ByVal Time As String) Implements IMSVidWebDVD.PlayAtTimeInTitle
            _CurrentTitle = Title
            _CurrentTime = Time
        End Sub

        ' Menus, buttons and chapters belong to a disc; there is none here.
        Public Sub SelectUpperButton() Implements IMSVidWebDVD.SelectUpperButton
        End Sub

        Public Sub SelectLowerButton() Implements IMSVidWebDVD.SelectLowerButton
        End Sub

        Public Sub SelectRightButton() Implements IMSVidWebDVD.SelectRightButton
        End Sub

        Public Sub SelectLeftButton() Implements IMSVidWebDVD.SelectLeftButton
        End Sub

        Public Sub ActivateButton() Implements IMSVidWebDVD.ActivateButton
        End Sub

        Public Sub ShowMenu(ByVal MenuID As DVDMenuIDConstants) Implements IMSVidWebDVD.ShowMenu
        End Sub

        Public Sub PlayNextChapter() Implements IMSVidWebDVD.PlayNextChapter
        End Sub

        Public Sub PlayPrevChapter() Implements IMSVidWebDVD.PlayPrevChapter
        End Sub
    End Class
End Namespace

Namespace Global.AxMSVidCtlLib

    Public Class _IMSVidCtlEvents_KeyPressEvent
        Public keyAscii As Short
    End Class

    Public Class _IMSVidCtlEvents_MouseUpEvent
    End Class

    Public Class AxMSVidCtl
        Inherits Control
        Implements ISupportInitialize

        Public Property OcxState As AxHost.State
        Public Property MaintainAspectRatio As Boolean
        Public Property ColorKey As Color
        ''' <summary>
        ''' FeaturesAvailable is always an empty collection in this stub, whereas the real control
        ''' lists the features the system offers, such as closed captioning.
        ''' </summary>
        Public ReadOnly Property FeaturesAvailable As MSVidCtlLib.MSVidFeatures = New MSVidCtlLib.MSVidFeaturesClass
        Public ReadOnly Property FeaturesActive As MSVidCtlLib.MSVidFeatures = New MSVidCtlLib.MSVidFeaturesClass
        ''' <summary>The input built for the view given: a DVD input for "DVD:".</summary>
        Public ReadOnly Property InputActive As MSVidCtlLib.MSVidWebDVD

        Private ViewName As String = ""

        Public Event KeyPressEvent(ByVal sender As Object, ByVal e As _IMSVidCtlEvents_KeyPressEvent)

        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            RaiseEvent KeyPressEvent(Me, New _IMSVidCtlEvents_KeyPressEvent With {.keyAscii = AscW(e.KeyChar)})
        End Sub

        Public Sub New()
            BackColor = Color.Black
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Public Sub View(ByVal Name As String)
            ViewName = Name
        End Sub

        Public Sub Build()
            ' A view not starting with "DVD:" builds no input here, so InputActive keeps its
            ' previous value (Nothing at first); the real control builds inputs for other views as
            ' well.
            If ViewName.StartsWith("DVD:", StringComparison.OrdinalIgnoreCase) Then _InputActive = New MSVidCtlLib.MSVidWebDVD
        End Sub

        ' Playback belongs to a disc; there is none here.
        Public Sub Run()
        End Sub

        Public Sub Pause()
        End Sub

        Public Sub [Stop]()
        End Sub
    End Class
End Namespace
