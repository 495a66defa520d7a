' A modal dialog that collects one response and can return it as wrapped lines that each begin
' with a caller-supplied lead text. The response can be typed or inserted at the caret from local
' lists, public list files or treelist files, and every insertion goes through InsertResponse. The
' caller sets LeadText, LocalLists, PromptName, ResponseText and ResponseWidth before showing the
' form. After it closes, the caller reads DialogResult, ResponseText and ResponseTextArray. Window
' geometry and the ten most recent public list and treelist paths, each with its last chosen text,
' are persisted through M_Common.AppINIValues and WriteINI.
#Region " Option Statements "

Option Explicit On

#End Region

#Region " Imports Statements "

Imports System

Imports tgs_folders_and_files
Imports tgs_strings
Imports tgs_stringbuilder
Imports tgs_textbox
Imports fenroren

#End Region

Public Class F_Insert

#Region " Private Member Variables "

	''' <summary>
	''' Set only on a successful OK. FormClosing turns it into DialogResult, so Escape, Cancel or
	''' the window's close box all give Cancel.
	''' </summary>
	Private mbClickedOK As Boolean = False
	''' <summary>
	''' Holds C_List objects from the caller and is read only once, at Load.
	''' </summary>
	Private moLocalLists As New ArrayList
	Private mtLeadText As String = ""
	''' <summary>
	''' Filled only on OK: all wrapped lines joined, with CRLF between them.
	''' </summary>
	Private mtResponseText As String = ""
	''' <summary>
	''' One entry per wrapped line, each prefixed with the lead text; every entry except the last
	''' ends in CRLF. It is Nothing until OK succeeds.
	''' </summary>
	Private mtResponseTextArray() As String
	''' <summary>
	''' Pixel width of one ruler character, a tenth of the ruler label's design width.
	''' </summary>
	Private miCharWidth As Integer = 0
	''' <summary>
	''' Wrap width in characters; 0 means derive it from the textbox width on OK.
	''' </summary>
	Private miResponseWidth As Integer = 0
	''' <summary>
	''' Pixel width of one ten-character ruler segment, measured before the label's AutoSize is
	''' switched off.
	''' </summary>
	Private miUnitWidth As Integer = 0

#End Region

#Region " Form Event Handlers "

	''' <summary>
	''' Without Ctrl, F1 shows help and Escape cancels. Ctrl+Shift+J browses for a public list and
	''' Ctrl+Shift+K for a treelist; Ctrl without Shift does nothing.
	''' </summary>
	Private Sub F_Insert_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
	 Handles MyBase.KeyDown
		Select Case e.Control
			Case False
				Select Case e.KeyCode
					Case Keys.F1
						M_Common.DisplayHelp("insert")
					Case Keys.Escape
						Me.tspCancelButton.PerformClick()
				End Select
			Case True
				Select Case e.Shift
					Case True
						Select Case e.KeyCode
							Case Keys.J
								Me.ShowPublicList()
							Case Keys.K
								Me.ShowTreeList()
						End Select
				End Select
		End Select
	End Sub

	Private Sub F_Insert_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) _
	 Handles MyBase.FormClosing
		M_Common.AppINIValues.InsertState = Me.WindowState

		' Bounds are saved only in the Normal state, so closing while maximized or minimized keeps
		' the last restored size and position.
		If Me.WindowState = FormWindowState.Normal Then
			M_Common.AppINIValues.InsertTop = Me.Top
			M_Common.AppINIValues.InsertLeft = Me.Left
			M_Common.AppINIValues.InsertWidth = Me.Width
			M_Common.AppINIValues.InsertHeight = Me.Height
		End If

		M_Common.AppINIValues.WriteINI()

		Select Case Me.mbClickedOK
			Case False
				Me.DialogResult = DialogResult.Cancel
			Case True
				Me.DialogResult = DialogResult.OK
		End Select
	End Sub

	Private Sub F_Insert_Load(ByVal sender As Object, ByVal e As System.EventArgs) _
	 Handles MyBase.Load
		' Must run at Load because LocalLists is not read again afterwards.
		Me.PopulateLocalLists()

		Me.Top = M_Common.AppINIValues.InsertTop
		Me.Left = M_Common.AppINIValues.InsertLeft
		Me.Width = M_Common.AppINIValues.InsertWidth
		Me.Height = M_Common.AppINIValues.InsertHeight
		Me.WindowState = M_Common.AppINIValues.InsertState

		' The label still has its designed autosized width here, so its design text sets the unit.
		' For example, 70 px gives miUnitWidth 70 and miCharWidth CInt(7.0) = 7.
		Me.miUnitWidth = Me.lblRuler.Width
		Me.miCharWidth = CInt(Me.miUnitWidth / 10)

		' AutoSize is switched off only after measuring; otherwise the stretched width would
		' become the unit.
		Me.lblRuler.AutoSize = False
		Me.lblRuler.Width = Me.txtResponse.Width

		Me.AdjustRuler()

		Dim loTextbox As New C_Textbox
		loTextbox.SetTextboxTabStops(Me.txtResponse, M_Common.AppINIValues.InsertTabLength)
	End Sub

	Private Sub F_Insert_Shown(ByVal sender As Object, ByVal e As System.EventArgs) _
	 Handles MyBase.Shown
		' Forces an immediate repaint once the form is first visible.
		Me.Refresh()
	End Sub

