Option Compare Text
Imports System.Math
Imports ICSharpCode.SharpZipLib.Zip
Imports ICSharpCode.SharpZipLib.GZip
Imports Keyoti.RapidSpell
Imports System.ComponentModel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPRJEdit
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'publics these variables are used by other forms to set the state of this form.
    '    this helps to eliminate having to "write" to the registry all the time
    '    also helps for start position, when importing graphics, select from a library
    '    or Edit using data from library

    Friend DoingImport As Boolean = False
    ''' <summary>
    ''' With both flags False and ImportBackgroundIndex at 0, a freshly created form is in neither
    ''' import nor edit mode.
    ''' </summary>
    Friend DoingEdit As Boolean = False
    Friend ImportBackgroundIndex As Integer = 0
    ''' <summary>
    ''' Both start as empty strings rather than Nothing, so they can be compared without a null
    ''' check. Because the file uses Option Compare Text, any = or &lt;&gt; test between them
    ''' ignores letter case.
    ''' </summary>
    Friend BackGroundSelection As String = ""
    Friend PreviousBackGroundSelection As String = ""
    Private Dirty As Boolean = False
    ''' <summary>
    ''' Both step counters start at 0, the default for Integer fields, until something assigns them.
    ''' </summary>
    Private StepNumber As Integer
    Private MinimumStepNumber As Integer
    ''' <summary>
    ''' Filenames is Nothing until it is assigned, so reading an element or its Length before then
    ''' throws a NullReferenceException.
    ''' </summary>
    Friend Filenames() As String
    Friend CurrentPDTFilename As String = ""
    ''' <summary>
    ''' MyPDT is created along with the form, so it already exists when the constructor finishes.
    ''' Being Friend, other forms in the assembly can read it or replace it.
    ''' </summary>
    Friend MyPDT As New clsPDT
    Private SettingControls As Boolean = False

    ''' <summary>
    ''' InitializeComponent must run before any control field is used. Until then every WithEvents
    ''' field is Nothing, and each Handles clause only attaches once its field is assigned.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The debugger steps over this method by default instead of stopping in it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes sure the base Form is disposed even when disposing the component
        ' container throws. Without it, an exception there would skip the base cleanup of the
        ' window and its resources.
        Try
            ' components stays Nothing when the designer added no container-owned components, so
            ' it is checked first. When disposing is False the call comes from the finalizer, and
            ' other managed objects must not be touched then.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
