' Shows an error dialog whose title, message and buttons depend on the error kind passed to
' Initialize, so Initialize must run before the form is shown. Initialize stores that kind in
' InitFor and sometimes HelpTopic, which the Help and action buttons later branch on. It also
' keeps the detail text in ErrorDetails until the details button copies it into the details panel.
' Option Compare Text makes these Select Case string matches case-insensitive, so "codec error"
' still takes the codec branch.
Option Compare Text
Public Class frmCustomMessageBox
    ''' <summary>
    ''' Stays "Contents" unless the codec case sets it, so for every other kind the Help button
    ''' takes its home-page branch.
    ''' </summary>
    Friend HelpTopic As String = "Contents"
    Friend ErrorDetails As String = "No error details avalable."
    Friend InitFor As String = ""
    ''' <summary>
    ''' Any kind other than "Codec error" gets the generic unexpected-error layout, and both
    ''' branches store PassedErrorDetails, so the default ErrorDetails text appears only if
    ''' Initialize is never called.
    ''' </summary>
    Friend Sub Initialize(ByVal PassedInitFor As String, ByVal PassedErrorDetails As String)
        ' Hidden up front; only the generic branch makes the link label visible again.
        lblErrorLink.Visible = False
        InitFor = PassedInitFor
        Select Case PassedInitFor
            Case "Codec error"
                HelpTopic = "codecpack"
                Me.Text = "Video codec error"
                lblMessage.Text = "A video codec error has occurred. To correct this problem we recommend installing the free Klite codec pack. CLick the 'Install codec pack' button below to download and install it now, or click the 'Help' button for more instructions."
                lblErrorLink.Text = "http://www.product-site.example/codecpackdownload"
                lblErrorLink.Visible = False
                cmdErrorDetails.Visible = True
                cmdErrorAction.Text = "Install codec pack..."
                cmdErrorAction.Visible = True
                ErrorDetails = PassedErrorDetails
            Case Else
                Me.Text = "Unexpected error"
                lblMessage.Text = "An unexpected error has occurred. Click the 'Error details' button for details, click the help button to access help topics, or click OK to continue. Also please consider contacting us for help by emailing us at: support@product-site.example."
                lblErrorLink.Visible = True
                lblErrorLink.Text = "support@product-site.example"
                cmdErrorDetails.Visible = True
                cmdErrorAction.Visible = False
                ErrorDetails = PassedErrorDetails
        End Select
    End Sub
    
    Private Sub frmCustomMessageBox_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Icon = GetIcon("Exclamation")
        Me.BackColor = GetLightColor()
    End Sub

    ''' <summary>
    ''' For codec errors this loads a specific tutorial page, then shows the help form if it is
    ''' hidden; otherwise it shows the form and clicks its Home button.
    ''' </summary>
    Private Sub cmdHelp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdHelp.Click
        Select Case HelpTopic
            Case "codecpack"
                frmHelp.GototHelpPage("Tutorials\CodecPack\CodecPack1.html")
                If frmHelp.Visible = False Then frmHelp.Show(Me)
            Case Else
                If frmHelp.Visible = False Then
                    frmHelp.Show(Me)
                End If
                frmHelp.cmdHome.PerformClick()
        End Select
    End Sub

    Private Sub cmdCopyToClipboard_Click(sender As System.Object, e As System.EventArgs) Handles cmdCopyToClipboard.Click
        Clipboard.SetText(txtErrorDetails.Text)
    End Sub

    ''' <summary>
    ''' Copies ErrorDetails on each click rather than at load, so the panel reflects the latest
    ''' Initialize call.
    ''' </summary>
    Private Sub cmdErrorDetails_Click(sender As System.Object, e As System.EventArgs) Handles cmdErrorDetails.Click
        txtErrorDetails.Text = ErrorDetails
        gbErrordetails.Visible = True
    End Sub

    Private Sub cmdOK_Click(sender As System.Object, e As System.EventArgs) Handles cmdOK.Click
        Me.Close()
    End Sub

    Private Sub cmdCloseDetails_Click(sender As System.Object, e As System.EventArgs) Handles cmdCloseDetails.Click
        gbErrordetails.Visible = False
    End Sub

    ''' <summary>
    ''' Only the codec kind has an action, which opens the download address through the shell; for
    ''' other kinds nothing happens, and Initialize hides this button for them.
    ''' </summary>
    Private Sub cmdErrorAction_Click(sender As System.Object, e As System.EventArgs) Handles cmdErrorAction.Click
        Select Case InitFor
            Case "Codec error"
                Dim ps As New ProcessStartInfo("http://www.product-site.example/codecpackdownload")
                System.Diagnostics.Process.Start(ps)
        End Select
    End Sub

    ''' <summary>
    ''' Same effect as cmdCloseDetails_Click, so either button closes the details panel.
    ''' </summary>
    Private Sub cmdCloseDetails2_Click(sender As System.Object, e As System.EventArgs) Handles cmdCloseDetails2.Click
        gbErrordetails.Visible = False
    End Sub
End Class
