Public Class frmSplash

    ''' <summary>
    ''' The designer sets a 3000 ms interval, so the first tick disposes the splash.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Me.Dispose()
    End Sub

    Private Sub frmSplash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Log.WriteEntry(Me.Name & " Load event entry")

        ' The end year comes from the clock and replaces the designer text.
        lblCopyright.Text = "Copyright 2010 - " & Today.Year.ToString
        If LightEdition = True Then
            lblTitle.Text = "Lite Edition"
        Else
            lblTitle.Text = "Power Edition"
        End If

        Log.WriteEntry(Me.Name & " Load event exit")
    End Sub
End Class
