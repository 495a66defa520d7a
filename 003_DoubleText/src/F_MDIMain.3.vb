' Helpers for the main form: they list the library files of a chosen folder, show the selected
' file's lines, note pad, title, reminder and history, and copy, move or edit those files.
' PopulateListview fills lvwFiles and can reselect the previous item; DisplayText then loads that
' item into moLibraryFile and calls DisplayNotePad, DisplayTitleAndReminder and PopulateHistoryTab
' in turn. PopulateHistoryTab fills moHistory and the timestamp combo, which DisplayHistory and
' DeleteHistory read. The mbIgnoreClick flag is shared: while it is True, ClearLibraryFile does
' nothing, so a refresh keeps the current display until DisplayText rebuilds it.
Imports System.IO
Imports tgs_folders_and_files
Imports tgs_strings
Imports tgs_stringbuilder
Imports tgs_launch
Imports tgs_listview

Partial Public Class F_MDIMain
	Inherits System.Windows.Forms.Form
	
#Region		"Subs and Functions"
	
	''' <summary>
	''' Appends to rtbHistory, optionally starting a new line with CR LF and prefixing
	''' mtCaptionIndent, so callers can build indented caption lines.
	''' </summary>
	Private Sub AddText(ByVal NewText As String, Optional ByVal LeadingCrLf As Boolean = False, Optional ByVal Indent As Boolean = True)
		
		' Add the new text to the history R.T.Box.
		If LeadingCrLf Then
			rtbHistory.AppendText(Chr(13) & Chr(10))
		End If
		
		If Indent Then
			rtbHistory.AppendText(mtCaptionIndent & NewText)
		Else
			rtbHistory.AppendText(NewText)
		End If
		
	End Sub
	
	''' <summary>
	''' Lets the user pick a library folder, resets the displayed file and the overview controls for
	''' it, and reopens the overview window at its old position if one was open.
	''' </summary>
	Private Sub BrowseLibrary()
		
		' Browse for the library path.
		
		Dim strDirectory As String
		Dim oFolder As C_Folders_And_Files
		Dim bValidFolder As Boolean
		
		M_Common.TurnOnHourglass()
		
		' Initialize variables.
		strDirectory = ""
		
		' Get a directory.
		oFolder = New C_Folders_And_Files
		' BrowseForFolder starts at the current path and returns False when no folder is chosen;
		' the form is then left unchanged.
		bValidFolder = oFolder.BrowseForFolder(txtLocalPath.Text, "Double Text Library", strDirectory, True, False)
		
		If Not bValidFolder Then
			lvwFiles.Focus()
			Exit Sub
		End If
		
		' Forced clear, so the old file's details go even if a click is being ignored.
		ClearLibraryFileForced()

		txtLocalPath.Text = strDirectory
		
		' Disable the Overview sub-menu.
		mnuView_Overview.Enabled = False
		' Overview controls start disabled and are re-enabled only if the new folder holds a .DbO
		' file.
		btnOverview.Enabled = False
		
		' Enable the Overview sub-menu if an Overview (.DbO) file exists.
		CheckForOverviewFile(strDirectory)
		
		If lvwFiles.Items.Count > 0 Then
			' Select the first entry in the listview
			lvwFiles.Items(0).Selected = True
		End If
		
		Dim bWasOpen As Boolean = False
		Dim iOverviewTop As Integer = -1, iOverviewLeft As Integer = -1
		Dim iOverviewHeight As Integer = -1, iOverviewWidth As Integer = -1
		Dim bOverviewMaximized As Boolean = False
		' The overview window must be closed before it can be reopened for the new folder; its
		' geometry is captured first so the reopened window keeps the same place and size.
		CloseOverviewWindow(bWasOpen, iOverviewTop, iOverviewLeft, iOverviewHeight, iOverviewWidth, bOverviewMaximized)
		
		' OverviewPath falls back to a default file name when the folder has no .DbO file.
		If bWasOpen Then FloatOverview(OverviewPath(txtLocalPath.Text), Me, iOverviewTop, iOverviewLeft, iOverviewHeight, iOverviewWidth, bOverviewMaximized)
		
		lvwFiles.Focus()
		
	End Sub
	
	''' <summary>
	''' Enables the overview menu item and button when LibraryPath contains at least one file
	''' matching "*.DbO".
	''' </summary>
	Private Sub CheckForOverviewFile(ByVal LibraryPath As String)
		
		Dim oFolder As DirectoryInfo
		Dim oFiles() As FileInfo
		' Check the library path for an Overview file.
		oFolder = New DirectoryInfo(LibraryPath)
		oFiles = oFolder.GetFiles(Join(New String() {"*", ".DbO"}, ""))
		' GetUpperBound(0) is -1 for an empty array, so this is true for one or more matches.
		If oFiles.GetUpperBound(0) > -1 Then
			Try
				mnuView_Overview.Enabled = True
				btnOverview.Enabled = True
			Catch ex As Exception
				DisplayError(ex.Message, "Error", False)
			End Try
		End If
		
	End Sub
	
	''' <summary>
	''' Empties every control that shows the selected library file and releases moLibraryFile and
	''' moHistory; it does nothing at all while mbIgnoreClick is True.
	''' </summary>
	Private Sub ClearLibraryFile()
		
		' Don't allow a screen change if the double-click was on a sub-section.
		' Eliminates a lot of confusion.
		If mbIgnoreClick Then Exit Sub
		
		' Disable the Edit Library File sub-menu.
		mnuEdit_NotePad.Enabled = False
		mnuEdit_DeleteHistory.Enabled = False
		
		' Clear the title label.
		lblTitle.Text = ""
		
		' Clear the reminder text box.
		txtReminder.Text = ""
		
		' Clear the listview.
		lvwText.Items.Clear()
		
		' Disable the Edit button.
		btnEditLibraryFile.Enabled = False
		
		rtbNotePad.Clear()
		btnEditNotePad.Enabled = False
		
		cmbTimestamps.Items.Clear()
		rtbHistory.Clear()
		btnDeleteHistory.Enabled = False
		
		moLibraryFile = Nothing
		moHistory = Nothing
		
	End Sub
	
	''' <summary>
	''' Runs ClearLibraryFile with mbIgnoreClick turned off, then restores the caller's flag value
	''' so later clicks are handled as before.
	''' </summary>
	Private Sub ClearLibraryFileForced()
		
		' You may not want to honor the mbIgnoreClick boolean.
		Dim bSaveIgnoreClick As Boolean
		
		bSaveIgnoreClick = mbIgnoreClick
		mbIgnoreClick = False
		
		ClearLibraryFile()
		
		mbIgnoreClick = bSaveIgnoreClick
		
	End Sub
	
	''' <summary>
	''' Finds the form named "Print_Window", returns its position, size and maximized state through
	''' the ByRef arguments, and closes it; WasOpen tells the caller whether one was found.
	''' </summary>
	Private Sub CloseOverviewWindow(Optional ByRef WasOpen As Boolean = False, _
									Optional ByRef OverviewTop As Integer = -1, Optional ByRef OverviewLeft As Integer = -1, _
									Optional ByRef OverviewHeight As Integer = -1, Optional ByRef OverviewWidth As Integer = -1, _
									Optional ByRef OverviewMaximized As Boolean = False)
		
		Dim oForm As Form
		WasOpen = False
		
		If My.Application.OpenForms.Count > 0 Then
			For Each oForm In My.Application.OpenForms
				If oForm.Name = "Print_Window" Then
					OverviewTop = oForm.Top
					OverviewLeft = oForm.Left
					OverviewHeight = oForm.Height
					OverviewWidth = oForm.Width
					If oForm.WindowState = FormWindowState.Maximized Then OverviewMaximized = True
					oForm.Close()
					WasOpen = True
					' Leaving right after Close matters, because closing a form removes it from
					' OpenForms and the enumeration must not continue over the changed collection.
					Exit Sub
				End If
			Next 
		End If
		
	End Sub
	
	''' <summary>
	''' Copies the selected library file to a chosen folder; for a move, the source is deleted only
	''' after the copy succeeds, and the file list is then rebuilt.
	''' </summary>
	Private Sub CopyOrMove(ByVal FileEvent As FileCopyOrMove)
		
		Dim oFile As C_Folders_And_Files
		Dim strDestination As String
		Dim lvItem As ListViewItem
		Dim strSource As String
		Dim oStrings As C_Strings
		
		M_Common.TurnOnHourglass()
		
		strDestination = ""
		' Browse for the copy path.
		oFile = New C_Folders_And_Files
		If Not oFile.BrowseForFolder("", "Copy Destination", strDestination, True, False) Then
			M_Common.TurnOnArrow()
			Exit Sub
		End If
		
		lvItem = New ListViewItem
		lvItem = lvwFiles.SelectedItems(0)
		' The item's Tag holds the file's full path, so its folder part is compared without case
		' against the destination to stop a copy onto itself.
		strSource = oFile.FolderFromPath(lvItem.Tag, "\")
		
		If strSource.ToLower = strDestination.ToLower Then
			Select Case FileEvent
				Case FileCopyOrMove.Copy
					DisplayOops("File may not be copied to the same folder", True, Nothing)
				Case FileCopyOrMove.Move
					DisplayOops("File may not be moved to the same folder", True, Nothing)
			End Select
			M_Common.TurnOnArrow()
			Exit Sub
		End If
		
		strSource = lvItem.Tag
		oStrings = New C_Strings
		' AddChar makes sure the folder ends with a backslash before the file name is added; for
		' example, "D:\Lib" and "a.txt" give "D:\Lib\a.txt".
		strDestination = oStrings.AddChar(strDestination, "\") & oFile.FilenameFromPath(strSource, False)
		oFile = Nothing
		lvItem = Nothing
		
		' If the destination file exists ask user if he wants to overwrite it.
		If File.Exists(strDestination) Then
			' Cancel is the default button, so pressing Enter keeps the existing file.
			If MessageBox.Show("The file already exists in the new folder. Ok to overwrite?", "File Exists", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Cancel Then M_Common.TurnOnArrow() : Exit Sub
			Try
				' The existing file is deleted first because File.Copy with two arguments throws
				' when the destination exists.
				File.Delete(strDestination)
			Catch ex As Exception
				DisplayError(ex.Message, "Error", False)
				Exit Sub
			End Try
		End If
		
		M_Common.TurnOnHourglass()
		
		Try
			File.Copy(strSource, strDestination)
		Catch ex As Exception
			DisplayError(ex.Message, "Error", False)
			Exit Sub
		End Try
		
		' A move is done as copy then delete, so a failed delete leaves the file in both folders
		' instead of losing it.
		If FileEvent = FileCopyOrMove.Move Then
			Try
				File.Delete(strSource)
				PopulateListview()
			Catch ex As Exception
				DisplayError(ex.Message, "Error", False)
				Exit Sub
			End Try
		End If
		
		M_Common.TurnOnArrow()
		
	End Sub
	
	''' <summary>
	''' Asks which timestamps to remove, confirms the choice with the user, removes them from
	''' moHistory and rebuilds the file list.
	''' </summary>
	Private Sub DeleteHistory()
		
		' Let the user select an option as to which history is to be deleted.
		
		Dim oDialog As F_DeleteHistory
		Dim iCtr As Integer
		
		oDialog = New F_DeleteHistory

		' If only one timestamp, automatically eliminate the Selected All option as it is a redundant option.
		If cmbTimestamps.Items.Count = 1 Then
			' With a single timestamp, the dialog is told to offer fewer options, since the
			' choices would all give the same result.
			oDialog.OneOnly()
			
			' If deleting ALL the timestamps automatically eliminate the Selected Plus All Previous as it is a redundant options.
		ElseIf cmbTimestamps.SelectedIndex = 0 Then 
			' Combo index 0 is the entry with the highest timestamp index, so "selected plus all
			' previous" would cover every entry there.
			oDialog.AllOnly()
		End If
		
		If oDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
			Dim oStrBuilder As New C_StringBuilder
			With oDialog
				Select Case .DeleteOption
					Case HistoryDelete.All
						With oStrBuilder
							.AppendString("You are about to delete all history")
							.AppendString(vbCrLf)
							.AppendString("for the selected library file")
							If Not UserIsSerious(.FullText, "deletinghistory") Then
								Exit Sub
							End If
						End With
						oStrBuilder = Nothing
						moHistory.RemoveAll()
					Case HistoryDelete.SelectedOnly
						With oStrBuilder
							.AppendString("You are about to delete history")
							.AppendString(vbCrLf)
							.AppendString("for the selected Repetition")
							If Not UserIsSerious(.FullText, "deletinghistory") Then
								Exit Sub
							End If
						End With
						oStrBuilder = Nothing
						moHistory.RemoveAt(TimeStampIndex)
						If Not moHistory.AnError Then
							moHistory.Save()
						End If
					Case HistoryDelete.SelectedPlusAllPrevious
						With oStrBuilder
							.AppendString("You are about to delete history")
							.AppendString(vbCrLf)
							.AppendString("for the selected Repetition plus")
							.AppendString(vbCrLf)
							.AppendString("all previous Repetitions")
							If Not UserIsSerious(.FullText, "deletinghistory") Then
								Exit Sub
							End If
						End With
						oStrBuilder = Nothing
						' Removal runs from TimeStampIndex down to 0, so each removal leaves the
						' lower indexes still to be removed unchanged; it stops at the first
						' error.
						For iCtr = TimeStampIndex To 0 Step -1
							moHistory.RemoveAt(iCtr)
							If moHistory.AnError Then Exit For
						Next 
						If Not moHistory.AnError Then
							moHistory.Save()
						End If
				End Select
				If moHistory.AnError Then
					DisplayError(moHistory.ErrorMsg, "Error", False)
				End If
				' Rebuilding the list refreshes the history flag column in lvwFiles.
				PopulateListview()
			End With
		End If

		lvwFiles.Focus()
		
	End Sub
	
	''' <summary>
	''' Writes the selected repetition's history into rtbHistory, one entry per sequence slot, with
	''' a blank line after each.
	''' </summary>
	Private Sub DisplayHistory()
		Dim iSeq, iHst, iEnd, iOrphan As Integer
		Dim oMar As C_Marker
		
		rtbHistory.Clear()
		
		' Both early exits happen before the hourglass is set, so the cursor is left as it was.
		If cmbTimestamps.SelectedIndex < 0 Then Exit Sub
		If moHistory Is Nothing Then Exit Sub
		Call TurnOnHourglass()
		moHistoryRepeat = moHistory(TimeStampIndex())
		
		iHst = 0
		oMar = New C_Marker
		For iSeq = 0 To moHistoryRepeat.HistoryType.GetUpperBound(0)
			' HistoryIndex maps a sequence slot to a position in the per-type arrays; for example,
			' slot 4 might be marker 1, which is why iHst and not iSeq indexes MarkerKey and
			' InsertKey.
			iHst = moHistoryRepeat.HistoryIndex(iSeq)
			Select Case CInt(moHistoryRepeat.HistoryType(iSeq))
				Case HistoryType.Block
					AddBlock(iHst)
				Case HistoryType.Marker
					oMar.Key = moHistoryRepeat.MarkerKey(iHst)
					' Marker keys "CB/" and "CI/" are written as sections rather than as named
					' markers.
					Select Case moHistoryRepeat.MarkerKey(iHst)
						Case "CB/", "CI/"
							AddSection(iHst)
						Case Else
							AddMarker(iHst, oMar.KeyName)
					End Select
				Case HistoryType.Insert
					oMar.Key = moHistoryRepeat.InsertKey(iHst)
					AddInsert(iHst, oMar.KeyName)
				Case HistoryType.Section
					AddSection(iHst)
			End Select
			rtbHistory.AppendText(vbCrLf)
			rtbHistory.AppendText(vbCrLf)
		Next 
		
		iEnd = moHistoryRepeat.Orphans.GetUpperBound(0)
		If iEnd > -1 Then
			For iOrphan = 0 To moHistoryRepeat.Orphans.GetUpperBound(0)
			Next 
		End If
		
		' The repetition is released after each display, so it is fetched again from moHistory on
		' every call.
		moHistoryRepeat = Nothing
		
		With rtbHistory
			' Puts the caret back at the start so the text shows from the top.
			.SelectionStart = 0
			.SelectionLength = 0
		End With
		
		M_Common.TurnOnArrow()
		
	End Sub
	
	''' <summary>
	''' Loads the note pad RTF only when the library file has one and the file is on disk; a load
	''' error is shown, not raised.
	''' </summary>
	Private Sub DisplayNotePad()
		
		If moLibraryFile.HasNotePad AndAlso File.Exists(moLibraryFile.NotePadFileName) Then
			Try
				rtbNotePad.LoadFile(moLibraryFile.NotePadFileName)
			Catch ex As Exception
				DisplayError(ex.Message, "Error", False)
			End Try
		End If
		
	End Sub
	
	''' <summary>
	''' Loads the selected library file and fills lvwText with one row per line, colored by what the
	''' line is: list tokens, comments, blocks or markers.
	''' </summary>
	Private Sub DisplayText()
		
		Dim strPath As String
		Dim i As Integer
		Dim lvwItem As ListViewItem
		Dim bStart As Boolean
		Dim strBS, strCB, strBE, strMM, strME, strRH As String
		Dim strHistoryFullPath As String
		Dim sLine As String
		Dim eTypeOfLine As TypeOfLine
		Dim bIN As Boolean
		Dim bComment As Boolean
		Dim bComCont As Boolean
		Dim bIncludeSection As Boolean
		Dim i2 As Integer
		Dim iTab As Char
		Dim iTabLen As Integer
		Dim strLeft As String
		Dim strRight As String
		
		' Delete all items.
		ClearLibraryFile()
		' ClearLibraryFile may have done nothing under mbIgnoreClick, so lvwText is also cleared
		' explicitly below.
		If lvwFiles.Items.Count <= 0 Then Exit Sub
		
		' Exit if no item is highlighted.
		If lvwFiles.SelectedItems.Count <= 0 Then Exit Sub
		
		' Get the text  and populate the listview with it.
		strPath = LibraryPath()
		Try
			' Construction can throw or give a file with ValidFile False; both cases clear
			' moLibraryFile and stop.
			moLibraryFile = New C_Library_File(strPath, True, True)
		Catch ex As Exception
			moLibraryFile = Nothing
			DisplayError(ex.Message, "Error", False)
			lvwFiles.Focus()
			Exit Sub
		End Try
		
		If Not moLibraryFile.ValidFile Then
			moLibraryFile = Nothing
			DisplayError("Unable to load the selected Double Text library file", "Error", False)
			lvwFiles.Focus()
			Exit Sub
		End If
		
		TurnOnHourglass()
		strHistoryFullPath = ""
		strPath = ""
		bStart = False
		bIN = False
		strBS = Join(New String() {"~@>", "LB/"}, "")
		strCB = Join(New String() {"~@>", "LI/"}, "")
		strBE = Join(New String() {"~@>", "LE/"}, "")
		strMM = Join(New String() {"~@>", "MM/"}, "")
		strME = Join(New String() {"~@>", "ME/"}, "")
		strRH = Join(New String() {"~@>", "RESHST", ""}, " ")
		bComment = False
		bComCont = False
		bIncludeSection = False
		iTab = ControlChars.Tab
		i2 = 0
		iTabLen = 0
		
		strLeft = ""
		strRight = ""
		
		lvwText.BeginUpdate()
		lvwText.Items.Clear()
		With moLibraryFile
			' Column 0 of each row holds a type prefix (">", "<", "@" or empty) with the name from
			' its third character on; column 1 holds the line as shown.
			For i = 0 To .ListboxDatatable.Rows.Count - 1
				bIncludeSection = False
				strPath = .ListboxDatatable.Rows(i).Item(0).ToString
				strHistoryFullPath = .ListboxDatatable.Rows(i).Item(1).ToString
				
				' Handle the Remove History tokens.
				If strHistoryFullPath.StartsWith("%^&") Then
					strHistoryFullPath = ""
				End If
				
				' Expands each tab to the next multiple of 8 columns; a tab at index 3 becomes 5
				' spaces (8 - 3 Mod 8), a tab at index 8 becomes 8, so the text continues at
				' column 8 or 16.
				i2 = strHistoryFullPath.IndexOf(iTab)
				Do While i2 >= 0
					iTabLen = (8 - i2 Mod 8)
					strLeft = strHistoryFullPath.Substring(0, i2)
					strRight = strHistoryFullPath.Substring((i2 + 1))
					strHistoryFullPath = strLeft.PadRight(strLeft.Length + iTabLen, " ") & strRight
					i2 = strHistoryFullPath.IndexOf(iTab)
				Loop 
				
				lvwItem = New ListViewItem
				lvwItem.UseItemStyleForSubItems = False
				' Sub-item 1 is the 1-based line number, 2 the text and 3 the block name;
				' UseItemStyleForSubItems False lets each one take its own back color.
				lvwItem.SubItems.Add((i + 1).ToString)
				lvwItem.SubItems.Add(strHistoryFullPath)
				lvwItem.SubItems.Add("")
				lvwItem.SubItems(1).BackColor = clrColumns
				lvwItem.SubItems(3).BackColor = clrColumns
				
				' Check for section commented out.
				If strHistoryFullPath.TrimStart(CType(" ", Char)).StartsWith("|") Then
					lvwItem.SubItems(2).BackColor = clrComments
					bComment = True
				Else
					bComment = False
					
					Select Case strPath.Length
						Case 0
							' Lines with an empty type prefix are only checked for the three list
							' tokens or an ongoing comment.
							If strHistoryFullPath.StartsWith(strBS) OrElse strHistoryFullPath.StartsWith(strCB) OrElse strHistoryFullPath.StartsWith(strBE) Then
								lvwItem.SubItems(2).BackColor = clrLists
							ElseIf bComCont Then 
								lvwItem.SubItems(2).BackColor = clrComments
							End If
							
							eTypeOfLine = TypeOfLine.NoMarker
						Case Else
							' While a comment started by an MM token is open, every line is a
							' comment; an ME line closes it and sets bIncludeSection so that line
							' is not colored as a block or marker.
							If bComCont Then
								lvwItem.SubItems(2).BackColor = clrComments
								eTypeOfLine = TypeOfLine.NoMarker
								If strHistoryFullPath.StartsWith(strME) Then
									bComCont = False
									bIncludeSection = True
								End If
							Else
								sLine = strPath.Substring(0, 1)
								Select Case sLine
									Case ">"
										eTypeOfLine = TypeOfLine.BlockStart
										' Substring(2) drops the prefix character and the one
										' after it, leaving the block name for column 3.
										lvwItem.SubItems(3).Text = strPath.Substring(2)
										' bStart stays True from a ">" line to the next "<" line,
										' so every line between them is colored as a block.
										bStart = True
									Case "<"
										eTypeOfLine = TypeOfLine.BlockEnd
										lvwItem.SubItems(3).Text = strPath.Substring(2)
										bIN = True
									Case "@"
										If strHistoryFullPath.StartsWith(strMM) Then
											lvwItem.SubItems(2).BackColor = clrComments
											bComCont = True
										ElseIf strHistoryFullPath.StartsWith(strME) Then 
											lvwItem.SubItems(2).BackColor = clrComments
											bComCont = False
											bIncludeSection = True
										End If
										eTypeOfLine = TypeOfLine.Marker
									Case Else
										eTypeOfLine = TypeOfLine.NoMarker
								End Select
							End If
					End Select
				End If
				' Inside a block, the closing "<" line is colored and then both flags are reset; a
				' marker inside the block gets the marker color and no block name.
				If bStart Then
					If (Not bComCont) AndAlso (Not bComment) Then
						If Not bIncludeSection Then
							lvwItem.SubItems(2).BackColor = clrBlocks
							If bIN Then
								bStart = False
								bIN = False
							Else
								If eTypeOfLine = TypeOfLine.Marker Then
									lvwItem.SubItems(2).BackColor = clrMarkers
									lvwItem.SubItems(3).Text = ""
								End If
							End If
						ElseIf bIncludeSection = True Then 
							bIncludeSection = False
						End If
					End If
				ElseIf eTypeOfLine = TypeOfLine.Marker AndAlso Not bComCont And Not bComment Then
					If Not bIncludeSection Then
						lvwItem.SubItems(2).BackColor = clrMarkers
						lvwItem.SubItems(3).Text = ""
					ElseIf bIncludeSection = True Then 
						bIncludeSection = False
					End If
				End If
				
				lvwText.Items.Add(lvwItem)
				lvwItem = Nothing
			Next 
		End With
		
		lvwText.EndUpdate()
		
		' These three run after the rows are built and rely on moLibraryFile being loaded.
		DisplayNotePad()
		DisplayTitleAndReminder()
		PopulateHistoryTab()
		
		' Enable the edit menu and buttons.
		mnuEdit_NotePad.Enabled = True
		btnEditLibraryFile.Enabled = True
		btnEditNotePad.Enabled = True
		
		TurnOnArrow()
	End Sub
	
	Private Sub DisplayTitleAndReminder()
		
		With moLibraryFile
			lblTitle.Text = .Title
			txtReminder.Text = .Reminder
		End With
		
	End Sub
	
	''' <summary>
	''' Opens the note pad editor and, when the user saves, rebuilds the file list and the displayed
	''' file so the note pad flag and text update.
	''' </summary>
	Private Sub EditNotePad()
		' If EditRTB_OK() returns True, there was a change.
		' Change can be of no text or text content has changed.
		If EditRTB_OK(strEDIT_NOTE_PAD, moLibraryFile.NotePadFileName) Then
			PopulateListview()
			DisplayText()
		End If

	End Sub
	
	''' <summary>
	''' Shows the RTF editor for FilePath and returns True only when the file loaded and the user
	''' confirmed with OK.
	''' </summary>
	Private Function EditRTB_OK(ByVal FormTitle As String, ByVal FilePath As String) As Boolean
		
		Dim oForm As F_Edit_RTB
		Dim oFile As C_Folders_And_Files
		
		EditRTB_OK = False
		oForm = New F_Edit_RTB
		With oForm
			.FormTitle = FormTitle
			.LoadTheFile(FilePath)
			If .AnError Then
				DisplayError(.ErrorMsg, "Error", False)
				lvwFiles.Focus()
				Exit Function
			Else
				' Edit the file. Answer will be ok if file edited and not cancelled.
				If .ShowDialog = Windows.Forms.DialogResult.OK Then
					Select Case FormTitle
						Case strEDIT_NOTE_PAD
							' The note pad box takes the edited RTF directly from the editor.
							rtbNotePad.Rtf = .RichText
						Case strEDIT_OVERVIEW
							mnuView_Overview.Enabled = False
							btnOverview.Enabled = False
							oFile = New C_Folders_And_Files
							' Check for Overview file in new library path.
							CheckForOverviewFile(oFile.FolderFromPath(FilePath, "\"))
					End Select
				Else
					' User did not save the file.
					lvwFiles.Focus()
					Exit Function

				End If
				
				lvwFiles.Focus()
				EditRTB_OK = True
				
			End If
		End With
	End Function
	
	''' <summary>
	''' Opens a library file editor; for an existing file, an editor already open with the same file
	''' name (compared without case) is focused instead of opening a second one.
	''' </summary>
	Private Sub EditText(ByVal LibraryPath As String, Optional ByVal NewFile As Boolean = False)
		
		Dim oForm As Form
		Dim oEditMe As F_Edit_LibraryFile
		Dim strFilename As String
		Dim strLibraryPath As String
		Dim oFolder As C_Folders_And_Files
		
		strFilename = ""
		strLibraryPath = ""
		' For a new file, LibraryPath is used as the target folder as given; otherwise it is split
		' into file name and folder.
		If Not NewFile AndAlso LibraryPath.Length > 0 Then
			oFolder = New C_Folders_And_Files
			strFilename = oFolder.FilenameFromPath(LibraryPath, False)
			strLibraryPath = oFolder.FolderFromPath(LibraryPath, "\")
			oFolder = Nothing
		End If
		
		If Not NewFile Then
			For Each oForm In Application.OpenForms
				If oForm.Name = "F_Edit_LibraryFile" Then
					oEditMe = CType(oForm, F_Edit_LibraryFile)
					If oEditMe.Filename.ToLower = strFilename.ToLower Then
						oForm.Focus()
						Exit Sub
					End If
				End If
			Next 
		End If
		
		oEditMe = New F_Edit_LibraryFile
		If Not NewFile Then
			oEditMe.Filename = strFilename
			oEditMe.LibraryPath = strLibraryPath
		ElseIf NewFile Then 
			oEditMe.Filename = ""
			oEditMe.LibraryPath = LibraryPath
		End If
		oEditMe.Show()
		lvwFiles.Focus()
		
	End Sub
	
	''' <summary>
	''' Hides the library view when it is showing, otherwise the main form.
	''' </summary>
	Private Sub HideApp()
		
		Select Case mbShowingLibView
			Case False
				HideMe()
			Case True
				moLibView.Hide()
		End Select
		
	End Sub
	
	Private Sub HideMe()
		
		Me.Hide()
		
	End Sub
	
	''' <summary>
	''' Returns the full path in the first selected item's Tag, or "" when nothing is selected.
	''' </summary>
	Private Function LibraryPath() As String
		
		' Retrieve the directory path from the listview.
		
		Dim iCtr As Integer
		Dim lvwItem As ListViewItem
		
		iCtr = lvwFiles.SelectedItems.Count
		If iCtr <= 0 Then
			LibraryPath = ""
			Exit Function
		End If
		lvwItem = New ListViewItem
		lvwItem = lvwFiles.SelectedItems.Item(0)
		LibraryPath = lvwItem.Tag
		
	End Function
	
	''' <summary>
	''' Repaints the form first, then starts the URL only if WebSiteIsAvailable reports it can be
	''' reached.
	''' </summary>
	Private Sub OpenWebsite(ByVal WebURL As String)
		
		Dim mWebSite As C_StartProcess
		
		Me.Refresh()
		mWebSite = New C_StartProcess
		With mWebSite
			If .WebSiteIsAvailable(WebURL, True) Then
				.StartProcess(WebURL, ProcessWindowStyle.Normal, True)
			End If
		End With
		
	End Sub
	
	''' <summary>
	''' Returns the first .DbO file found in the folder, or "Library Overview.DbO" in that folder
	''' when there is none.
	''' </summary>
	Private Function OverviewPath(ByVal OverviewFolder As String) As String
		
		Dim oFolder As DirectoryInfo
		Dim oFiles() As FileInfo
		Dim iFiles As Integer
		Dim oStrings As C_Strings
		
		oFolder = New DirectoryInfo(OverviewFolder)
		oFiles = oFolder.GetFiles(Join(New String() {"*", ".DbO"}, ""))
		iFiles = oFiles.GetUpperBound(0)
		If iFiles < 0 Then
			oStrings = New C_Strings
			OverviewPath = oStrings.AddChar(OverviewFolder, "\") & "Library Overview.DbO"
		Else
			OverviewPath = oFiles(0).FullName
		End If
		
	End Function
	
	''' <summary>
	''' Lists timestamps from the highest index down, so with 3 timestamps the combo holds 2, 1, 0,
	''' and index 0 is selected.
	''' </summary>
	Private Sub PopulateHistoryComboBox()
		
		Dim oHistoryRec As C_History_Timestamp
		Dim iCtr As Integer
		
		cmbTimestamps.Items.Clear()
		' Without a history object, the note pad and history-delete controls are disabled.
		If moHistory Is Nothing Then
			mnuEdit_NotePad.Enabled = False
			mnuEdit_DeleteHistory.Enabled = False
			btnEditNotePad.Enabled = False
			btnDeleteHistory.Enabled = False
			Exit Sub
		End If
		
		For iCtr = moHistory.TimestampCount - 1 To 0 Step -1
			oHistoryRec = moHistory.Timestamp(iCtr)
			With cmbTimestamps
				.Items.Add(oHistoryRec.StampString)
			End With
		Next 
		
		If cmbTimestamps.Items.Count > 0 Then
			cmbTimestamps.SelectedIndex = 0
			mnuEdit_DeleteHistory.Enabled = True
			btnDeleteHistory.Enabled = True
		Else
			mnuEdit_DeleteHistory.Enabled = False
			btnDeleteHistory.Enabled = False
		End If
		
	End Sub
	
	''' <summary>
	''' Builds moHistory only if the library file has a history file for gtComputerName; a load
	''' error clears moHistory again.
	''' </summary>
	Private Sub PopulateHistoryTab()
		
		' Create the history class.
		If moLibraryFile.HasHistoryFile(gtComputerName) Then
			moHistory = New BLL_History(moLibraryFile.LibraryPath, moLibraryFile.Filename, gtComputerName)
			moHistory.LoadFile()
			If moHistory.AnError Then
				DisplayError(moHistory.ErrorMsg, "Error", False)
				moHistory = Nothing
			Else
				PopulateHistoryComboBox()
			End If
		End If
		
	End Sub
	
	''' <summary>
	''' Rebuilds lvwFiles from the library files in txtLocalPath, then reselects the item that was
	''' selected before, by its Tag.
	''' </summary>
	Private Sub PopulateListview()
		
		Dim strTag As String
		Dim blIgnoreClick As Boolean
		Dim i As Integer
		Dim sSuccess As Boolean
		Dim oFolder As C_FolderExists
		Dim oFiles As C_Library_Files
		Dim lvwItem As ListViewItem
		Dim oListview As C_Listview
		Dim j As Integer
		
		strTag = ""
		blIgnoreClick = False
		If lvwFiles.SelectedItems.Count > 0 Then
			strTag = lvwFiles.SelectedItems.Item(0).Tag
			' A disabled Display menu is taken to mean the selected file was being displayed, so
			' it is redisplayed after the rebuild.
			blIgnoreClick = Not mnuFile_Display.Enabled
		End If
		
		ClearLibraryFile()
		
		If txtLocalPath.TextLength <= 0 Then
			Exit Sub
		End If
		
		oFolder = New C_FolderExists(txtLocalPath.Text, False)
		If Not oFolder.FolderExists Then
			Exit Sub
		End If
		
		oFiles = New C_Library_Files(oFolder.FolderPath, False)
		oFolder = Nothing
		
		lvwFiles.Items.Clear()
		
		lvwFiles.BeginUpdate()
		
		For i = 0 To oFiles.Count - 1
			sSuccess = True
			Try
				' Files that throw while loading are left out of the list; moLibraryFile is reused
				' for each file and ends holding the last one that loaded.
				moLibraryFile = New C_Library_File(oFiles.FilePath(i), False, False)
			Catch ex As Exception
				sSuccess = False
			End Try
			If sSuccess Then
				lvwItem = New ListViewItem
				lvwItem.UseItemStyleForSubItems = False
				lvwItem.SubItems(0).Text = " "
				With moLibraryFile
					Select Case .PPCLFile
						Case True
							lvwItem.SubItems.Add("Y")
						Case False
							lvwItem.SubItems.Add(" ")
					End Select
				End With
				Select Case rdoFilenames.Checked
					Case True
						lvwItem.SubItems.Add(oFiles.FileNameLessExtension(i))
					Case False
						lvwItem.SubItems.Add(moLibraryFile.Title)
				End Select


				Select Case moLibraryFile.HasReminder
					Case True
						lvwItem.SubItems.Add("Y")
					Case False
						lvwItem.SubItems.Add(" ")
				End Select
				Select Case moLibraryFile.HasNotePad
					Case True
						lvwItem.SubItems.Add("Y")
					Case False
						lvwItem.SubItems.Add(" ")
				End Select
				' The columns show, in order: a blank, the flag from PPCLFile, the name or title,
				' then "Y" or a blank for reminder, note pad and history.
				Select Case moLibraryFile.HasHistoryFile(gtComputerName)
					Case True
						lvwItem.SubItems.Add("Y")
					Case False
						lvwItem.SubItems.Add(" ")
				End Select
				lvwItem.Tag = txtLocalPath.Text & "\" & oFiles(i)
				' Mod 2 is 1 for odd counts, so every second row (indexes 1, 3, 5...) gets the
				' alternate background.
				If lvwFiles.Items.Count Mod 2 Then
					For j = 0 To lvwItem.SubItems.Count - 1
						lvwItem.SubItems(j).BackColor = clrBackground
					Next j
				End If
				lvwFiles.Items.Add(lvwItem)
				lvwItem = Nothing
			End If
		Next 

		lvwFiles.EndUpdate()

		mnuView_Overview.Enabled = False
		btnOverview.Enabled = False
		' The overview check uses the folder of the last loaded file; when none loaded, the
		' controls stay disabled.
		If moLibraryFile IsNot Nothing Then CheckForOverviewFile(moLibraryFile.LibraryPath)

		If strTag.Length > 0 Then
			oListview = New C_Listview
			oListview.SelectItemByTag(lvwFiles, strTag)
			If lvwFiles.SelectedItems.Count > 0 Then
				If blIgnoreClick Then
					Dim index As Integer = lvwFiles.SelectedIndices(0)
					' mbIgnoreClick stops DisplayText's inner ClearLibraryFile from wiping
					' controls while the item is redisplayed and reselected.
					mbIgnoreClick = True
					DisplayText()
					lvwFiles.Items(index).Selected = True
					mbIgnoreClick = False
				End If
			End If
		End If
		
		lvwFiles.Focus()

	End Sub
	
	''' <summary>
	''' Rebuilds the list and redisplays the selected file with mbIgnoreClick set, so
	''' PopulateListview's inner clear is skipped and DisplayText fills the controls afresh.
	''' </summary>
	Friend Sub RefreshAfterEdit()
		
		mbIgnoreClick = True
		PopulateListview()
		DisplayText()
		mbIgnoreClick = False
		
	End Sub
#End Region
	
End Class
