' Option Compare Text makes the string tests below, such as .Style = "Box" and the Select Case on
' .Location, case-insensitive. The form edits one on-screen message, either a banner or a box.
' SetControls fills the controls from a serialized message, and MessageFromSettings reads them
' back into a new clsMessage. The style radio handlers switch which location group and scroll
' option are shown and save the chosen style to My.Settings.
Option Compare Text

Public Class frmMessageSelect

    Private Sub frmMessageSelect_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = GetIcon("Message")
        Me.BackColor = GetLightColor()
        txtMessage.BackColor = GetLightLightColor()
    End Sub

    Friend Function MessageFromSettings() As clsMessage
        Dim m As New clsMessage
        With m

            ' Colors come from swatches on frmMain and are stored as OLE integers.
            .BackColor = ColorTranslator.ToOle(frmMain.picMessageBackColor.BackColor)
            .TextColor = ColorTranslator.ToOle(frmMain.picMessageTextColor.BackColor)

            .Text = txtMessage.Text
            ' If none of the location options is checked, Location keeps whatever value clsMessage
            ' starts with.
            If optMessageBanner.Checked = True Then
                .Style = "Banner"
                ' A banner is single-line, so any pasted line breaks are stripped from its text.
                .Text = Replace(.Text, vbNewLine, "", Compare:=CompareMethod.Text)
                If optMessageBannerBottom.Checked = True Then .Location = "Bottom"
                If optMessageBannerTop.Checked = True Then .Location = "Top"
                If optMessageBannerCenter.Checked = True Then .Location = "Center"
                .Scroll = chkMessageScroll.Checked
            Else
                .Style = "Box"
                .Text = txtMessage.Text
                If optMessageBoxLowerLeft.Checked = True Then .Location = "LowerLeft"
                If optMessageBoxLowerRight.Checked = True Then .Location = "LowerRight"
                If optMessageBoxUpperLeft.Checked = True Then .Location = "UpperLeft"
                If optMessageBoxUpperRight.Checked = True Then .Location = "UpperRight"
                .Scroll = False
            End If
            .Flash = chkMessageFlash.Checked
            .Duration = udMessageDuration.Value
        End With
        Return m
    End Function

    ''' <summary>
    ''' These are the text box heights applied when the handlers below switch between single-line
    ''' banner and multi-line box input.
    ''' </summary>
    Private MessageTextBoxSingleLineHeight As Integer = 20
    Private MessageTextBoxMultiLineHeight As Integer = 57

    Private Sub optMessageBox_CheckedChanged(sender As Object, e As EventArgs) Handles optMessageBox.CheckedChanged
        If optMessageBox.Checked = True Then
            gbMessageBanner.Text = "Box message:"
            txtMessage.Multiline = True
            txtMessage.Height = MessageTextBoxMultiLineHeight
            gbMessageBannerLocation.Visible = False
            gbMessageBoxLocation.Visible = True
            chkMessageScroll.Visible = False
            My.Settings.MessageStyle = "Box"
        End If
    End Sub

    Private Sub optMessageBanner_CheckedChanged(sender As Object, e As EventArgs) Handles optMessageBanner.CheckedChanged
        If optMessageBanner.Checked = True Then
            gbMessageBanner.Text = "Banner message:"
            txtMessage.Multiline = False
            txtMessage.Height = MessageTextBoxSingleLineHeight
            gbMessageBannerLocation.Visible = True
            gbMessageBoxLocation.Visible = False
            chkMessageScroll.Visible = True
            My.Settings.MessageStyle = "Banner"
        End If
    End Sub


    Private Sub txtMessage_TextChanged(sender As Object, e As EventArgs) Handles txtMessage.TextChanged
        ' Each edit is run through RemoveAllDelimiters, and OK stays disabled while the result is
        ' empty.
        txtMessage.Text = RemoveAllDelimiters(txtMessage.Text)
        cmdOK.Enabled = txtMessage.Text <> ""
    End Sub

    Friend Sub SetControls(PassedMessageString As String)
        Try
            Dim m As New clsMessage
            m.LoadFromString(PassedMessageString)
            With m
                ' Any style other than "Box", including an empty one, is treated as Banner.
                ' Checking the option raises its CheckedChanged handler only if it was not already
                ' checked, and that handler adjusts the layout and saves the style.
                If .Style = "Box" Then
                    optMessageBox.Checked = True
                Else
                    optMessageBanner.Checked = True
                End If

                ' An unrecognized location leaves the current location options unchanged.
                Select Case .Location
                    Case "Top" : optMessageBannerTop.Checked = True
                    Case "Bottom" : optMessageBannerBottom.Checked = True
                    Case "Center" : optMessageBannerCenter.Checked = True
                    Case "UpperLeft" : optMessageBoxUpperLeft.Checked = True
                    Case "UpperRight" : optMessageBoxUpperRight.Checked = True
                    Case "LowerLeft" : optMessageBoxLowerLeft.Checked = True
                    Case "LowerRight" : optMessageBoxLowerRight.Checked = True
                End Select

                chkMessageFlash.Checked = .Flash
                chkMessageScroll.Checked = .Scroll

                ' Assigning the text raises TextChanged, which cleans the text and sets whether OK
                ' is enabled.
                txtMessage.Text = .Text

                ' A duration above the control's maximum falls back to the saved default. Any
                ' exception raised while loading or assigning is swallowed, so the controls keep
                ' whatever had been set before it.
                If (.Duration > udMessageDuration.Maximum) Then .Duration = My.Settings.MessageDuration
                udMessageDuration.Value = .Duration
            End With
        Catch
        End Try
    End Sub
End Class
