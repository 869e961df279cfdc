' Provides a progress dialog that is centred over the form that opens it. It also sets the
' caption, message, bar maximum and theme colour. The Cancel button only sets the Cancelled flag;
' it neither closes the form nor stops any work, so the caller has to read the flag.
Imports System.Windows.Forms

Public Class frmProgress

    ''' <summary>
    ''' This is set to True only by the Cancel button and is never reset here, so a reused instance
    ''' keeps reporting cancellation.
    ''' </summary>
    Friend Cancelled As Boolean = False

    Friend Sub Initialize(ByVal PassedWaitMessage As String, _
                          ByVal PassedFormCaption As String, _
                          ByVal DoingMessageVisible As Boolean, _
                          ByVal PassedMaxProgress As Integer, _
                          ByVal PassedCallingForm As Form)


        ' The dialog is offset by half the difference in height and width so that it sits over the
        ' caller's centre. The Double results of / are rounded when assigned to Top and Left.
        Me.Top = PassedCallingForm.Top + ((PassedCallingForm.Height / 2) - (Me.Height / 2))
        Me.Left = PassedCallingForm.Left + ((PassedCallingForm.Width) / 2 - (Me.Width / 2))
        lblWaitMessage.Text = PassedWaitMessage
        Me.Text = PassedFormCaption
        ProgressBar1.Maximum = PassedMaxProgress
        lblWaitMessage.Left = (Me.ClientSize.Width / 2) - (lblWaitMessage.Width / 2) 'foreced to halves, else weird alignment


        lblDoing.Visible = DoingMessageVisible
        Me.BackColor = GetMediumColor()
    End Sub

    Friend Sub VertCenterWaitLabel()
        ' This centres the label using the form's outer Height, which includes the caption and
        ' border. Horizontal centring in Initialize uses ClientSize instead.
        lblWaitMessage.Top = (Me.Height / 2) - (lblWaitMessage.Height / 2) 'foreced to halves, else weird alignment
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As System.EventArgs) Handles cmdCancel.Click
        Cancelled = True
    End Sub

End Class
