''' <summary>
''' Notice that a web API Bible passage came back short or empty. The caller sets the caption and
''' Label1 before showing it modally; OK closes it.
''' </summary>
Public Class frmBibleWebPassageShort

    Private Sub frmBibleWebPassageShort_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.BackColor = GetLightColor()
        Me.Icon = GetIcon("Bible")
        Label1.ForeColor = GetDarkDarkColor()
    End Sub

End Class
