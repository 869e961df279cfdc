Option Compare Text
Option Explicit On
Option Strict On

Imports System.IO

Partial Module modPublicFunctionsAndSubs

	''' <summary>
	''' VJ mode: allow the application to change the live video on an external application
	''' </summary>


	'Key presses to simulate

	''' <summary>
	''' Import a Word file (Rich text document, AKA Sunday Plus document) into BibleSlide format for easy editing, and returns the formatted document.
	''' PassedFilename may be a full or partial path, but may not exceed 259 characters in total name length
	''' </summary>
	Friend Function SundayPlusImportFromFile(ByVal PassedFilename As String, Optional ByVal ImportMethod As Int32 = 1) As String
		Dim ReturnString As String = ""

		Dim ctr As Integer
		Dim TempString As String = NoPath(NoExt(PassedFilename))
		Dim SingleLineOfText As String
		Dim SongAuthor As String = ""
		Dim CopyrightInfo As String = ""
		Dim PublisherInfo As String = ""

		Dim Versemax As Integer
		' Slot 0 collects lyric lines seen before any heading. Slots 1 to 30 hold verses indexed
		' directly by VerseCount, so a file may have at most 30 verse headings.
		Dim VerseArray(30) As String
		Dim ChorusMax As Integer
		' Choruses are indexed from 1 by ChorusCount, so a file may have at most 15 chorus
		' headings.
		Dim ChorusArray(15) As String
		Dim BridgeMax As Integer
		' Bridge and MISC headings share these slots, with at most 15 between them.
		Dim BridgeArray(15) As String
		Dim OpenDoc As StreamReader
		Dim FreeFileNum As Integer
		Dim SaveDoc As StreamWriter
		Dim FileInfo As String

		' The whole source is read into memory so the ^ replacement is applied before any parsing.
		' Every later pass reads only the temp copy.
		OpenDoc = New StreamReader(PassedFilename)
		FileInfo = OpenDoc.ReadToEnd
		OpenDoc.Close()
		FreeFileNum = FreeFile()
		FileInfo = Replace(FileInfo, "^", "'")

		' The temp name is fixed, so any copy left by an earlier import is removed before the new
		' text is written.
		If FileIO.FileSystem.FileExists(GetTempFolder() + "TempCCLI.txt") Then FileIO.FileSystem.DeleteFile(GetTempFolder() + "TempCCLI.txt")
		SaveDoc = New StreamWriter(GetTempFolder() + "TempCCLI.txt")
		SaveDoc.Write(FileInfo)
		SaveDoc.Dispose()

		OpenDoc = New StreamReader(GetTempFolder() + "TempCCLI.txt")

		' Any exception while reading a tag is caught and ignored, so that tag's value simply
		' stays empty.
		Try
			SingleLineOfText = OpenDoc.ReadLine
			Do Until InStr(1, UCase(SingleLineOfText), "#TITLE:", CompareMethod.Text) <> 0 Or OpenDoc.EndOfStream
				SingleLineOfText = OpenDoc.ReadLine
			Loop

			OpenDoc.Close()
			OpenDoc = New StreamReader(GetTempFolder() + "TempCCLI.txt")

			SingleLineOfText = OpenDoc.ReadLine
			' The loop stops at the first line that contains the tag, or at the last line. If the
			' tag never appears, the line holds the last line of the file, so the InStr test below
			' is what confirms a match.
			Do Until InStr(1, UCase(SingleLineOfText), "#AUTHOR:", CompareMethod.Text) <> 0 Or OpenDoc.EndOfStream
				SingleLineOfText = OpenDoc.ReadLine
			Loop

			If InStr(1, UCase(SingleLineOfText), "#AUTHOR:", CompareMethod.Text) <> 0 Then
				' Versemax is reused here as the tag's position, and 8 is the length of
				' "#AUTHOR:". For #AUTHOR:"Abc", the tag is at 1, the opening quote is at 9 and
				' the closing quote is at 13, so Mid(line, 10, 3) gives Abc.
				Versemax = InStr(1, UCase(SingleLineOfText), "#AUTHOR:", CompareMethod.Text)
				If Mid(SingleLineOfText, Versemax + 8, 1) = """" And Mid(SingleLineOfText, Versemax + 9, 1) <> """" Then
					ChorusMax = InStr(Versemax + 9, SingleLineOfText, """", CompareMethod.Text)
					If ChorusMax = 0 Then
						ChorusMax = Len(SingleLineOfText)
					End If
					If ChorusMax > Versemax Then
						SongAuthor = Mid(SingleLineOfText, Versemax + 9, ChorusMax - (Versemax + 9))
					End If
				ElseIf Mid(SingleLineOfText, Versemax + 9, 1) = """" And Mid(SingleLineOfText, Versemax + 10, 1) <> """" Then
					ChorusMax = InStr(Versemax + 10, SingleLineOfText, """", CompareMethod.Text)
					If ChorusMax = 0 Then
						ChorusMax = Len(SingleLineOfText)
					End If
					If ChorusMax > Versemax + 10 Then
						SongAuthor = Mid(SingleLineOfText, Versemax + 10, ChorusMax - (Versemax + 10))
					End If
				End If

			End If

		Catch
		End Try

		OpenDoc.Close()
		OpenDoc = New StreamReader(GetTempFolder() + "TempCCLI.txt")


		Try
			'get any copyright info available.
			SingleLineOfText = OpenDoc.ReadLine()
			Do Until InStr(1, UCase(SingleLineOfText), "#COPYRIGHT:", CompareMethod.Text) <> 0 Or OpenDoc.EndOfStream
				SingleLineOfText = OpenDoc.ReadLine
			Loop

			If InStr(1, UCase(SingleLineOfText), "#COPYRIGHT:", CompareMethod.Text) <> 0 Then
				Versemax = InStr(1, UCase(SingleLineOfText), "#COPYRIGHT:", CompareMethod.Text)
				If Mid(SingleLineOfText, Versemax + 11, 1) = """" And Mid(SingleLineOfText, Versemax + 12, 1) <> """" Then
					ChorusMax = InStr(Versemax + 12, SingleLineOfText, """", CompareMethod.Text)
					If ChorusMax = 0 Then
						ChorusMax = Len(SingleLineOfText)
					End If
					If ChorusMax > Versemax + 12 Then
						CopyrightInfo = Mid(SingleLineOfText, Versemax + 12, ChorusMax - (Versemax + 12))
					End If
				ElseIf Mid(SingleLineOfText, Versemax + 12, 1) = """" And Mid(SingleLineOfText, Versemax + 13, 1) <> """" AndAlso (Not (Mid(SingleLineOfText, Versemax + 11, 1) = """" And Mid(SingleLineOfText, Versemax + 12, 1) = """") And Not (Mid(SingleLineOfText, Versemax + 12, 1) = """" And Mid(SingleLineOfText, Versemax + 13, 1) = """")) Then
					ChorusMax = InStr(Versemax + 13, SingleLineOfText, """", CompareMethod.Text)
					If ChorusMax = 0 Then
						ChorusMax = Len(SingleLineOfText)
					End If
					If ChorusMax > Versemax + 13 Then
						CopyrightInfo = Mid(SingleLineOfText, Versemax + 13, ChorusMax - (Versemax + 13))
					End If
				End If

			End If
		Catch
		End Try

		If InStr(UCase(CopyrightInfo), "PUBLIC DOMAIN") > 0 Then CopyrightInfo = "Public domain"

		OpenDoc.Close()
		OpenDoc = New StreamReader(GetTempFolder() + "TempCCLI.txt")

		Try
			SingleLineOfText = OpenDoc.ReadLine()
			Do Until InStr(1, UCase(SingleLineOfText), "#PUBLISHER:", CompareMethod.Text) <> 0 Or OpenDoc.EndOfStream
				SingleLineOfText = OpenDoc.ReadLine
			Loop

			If InStr(1, UCase(SingleLineOfText), "#PUBLISHER:", CompareMethod.Text) <> 0 Then
				Versemax = InStr(1, UCase(SingleLineOfText), "#PUBLISHER:", CompareMethod.Text)
				If Mid(SingleLineOfText, Versemax + 11, 1) = """" And Mid(SingleLineOfText, Versemax + 12, 1) <> """" Then
					ChorusMax = InStr(Versemax + 12, SingleLineOfText, """", CompareMethod.Text)
					If ChorusMax = 0 Then
						ChorusMax = Len(SingleLineOfText)
					End If
					If ChorusMax > Versemax + 12 Then
						PublisherInfo = Mid(SingleLineOfText, Versemax + 12, ChorusMax - (Versemax + 12))
					End If
				ElseIf Mid(SingleLineOfText, Versemax + 12, 1) = """" And Mid(SingleLineOfText, Versemax + 13, 1) <> """" Then
					ChorusMax = InStr(Versemax + 13, SingleLineOfText, """", CompareMethod.Text)
					If ChorusMax = 0 Then
						ChorusMax = Len(SingleLineOfText)
					End If
					If ChorusMax > Versemax + 13 Then
						PublisherInfo = Mid(SingleLineOfText, Versemax + 13, ChorusMax - (Versemax + 13))
					End If
				End If

			End If

		Catch
		End Try
		OpenDoc.Close()

		' Starting as "Verse" lets lyric lines before the first heading fall into VerseArray(0).
		Dim CurrentPart As String = "Verse"
		Dim VerseCount As Integer = 0
		Dim ChorusCount As Integer = 0
		Dim BridgeCount As Integer = 0


		'Input VERSES
		OpenDoc = New StreamReader(GetTempFolder() + "TempCCLI.txt")
		Try
		SingleLineOfText = OpenDoc.ReadLine()
		Do Until SingleLineOfText Is Nothing
			' A line containing VERSE, "VS. (with its leading quote), CHORUS, BRIDGE or MISC
			' counts as a heading, and this test runs before the lyric test. In this pass only
			' verse headings turn collection on; any other heading sets CurrentPart to "" so its
			' lines are skipped.
			If InStr(1, UCase(SingleLineOfText), "VERSE", CompareMethod.Text) > 0 Or InStr(1, UCase(SingleLineOfText), Chr(34) + "VS.", CompareMethod.Text) > 0 Or InStr(1, UCase(SingleLineOfText), "CHORUS", CompareMethod.Text) > 0 Or InStr(1, UCase(SingleLineOfText), "BRIDGE", CompareMethod.Text) > 0 Or InStr(1, UCase(SingleLineOfText), "MISC", CompareMethod.Text) > 0 Then
				If InStr(1, UCase(SingleLineOfText), "VERSE", CompareMethod.Text) > 0 Or InStr(1, UCase(SingleLineOfText), Chr(34) + "VS.", CompareMethod.Text) > 0 Then
					CurrentPart = "Verse"
					VerseCount += 1
				Else
					CurrentPart = ""
				End If
			ElseIf CurrentPart = "Verse" Then
				' Kept lines have their tags stripped and are trimmed. They are appended with CRLF
				' between them, and lines left empty are dropped.
				If IsSundayPlusLyricLine(SingleLineOfText) Then
					SingleLineOfText = RemoveTagsFromSundayPlusLine(SingleLineOfText)
					If SingleLineOfText <> "" Then
						If VerseArray(VerseCount) <> "" Then VerseArray(VerseCount) += vbCrLf
						VerseArray(VerseCount) += Trim(SingleLineOfText)
					End If

				End If
			End If
			SingleLineOfText = OpenDoc.ReadLine()
		Loop
		Finally
			OpenDoc.Close()
		End Try

		' Output starts at slot 1, so text collected before the first heading is put directly in
		' front of verse 1, with a line break between them.
		If VerseArray(0) <> "" Then
			If VerseArray(1) <> "" Then VerseArray(0) += vbCrLf
			VerseArray(1) = VerseArray(0) + VerseArray(1)
			If VerseCount = 0 Then VerseCount = 1
		End If

		'Input Chorus
		FreeFileNum = FreeFile()
		OpenDoc = New StreamReader(GetTempFolder() + "TempCCLI.txt")
		Try
		SingleLineOfText = OpenDoc.ReadLine()
		Do Until SingleLineOfText Is Nothing
			' CurrentPart only becomes "Chorus" after a CHORUS heading raises ChorusCount. So the
			' first chorus lands in slot 1 and slot 0 stays empty.
			If InStr(1, UCase(SingleLineOfText), "VERSE", CompareMethod.Text) > 0 Or InStr(1, UCase(SingleLineOfText), Chr(34) + "VS.", CompareMethod.Text) > 0 Or InStr(1, UCase(SingleLineOfText), "CHORUS", CompareMethod.Text) > 0 Or InStr(1, UCase(SingleLineOfText), "BRIDGE", CompareMethod.Text) > 0 Or InStr(1, UCase(SingleLineOfText), "MISC", CompareMethod.Text) > 0 Then
				If InStr(1, UCase(SingleLineOfText), "CHORUS", CompareMethod.Text) > 0 Then
					CurrentPart = "Chorus"
					ChorusCount += 1
				Else
					CurrentPart = ""
				End If
			ElseIf CurrentPart = "Chorus" Then
				If IsSundayPlusLyricLine(SingleLineOfText) Then
					SingleLineOfText = RemoveTagsFromSundayPlusLine(SingleLineOfText)
					If SingleLineOfText <> "" Then
						If ChorusArray(ChorusCount) <> "" Then ChorusArray(ChorusCount) += vbCrLf
						ChorusArray(ChorusCount) += Trim(SingleLineOfText)
					End If

				End If
			End If
			SingleLineOfText = OpenDoc.ReadLine()
		Loop
		Finally
			OpenDoc.Close()
		End Try

		'Input BRIDGE
		FreeFileNum = FreeFile()
		OpenDoc = New StreamReader(GetTempFolder() + "TempCCLI.txt")
		Try
		SingleLineOfText = OpenDoc.ReadLine()

		Do Until SingleLineOfText Is Nothing
			If InStr(1, UCase(SingleLineOfText), "VERSE", CompareMethod.Text) > 0 Or InStr(1, UCase(SingleLineOfText), Chr(34) + "VS.", CompareMethod.Text) > 0 Or InStr(1, UCase(SingleLineOfText), "CHORUS", CompareMethod.Text) > 0 Or InStr(1, UCase(SingleLineOfText), "BRIDGE", CompareMethod.Text) > 0 Or InStr(1, UCase(SingleLineOfText), "MISC", CompareMethod.Text) > 0 Then
				' BRIDGE and MISC headings are counted together. A BRIDGE heading followed by a
				' MISC heading becomes Bridge 1 and Bridge 2.
				If InStr(1, UCase(SingleLineOfText), "BRIDGE", CompareMethod.Text) > 0 Or InStr(1, UCase(SingleLineOfText), "MISC", CompareMethod.Text) > 0 Then
					CurrentPart = "Bridge"
					BridgeCount += 1
				Else
					CurrentPart = ""
				End If
			ElseIf CurrentPart = "Bridge" Then
				If IsSundayPlusLyricLine(SingleLineOfText) Then
					SingleLineOfText = RemoveTagsFromSundayPlusLine(SingleLineOfText)
					If SingleLineOfText <> "" Then
						If BridgeArray(BridgeCount) <> "" Then BridgeArray(BridgeCount) += vbCrLf
						BridgeArray(BridgeCount) += Trim(SingleLineOfText)
					End If

				End If
			End If
			SingleLineOfText = OpenDoc.ReadLine()
		Loop
		Finally
			OpenDoc.Dispose()
		End Try

		'add the text to the final version
		FileInfo = TempString + vbCrLf
		FileInfo = FileInfo + "By: " + SongAuthor + vbCrLf
		FileInfo = FileInfo + "Copyright " + CopyrightInfo + " " + PublisherInfo + vbCrLf + vbCrLf

		' Count is the full array length (31 here), so the loop covers slots 1 to 30. Numbers come
		' from the slot index, so a heading with no kept lines leaves a gap: for example Verse 1
		' is followed by Verse 3.
		If VerseArray.Count > 0 Then
			For ctr = 1 To VerseArray.Count - 1
				If VerseArray(ctr) + "" <> "" Then
					FileInfo = FileInfo + "Verse " + ctr.ToString + vbCrLf
					FileInfo = FileInfo + VerseArray(ctr) + vbCrLf + vbCrLf
				End If
			Next
		End If

		If ChorusArray.Count > 0 Then
			For ctr = 1 To ChorusArray.Count - 1
				If ChorusArray(ctr) + "" <> "" Then
					FileInfo = FileInfo + "Chorus " + ctr.ToString + vbCrLf
					FileInfo = FileInfo + ChorusArray(ctr) + vbCrLf + vbCrLf
				End If
			Next
		End If

		If BridgeArray.Count > 0 Then
			For ctr = 1 To BridgeArray.Count - 1
				If BridgeArray(ctr) + "" <> "" Then
					FileInfo = FileInfo + "Bridge " + ctr.ToString + vbCrLf
					FileInfo = FileInfo + BridgeArray(ctr) + vbCrLf + vbCrLf
				End If
			Next
		End If

		ReturnString = FileInfo
		Return ReturnString

	End Function

	''' <summary>
	''' Starts as True. It becomes False for any line containing #, { or }, and for a line longer
	''' than nine characters containing colortbl. An empty line still counts as lyric, but callers
	''' drop it after tag removal.
	''' </summary>
	Private Function IsSundayPlusLyricLine(ByVal PassedLine As String) As Boolean
		'return true if this is a line that contains lyrics
		IsSundayPlusLyricLine = True
		If Len(PassedLine) > 9 Then
			If InStr(1, LCase(PassedLine), "colortbl") > 0 Then
				IsSundayPlusLyricLine = False
			ElseIf Len(PassedLine) < 5 Then
				IsSundayPlusLyricLine = False
			End If
		End If
		If InStr(1, PassedLine, "#") > 0 Then
			IsSundayPlusLyricLine = False
		End If
		If InStr(1, PassedLine, "{") > 0 Then
			IsSundayPlusLyricLine = False
		End If
		If InStr(1, PassedLine, "}") > 0 Then
			IsSundayPlusLyricLine = False
		End If

	End Function

	''' <summary>
	''' Given a line of text from a Rich Text Document (.rtf), remove all formatting tags and return clean text.
	''' </summary>
	''' <param name="PassedLine">The original line of text, from the rich text file.</param>
	''' <returns>Returns the line of text without any RTF tags.</returns>
	Private Function RemoveTagsFromSundayPlusLine(ByVal PassedLine As String) As String
		' Removes each run from a backslash up to and including the next space. If no space
		' follows, the line is cut at the backslash. Each pass deletes at least the backslash, so
		' the loop ends. Example: for "\b Hello \i0 world", the first pass leaves "Hello \i0
		' world", and the backslash at 7 with its space at 10 then gives "Hello world".
		Dim BackslashLocation As Integer
		Dim SpaceAfterBackslash As Integer

		Dim TempString As String = PassedLine

		If TempString <> "" Then
			While InStr(1, TempString, "\") > 0
				BackslashLocation = InStr(1, TempString, "\")
				SpaceAfterBackslash = InStr(BackslashLocation + 1, TempString, " ")

				If SpaceAfterBackslash > 0 Then
					'there must be more after the space
					If BackslashLocation = 1 Then
						'remove all the text from the front of the document
						If SpaceAfterBackslash = Len(TempString) Then
							'BAD data... just make everything blank and get out
							TempString = ""
							Exit While
						Else
							TempString = Right(TempString, Len(TempString) - SpaceAfterBackslash)
						End If
					Else
						TempString = Left(TempString, BackslashLocation - 1) + Right(TempString, Len(TempString) - SpaceAfterBackslash)
					End If

				Else
					'no space after the backslash, meaning run to the end of the line
					If BackslashLocation = 1 Then
						TempString = ""
						Exit While
					Else
						TempString = Left(TempString, BackslashLocation - 1)
					End If
				End If
			End While
		End If

		Return TempString
	End Function

	''' <summary>
	''' Returns false if any autorun is still running, true if there are no current autoruns.
	''' </summary>
	Friend Function NoFeedsAutoruning() As Boolean
		' Every projector in frmMain.FeedList is checked without stopping early. An empty list
		' returns True.
		Dim ReturnValue As Boolean = True

		For Each ProjectorWindow As clsProjector In frmMain.FeedList
			If ProjectorWindow.AutorunInProgress Then ReturnValue = False
		Next

		Return ReturnValue

	End Function

	''' <summary>
	''' Returns false if any macro is still running, true if there are no current macros.
	''' </summary>
	Friend Function NoFeedsPlayingMacros() As Boolean
		Dim ReturnValue As Boolean = True

		For Each ProjectorWindow As clsProjector In frmMain.FeedList
			If ProjectorWindow.MacroInProgress Then ReturnValue = False
		Next

		Return ReturnValue

	End Function

	Friend Function GetHelpFolder() As String
		' The trailing backslash lets callers append a file name directly.
		Return AppPath() + "Help\"
	End Function

	Friend Function GetTutorialFolder() As String
		Return GetHelpFolder() + "Tutorials\"
	End Function

	''' <summary>
	''' Given a delimited string of boolean (true/false) values, create feed list
	''' </summary>
	Friend Function FeedListFromBooleans(ByVal PassedStringOfBooleans As String, ByVal PassedDelimiter As String, Optional ByVal SkipIfNotVisible As Boolean = False) As List(Of clsProjector)
		Dim ReturnFeedList As New List(Of clsProjector)
		Dim StringOfBooleans() As String

		' Entries 0 to 4 map to Feed1 through feed5, and with Option Compare Text, "true" also
		' matches. AndAlso skips a feed that is Nothing before its entry is read. Otherwise the
		' string must hold an entry for each feed reached, or indexing throws.
		StringOfBooleans = Split(PassedStringOfBooleans, PassedDelimiter)
		' When SkipIfNotVisible is False, visibility is ignored and only the boolean decides.
		If frmMain.Feed1 IsNot Nothing AndAlso (frmMain.Feed1.Visible Or Not SkipIfNotVisible) AndAlso StringOfBooleans(0) = "True" Then ReturnFeedList.Add(frmMain.Feed1)
		If frmMain.Feed2 IsNot Nothing AndAlso (frmMain.Feed2.Visible Or Not SkipIfNotVisible) AndAlso StringOfBooleans(1) = "True" Then ReturnFeedList.Add(frmMain.Feed2)
		If frmMain.Feed3 IsNot Nothing AndAlso (frmMain.Feed3.Visible Or Not SkipIfNotVisible) AndAlso StringOfBooleans(2) = "True" Then ReturnFeedList.Add(frmMain.Feed3)
		If frmMain.feed4 IsNot Nothing AndAlso (frmMain.feed4.Visible Or Not SkipIfNotVisible) AndAlso StringOfBooleans(3) = "True" Then ReturnFeedList.Add(frmMain.feed4)
		If frmMain.feed5 IsNot Nothing AndAlso (frmMain.feed5.Visible Or Not SkipIfNotVisible) AndAlso StringOfBooleans(4) = "True" Then ReturnFeedList.Add(frmMain.feed5)

		Return ReturnFeedList

	End Function

	Friend Function GetActiveWindowHandle() As IntPtr
		' In wireless presenter mode the presenter form's handle is returned instead of the active
		' window. If the call fails, IntPtr(-1) is returned as a sentinel.
		If WirelessPresenterMode Then
			Return frmMain.WirelessPresenterForm.Handle
		Else
			Try
				Return GetActiveWindow()
			Catch
				Return New IntPtr(-1)
			End Try
		End If
	End Function

	Friend Sub SetActiveWindow(ByVal PassedHandle As IntPtr)
		Try
			' Any failure to bring the window forward is ignored.
			SetForegroundWindow(PassedHandle)
		Catch
		End Try
	End Sub

	''' <summary>
	''' Given coordinates in the tab control's client area, as its MouseMove handlers get them, return the tab page containing that point or nothing.
	''' </summary>
	''' <param name="x">Client area x coordinate</param>
	''' <param name="y">Client area y coordinate</param>
	''' <param name="PassedTabControl">Tab control to check for mouse location on</param>
	''' <returns>Null if the mouse is not located on a tab header, otherwise the tab where the mouse is located.</returns>
	Friend Function GetTabPageFromXY(ByVal x As Integer, ByVal y As Integer, ByVal PassedTabControl As TabControl) As TabPage
		Dim ctr As Integer
		For ctr = 0 To PassedTabControl.TabPages.Count - 1
			' GetTabRect gives each header's rectangle, and the first one containing the point
			' wins. A control with no tabs returns Nothing.
			If PassedTabControl.GetTabRect(ctr).Contains(x, y) Then
				Return PassedTabControl.TabPages(ctr)
			End If
		Next
		Return Nothing
	End Function

	Friend Sub ShowNoFeedsSelectedMessage()
		If (Not ShowingNoFeedsSelectedPrompt) And AllowNoFeedsSelectedPrompt Then
			Dim frmNFSSelected As New frmNoFeedsSelected
			'show the no feeds selected prompt
			ShowingNoFeedsSelectedPrompt = True
			frmNFSSelected.ShowDialog(frmMain)
			frmNFSSelected.Dispose()
		End If
	End Sub

	Friend Function ProcessListFromMySettings(Optional ByVal SuppressErrorMessage As Boolean = False) As List(Of clsProcess)
		Dim ReturnList As New List(Of clsProcess)
		Dim ProcessArray() As String

		If My.Settings.LaunchOtherProcesses <> "" Then
			Dim ItemToImport As clsProcess
			' Entries are stored as one string separated by *. Each piece is parsed by
			' LoadFromString, and a piece that fails to parse is left out, with a message unless
			' suppressed.
			ProcessArray = Split(My.Settings.LaunchOtherProcesses, "*")
			For Each ProcessString As String In ProcessArray
				ItemToImport = New clsProcess
				If ItemToImport.LoadFromString(ProcessString) Then
					ReturnList.Add(ItemToImport)
				Else
					If Not SuppressErrorMessage Then MsgBox("An error occurred parsing saved processes: " + ItemToImport.ErrorMessage, MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "Launch other read error")
				End If
			Next
		End If
		Return ReturnList
	End Function

	Friend Function SaveProcessListToMySettings(ByVal PassedProcessList As List(Of clsProcess)) As Boolean
		If PassedProcessList.Count > 0 Then
			Try
				Dim OutputString As String = ""
				' This joins entries with the same * separator the loader splits on, so a piece
				' whose text contained * would reload as two entries.
				For ctr As Integer = 0 To PassedProcessList.Count - 1
					OutputString += PassedProcessList(ctr).ToString
					If ctr < PassedProcessList.Count - 1 Then OutputString += "*"
				Next
				My.Settings.LaunchOtherProcesses = OutputString
				Return True
			Catch ex As Exception
				' On an exception the stored setting is left as it was and False is returned.
				Call DisplayErrorMessage(ex, "Launch other save error")
				Return False
			End Try
		Else
			' An empty list is stored as an empty string, which the loader treats as no processes.
			My.Settings.LaunchOtherProcesses = ""
			Return True
		End If
	End Function

	'Returns Nothing if not connected
	Friend Function CreateVJPDTList() As List(Of String)
		' Callers must handle Nothing when VJ mode is off.
		If VJModeEnabled = True Then
			Return frmVJ.CreateVJPDTs
		Else
			Return Nothing
		End If
	End Function
	'Returns Nothing if not connected
	Friend Function CreateVJTransitionsList() As List(Of clsTransition)
		If VJModeEnabled = True Then
			Return frmVJ.CreateTransitions
		Else
			Return Nothing
		End If
	End Function

	Public Function GetCurrentVersionOfSongInSongList(ByVal PassedSong As clsSong) As clsSong
		Dim ReturnSong As clsSong = Nothing

		' Songs are matched by RecordId against frmMain.SongList. The result of SongTools.Clone on
		' the first match is returned, or Nothing when no song matches.
		For Each CurrentSong As clsSong In frmMain.SongList
			If CurrentSong.RecordId = PassedSong.RecordId Then
				ReturnSong = SongTools.Clone(CurrentSong)
				Exit For
			End If
		Next

		Return ReturnSong
	End Function

End Module