#End Region

#Region " Click Handlers "

	Private Sub tspOKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
	 Handles tspOKButton.Click
		' An empty response shows a prompt: OK returns to editing, while Cancel closes the dialog
		' through the Cancel button.
		If Me.txtResponse.TextLength > 0 Then
			If Me.miResponseWidth = 0 Then
				' Used when no positive ResponseWidth was set. For example, a 420 px textbox with
				' a 7 px character gives 60 characters per line.
				Me.miResponseWidth = Me.txtResponse.Width \ Me.miCharWidth
			End If

			Dim loWrapText As New C_Wrap_Text
			With loWrapText
				.MaxLength = Me.miResponseWidth
				.Text = Me.txtResponse.Text
				.WrapText(False)
			End With

			Dim loStringBuilder As New C_StringBuilder
			' Upper bound, not count. With LeadText "> " and wrapped lines "ab" and "cd", the
			' array becomes {"> ab" & CRLF, "> cd"} and ResponseText becomes "> ab" & CRLF & ">
			' cd".
			Dim liLineCount As Integer = loWrapText.LineCount - 1
			Dim liLine As Integer
			ReDim Me.mtResponseTextArray(liLineCount)
			With loStringBuilder
				For liLine = 0 To liLineCount
					.Clear()
					.AppendString(Me.mtLeadText)
					.AppendString(loWrapText.LineOfText(liLine))
					If liLine < liLineCount Then
						.AppendString(vbCrLf)
					End If
					Me.mtResponseTextArray(liLine) = .FullText
					Me.mtResponseText = Me.mtResponseText & .FullText
				Next
			End With

			' Set before Close so FormClosing reports OK.
			Me.mbClickedOK = True
			Me.Close()
		Else
			If MessageBox.Show("A response is required", "Insert", MessageBoxButtons.OKCancel, _
			 MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1) = System.Windows.Forms.DialogResult.Cancel Then
				Me.tspCancelButton.PerformClick()
			End If
		End If
	End Sub

	Private Sub tspCancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
	 Handles tspCancelButton.Click
		' mbClickedOK is still False here, so FormClosing sets DialogResult to Cancel.
		Me.Close()
	End Sub

	''' <summary>
	''' The combo holds both list names and their three-space-indented items. TrimStart strips that
	''' indent, so choosing a list name inserts the name itself. Errors such as a SelectedIndex of
	''' -1 are swallowed, and focus always returns to the textbox.
	''' </summary>
	Private Sub tspLocalListsComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
	 Handles tspLocalListsComboBox.SelectedIndexChanged
		Try
			With Me.tspLocalListsComboBox
				Me.InsertResponse(.Items(.SelectedIndex).ToString.TrimStart())
			End With
		Catch ex As Exception
			'Do nothing
		End Try

		Me.txtResponse.Focus()
	End Sub

	Private Sub tspPublicList_New_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
	 Handles tspPublicList_New.Click
		Me.ShowPublicList()
	End Sub

	''' <summary>
	''' The drop-down is rebuilt on every opening: all entries after the first are removed. If there
	''' are recent lists, a separator is added, then one checkable item per recent path with its
	''' last text in Tag, then another separator and "Clear Menu". Items use CheckOnClick because
	''' PublicListEventHandler finds the clicked item by its Checked state. PreviousPublicListTexts
	''' is indexed in parallel with PreviousPublicLists.
	''' </summary>
	Private Sub tspPublicListSplitButton_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) _
	 Handles tspPublicListSplitButton.DropDownOpening
		With Me.tspPublicListSplitButton
			If .DropDownItems.Count > 1 Then
				Dim i As Integer
				For i = .DropDownItems.Count - 1 To 1 Step -1
					.DropDownItems.RemoveAt(i)
				Next i
			End If
		End With

		If M_Common.AppINIValues.PreviousPublicLists.GetUpperBound(0) >= 0 Then
			Dim loTSMI_Separator As ToolStripMenuItem

			With Me.tspPublicListSplitButton.DropDownItems
				.Add("-")

				Dim i As Integer
				For i = 0 To M_Common.AppINIValues.PreviousPublicLists.GetUpperBound(0)
					loTSMI_Separator = New ToolStripMenuItem
					With loTSMI_Separator
						.CheckOnClick = True
						.Image = Me.tspPublicListSplitButton.Image

						AddHandler .Click, AddressOf PublicListEventHandler

						.Text = M_Common.AppINIValues.PreviousPublicLists(i)
						.Tag = M_Common.AppINIValues.PreviousPublicListTexts(i)
					End With
					.Add(loTSMI_Separator)
				Next i

				.Add("-")

				Dim loTSMI_Clear As New ToolStripMenuItem
				With loTSMI_Clear
					.CheckOnClick = True

					AddHandler .Click, AddressOf PublicListEventHandler

					.Text = "Clear Menu"
				End With
				.Add(loTSMI_Clear)
			End With
		End If
	End Sub

	Private Sub tspTreeList_New_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
	 Handles tspTreeList_New.Click
		Me.ShowTreeList()
	End Sub

	''' <summary>
	''' Same rebuild as the public list drop-down, using the treelist recents and
	''' TreeListEventHandler.
	''' </summary>
	Private Sub tspTreeListSplitButton_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) _
	 Handles tspTreeListSplitButton.DropDownOpening
		With Me.tspTreeListSplitButton
			If .DropDownItems.Count > 1 Then
				Dim i As Integer
				For i = .DropDownItems.Count - 1 To 1 Step -1
					.DropDownItems.RemoveAt(i)
				Next i
			End If
		End With

		If M_Common.AppINIValues.PreviousTreeLists.GetUpperBound(0) >= 0 Then
			Dim loMI_TreeList As ToolStripMenuItem

			With Me.tspTreeListSplitButton.DropDownItems
				.Add("-")

				Dim i As Integer
				For i = 0 To M_Common.AppINIValues.PreviousTreeLists.GetUpperBound(0)
					loMI_TreeList = New ToolStripMenuItem
					With loMI_TreeList
						.CheckOnClick = True
						.Image = Me.tspTreeListSplitButton.Image

						AddHandler .Click, AddressOf TreeListEventHandler

						.Text = M_Common.AppINIValues.PreviousTreeLists(i)
						.Tag = M_Common.AppINIValues.PreviousTreelistTexts(i)
					End With
					.Add(loMI_TreeList)
				Next i

				.Add("-")

				Dim loMI_Clear As New ToolStripMenuItem
				With loMI_Clear
					.CheckOnClick = True

					AddHandler .Click, AddressOf TreeListEventHandler

					.Text = "Clear Menu"
				End With
				.Add(loMI_Clear)
			End With
		End If
	End Sub

	''' <summary>
	''' Redraws the ruler text for the textbox's current width.
	''' </summary>
	Private Sub txtResponse_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs)
		Me.AdjustRuler()
	End Sub

#End Region

#Region " Public Properties "

	Public Property LeadText() As String
		Get
			Return mtLeadText
		End Get
		Set(ByVal Value As String)
			mtLeadText = Value
		End Set
	End Property

	Public WriteOnly Property LocalLists() As ArrayList
		Set(ByVal Value As ArrayList)
			moLocalLists = Value
		End Set
	End Property

	Public Property PromptName() As String
		Get
			Return lblPromptName.Text
		End Get
		Set(ByVal Value As String)
			lblPromptName.Text = Value
		End Set
	End Property

	''' <summary>
	''' The setter pre-fills the textbox, but the getter returns the wrapped result built on OK,
	''' which is empty until then.
	''' </summary>
	Public Property ResponseText() As String
		Get
			Return mtResponseText
		End Get
		Set(ByVal Value As String)
			Me.txtResponse.Text = Value
		End Set
	End Property

	Public ReadOnly Property ResponseTextArray() As String()
		Get
			Return mtResponseTextArray
		End Get
	End Property

	''' <summary>
	''' Zero or negative values are ignored, leaving the width derived from the textbox on OK.
	''' </summary>
	Public WriteOnly Property ResponseWidth() As Integer
		Set(ByVal Value As Integer)
			If Value > 0 Then
				Me.miResponseWidth = Value
			End If
		End Set
	End Property

