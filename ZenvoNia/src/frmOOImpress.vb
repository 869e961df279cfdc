''' <summary>
''' Shows an Open Office Impress presentation now or adds it to the active cue list. The
''' presentation runs in Impress itself, started through the shell (OOImpressLaunch).
''' </summary>
Public Class frmOOImpress

    Friend Filename As String = ""
    ''' <summary>
    ''' Cue list position for Add to cue; -1 appends.
    ''' </summary>
    Friend CuePosition As Integer = -1

    Private Sub frmOOImpress_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.BackColor = GetLightColor()
        Me.Icon = GetIcon("OO")
        Label1.ForeColor = GetDarkDarkColor()
    End Sub

    Private Sub cmdShowNow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShowNow.Click
        Try
            OOImpressLaunch(Filename, chkAutoStart.Checked, Me)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox("The presentation could not be opened: " & ex.Message, MsgBoxStyle.Exclamation, "Impress launch error")
            Exit Sub
        End Try
        Me.Close()
    End Sub

    Private Sub cmdAddToCue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddToCue.Click
        Dim NewItem As New clsCueItem
        With NewItem
            .ItemType = "Impress"
            .ItemData = Filename
            .Title = NoPath(Filename)
            ' InPoint 1 marks auto-start, as the cue list reads it when the item is run.
            If chkAutoStart.Checked Then .InPoint = 1
        End With
        frmMain.CueControllers(frmMain.ActiveCueListIndex).AddCueItem(NewItem, CuePosition)
        frmMain.SetNotesToCurrentCueItem()
        MsgBox("Open Office Impress presentation: " & NoPath(Filename) & " added to cue list.")
        Me.Close()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

End Class
