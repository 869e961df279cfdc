Option Compare Text

''' <summary>
''' Contains a summary of the data folder, graphics folder and if the 
''' folders are relocated or not.
''' <para>Version: 1.0.0.</para>
''' <para>Date created: 07/02/2013</para>
''' <para>Date last updated: N/A</para>
''' <para>Date last verified working: N/A</para>
''' <para>Developer verified against: N/A</para>
''' </summary>
''' <remarks>
''' Used to contain a summary of the program's used folders. 
''' </remarks>
Public Class frmViewSharedLocations

    Private Sub frmViewSharedLocations_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = GetIcon("PridaTia")
        Me.BackColor = GetLightColor()

        gbDataFolder.BackColor = GetLightLightColor()
        gbGraphicsFolder.BackColor = GetLightLightColor()

        'Set the graphics folder info
        lblGraphicsFolderLocation.Text = GetGraphicsFolder(False)

        ' Option Compare Text makes this comparison ignore case, so two paths that differ only in
        ' letter case count as not relocated.
        If GetGraphicsFolder(False) <> GetGraphicsFolder(True) Then
            lblGraphicsFolderStatus.Text = "Graphics folder status: Relocated"
        Else
            lblGraphicsFolderStatus.Text = "Graphics folder status: NOT relocated"
        End If

        'Set the data folder info
        lblDataFolderLocation.Text = GetDataFolder(False)

        ' This follows the same rule as the graphics check: the folder is relocated only when the
        ' False and True results differ, ignoring case.
        If GetDataFolder(False) <> GetDataFolder(True) Then
            lblDataFolderStatus.Text = "Data folder status: Relocated"
        Else
            lblDataFolderStatus.Text = "Data folder status: NOT relocated"
        End If
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        ' Disposing frees the form and its controls, so this instance cannot be shown again.
        Me.Dispose()
    End Sub

    Private Sub cmdOpenDataFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOpenDataFolder.Click
        ' This opens the same path that the location label shows.
        Process.Start("explorer.exe", GetDataFolder(False))
    End Sub

    Private Sub cmdOpenGraphicsFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOpenGraphicsFolder.Click
        Process.Start("explorer.exe", GetGraphicsFolder(False))
    End Sub

End Class
