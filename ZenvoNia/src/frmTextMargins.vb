''' <summary>
''' OK starts disabled and is enabled by any edit. Both buttons only close the modal form, so the caller
''' reads the margins (0 to 200) and Cancelled afterwards.
''' </summary>
Public Class frmTextMargins

    ''' <summary>
    ''' Backing field for Dirty; write it through the property so the OK button's Enabled state
    ''' stays in step with it.
    ''' </summary>
    Private InternalDirty As Boolean
    ''' <summary>
    ''' Only cmdCancel sets this to True, so closing by OK or by the title-bar close box leaves it
    ''' False.
    ''' </summary>
    Public Cancelled As Boolean = False

    Public Property Dirty() As Boolean
        Get
            Return InternalDirty
        End Get
        Set(ByVal Value As Boolean)
            InternalDirty = Value

            ' Setting Dirty back to False would disable OK again.
            cmdOK.Enabled = Value

        End Set
    End Property

    Private Sub frmTextMargins_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Icon = GetIcon("Tools")
        Me.BackColor = GetMediumColor()

    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click

        Me.Close()

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

        ' Starts as Yes so that a form with no edits cancels at once, without a prompt.
        Dim Confirm As MsgBoxResult = MsgBoxResult.Yes

        If Dirty Then

            ' Answering No leaves the form open and Cancelled unchanged.
            Confirm = MsgBox("Are you sure you want to discard the changes you've made?", MsgBoxStyle.YesNo, "Confirm cancel changes")

        End If

        If Confirm = MsgBoxResult.Yes Then

            Cancelled = True
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Catches typing into the box, which can come before NumericUpDown commits the typed text and
    ''' raises ValueChanged, so OK enables on the first keystroke.
    ''' </summary>
    Private Sub udTop_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles udTop.KeyPress

        Me.Dirty = True

    End Sub

    ''' <summary>
    ''' Any code that assigns Value, not just the user, also runs this and marks the form dirty.
    ''' </summary>
    Private Sub udTop_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles udTop.ValueChanged

        Me.Dirty = True


    End Sub

    Private Sub udBottom_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles udBottom.KeyPress

        Me.Dirty = True

    End Sub

    Private Sub udBottom_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles udBottom.ValueChanged
        Me.Dirty = True
    End Sub

    Private Sub udLeft_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles udLeft.KeyPress

        Me.Dirty = True

    End Sub

    Private Sub udLeft_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles udLeft.ValueChanged

        Me.Dirty = True

    End Sub

    Private Sub udRight_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles udRight.KeyPress

        Me.Dirty = True

    End Sub

    Private Sub udRight_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles udRight.ValueChanged

        Me.Dirty = True

    End Sub
End Class