#End Region

#Region " Private Routines "

	''' <summary>
	''' Skipped while miUnitWidth is 0, that is, before Load has measured it. Each segment is
	''' "....|...." followed by the last digit of its number. For example, a 300 px textbox with a
	''' 70 px unit gives 300 \ 70 + 2 = 6 segments, and segment 10 ends in "0".
	''' </summary>
	Private Sub AdjustRuler()
		If Me.miUnitWidth > 0 Then
			Dim liNumberOfTimes As Integer = Me.txtResponse.Width \ Me.miUnitWidth + 2
			Dim tsNumber As String = ""
			Me.lblRuler.Text = ""

			Dim count As Integer
			For count = 1 To liNumberOfTimes
				tsNumber = count.ToString
				Me.lblRuler.Text &= "....|...." & _
				 tsNumber.Substring(tsNumber.Length - 1)
			Next
		End If
	End Sub 'AdjustRuler()'

	''' <summary>
	''' The caret is captured first because assigning Text resets it. For example, "abcd" with the
	''' caret at 2 and Response "XY" gives "abXYcd" with the caret at 4. Any selection is deleted
	''' first, so the insertion replaces it.
	''' </summary>
	Private Sub InsertResponse(ByVal Response As String)
		Me.txtResponse.Focus()

		Dim liCursor As Integer
		Dim tsResponse As String = Response
		liCursor = Me.txtResponse.SelectionStart

		With Me.txtResponse
			If .SelectionLength > 0 Then
				.SelectedText = ""
				.SelectionLength = 0
			End If
			.Text = .Text.Insert(.SelectionStart, tsResponse)
			.SelectionStart = liCursor + tsResponse.Length
		End With
	End Sub 'InsertResponse()

	''' <summary>
	''' Adds each list's name, then its items indented by three spaces. A failure, such as an entry
	''' that is not a C_List, stops filling silently and keeps the entries already added.
	''' </summary>
	Private Sub PopulateLocalLists()
		Me.tspLocalListsComboBox.Items.Clear()
		If Me.moLocalLists.Count <= 0 Then
			Me.tspLocalListsLabel.Enabled = False
			Me.tspLocalListsComboBox.Enabled = False
		Else
			Dim lo_List As C_List
			Dim loObject As Object
			Dim i As Integer
			Try
				For Each loObject In Me.moLocalLists
					lo_List = CType(loObject, C_List)
					Me.tspLocalListsComboBox.Items.Add(lo_List.Name)
					For i = 0 To lo_List.ItemCount - 1
						Me.tspLocalListsComboBox.Items.Add("   " & lo_List(i))
					Next
					lo_List = Nothing
				Next
			Catch ex As Exception
				'Do nothing
			End Try
		End If
	End Sub 'PopulateLocalLists()'

	''' <summary>
	''' Acts on the first checked entry only. "Clear Menu" empties both recent arrays and saves
	''' them. Any other entry reopens that list with its saved text as the preselection. Entries
	''' that cannot be cast to ToolStripMenuItem are skipped by the Try.
	''' </summary>
	Private Sub PublicListEventHandler()
		Dim loItem As ToolStripMenuItem
		Dim i As Integer
		With Me.tspPublicListSplitButton
			For i = 0 To .DropDownItems.Count - 1
				Try
					loItem = CType(.DropDownItems(i), ToolStripMenuItem)

					If loItem.Checked Then
						Select Case .DropDownItems(i).Text
							Case "Clear Menu"
								M_Common.AppINIValues.PreviousPublicLists = New String() {}
								M_Common.AppINIValues.PreviousPublicListTexts = New String() {}
								M_Common.AppINIValues.WriteINI()
							Case Else
								Me.PublicListSelectionOK(.DropDownItems(i).Text, .DropDownItems(i).Tag)
						End Select
						Exit For
					End If
				Catch ex As Exception
					'Do nothing
				End Try
			Next
		End With
	End Sub 'PublicListEventHandler

	''' <summary>
	''' Opens the file's first local list in F_List, preset with NodeText. On OK it inserts the
	''' returned text, records the path and text as the most recent, and passes the text back
	''' through ByRef NodeText. Cancel returns False without a message. An invalid file or a missing
	''' list shows an error and returns False.
	''' </summary>
	Private Function PublicListSelectionOK(ByRef ListPath As String, _
	 Optional ByRef NodeText As String = "") As Boolean
		Dim lbInvalidList As Boolean = False

		Dim lo_PublicList As New C_Library_File(ListPath, True, False)

		If lo_PublicList.ValidFile Then
			Dim lo_List As New C_List
			lo_List = lo_PublicList.LocalList(0)

			If Not (lo_List Is Nothing) Then
				Using lo_F_List As New F_List
				With lo_F_List
					.LastResponseText = NodeText
					.TypeOfList = ListType.PublicList
					.List = lo_List
					.PromptName = lo_List.Name
					.ShowDialog()
				End With
				If lo_F_List.DialogResult = _
				 System.Windows.Forms.DialogResult.OK Then
					Me.Refresh()
					NodeText = lo_F_List.ResponseText
					Me.InsertResponse(NodeText)
					Me.UpdatePublicList(ListPath, NodeText)
				Else
					Return False
				End If
				End Using
			Else
				lbInvalidList = True
			End If
		Else
			lbInvalidList = True
		End If

		If lbInvalidList Then
			M_Common.DisplayError("Public List " & ListPath & " not valid", "Error", False)
		End If

		Return Not lbInvalidList
	End Function 'PublicListSelectionOK

	''' <summary>
	''' Browsing starts from the saved path. The path is stored lowercased and saved only when it
	''' changes, but the name as chosen is passed on.
	''' </summary>
	Private Sub ShowPublicList()
		Dim loFolders As New C_Folders_And_Files
		Dim tsFileName As String
		Dim tsFileNameLowercase As String
		Dim tsNodeText As String
		tsFileName = M_Common.AppINIValues.PathToPublicList
		If loFolders.BrowseForFile(".DbC", "Public List Files (*.DbC)|*.DbC", "Public List", tsFileName) Then
			Me.Refresh()

			If tsFileName.Length > 0 Then
				tsFileNameLowercase = tsFileName.ToLower
				If tsFileNameLowercase <> M_Common.AppINIValues.PathToPublicList Then
					M_Common.AppINIValues.PathToPublicList = tsFileNameLowercase
					M_Common.AppINIValues.WriteINI()
				End If

				tsNodeText = ""
				' NodeText starts empty, so F_List opens with no preselection. Updating again with
				' the same path and text leaves the recents order unchanged.
				If Me.PublicListSelectionOK(tsFileName, tsNodeText) Then
					Me.UpdatePublicList(tsFileName, tsNodeText)
				End If
			End If
		End If
	End Sub 'ShowPublicList()

	''' <summary>
	''' Same flow as ShowPublicList, for .DbT treelist files.
	''' </summary>
	Private Sub ShowTreeList()
		Dim loFolders As New C_Folders_And_Files
		Dim tsFileName As String
		Dim tsFileNameLowercase As String
		Dim tsNodeText As String
		tsFileName = M_Common.AppINIValues.PathToViewTreelist
		If loFolders.BrowseForFile(".DbT", "Treelist Files (*.DbT)|*.DbT", "Treelist", tsFileName) Then
			Me.Refresh()

			If tsFileName.Length > 0 Then
				tsFileNameLowercase = tsFileName.ToLower
				If tsFileNameLowercase <> M_Common.AppINIValues.PathToViewTreelist Then
					M_Common.AppINIValues.PathToViewTreelist = tsFileNameLowercase
					M_Common.AppINIValues.WriteINI()
				End If

				tsNodeText = ""
				If Me.TreeListSelectionOK(tsFileName, tsNodeText) Then
					Me.UpdateTreeList(tsFileName, tsNodeText)
				End If
			End If
		End If
	End Sub 'ShowTreeList()

	''' <summary>
	''' Same scan as PublicListEventHandler, applied to the treelist drop-down and its recents.
	''' </summary>
	Private Sub TreeListEventHandler()
		Dim loItem As ToolStripMenuItem
		Dim i As Integer
		With Me.tspTreeListSplitButton
			For i = 0 To .DropDownItems.Count - 1
				Try
					loItem = CType(.DropDownItems(i), ToolStripMenuItem)

					If loItem.Checked Then
						Select Case .DropDownItems(i).Text
							Case "Clear Menu"
								M_Common.AppINIValues.PreviousTreeLists = New String() {}
								M_Common.AppINIValues.PreviousTreelistTexts = New String() {}
								M_Common.AppINIValues.WriteINI()
							Case Else
								Me.TreeListSelectionOK(.DropDownItems(i).Text, .DropDownItems(i).Tag)
						End Select
						Exit For
					End If
				Catch ex As Exception
					'Do nothing
				End Try
			Next
		End With
	End Sub 'TreeListEventHandler

	''' <summary>
	''' Opens F_TreeList on ListPath with this dialog's prompt, the again button disabled and
	''' NodeText preselected. It succeeds only on OK with a node selected, then inserts the node
	''' text, passes it back through NodeText and records the path in the recents.
	''' </summary>
	Private Function TreeListSelectionOK(ByRef ListPath As String, _
	 Optional ByRef NodeText As String = "") As Boolean
		Using lo_F_Treelist As New F_TreeList
		lo_F_Treelist.TreelistPath = ListPath
		lo_F_Treelist.PromptName = Me.lblPromptName.Text
		lo_F_Treelist.DisableAgainButton()
		lo_F_Treelist.LastNodeText = NodeText

		If lo_F_Treelist.ShowDialog() = System.Windows.Forms.DialogResult.OK AndAlso _
		 Not (lo_F_Treelist.SelectedNode Is Nothing) Then
			Me.Refresh()
			NodeText = lo_F_Treelist.SelectedNode.Text
			Me.InsertResponse(NodeText)
			Me.UpdateTreeList(ListPath, NodeText)
			Return True
		Else
			Return False
		End If
		End Using
	End Function 'TreeListSelectionOK

	''' <summary>
	''' Keeps a most-recent-first list: the new path goes first, then the earlier paths in order,
	''' skipping an exact, case-sensitive match. Texts stay parallel to paths. For example, {A, B,
	''' C} with B chosen becomes {B, A, C}. Collection stops once 10 paths are held.
	''' </summary>
	Private Sub UpdatePublicList(ByRef NewPath As String, ByRef NewText As String)
		Dim tsPaths() As String
		Dim tsTexts() As String
		Dim loStrings As New C_Strings
		tsPaths = New String() {}
		tsTexts = New String() {}
		loStrings.AddStringToArray(tsPaths, NewPath)
		loStrings.AddStringToArray(tsTexts, NewText)
		Dim liCount As Integer
		For liCount = 0 To M_Common.AppINIValues.PreviousPublicLists.GetUpperBound(0)
			If M_Common.AppINIValues.PreviousPublicLists(liCount) <> NewPath Then
				loStrings.AddStringToArray(tsPaths, M_Common.AppINIValues.PreviousPublicLists(liCount))
				loStrings.AddStringToArray(tsTexts, M_Common.AppINIValues.PreviousPublicListTexts(liCount))
			End If
			If tsPaths.Length >= 10 Then
				Exit For
			End If
		Next
		M_Common.AppINIValues.PreviousPublicLists = tsPaths
		M_Common.AppINIValues.PreviousPublicListTexts = tsTexts
		M_Common.AppINIValues.WriteINI()
	End Sub 'UpdatePublicList

	''' <summary>
	''' Same most-recent-first update as UpdatePublicList, applied to the treelist recents.
	''' </summary>
	Private Sub UpdateTreeList(ByRef NewPath As String, ByRef NewText As String)
		Dim tsPaths() As String
		Dim tsTexts() As String
		Dim loStrings As New C_Strings
		tsPaths = New String() {}
		tsTexts = New String() {}
		loStrings.AddStringToArray(tsPaths, NewPath)
		loStrings.AddStringToArray(tsTexts, NewText)
		Dim liCount As Integer
		For liCount = 0 To M_Common.AppINIValues.PreviousTreeLists.GetUpperBound(0)
			If M_Common.AppINIValues.PreviousTreeLists(liCount) <> NewPath Then
				loStrings.AddStringToArray(tsPaths, M_Common.AppINIValues.PreviousTreeLists(liCount))
				loStrings.AddStringToArray(tsTexts, M_Common.AppINIValues.PreviousTreelistTexts(liCount))
			End If
			If tsPaths.Length >= 10 Then
				Exit For
			End If
		Next
		M_Common.AppINIValues.PreviousTreeLists = tsPaths
		M_Common.AppINIValues.PreviousTreelistTexts = tsTexts
		M_Common.AppINIValues.WriteINI()
	End Sub 'UpdateTreeList

#End Region

End Class
