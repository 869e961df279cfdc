' Searches the HTML help files for a typed phrase, ignoring case, and lists the matching pages so
' a double-click can open one in frmHelp. A search fills two lists in step: Names holds the text
' shown in the list view and Filenames holds the file at the same index. Double-click finds the
' clicked text in Names and uses that index into Filenames. Tutorial pages are found only when the
' tutorials box is checked, and each tutorial gets one entry however many of its pages match.
Option Compare Text
Option Strict On

Imports System.IO
Imports System.Collections.ObjectModel
Imports Microsoft.VisualBasic.FileIO.FileSystem

Public Class frmHelpSearch

    Dim HelpFolder As String = AppPath() & "Help\"
    ''' <summary>
    ''' Names and Filenames are always added to together, so equal indexes refer to the same result.
    ''' </summary>
    Dim Names As New List(Of String)
    Dim Filenames As New List(Of String)
    Private Sub frmHelpSearch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = GetIcon("Search")
        Me.BackColor = GetLightColor
        txtSearchPhrase.BackColor = GetLightLightColor
        lvwResults.BackColor = GetLightLightColor
    End Sub
    Private Sub txtSearchPhrase_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearchPhrase.TextChanged
        ' Searching is only possible once a phrase has been typed.
        cmdSearch.Enabled = Not (txtSearchPhrase.Text = "")
    End Sub
    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        Me.Cursor = Cursors.WaitCursor
        lvwResults.Items.Clear()
        Filenames.Clear()
        Names.Clear()
        Dim Results As ReadOnlyCollection(Of String)
        If chkSearchTutorials.Checked Then
            Results = GetFiles(HelpFolder, FileIO.SearchOption.SearchAllSubDirectories, {"*.html"})
        Else
            Results = GetFiles(HelpFolder, FileIO.SearchOption.SearchTopLevelOnly, {"*.html"})
        End If
        For Each ResultFile As String In Results
            ' Skips any file whose name contains "Content" in any case, and the page named New.
            If InStr(NoPath(ResultFile), "Content", vbTextCompare) = 0 AndAlso UCase(NoPath((NoExt(ResultFile)))) <> "NEW" Then
                Dim FileContents As New StreamReader(ResultFile)
                If InStr(FileContents.ReadToEnd, txtSearchPhrase.Text, vbTextCompare) <> 0 Then 'File contained the phrase
                    ' Pages directly in the help folder are topics; pages in subfolders belong to
                    ' tutorials.
                    If PathOnly(ResultFile) = HelpFolder Then  'Add to topics list if it lies in the help folder itself
                        Filenames.Add(ResultFile)
                        Names.Add("Topic: " & NoPath(NoExt((ResultFile))))
                    Else 'Otherwise add the standardized name of its tutorial unless it is already in the list
                        ' Tutorial pages share one entry by stripping trailing digits, so
                        ' Basics12.html and Basics3.html both give "Tutor: Basics". Only the first
                        ' matching file is kept.
                        If chkSearchTutorials.Checked AndAlso Not Names.Contains("Tutor: " & RemoveTrailingNumerics(NoPath((NoExt((ResultFile)))))) Then
                            Filenames.Add(ResultFile)
                            Names.Add("Tutor: " & RemoveTrailingNumerics(NoPath((NoExt((ResultFile))))))
                        End If
                    End If
                End If
                FileContents.Close()
                FileContents.Dispose()
            End If
        Next
        For Each Name As String In Names
            lvwResults.Items.Add(Name)
        Next
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Strips at most two trailing digit characters: "Intro05" gives "Intro", while "Step123" gives
    ''' "Step1".
    ''' </summary>
    Private Function RemoveTrailingNumerics(ByVal PassedString As String) As String
        RemoveTrailingNumerics = PassedString
        If IsNumeric(RemoveTrailingNumerics.ElementAt(RemoveTrailingNumerics.Length - 1)) Then _
                RemoveTrailingNumerics = RemoveTrailingNumerics.Remove(RemoveTrailingNumerics.Length - 1, 1)
        If IsNumeric(RemoveTrailingNumerics.ElementAt(RemoveTrailingNumerics.Length - 1)) Then _
                RemoveTrailingNumerics = RemoveTrailingNumerics.Remove(RemoveTrailingNumerics.Length - 1, 1)
    End Function
    Private Sub lvwResults_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvwResults.MouseDoubleClick
        ' The index lookup relies on Names and Filenames being in the same order.
        Dim Index As Integer = Names.IndexOf(lvwResults.SelectedItems(0).Text)
        If InStr(lvwResults.SelectedItems(0).Text, "Topic: ", vbTextCompare) <> 0 Then
            frmHelp.GototHelpPage(NoPath(Filenames(Index)))
        Else
            Dim TempString As String
            TempString = Filenames(Index)
            ' A tutorial always opens at its page numbered 1, whichever page matched. A match in
            ' Tut\Basics3.html opens Tut\Basics1.html, relative to the help folder.
            TempString = RemoveTrailingNumerics(NoExt(TempString)) & "1.html"
            TempString = TempString.Substring(HelpFolder.Length)
            frmHelp.GototHelpPage(TempString)
        End If
    End Sub
End Class
