' Shows a prompt dialog where the user types a response or inserts text picked from three sources:
' the local lists passed in by the caller, a public list file (.DbC) and a treelist file (.DbT).
' Every insertion goes through InsertResponse, which replaces the current selection in the
' response box. The public-list and treelist paths, together with the last text picked from each,
' are kept as most-recent histories in AppINIValues. The split-button menus are rebuilt from those
' histories each time they open. Closing the form saves its position and turns mbClickedOK into
' the DialogResult the caller reads.
Imports tgs_strings

Public Class F_Prompt

    ' * Variables

    Private mbClickedOK As Boolean = False
    Private meResponseType As M_Enums.ResponseType = M_Enums.ResponseType.Required
    ''' <summary>
    ''' Expected to hold C_List objects; PopulateLocalLists casts each element and gives up silently
    ''' on the first one that fails.
    ''' </summary>
    Private moLocalLists As New ArrayList
    Private mtSelText As String = ""
    Private mtOriginalText As String = ""

    ' * Properties

    Public WriteOnly Property LocalLists() As ArrayList
        Set(ByVal value As ArrayList)
            moLocalLists = value
        End Set
    End Property
    Public Property PromptName() As String
        Get
            Return lblPromptName.Text
        End Get
        Set(ByVal value As String)
            lblPromptName.Text = value
        End Set
    End Property
    Public Property Response() As String
        Get
            Return txtResponse.Text
        End Get
        Set(ByVal value As String)
            txtResponse.Text = value
        End Set
    End Property
    Public Property Type() As M_Enums.ResponseType
        Get
            Return meResponseType
        End Get
        Set(ByVal value As M_Enums.ResponseType)
            meResponseType = value
            ' Appends to the current caption rather than replacing it, so setting Type twice shows
            ' the type name twice.
            Me.Text = Me.Text & meResponseType.ToString
        End Set
    End Property

    ' * Methods

    Private Sub InsertResponse(ByVal Response As String)

        ' Focus comes first so the selection and caret being read and set below belong to the
        ' visible edit.
        With txtResponse
            .Focus()
            Dim string_to_insert As String = Response
            ' Captured before the text is reassigned so the caret can be placed just after the
            ' inserted string. Example: "abcdef" with "cd" selected (start 2) and "XY" inserted
            ' gives "abXYef" with the caret at 4.
            Dim myInsertPoint As Integer = .SelectionStart
            If .SelectionLength > 0 Then
                ' Deleting the selected text first makes the insertion replace the selection
                ' instead of landing in front of it.
                .SelectedText = ""
                .SelectionLength = 0
            End If

            .Text = .Text.Insert(.SelectionStart, string_to_insert)
            .SelectionStart = myInsertPoint + string_to_insert.Length
        End With
    End Sub
    Private Sub PopulateLocalLists()

        tspLocalListsComboBox.Items.Clear()
        Dim oList As C_List
        Dim oObj As Object
        Dim iCounter As Integer

        ' With no local lists, the label and combo are disabled, so the SelectedIndexChanged
        ' handler is never reached.
        If moLocalLists.Count <= 0 Then
            tspLocalListsLabel.Enabled = False
            tspLocalListsComboBox.Enabled = False
            Exit Sub
        End If

        Try
            For Each oObj In moLocalLists
                oList = oObj
                tspLocalListsComboBox.Items.Add(oList.Name)
                For iCounter = 0 To oList.ItemCount - 1
                    ' Items are indented under their list's name with three spaces. The selection
                    ' handler trims them off, so picking either a list name or an item inserts
                    ' plain text.
                    tspLocalListsComboBox.Items.Add("   " & oList(iCounter))
                Next
                oList = Nothing
            Next

        Catch ex As Exception
            ' No action to take
        End Try
    End Sub
    Private Sub PublicListEventHandler()

        Dim oMenuItem As ToolStripMenuItem
        Dim iCounter As Integer
        Dim sText As String
        Dim sPath As String
        Dim sNodeText As String

        With tspPublicListSplitButton
            ' Finds the first checked entry. Entries are created with CheckOnClick, so the clicked
            ' one is checked, and the menu is rebuilt on every opening, so older check marks do
            ' not carry over.
            For iCounter = 0 To .DropDownItems.Count - 1
                Try
                    ' Separators are not ToolStripMenuItem, so the assignment throws for them; the
                    ' Catch below simply moves on to the next entry.
                    oMenuItem = .DropDownItems(iCounter)
                    If oMenuItem.Checked Then
                        sText = .DropDownItems(iCounter).Text
                        If sText = "Clear Menu" Then
                            ' Empties both history arrays together, keeping paths and texts the
                            ' same length. The menu reflects this the next time it opens.
                            AppINIValues.PreviousPublicLists = New String() {}
                            AppINIValues.PreviousPublicListTexts = New String() {}
                            AppINIValues.WriteINI()
                        Else
                            ' History entries keep the file path in Text and the last picked text
                            ' in Tag. Both are passed ByRef and written back after the list dialog
                            ' closes.
                            sPath = .DropDownItems(iCounter).Text
                            sNodeText = .DropDownItems(iCounter).Tag
                            Me.PublicListSelectionOK(sPath, sNodeText)
                            .DropDownItems(iCounter).Tag = sNodeText
                            .DropDownItems(iCounter).Text = sPath
                        End If
                        Exit For
                    End If
                Catch ex As Exception
                    ' No action to take
                End Try
            Next
        End With
    End Sub
    ''' <summary>
    ''' Returns True only when the user confirms a pick. Cancelling the list returns False with no
    ''' message. An invalid file, or one without a first local list, shows an error and returns
    ''' False. On success the picked text is inserted and moved to the top of the public-list
    ''' history.
    ''' </summary>
    Private Function PublicListSelectionOK(ByRef ListPath As String, Optional ByRef NodeText As String = "") As Boolean

        Dim bOK As Boolean = False
        ' Only the file's first local list (index 0) is offered.
        Dim codb As C_Library_File = New C_Library_File(ListPath, True, False)
        If codb.ValidFile Then
            Dim olist As New C_List
            olist = codb.LocalList(0)
            If Not olist Is Nothing Then
                Using oListForm As New F_List
                With oListForm
                    ' Passes the previously picked text to the list form as its last response.
                    .LastResponseText = NodeText
                    .TypeOfList = M_Enums.ListType.PublicList
                    .List = olist
                    .PromptName = olist.Name
                    Dim oResult As DialogResult = .ShowDialog
                    If oResult = DialogResult.OK Then
                        Me.Refresh()
                        NodeText = .ResponseText
                        Me.InsertResponse(NodeText)
                        Me.UpdatePublicList(ListPath, NodeText)
                    Else
                        Return False
                    End If
                End With
                End Using
            Else
                bOK = True
            End If
        Else
            bOK = True
        End If

        If bOK Then
            M_Common.DisplayError("Public List " & ListPath & " not valid", "Error", False)
        End If

        ' bOK actually marks failure here; it is True only on the error paths, so this returns
        ' True after a confirmed pick.
        Return Not bOK
    End Function
    Private Sub ShowPublicList()

        Dim oFolder As New tgs_folders_and_files.C_Folders_And_Files
        Dim sPath As String = AppINIValues.PathToPublicList
        ' The browse dialog starts at the last folder used. It returns early if the user cancels,
        ' and the check below catches an empty path.
        If Not oFolder.BrowseForFile(".DbC", "Public List Files (*.DbC)|*.DbC", "Public List", sPath) Then Return
        Me.Refresh()
        If sPath.Length <= 0 Then Exit Sub
        Dim sTempPath As String
        ' The default path is stored in lower case, so a path that differs only in case does not
        ' rewrite the INI file.
        sTempPath = sPath.ToLower
        If sTempPath <> AppINIValues.PathToPublicList Then
            AppINIValues.PathToPublicList = sTempPath
            AppINIValues.WriteINI()
        End If
        Dim sNodeText As String = ""
        ' On success PublicListSelectionOK has already updated the history. The second update only
        ' places the same path at the front again, so the result does not change.
        If Not Me.PublicListSelectionOK(sPath, sNodeText) Then Return
        Me.UpdatePublicList(sPath, sNodeText)
    End Sub
    Private Sub ShowTreeList()

        Dim oFolder As New tgs_folders_and_files.C_Folders_And_Files
        Dim sPath As String = AppINIValues.PathToViewTreelist
        If Not oFolder.BrowseForFile(".DbT", "Treelist Files (*.DbT)|*.DbT", "Treelist", sPath) Then Return
        Me.Refresh()
        If sPath.Length <= 0 Then Exit Sub
        Dim sTempPath As String
        sTempPath = sPath.ToLower
        If sTempPath <> AppINIValues.PathToViewTreelist Then
            AppINIValues.PathToViewTreelist = sTempPath
            AppINIValues.WriteINI()
        End If
        Dim sNodeText As String = ""
        If Not Me.TreeListSelectionOK(sPath, sNodeText) Then Return
        Me.UpdateTreeList(sPath, sNodeText)
    End Sub
    Private Sub TreeListEventHandler()

        Dim oMenuItem As ToolStripMenuItem
        Dim iCounter As Integer
        Dim sText As String
        Dim sPath As String
        Dim sNodeText As String

        With tspTreeListSplitButton
            For iCounter = 0 To .DropDownItems.Count - 1
                Try
                    oMenuItem = .DropDownItems(iCounter)
                    If oMenuItem.Checked Then
                        sText = .DropDownItems(iCounter).Text
                        If sText = "Clear Menu" Then
                            AppINIValues.PreviousTreeLists = New String() {}
                            AppINIValues.PreviousTreelistTexts = New String() {}
                            AppINIValues.WriteINI()
                        Else
                            sPath = .DropDownItems(iCounter).Text
                            sNodeText = .DropDownItems(iCounter).Tag
                            Me.TreeListSelectionOK(sPath, sNodeText)
                            .DropDownItems(iCounter).Tag = sNodeText
                            .DropDownItems(iCounter).Text = sPath
                        End If
                        Exit For
                    End If
                Catch ex As Exception
                    ' No action to take
                End Try
            Next
        End With
    End Sub
    ''' <summary>
    ''' Returns True only when the treelist dialog ends with OK and a node is selected. The node's
    ''' text is inserted into the response and recorded in the treelist history.
    ''' </summary>
    Private Function TreeListSelectionOK(ByRef ListPath As String, Optional ByRef NodeText As String = "") As Boolean

        Using oTreeForm As New F_TreeList
        With oTreeForm
            .TreelistPath = ListPath
            .PromptName = lblPromptName.Text
            ' Only one pick is allowed per opening of the treelist dialog from this prompt.
            .DisableAgainButton()
            .LastNodeText = NodeText
            If .ShowDialog = Windows.Forms.DialogResult.OK AndAlso Not .SelectedNode Is Nothing Then
                Me.Refresh()
                NodeText = .SelectedNode.Text
                Me.InsertResponse(NodeText)
                Me.UpdateTreeList(ListPath, NodeText)
                Return True
            Else
                Return False
            End If
        End With
        End Using
    End Function
    ''' <summary>
    ''' Rebuilds the most-recent list with NewPath first, followed by the older entries in their
    ''' existing order, skipping any earlier copy of NewPath. Example: [a, b, c] updated with b
    ''' gives [b, a, c]. Paths and texts are indexed in parallel, so PreviousPublicListTexts must be
    ''' at least as long as PreviousPublicLists.
    ''' </summary>
    Private Sub UpdatePublicList(ByRef NewPath As String, ByRef NewText As String)

        Dim oStrings As New C_Strings
        Dim sNewPaths() As String = {}
        Dim sNewTexts() As String = {}
        oStrings.AddStringToArray(sNewPaths, NewPath)
        oStrings.AddStringToArray(sNewTexts, NewText)
        Dim iCounter As Integer
        ' GetUpperBound of an empty history is -1, so the loop does not run and the list holds
        ' only the new entry.
        For iCounter = 0 To AppINIValues.PreviousPublicLists.GetUpperBound(0)
            If AppINIValues.PreviousPublicLists(iCounter) <> NewPath Then
                oStrings.AddStringToArray(sNewPaths, AppINIValues.PreviousPublicLists(iCounter))
                oStrings.AddStringToArray(sNewTexts, AppINIValues.PreviousPublicListTexts(iCounter))
            End If
            ' Checked after each older entry, so the history is capped at 10 paths including the
            ' new one.
            If sNewPaths.Count >= 10 Then
                Exit For
            End If
        Next
        AppINIValues.PreviousPublicLists = sNewPaths
        AppINIValues.PreviousPublicListTexts = sNewTexts
        AppINIValues.WriteINI()
    End Sub
    ''' <summary>
    ''' The same most-recent logic as UpdatePublicList, applied to the treelist history and capped
    ''' at 10 entries.
    ''' </summary>
    Private Sub UpdateTreeList(ByRef NewPath As String, ByRef NewText As String)

        Dim oStrings As New C_Strings
        Dim sNewPaths() As String = {}
        Dim sNewTexts() As String = {}
        oStrings.AddStringToArray(sNewPaths, NewPath)
        oStrings.AddStringToArray(sNewTexts, NewText)
        Dim iCounter As Integer
        For iCounter = 0 To AppINIValues.PreviousTreeLists.GetUpperBound(0)
            If AppINIValues.PreviousTreeLists(iCounter) <> NewPath Then
                oStrings.AddStringToArray(sNewPaths, AppINIValues.PreviousTreeLists(iCounter))
                oStrings.AddStringToArray(sNewTexts, AppINIValues.PreviousTreelistTexts(iCounter))
            End If
            If sNewPaths.Count >= 10 Then
                Exit For
            End If
        Next
        AppINIValues.PreviousTreeLists = sNewPaths
        AppINIValues.PreviousTreelistTexts = sNewTexts
        AppINIValues.WriteINI()
    End Sub

    ' * Event handlers

    Private Sub F_PromptResponse_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Const BOOL_TRUE As Boolean = True
        Const BOOL_FALSE As Boolean = False

        ' Without Ctrl: F1 opens help, and Enter and Escape act like the OK and Cancel buttons.
        ' Ctrl+Shift+J opens a public list and Ctrl+Shift+K opens a treelist. Ctrl without Shift
        ' does nothing.
        Select Case e.Control
            Case BOOL_FALSE
                Select Case e.KeyCode
                    Case Keys.F1
                        M_Common.DisplayHelp("requiredandoptionalprompts")
                    Case Keys.Enter
                        tspOKButton.PerformClick()
                    Case Keys.Escape
                        tspCancelButton.PerformClick()
                End Select
            Case BOOL_TRUE
                Select Case e.Shift
                    Case BOOL_FALSE
                        ' Don't perform this if only Ctrl is pressed
                    Case BOOL_TRUE
                        Select Case e.KeyCode
                            Case Keys.J
                                Me.ShowPublicList()
                            Case Keys.K
                                Me.ShowTreeList()
                        End Select
                End Select
        End Select
    End Sub
    Private Sub F_PromptResponse_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Save window location
        Const BOOL_TRUE As Boolean = True
        ' The position is written only when the window has moved, which avoids rewriting the INI
        ' file on every close.
        If Me.Top <> AppINIValues.PromptTop OrElse Me.Left <> AppINIValues.PromptLeft Then
            AppINIValues.PromptTop = Me.Top
            AppINIValues.PromptLeft = Me.Left
            AppINIValues.WriteINI()
        End If

        ' Set DialogResult
        Select Case mbClickedOK
            Case BOOL_TRUE
                Me.DialogResult = Windows.Forms.DialogResult.OK
            ' Covers the Cancel button, Escape, the window's close box and declining the
            ' required-response warning.
            Case Else
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End Select
    End Sub
    ''' <summary>
    ''' Local lists must be assigned through LocalLists before the form loads, because they are read
    ''' only here.
    ''' </summary>
    Private Sub F_Prompt_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Populate local lists
        Me.PopulateLocalLists()

        ' Set window location
        Me.Top = AppINIValues.PromptTop
        Me.Left = AppINIValues.PromptLeft
    End Sub
    Private Sub F_Prompt_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Me.Refresh()
    End Sub
    Private Sub tspOKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspOKButton.Click

        ' An empty required response shows a warning. Choosing OK there leaves the prompt open for
        ' input, while choosing Cancel closes it as a cancel. Optional prompts accept an empty
        ' response.
        If meResponseType = M_Enums.ResponseType.Required AndAlso txtResponse.TextLength <= 0 Then
            If MessageBox.Show("A response is required", "Required Prompt", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1) = DialogResult.Cancel Then
                tspCancelButton.PerformClick()
                Exit Sub
            End If
        Else
            Me.mbClickedOK = True
            Me.Close()
        End If
    End Sub
    Private Sub tspCancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspCancelButton.Click
        Me.Close()
    End Sub
    Private Sub tspLocalListsComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tspLocalListsComboBox.SelectedIndexChanged
        Try
            With tspLocalListsComboBox
                ' After the combo is cleared SelectedIndex can be -1; the indexing then throws and
                ' the Catch ignores it.
                Me.InsertResponse(.Items(.SelectedIndex).ToString.TrimStart)
            End With
        Catch ex As Exception
            'No action
        End Try
    End Sub
    Private Sub tspPublicList_New_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspPublicList_New.Click
        Me.ShowPublicList()
    End Sub
    Private Sub tspPublicListSplitButton_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles tspPublicListSplitButton.DropDownOpening

        ' Remove existing menu items
        With tspPublicListSplitButton
            ' Removes every entry except the first and rebuilds the rest from the stored history,
            ' so the menu always matches AppINIValues.
            If .DropDownItems.Count > 1 Then
                For i As Integer = .DropDownItems.Count - 1 To 1 Step -1
                    .DropDownItems.RemoveAt(i)
                Next
            End If
        End With

        If AppINIValues.PreviousPublicLists.GetUpperBound(0) >= 0 Then
            ' Add existing menu items
            With tspPublicListSplitButton.DropDownItems
                .Add("-")
                Dim InsertItem As ToolStripMenuItem
                For i As Integer = 0 To AppINIValues.PreviousPublicLists.GetUpperBound(0)
                    ' Each history entry reuses the split button's image and holds its path in
                    ' Text and last picked text in Tag, which PublicListEventHandler reads back.
                    InsertItem = New ToolStripMenuItem With {.CheckOnClick = True, .Image = tspPublicListSplitButton.Image}
                    AddHandler InsertItem.Click, AddressOf PublicListEventHandler
                    InsertItem.Text = AppINIValues.PreviousPublicLists(i)
                    InsertItem.Tag = AppINIValues.PreviousPublicListTexts(i)
                    .Add(InsertItem)
                Next
                .Add("-")
                ' "Clear Menu" is told apart from history paths only by its caption text, so the
                ' handler compares against that exact string.
                Dim oItem As New ToolStripMenuItem With {.CheckOnClick = True}
                AddHandler oItem.Click, AddressOf PublicListEventHandler
                oItem.Text = "Clear Menu"
                .Add(oItem)
            End With
        End If
    End Sub
    Private Sub tspTreeList_New_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspTreeList_New.Click
        Me.ShowTreeList()
    End Sub
    Private Sub tspTreeListSplitButton_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles tspTreeListSplitButton.DropDownOpening

        ' Remove existing menu items
        With tspTreeListSplitButton
            ' Rebuilt on every opening, the same way as the public-list menu, keeping only the
            ' first entry.
            If .DropDownItems.Count > 1 Then
                For i As Integer = .DropDownItems.Count - 1 To 1 Step -1
                    .DropDownItems.RemoveAt(i)
                Next
            End If
        End With

        ' With an empty history only the first entry stays, and no separator or "Clear Menu" entry
        ' is added.
        If AppINIValues.PreviousTreeLists.GetUpperBound(0) >= 0 Then
            ' Add existing menu items
            With tspTreeListSplitButton.DropDownItems
                .Add("-")

                Dim InsertItem As ToolStripMenuItem

                For i As Integer = 0 To AppINIValues.PreviousTreeLists.GetUpperBound(0)
                    InsertItem = New ToolStripMenuItem With {.CheckOnClick = True, .Image = tspTreeListSplitButton.Image}
                    AddHandler InsertItem.Click, AddressOf TreeListEventHandler
                    InsertItem.Text = AppINIValues.PreviousTreeLists(i)
                    InsertItem.Tag = AppINIValues.PreviousTreelistTexts(i)
                    .Add(InsertItem)
                Next
                .Add("-")

                Dim oItem As New ToolStripMenuItem With {.CheckOnClick = True}
                AddHandler oItem.Click, AddressOf TreeListEventHandler
                oItem.Text = "Clear Menu"
                .Add(oItem)
            End With
        End If
    End Sub
End Class
