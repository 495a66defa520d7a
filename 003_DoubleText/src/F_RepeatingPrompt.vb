''' <summary>
''' A modal dialog that collects one or more responses for a named prompt. The user types them one
''' per line, or inserts them from local lists passed in by the caller, from public list files
''' (*.DbC) or from treelist files (*.DbT). Public and tree list choices open F_List or F_TreeList,
''' and the picked text goes in at the caret through InsertResponse. The last ten list paths and
''' picked texts are kept in AppINIValues and shown in each split button's drop-down. On OK,
''' non-blank lines go into mtResponses, which the caller reads through ResponseCount, Response and
''' ResponseText once ShowDialog returns OK.
''' </summary>
Public Class F_RepeatingPrompt
    Private mbClickedOK As Boolean = False
    Private moLocalLists As New ArrayList
    Private mtResponses() As String
    Private mtSeparatorChar As String = ""
    Private mtSelText As String = ""

    ''' <summary>
    ''' F1 shows help and Escape cancels when Ctrl is up. Ctrl+Shift+J opens a public list and
    ''' Ctrl+Shift+K opens a treelist. Ctrl without Shift does nothing.
    ''' </summary>
    Private Sub F_RepeatingPromptResponse_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Const NotPressed As Boolean = False
        Dim Pressed As Boolean = Not NotPressed

        With e
            Select Case .Control
                Case NotPressed
                    Select Case .KeyCode
                        Case Keys.F1
                            M_Common.DisplayHelp("repeatingprompt")
                        Case Keys.Escape
                            tspCancelButton.PerformClick()
                    End Select
                Case Pressed
                    Select Case .Shift
                        Case NotPressed
                        Case Pressed
                            Select Case .KeyCode
                                Case Keys.J
                                    ShowPublicList()
                                Case Keys.K
                                    ShowTreeList()
                            End Select
                    End Select
            End Select
        End With
    End Sub

    ''' <summary>
    ''' The window position is written to the INI only when it has moved. DialogResult comes from
    ''' mbClickedOK alone, so closing by Cancel, Escape or the title bar gives Cancel. Only the OK
    ''' path gives OK.
    ''' </summary>
    Private Sub F_RepeatingPromptResponse_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Const NotOK As Boolean = False
        Dim OK As Boolean = Not NotOK

        With AppINIValues
            If (Me.Top <> .RepeatPromptTop OrElse Me.Left <> .RepeatPromptLeft) Then
                .RepeatPromptTop = Me.Top
                .RepeatPromptLeft = Me.Left
                .WriteINI()
            End If

            Select Case mbClickedOK
                Case NotOK : Me.DialogResult = Windows.Forms.DialogResult.Cancel
                Case OK : Me.DialogResult = Windows.Forms.DialogResult.OK
            End Select
        End With
    End Sub

    Private Sub F_RepeatingPromptResponse_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        ' This starts mtResponses as an empty array, not Nothing, so ResponseCount returns 0 and
        ' not an exception before OK is clicked.
        ReDim mtResponses(-1)

        ' Local lists are read here, so the caller must set LocalLists before the form loads.
        PopulateLocalLists()

        Me.Top = AppINIValues.RepeatPromptTop
        Me.Left = AppINIValues.RepeatPromptLeft
    End Sub

    Private Sub F_RepeatingPrompt_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        Me.Refresh()                'This was required with the periodic change to ToolStrips from toolbars
    End Sub

    ''' <summary>
    ''' The text is split on line breaks and empty lines are dropped. "a", "", "b" becomes two
    ''' responses. The earlier responses are cleared first, so a second OK click does not add to the
    ''' first.
    ''' </summary>
    Private Sub tspOKButton_Click(sender As System.Object, e As System.EventArgs) Handles tspOKButton.Click
        Dim NewResponses As New tgs_strings.C_Strings
        Dim tResponses() As String = NewResponses.SplitMultiple(txtResponse.Text, vbNewLine, False)
        Dim lnIndex As Integer

        ReDim mtResponses(-1)
        For lnIndex = 0 To tResponses.GetUpperBound(0)
            If (tResponses(lnIndex).Length > 0) Then NewResponses.AddStringToArray(mtResponses, tResponses(lnIndex))
        Next
        NewResponses = Nothing

        ' With no non-blank lines, the message box's Cancel closes the dialog as cancelled. Its OK
        ' leaves the form open for more editing.
        If (Me.ResponseCount <= 0) Then
            If (MessageBox.Show("At least one non-blank response is required", "Repeat Prompt", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Cancel) Then
                tspCancelButton.PerformClick()
                Exit Sub
            End If
        Else
            mbClickedOK = True
            Me.Close()
        End If
    End Sub

    Private Sub tspCancelButton_Click(sender As System.Object, e As System.EventArgs) Handles tspCancelButton.Click
        Me.Close()
    End Sub

    Private Sub tspPublicList_New_Click(sender As Object, e As System.EventArgs) Handles tspPublicList_New.Click
        ShowPublicList()
    End Sub

    ''' <summary>
    ''' The drop-down is rebuilt on every opening. Every item but the first is removed, and then
    ''' come a separator, one item per remembered path, a separator and "Clear Menu". With no
    ''' remembered paths, only the first item is left.
    ''' </summary>
    Private Sub tspPublicListSplitButton_DropDownOpening(sender As Object, e As System.EventArgs) Handles tspPublicListSplitButton.DropDownOpening
        Dim X As Integer

        With tspPublicListSplitButton
            If (.DropDownItems.Count > 1) Then
                For X = .DropDownItems.Count - 1 To 1 Step -1
                    .DropDownItems.RemoveAt(X)
                Next
            End If
        End With

        'If not public list defined yet then exit
        If (AppINIValues.PreviousPublicLists.GetUpperBound(0) < 0) Then Exit Sub

        'Add list path to the dropdown items
        With tspPublicListSplitButton.DropDownItems
            .Add("-")

            Dim oPublicToolStripMenuItem As ToolStripMenuItem

            For X = 0 To AppINIValues.PreviousPublicLists.GetUpperBound(0)
                oPublicToolStripMenuItem = New ToolStripMenuItem
                With oPublicToolStripMenuItem
                    ' CheckOnClick lets PublicListEventHandler find the clicked item by its
                    ' Checked state. Because the items are rebuilt on each opening, no check mark
                    ' survives to the next use.
                    .CheckOnClick = True
                    .Image = tspPublicListSplitButton.Image
                    AddHandler oPublicToolStripMenuItem.Click, AddressOf PublicListEventHandler
                    .Text = AppINIValues.PreviousPublicLists(X)
                    ' The text last picked from this list is kept in Tag. It is passed back as the
                    ' starting selection when the list is reopened.
                    .Tag = AppINIValues.PreviousPublicListTexts(X)
                End With
                .Add(oPublicToolStripMenuItem)
                oPublicToolStripMenuItem = Nothing
            Next

            .Add("-")

            Dim oClearToolStripMenuItem As New ToolStripMenuItem
            With oClearToolStripMenuItem
                .CheckOnClick = True
                AddHandler oClearToolStripMenuItem.Click, AddressOf PublicListEventHandler
                .Text = "Clear Menu"
            End With

            .Add(oClearToolStripMenuItem)
        End With
    End Sub

    Private Sub tspTreeList_New_Click(sender As Object, e As System.EventArgs) Handles tspTreeList_New.Click
        ShowTreeList()
    End Sub

    ''' <summary>
    ''' This works the same way as the public list drop-down, but uses the treelist paths and texts
    ''' and routes clicks to TreeListEventHandler.
    ''' </summary>
    Private Sub tspTreeListSplitButton_DropDownOpening(sender As Object, e As System.EventArgs) Handles tspTreeListSplitButton.DropDownOpening
        Dim X As Integer

        With tspTreeListSplitButton
            If (.DropDownItems.Count > 1) Then
                For X = .DropDownItems.Count - 1 To 1 Step -1
                    .DropDownItems.RemoveAt(X)
                Next
            End If
        End With

        'If not tree list defined yet then exit
        If (AppINIValues.PreviousTreeLists.GetUpperBound(0) < 0) Then Exit Sub

        'Add list path to the dropdown items
        With tspTreeListSplitButton.DropDownItems
            .Add("-")

            Dim otreeToolStripMenuItem As ToolStripMenuItem

            For X = 0 To AppINIValues.PreviousTreeLists.GetUpperBound(0)
                otreeToolStripMenuItem = New ToolStripMenuItem
                With otreeToolStripMenuItem
                    .CheckOnClick = True
                    .Image = tspTreeListSplitButton.Image
                    AddHandler otreeToolStripMenuItem.Click, AddressOf TreeListEventHandler
                    .Text = AppINIValues.PreviousTreeLists(X)
                    .Tag = AppINIValues.PreviousTreelistTexts(X)
                End With
                .Add(otreeToolStripMenuItem)
                otreeToolStripMenuItem = Nothing
            Next

            .Add("-")

            Dim oClearToolStripMenuItem As New ToolStripMenuItem
            With oClearToolStripMenuItem
                .CheckOnClick = True
                AddHandler oClearToolStripMenuItem.Click, AddressOf TreeListEventHandler
                .Text = "Clear Menu"
            End With

            .Add(oClearToolStripMenuItem)
        End With
    End Sub

    ''' <summary>
    ''' TrimStart removes the three-space indent that PopulateLocalLists puts before item rows, so
    ''' only the item text is inserted. Picking a list-name row inserts the name itself. Errors such
    ''' as an index of -1 are swallowed.
    ''' </summary>
    Private Sub tspLocalListsComboBox_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles tspLocalListsComboBox.SelectedIndexChanged
        Try
            With tspLocalListsComboBox
                InsertResponse(.Items(.SelectedIndex).ToString.TrimStart())
            End With
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The value is stored only. It is turned into combo box rows at Load, so a later set has no
    ''' effect on the shown items.
    ''' </summary>
    Public WriteOnly Property LocalLists() As ArrayList
        Set(value As ArrayList)
            moLocalLists = value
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
    ''' The count is one more than the upper bound, so the empty array set at Load and on OK gives
    ''' 0.
    ''' </summary>
    Public ReadOnly Property ResponseCount() As Integer
        Get
            Return mtResponses.GetUpperBound(0) + 1
        End Get
    End Property

    ''' <summary>
    ''' An index outside 0 to ResponseCount-1 returns Nothing instead of throwing.
    ''' </summary>
    Default Public ReadOnly Property Response(ByVal Index As Integer) As String
        Get
            Try
                Return mtResponses(Index)
            Catch ex As Exception
                Return Nothing
            End Try

        End Get
    End Property

    Public Property SeparatorChar() As String
        Get
            Return mtSeparatorChar
        End Get
        Set(ByVal Value As String)
            ' The label shows the separator between brackets, so an empty separator reads as
            ' "Separator []".
            mtSeparatorChar = Value
            tspSeparatorLabel.Text = "Separator [" & mtSeparatorChar & "]"
        End Set
    End Property

    ''' <summary>
    ''' The responses are joined in order with mtSeparatorChar between them. With "a", "b", "c" and
    ''' separator ";" this gives "a;b;c". The last one is added only if it is non-empty. With no
    ''' responses, Response(0) returns Nothing and that becomes the start value.
    ''' </summary>
    Public ReadOnly Property ResponseText() As String
        Get
            Dim tResult As New tgs_stringbuilder.C_StringBuilder
            Dim X As Integer
            Dim lnLastIndex As Integer = mtResponses.GetUpperBound(0)

            tResult.StringValue = Me.Response(0)

            For X = 1 To lnLastIndex
                Select Case X
                    Case Is < lnLastIndex
                        With tResult
                            .AppendString(mtSeparatorChar)
                            .AppendString(mtResponses(X))
                        End With
                    Case Else
                        If (mtResponses(X).Length > 0) Then
                            With tResult
                                .AppendString(mtSeparatorChar)
                                .AppendString(mtResponses(X))
                            End With
                        End If
                End Select
            Next

            Return tResult.FullText
        End Get
    End Property

    Private Sub InsertResponse(ByVal Response As String)
        ' Focus comes first so that the selection values read below belong to the response box.
        txtResponse.Focus()

        Dim tText As String = Response
        Dim lnSelStart As Integer = txtResponse.SelectionStart

        ' When the caret is at or past the end, a line break is added after the text so that the
        ' next insert starts a new response line.
        If (lnSelStart >= txtResponse.TextLength) Then
            tText = tText & vbNewLine
        End If

        With txtResponse
            ' Any selected text is removed first, so the insert replaces it.
            If (.SelectionLength > 0) Then
                .SelectedText = ""
                .SelectionLength = 0
            End If

            .Text = .Text.Insert(.SelectionStart, tText)
            ' The caret is moved to just after the inserted text. For text "ab" with the caret at
            ' 2, inserting "x" gives "abx" plus a line break, and the caret goes to 2 + 3 = 5.
            .SelectionStart = lnSelStart + tText.Length
        End With
    End Sub

    ''' <summary>
    ''' Each list adds its name as one row and then its items as rows indented by three spaces. With
    ''' no lists, the label and the combo box are disabled.
    ''' </summary>
    Private Sub PopulateLocalLists()
        tspLocalListsComboBox.Items.Clear()

        'Return if no local lists specified
        Dim lnListCount As Integer = moLocalLists.Count

        If (lnListCount <= 0) Then
            tspLocalListsLabel.Enabled = False
            tspLocalListsComboBox.Enabled = False
            Exit Sub
        End If

        Dim oList As C_List
        Dim oCell As Object
        Dim lnItemID As Integer

        ' An error, such as an element that is not a C_List, stops filling at that point. No error
        ' is shown.
        Try
            For Each oCell In moLocalLists
                oList = CType(oCell, C_List)
                tspLocalListsComboBox.Items.Add(oList.Name)

                For lnItemID = 0 To oList.ItemCount - 1
                    tspLocalListsComboBox.Items.Add("   " & oList(lnItemID))
                Next
                oList = Nothing
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' This finds the clicked entry by scanning for the first checked item. Separators fail the
    ''' cast and are skipped by the Try. "Clear Menu" empties both remembered arrays and saves them.
    ''' Any other entry reopens that path with its remembered text from Tag.
    ''' </summary>
    Private Sub PublicListEventHandler()
        Dim X As Integer

        With tspPublicListSplitButton
            Dim oToolStripMenuItem As ToolStripMenuItem

            For X = 0 To .DropDownItems.Count - 1
                Try
                    oToolStripMenuItem = CType(.DropDownItems.Item(X), ToolStripMenuItem)

                    If (oToolStripMenuItem.Checked = True) Then
                        Select Case .DropDownItems(X).Text
                            Case "Clear Menu"
                                AppINIValues.PreviousPublicLists = New String() {}   'Clear Array
                                AppINIValues.PreviousPublicListTexts = New String() {}   'Clear Array
                                AppINIValues.WriteINI()
                                Exit For
                            Case Else
                                PublicListSelectionOK(.DropDownItems(X).Text, .DropDownItems(X).Tag)
                                Exit For
                        End Select
                    End If
                Catch ex As Exception
                End Try
            Next
        End With
    End Sub

    ''' <summary>
    ''' This opens the file's first local list in F_List, seeded with NodeText. On OK it inserts the
    ''' chosen text, writes it back to NodeText and moves the path to the front of the recent public
    ''' lists. Cancel returns False with no message. An invalid file or a missing list shows an
    ''' error and returns False.
    ''' </summary>
    Private Function PublicListSelectionOK(ByRef ListPath As String, Optional ByRef NodeText As String = "") As Boolean
        Dim lbError As Boolean = False
        Dim oPublicFile As New C_Library_File(ListPath, True, False)

        If (oPublicFile.ValidFile = True) Then
            Dim oPublicList As New C_List

            ' Only the first list in the file is used.
            oPublicList = oPublicFile.LocalList(0)

            If (oPublicList IsNot Nothing) Then
                Using oForm As New F_List

                With oForm
                    .LastResponseText = NodeText
                    .TypeOfList = M_Enums.ListType.PublicList
                    .List = oPublicList
                    .PromptName = oPublicList.Name
                End With

                Dim loAnswer As System.Windows.Forms.DialogResult = oForm.ShowDialog()

                If (loAnswer = Windows.Forms.DialogResult.OK) Then
                    Me.Refresh()

                    NodeText = oForm.ResponseText
                    InsertResponse(NodeText)
                    UpdatePublicList(ListPath, NodeText)
                Else
                    Return False
                End If
                End Using
            Else
                lbError = True
            End If
        Else
            lbError = True
        End If

        If (lbError = True) Then M_Common.DisplayError("Public List " & ListPath & " not valid", "Error", False)

        Return (lbError = False)
    End Function

    ''' <summary>
    ''' The browse starts from the stored path. A new choice is stored lowercased, so later
    ''' comparisons match whatever the case of the selection. Cancelling the browse or an empty path
    ''' ends here without changes.
    ''' </summary>
    Private Sub ShowPublicList()
        Dim oFile As New tgs_folders_and_files.C_Folders_And_Files
        Dim tSelectedPath As String = AppINIValues.PathToPublicList

        If (oFile.BrowseForFile(".DbC", "Public List Files (*.DbC)|*.DbC", "Public List", tSelectedPath) = False) Then Exit Sub

        Me.Refresh()

        If (tSelectedPath.Length <= 0) Then Exit Sub

        Dim tLastDirectory As String = tSelectedPath.ToLower()

        If (tLastDirectory <> AppINIValues.PathToPublicList) Then
            AppINIValues.PathToPublicList = tLastDirectory
            AppINIValues.WriteINI()
        End If

        Dim tSelectedText As String = ""

        ' A cancelled or invalid selection leaves the recent list as it was.
        If (PublicListSelectionOK(tSelectedPath, tSelectedText) = False) Then Exit Sub

        'Update list path in the recent public lists
        UpdatePublicList(tSelectedPath, tSelectedText)
    End Sub

    ''' <summary>
    ''' This matches ShowPublicList but uses the treelist path setting, the *.DbT filter and
    ''' TreeListSelectionOK.
    ''' </summary>
    Private Sub ShowTreeList()
        Dim oFile As New tgs_folders_and_files.C_Folders_And_Files
        Dim tSelectedPath As String = AppINIValues.PathToViewTreelist

        If (oFile.BrowseForFile(".DbT", "Treelist Files (*.DbT)|*.DbT", "Treelist", tSelectedPath) = False) Then Exit Sub

        Me.Refresh()

        If (tSelectedPath.Length <= 0) Then Exit Sub

        Dim tLastDirectory As String = tSelectedPath.ToLower()

        If (tLastDirectory <> AppINIValues.PathToViewTreelist) Then
            AppINIValues.PathToViewTreelist = tLastDirectory
            AppINIValues.WriteINI()
        End If

        Dim tSelectedText As String = ""

        If (TreeListSelectionOK(tSelectedPath, tSelectedText) = False) Then Exit Sub

        'Update list path in the recent tree lists
        UpdateTreeList(tSelectedPath, tSelectedText)
    End Sub

    ''' <summary>
    ''' This works like PublicListEventHandler, but for the treelist drop-down and its remembered
    ''' arrays.
    ''' </summary>
    Private Sub TreeListEventHandler()
        Dim X As Integer

        With tspTreeListSplitButton
            Dim oToolStripMenuItem As ToolStripMenuItem

            For X = 0 To .DropDownItems.Count - 1
                Try
                    oToolStripMenuItem = CType(.DropDownItems.Item(X), ToolStripMenuItem)

                    If (oToolStripMenuItem.Checked = True) Then
                        Select Case .DropDownItems(X).Text
                            Case "Clear Menu"
                                AppINIValues.PreviousTreeLists = New String() {}   'Clear Array
                                AppINIValues.PreviousTreelistTexts = New String() {}   'Clear Array
                                AppINIValues.WriteINI()
                                Exit For
                            Case Else
                                TreeListSelectionOK(.DropDownItems(X).Text, .DropDownItems(X).Tag)
                                Exit For
                        End Select
                    End If
                Catch ex As Exception
                End Try
            Next
        End With
    End Sub

    ''' <summary>
    ''' F_TreeList is opened on the path with this prompt's name and the last node text. It returns
    ''' True only when OK is clicked and a node is selected. In that case the node's text is
    ''' inserted, returned in NodeText and moved to the front of the recent treelists.
    ''' </summary>
    Private Function TreeListSelectionOK(ByRef ListPath As String, Optional ByRef NodeText As String = "") As Boolean
        Using oForm As New F_TreeList

        With oForm
            .TreelistPath = ListPath
            .PromptName = lblPromptName.Text
            ' DisableAgainButton is always called before the tree dialog is shown.
            .DisableAgainButton()
            .LastNodeText = NodeText
        End With

        If (oForm.ShowDialog() = DialogResult.OK) Then
            If (oForm.SelectedNode IsNot Nothing) Then
                Me.Refresh()

                NodeText = oForm.SelectedNode.Text
                InsertResponse(NodeText)

                UpdateTreeList(ListPath, NodeText)

                Return True
            End If
        End If
        End Using

        Return False
    End Function

    ''' <summary>
    ''' The most-recently-used list is rebuilt with the new path and text first. The older entries
    ''' follow in order, with any earlier copy of the same path left out, and the list stops at ten.
    ''' Old A, B, C with new B gives B, A, C. The paths and texts stay paired by index.
    ''' </summary>
    Private Sub UpdatePublicList(ByRef NewPath As String, ByRef NewText As String)
        Dim tNewPaths(-1) As String
        Dim tNewTexts(-1) As String
        Dim tStrings As New tgs_strings.C_Strings
        Dim X As Integer

        tStrings.AddStringToArray(tNewPaths, NewPath)
        tStrings.AddStringToArray(tNewTexts, NewText)

        For X = 0 To AppINIValues.PreviousPublicLists.GetUpperBound(0)
            If (AppINIValues.PreviousPublicLists(X) <> NewPath) Then
                tStrings.AddStringToArray(tNewPaths, AppINIValues.PreviousPublicLists(X))
                tStrings.AddStringToArray(tNewTexts, AppINIValues.PreviousPublicListTexts(X))
            End If

            ' The check runs after each step, so at most ten entries are kept even if the stored
            ' list is longer.
            If (tNewPaths.Count >= 10) Then Exit For
        Next

        AppINIValues.PreviousPublicLists = tNewPaths
        AppINIValues.PreviousPublicListTexts = tNewTexts
        AppINIValues.WriteINI()
    End Sub

    ''' <summary>
    ''' This mirrors UpdatePublicList for the treelist paths and texts, with the same move-to-front
    ''' rule and the same limit of ten.
    ''' </summary>
    Private Sub UpdateTreeList(ByRef NewPath As String, ByRef NewText As String)
        Dim tNewPaths(-1) As String
        Dim tNewTexts(-1) As String
        Dim tStrings As New tgs_strings.C_Strings
        Dim X As Integer

        tStrings.AddStringToArray(tNewPaths, NewPath)
        tStrings.AddStringToArray(tNewTexts, NewText)

        For X = 0 To AppINIValues.PreviousTreeLists.GetUpperBound(0)
            If (AppINIValues.PreviousTreeLists(X) <> NewPath) Then
                tStrings.AddStringToArray(tNewPaths, AppINIValues.PreviousTreeLists(X))
                tStrings.AddStringToArray(tNewTexts, AppINIValues.PreviousTreelistTexts(X))
            End If

            If (tNewPaths.Count >= 10) Then Exit For
        Next

        AppINIValues.PreviousTreeLists = tNewPaths
        AppINIValues.PreviousTreelistTexts = tNewTexts
        AppINIValues.WriteINI()
    End Sub
End Class
