' Shows a dialog listing the PC's optical drives and pre-selects the drive stored in settings.
' ForDVD should be set before the form loads, because the Load handler calls Init, which uses it
' to filter the list and choose which setting to match. In CD mode, OK writes the chosen letter to
' My.Settings.CDDrive. In DVD mode, OK only sets SelectedDrive, which the caller reads together
' with Cancelled after the form closes. Option Compare Text makes the string comparisons below
' ignore case.
Option Compare Text
Option Explicit On

Imports System.Runtime.InteropServices

Public Class frmCDSelectDrive
    ''' <summary>
    ''' Holds a lower-case root such as "d:\" after OK in DVD mode, and stays empty otherwise.
    ''' </summary>
    Friend SelectedDrive As String = ""
    Friend Cancelled As Boolean = False
    Private InternalForDVD As Boolean


    ''' <summary>
    ''' These are the GetDriveType result codes; codes 0 and 1 are handled as literals in
    ''' GetDriveDescription.
    ''' </summary>
    Private Const DRIVE_REMOVABLE As Integer = 2
    Private Const DRIVE_FIXED As Integer = 3
    Private Const DRIVE_REMOTE As Integer = 4
    Private Const DRIVE_CDROM As Integer = 5
    Private Const DRIVE_RAMDISK As Integer = 6
    Public Property ForDVD() As Boolean
        Get
            Return InternalForDVD
        End Get
        Set(ByVal value As Boolean)
            InternalForDVD = value
            ' The setter also retitles the form, so both texts always match the mode.
            If value Then
                Me.Text = "Select drive for DVD playback"
                Me.Label1.Text = "Available DVD drives:"
            Else
                Me.Text = "Select drive for CD playback"
                Me.Label1.Text = "Available CD drives:"
            End If
        End Set
    End Property

    Private Sub cdCDSelectDrive_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Init()
    End Sub

    Friend Sub Init()
        Dim lLBound As Long
        Dim lUBound As Long
        Dim l As Long
        Dim m As Integer
        Dim strDescription As String
        Dim lngIndex As Integer
        Dim strDriveString As String
        Dim strDrives() As String

        ' Resetting here keeps a reused form from reporting the previous run's result.
        Me.Cancelled = False
        Me.SelectedDrive = ""
        Me.BackColor = GetLightColor()
        Me.lstDrives.BackColor = GetLightLightColor()
        Me.Icon = GetIcon("CD")

        Me.lstDrives.Items.Clear()

        'get the drives on the PC and add them to the listbox
        strDriveString = GetDriveString()
        ' The drive string holds null-separated roots, e.g. "C:\" nul "D:\" nul nul, which becomes
        ' "C:\ D:\  ". Trim then split gives "C:\" and "D:\".
        strDriveString = Replace(strDriveString, ChrW(0), " ")
        strDrives = Split(Trim(strDriveString), " ")
        lLBound = LBound(strDrives)
        lUBound = UBound(strDrives)

        For l = lLBound To lUBound
            strDescription = GetDriveDescription(strDrives(l))
            If Me.ForDVD Then
                ' Optical drives are described as "Optical drive (CD or DVD)", which contains both
                ' "CD" and "DVD". No other description contains either word, so both modes list
                ' the same optical drives.
                If InStr(1, UCase(strDescription), "DVD") > 0 Then
                    lstDrives.Items.Add(strDrives(l) & "  " & strDescription)
                End If
            Else
                If InStr(1, UCase(strDescription), "CD") > 0 Then
                    lstDrives.Items.Add(strDrives(l) & "  " & strDescription)
                End If
            End If
        Next

        If Me.ForDVD Then
            'set the listbox
            If My.Settings.DVDDrive = "" Then
                lstDrives.SelectedItems.Clear()
            Else
                For m = 0 To lstDrives.Items.Count - 1
                    ' DVD entries are matched on the first three characters, e.g. "d:\", the same
                    ' form that OK stores in SelectedDrive.
                    If LCase(lstDrives.Items(m).ToString.Substring(0, 3)) = My.Settings.DVDDrive Then
                        Try
                            lstDrives.SelectedIndex = m
                        Catch
                            'sometimes an invalid setting can mess this up
                        End Try
                    End If
                Next m
            End If
        Else
            'set the listbox
            If My.Settings.CDDrive = "" Then
                lstDrives.SelectedItems.Clear()
            Else
                For m = 0 To lstDrives.Items.Count - 1
                    ' The CD setting holds only the drive letter, so just the first character is
                    ' compared.
                    If LCase(lstDrives.Items(m).ToString.Substring(0, 1)) = My.Settings.CDDrive Then
                        Try
                            lstDrives.SelectedIndex = m
                        Catch
                            'sometimes an invalid setting can mess this up
                        End Try
                    End If
                Next
            End If
        End If
    End Sub
    Private Function GetDriveString() As String
        Dim strDriveStringBuffer As String = ""

        Try
            Dim strDriveList As String
            ' The buffer is 105 characters. The call's result is kept only when
            ' GetLogicalDriveStrings returns nonzero, and any exception leaves an empty string.
            strDriveList = Space(105)
            If GetLogicalDriveStrings(Len(strDriveList), strDriveList) Then
                strDriveStringBuffer = Trim(strDriveList)
            End If
        Catch
            'bummer
        End Try


        Return strDriveStringBuffer
    End Function
    Private Function GetDriveDescription(ByVal RootPathName As String) As String
        Dim drivetype As String
        Select Case GetDriveType(RootPathName)
            Case 0 : drivetype = "The drive type cannot be determined"
            Case 1 : drivetype = "The root directory does not exist"
            Case DRIVE_REMOVABLE
                ' Removable drives lettered a or b (in either case, because of Option Compare
                ' Text) are labelled floppies.
                Select Case RootPathName.Substring(0, 1)
                    Case "a", "b"
                        drivetype = "Floppy drive"
                    Case Else
                        drivetype = "Removable drive"
                End Select
            Case DRIVE_FIXED : drivetype = "Hard drive; can not be removed"
            Case DRIVE_REMOTE : drivetype = "Remote (network) drive"
            Case DRIVE_CDROM : drivetype = "Optical drive (CD or DVD)"
            Case DRIVE_RAMDISK : drivetype = "RAM disk"
            Case Else : drivetype = "???"
        End Select
        Return drivetype
    End Function

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Cancelled lets the caller tell a Cancel apart from OK. OK with nothing selected closes
        ' with Cancelled False and SelectedDrive empty.
        Me.Cancelled = True
        Me.Close()
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        If lstDrives.SelectedItems.Count > 0 Then
            If Not ForDVD Then
                ' The restart notice appears only when the chosen letter differs from the stored
                ' one.
                If My.Settings.CDDrive <> LCase(lstDrives.Text.Substring(0, 1)) Then
                    MsgBox("You will need to close and restart PridaTia for the change to take effect.", MsgBoxStyle.Information, "Restart required")
                End If
                My.Settings.CDDrive = LCase(lstDrives.Text.Substring(0, 1))
            Else
                Me.SelectedDrive = LCase(lstDrives.Text.Substring(0, 1)) & ":\"
            End If
        End If
        Me.Close()
    End Sub
End Class
