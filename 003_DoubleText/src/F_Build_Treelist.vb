Option Explicit On
Option Infer On

Imports System.ComponentModel
Imports System.Globalization
Imports System.IO
Imports System.Windows.Forms.RichTextBox

Imports tgs_arrays
Imports tgs_extended_listbox
Imports tgs_folders_and_files
Imports tgs_listview
Imports tgs_stringbuilder
Imports tgs_strings
Imports beldeza

''' <summary>
''' Form that builds a tree list from a report plus an outline or line-by-line filter, lets the user
''' edit it, and saves it as a .DbT tree list or a .DbC public list. mtTreeNodes holds the data and
''' tvwTree shows it; every edit keeps the two in step.
''' </summary>
Public Class F_Build_Treelist
#Region "Enum"
    ''' <summary>
    ''' Where ImportTreelist places an imported tree list: before all records, below the selected
    ''' root, or as children of the selected node.
    ''' </summary>
    Private Enum ImportMethod
        AddAbove
        AddBelow
        Append
    End Enum
#End Region '===========================================================================================
#Region " "
    ''' <summary>
    ''' Stays True until the first Shown event.
    ''' </summary>
    Private fbLoadingForm As Boolean = True
    Private fbDataChanged As Boolean
    Private mtLineByLinePath As String = ""                         ' Path of last Line By Line filter opened
    Private mtOutlinePath As String = ""                            ' Path of last Outlineer filter opened
    Private mtReportPath As String = ""                             ' Path of last Report opened
    ''' <summary>
    ''' Each record is one string whose fields split on "%^&amp;". Field 2 is the NodeKey, which is
    ''' also the Tag of the matching TreeNode. A root record starts with a single space; a child
    ''' record starts with its parent's NodeKey instead. An empty string marks a record being
    ''' removed and never survives RemoveNodes. Children are expected after their parent in the
    ''' array, and RemoveNodes depends on that order.
    ''' </summary>
    Private mtTreeNodes() As String = New String() {}               ' Treelist array, stored as TreeList_Record datatype
    Private mtSavePath As String = ""                               ' Part of last sub directory saved to
#End Region '===========================================================================================
#Region "Form"
    '-------------------------------------------------------------------------------------------------
    ' Procedure:   F_ReportExtract_FormClosing
    ' Description: Check if dirty data, write the ini. THIS IS THE PROPER WAY TO CHECK FOR DIRTY DATA.
    '-------------------------------------------------------------------------------------------------
    Private Sub F_ReportExtract_FormClosing(ByVal sender As Object,
                                            ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Add these two lines to any form where data needs to be saved
        Select Case KeepTreeListData(Me, fbDataChanged, "Tree has changed. Discard the changes?")
            ' Only 0 lets the close go ahead; 1 and 2 keep the form open.
            Case 0             ' Don't save data, the form was loaded with incorrect data
            Case 1             ' User isn't finished
                e.Cancel = True
                Exit Sub
            Case 2             ' User isn't finished
                e.Cancel = True
                Exit Sub
        End Select

        ' The state is saved in any case. Load restores the bounds first and then the state.
        AppINIValues.ReportExtractState = WindowState
        ' Saving bounds while maximized or minimized would store those sizes or positions as the
        ' normal ones.
        If WindowState = FormWindowState.Normal Then
            ' Only save position if the form is normal
            AppINIValues.ReportExtractTop = Me.Top
            AppINIValues.ReportExtractLeft = Me.Left
            AppINIValues.ReportExtractWidth = Me.Width
            AppINIValues.ReportExtractHeight = Me.Height
        End If

        ' Write the inivalues to file
        AppINIValues.WriteINI()

    End Sub
    '-------------------------------------------------------------------------------------------------
    ' Procedure:   F_ReportExtract_KeyDown
    ' Description: Any key enterred into ANY control
    '-------------------------------------------------------------------------------------------------
    Private Sub F_ReportExtract_KeyDown(ByVal sender As Object,
                                        ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim lbCtrlKeyHandled As Boolean = True

        ' KeyPreview is on, so this runs before the focused control sees the key. Setting
        ' e.Handled stops the control from acting on it as well.
        Select Case e.Control
            Case False
                ' Control is NOT pressed
                Select Case e.KeyCode
                    Case Keys.F1     ' F1 is not accessable via the menu
                        DisplayHelp("treelistdefinition")

                    Case Keys.Escape      ' Esc is not accssable via the menu
                        Me.Close()
                        e.Handled = True

                End Select

            ' lbCtrlKeyHandled is always True, so this Case is the Ctrl-pressed branch.
            Case lbCtrlKeyHandled
                '-------------------------
                ' Control key is pressed
                '-------------------------
                Select Case e.Shift
                    Case True
                        ' Shift-Key combination is pressed
                        '---------------------------------
                        Select Case e.KeyCode
                            Case Keys.E
                                ' Does the same as the Extract > New menu item, so it asks before
                                ' discarding changes.
                                DoExtract(False)

                                e.Handled = True
                        End Select

                    Case Else
                        ' Shift key not pressed, only Control
                        '------------------------------------
                        Select Case e.KeyCode
                            Case Keys.P
                                ShowPrintWindow()
                                e.Handled = True

                            ' Ctrl+Up and Ctrl+Down are not menu shortcuts, so they are handled
                            ' here. Handled keeps the focused control from also acting on them.
                            Case Keys.Up            ' Collapse outline
                                CollapseNodes()
                                e.Handled = True

                            Case Keys.Down
                                ' Expand outline
                                ExpandNodes()
                                e.Handled = True
                        End Select

                End Select

        End Select

    End Sub
    '-------------------------------------------------------------------------------------------------
    ' Procedure:   F_Report_Extract_Shown
    ' Description: Mark the data as clean here
    ' Notes:       This is what triggers the setting of Form Caption
    '-------------------------------------------------------------------------------------------------
    Private Sub F_Report_Extract_Shown(ByVal sender As Object,
                                       ByVal e As System.EventArgs) Handles Me.Shown
        ' Runs once. It clears any change flag raised during loading, so an untouched form closes
        ' without the discard prompt.
        If fbLoadingForm Then
            fbDataChanged = False
            fbLoadingForm = False
        End If

    End Sub
    '-------------------------------------------------------------------------------------------------
    ' Procedure:   F_ReportExtract_Load
    ' Description: Resize controls here
    '-------------------------------------------------------------------------------------------------
    Private Sub F_ReportExtract_Load(ByVal sender As Object,
                                     ByVal e As System.EventArgs) Handles MyBase.Load
        ' Index 1 is "No captions", the default.
        tspInclude.SelectedIndex = 1

        ' Bounds are set before WindowState, so a form restored as maximized still returns to the
        ' saved normal bounds.
        Me.Top = AppINIValues.ReportExtractTop
        Me.Left = AppINIValues.ReportExtractLeft
        Me.Width = AppINIValues.ReportExtractWidth
        Me.Height = AppINIValues.ReportExtractHeight
        Me.WindowState = AppINIValues.ReportExtractState

    End Sub

#End Region '===========================================================================================
#Region "Toolbar"
    '-------------------------------------------------------------------------------------------------
    ' Procedure:   tspOpen_Report_Click
    ' Description: Open a report
    '-------------------------------------------------------------------------------------------------
    Private Sub tspOpen_Report_Click(ByVal sender As Object,
                                     ByVal e As System.EventArgs) Handles tspOpen_Report.Click
        Dim lo_Folder As New C_Folders_And_Files
        Dim lt_FullFilename As String = ""

        If Not lo_Folder.BrowseForFile("*.txt", "Text Files (*.txt)|*.txt|All Files (*.*)|*.*",
                                       "Report", lt_FullFilename) Then
            Exit Sub
        End If

        With rtbReport
            ' The box is cleared first, so a failed load leaves it empty. DoExtract refuses to run
            ' while the report is empty.
            .Clear()
            Try
                .LoadFile(lt_FullFilename, RichTextBoxStreamType.PlainText)

            Catch lo_Err As Exception
                DisplayError(lo_Err.Message, "Error", False)
            End Try

            mtReportPath = lt_FullFilename

            .SelectionStart = 0
            .SelectionLength = 0
            .Focus()
        End With
    End Sub
    '-------------------------------------------------------------------------------------------------
    ' Procedure:   tspOpen_Filter_Click
    ' Description: Open a filter
    '-------------------------------------------------------------------------------------------------
    Private Sub tspOpen_Filter_Click(ByVal sender As Object,
                                     ByVal e As System.EventArgs) Handles tspOpen_Filter.Click
        Dim lo_Folder As New C_Folders_And_Files
        Dim lt_FullFilename As String = ""
        Dim lo_Filter As C_Filter_File

        ' Get the name & path of a Report Extract Filter
        If Not lo_Folder.BrowseForFile(".DbF", "Report Extract Filters (*.DbF)|*.DbF",
                                       "Report Extract Filter", lt_FullFilename) Then
            ' User canceled or error
            Exit Sub
        End If

        lo_Filter = New C_Filter_File(lt_FullFilename)
        ' An invalid filter leaves both lists and both paths as they were.
        If Not lo_Filter.ValidFilter Then
            Exit Sub
        End If

        ' Each filter type fills its own list and tab and keeps its own path. An outline filter
        ' and a line-by-line filter can both be open, and DoExtract picks one by the current tab.
        Select Case lo_Filter.TypeFilter
            Case FilterType.Outline
                DisplayOutline(lo_Filter)
                mtOutlinePath = lt_FullFilename

            Case FilterType.LineByLine
                DisplayLineByLine(lo_Filter)
                mtLineByLinePath = lt_FullFilename

        End Select

        SetIncludeCombobox()
        Me.tabFilters.Focus()      ' Insure Ctrl-Down works

    End Sub
    '-------------------------------------------------------------------------------------------------
    ' Procedure:   tspOpen_TreeList_Click
    ' Description: Call the routine that does it
    '-------------------------------------------------------------------------------------------------
    Private Sub tspOpen_TreeList_Click(ByVal sender As System.Object,
                                       ByVal e As System.EventArgs) Handles tspOpen_TreeList.Click
        Select Case KeepTreeListData(Me, fbDataChanged, "Tree has changed. Discard the changes?")
            Case 0             ' Don't save data, the form was loaded with incorrect data
            Case 1             ' User isn't finished
                Exit Sub

            Case 2             ' User isn't finished
                Exit Sub
        End Select

        Dim lt_Path As String = AppINIValues.PathToViewTreelist
        If Not GetPathToTreelist(lt_Path) Then
            Exit Sub
        End If

        ' The opened file becomes the default name and folder for the next tree list save.
        mtSavePath = lt_Path
        TurnOnHourglass()

        ' Ready things for the new treelist
        tvwTree.Nodes.Clear()
        ' The old nodes and records are cleared before the file is read, so if loading fails the
        ' old tree is already gone.
        ReDim mtTreeNodes(-1)
        fbDataChanged = False

        '------------------------
        ' Create the Treelist
        '------------------------
        tvwTree.BeginUpdate()
        Dim lo_TreeList As New C_TreeList(tvwTree, lt_Path, "", "", -1, "")
        If lo_TreeList.AnError Then
            ' EndUpdate comes before the message so the tree is not left suspended.
            tvwTree.EndUpdate()
            DisplayError(lo_TreeList.ErrorMsg, "Error", False)
            Exit Sub
        End If

        mtTreeNodes = lo_TreeList.TreeNodes
        lo_TreeList = Nothing

        With tvwTree
            .ExpandAll()
            ' An empty file yields no nodes; Nodes(0) then throws and the exception is swallowed.
            Try
                .SelectedNode = .Nodes(0)
                .SelectedNode.EnsureVisible()

            Catch lo_Err As Exception

            End Try
        End With

        tvwTree.EndUpdate()
        ' A freshly loaded tree counts as unchanged, even if building it raised the flag.
        fbDataChanged = False
        TurnOnArrow()
    End Sub
    '-------------------------------------------------------------------------------------------------
    ' Procedure:   tspExtractButton_DropDownOpening
    ' Description: Setup possible menu options
    '-------------------------------------------------------------------------------------------------
    Private Sub tspExtractButton_DropDownOpening(ByVal sender As System.Object,
                                                 ByVal e As System.EventArgs) Handles tspExtractButton.DropDownOpening
        ' Append needs a selected node, because DoExtract reads its Tag.
        Select Case tvwTree.SelectedNode Is Nothing
            Case True
                tspExtract_Append.Enabled = False

            Case False
                tspExtract_Append.Enabled = True
        End Select

    End Sub
    '-------------------------------------------------------------------------------------------------
    ' Procedure:   tspExtract_New_Click
    ' Description: Call the routine that does it
    '-------------------------------------------------------------------------------------------------
    Private Sub tspExtract_New_Click(ByVal sender As System.Object,
                                     ByVal e As System.EventArgs) Handles tspExtract_New.Click
        DoExtract()

    End Sub
    '-------------------------------------------------------------------------------------------------
    ' Procedure:   tspExtract_Append_Click
    ' Description: Call the routine that does it
    '-------------------------------------------------------------------------------------------------
    Private Sub tspExtract_Append_Click(ByVal sender As System.Object,
                                        ByVal e As System.EventArgs) Handles tspExtract_Append.Click
        DoExtract(True)

    End Sub
    '-------------------------------------------------------------------------------------------------
    ' Procedure:   tspSaveButton_Click
    ' Description: Call the routine that does it
    '-------------------------------------------------------------------------------------------------
    Private Sub tspSaveButton_Click(ByVal sender As Object,
                                    ByVal e As System.EventArgs) Handles tspSaveButton.Click
        ' Make sure there are nodes to save
        If tvwTree.Nodes.Count <= 0 Then
            Beep()
            tvwTree.Focus()
            Exit Sub
        End If

        '----------------------------------------------------------------------
        ' Decide if we are saving a Treelist (*.DbT) or a Public List (*.DbC)
        '----------------------------------------------------------------------
        Dim lbIsPublicList As Boolean = AllParentNodes()
        If lbIsPublicList Then
            Select Case MessageBox.Show("Save as a Public List instead of a Tree List?", "Save",
                                        MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                Case DialogResult.Yes
                    SavePublicList()

                Case DialogResult.No
                    '------------------------------------------------
                    ' If a Treelist didn't exist, automatic choice
                    ' If a Treelist existed, but am now a Publist,
                    ' do whatever the user wants.
                    '------------------------------------------------
                    SaveNodes()

                Case DialogResult.Cancel
                    Exit Sub
            End Select

        Else
            SaveNodes()
        End If

    End Sub
    '-------------------------------------------------------------------------------------------------
    ' Procedure:   tspPrintWindow_Click
    ' Description: Call the routine that does it
    '-------------------------------------------------------------------------------------------------
    Private Sub tspPrintWindow_Click(ByVal sender As Object,
                                     ByVal e As System.EventArgs) Handles tspPrintWindow.Click
        ShowPrintWindow()
    End Sub
    '-------------------------------------------------------------------------------------------------
    ' Procedure:   tspCloseButton_Click
    ' Description: Call the routine that does it
    '-------------------------------------------------------------------------------------------------
    Private Sub tspCloseButton_Click(ByVal sender As Object,
                                     ByVal e As System.EventArgs) Handles tspCloseButton.Click
        Me.Close()

    End Sub
    '-------------------------------------------------------------------------------------------------
    ' Procedure:   tspGoButton_Click
    ' Description: Find text in the outline.
    '-------------------------------------------------------------------------------------------------
    Private Sub tspGoButton_Click(ByVal sender As Object,
                                  ByVal e As System.EventArgs) Handles tspGoButton.Click
        With tvwTree
            ' Needs search text and at least one node, because Nodes(0) is selected afterwards.
            If tspSearchBox.TextLength <= 0 OrElse
               .Nodes.Count <= 0 Then
                Beep()
                tspSearchBox.Focus()
                Exit Sub
            End If
            TurnOnHourglass()
            .BeginUpdate()
            '-------------------------
            ' See if node is present
            '-------------------------
            .CollapseAll()

            ' Matches are highlighted in yellow after the tree is collapsed. CollapseNodes resets
            ' every node to white.
            Dim lo_Tree As New C_Treeview
            With lo_Tree
                .SearchNodesByText(tvwTree.Nodes, tspSearchBox.Text, Color.Yellow)
            End With

            .SelectedNode = tvwTree.Nodes(0)
            .SelectedNode.EnsureVisible()

            .EndUpdate()
            .Focus()
            TurnOnArrow()
        End With

    End Sub
    '-------------------------------------------------------------------------------------------------
    ' Procedure:   tspCollapseAllButton_Click
    ' Description: Collapse the tree
    '-------------------------------------------------------------------------------------------------
    Private Sub tspCollapseAllButton_Click(ByVal sender As Object,
                                           ByVal e As System.EventArgs) Handles tspCollapseAllButton.Click
        CollapseNodes()
        Me.tvwTree.Focus()

    End Sub
    '-------------------------------------------------------------------------------------------------
    ' Procedure:   tspExpandAllButton_Click
    ' Description: Expand the treelist
    '-------------------------------------------------------------------------------------------------
    Private Sub tspExpandAllButton_Click(ByVal sender As Object,
                                         ByVal e As System.EventArgs) Handles tspExpandAllButton.Click
        ExpandNodes()
        Me.tvwTree.Focus()

    End Sub
    '-------------------------------------------------------------------------------------------------
    ' Procedure:   tspClearTreeList_Click
    ' Description: Blank the tree
    '-------------------------------------------------------------------------------------------------
    Private Sub tspClearTreeList_Click(ByVal sender As Object,
                                       ByVal e As System.EventArgs) Handles tspClearTreeList.Click
        If tvwTree.Nodes.Count <= 0 Then
            Exit Sub

        End If

        ' With unsaved changes, the discard prompt serves as the confirmation. Only an unchanged
        ' tree gets the separate "Clear" question below, which defaults to No.
        Select Case KeepTreeListData(Me, fbDataChanged, "Tree has changed. Discard the changes?")
            Case 0             ' Don't save data, the form was loaded with incorrect data
            Case 1             ' User isn't finished
                Exit Sub

            Case 2             ' User isn't finished
                Exit Sub
        End Select

        '--------------------
        ' Ask to clear tree
        '--------------------
        If Not fbDataChanged Then
            ' No changes, ask to clear
            If MessageBox.Show("Clear the tree list?", "Clear",
                               MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                               MessageBoxDefaultButton.Button2) = DialogResult.No Then
                Exit Sub
            End If
        End If

        '-----------------
        ' Clean-up array
        '-----------------
        tvwTree.Nodes.Clear()
        ReDim mtTreeNodes(-1)
        fbDataChanged = False

    End Sub
#End Region '===========================================================================================
#Region "Context Menu Routines"
    '-------------------------------------------------------------------------------------------------
    ' Procedure:   cmnuTree_Opening
    ' Description: Initial state of Treely_Node cmenu
    '-------------------------------------------------------------------------------------------------
    Private Sub cmnu_Tree_Opening(ByVal sender As Object,
                                  ByVal e As System.ComponentModel.CancelEventArgs) _
                                  Handles cmnu_Tree.Opening
        Dim liNodeCount As Integer = Me.tvwTree.Nodes.Count

        ' On an empty tree only Add Parent Below is offered, because it is the one action that
        ' needs no selected node.
        If liNodeCount <= 0 Then
            ' No nodes, no actions
            cmnuTree_Edit.Enabled = False
            cmnuTree_RestoreOriginal.Enabled = False

            cmnuTree_Add_ParentNode_Above.Enabled = False
            cmnuTree_Add_ParentNode_Below.Enabled = True
            cmnuTree_Add_ChildNodes.Enabled = False
            cmnuTree_Remove_SelectedNode.Enabled = False
            cmnuTree_Remove_ChildNodes.Enabled = False

            cmnuTree_Import_AsParent_Above.Enabled = False
            cmnuTree_Import_AsParent_Below.Enabled = False
            cmnuTree_Import_Append.Enabled = False

        ElseIf tvwTree.SelectedNode Is Nothing Then
            ' Nodes, but nothing selected
            cmnuTree_Edit.Enabled = False
            cmnuTree_RestoreOriginal.Enabled = False

            cmnuTree_Add_ParentNode_Above.Enabled = False
            cmnuTree_Add_ParentNode_Below.Enabled = False
            cmnuTree_Add_ChildNodes.Enabled = False
            cmnuTree_Remove_SelectedNode.Enabled = False
            cmnuTree_Remove_ChildNodes.Enabled = False

            cmnuTree_Import_AsParent_Above.Enabled = False
            cmnuTree_Import_AsParent_Below.Enabled = False
            cmnuTree_Import_Append.Enabled = False

        Else
            cmnuTree_Edit.Enabled = True
            ' Restore Original is offered only when the shown text differs from the text in the
            ' NodeKey.
            If tvwTree.SelectedNode.Text = OriginalText() Then
                ' No sense in being able to restore something that hasn't been edited
                cmnuTree_RestoreOriginal.Enabled = False
            Else
                cmnuTree_RestoreOriginal.Enabled = True
            End If

            ' We are on a node
            If tvwTree.SelectedNode.Parent Is Nothing Then
                ' We are on a parent node
                If tvwTree.SelectedNode.Index = 0 Then
                    cmnuTree_Add_ParentNode_Above.Enabled = True
                    cmnuTree_Import_AsParent_Above.Enabled = True

                Else
                    cmnuTree_Add_ParentNode_Above.Enabled = False
                    cmnuTree_Import_AsParent_Above.Enabled = False
                End If

                cmnuTree_Add_ParentNode_Below.Enabled = True
                cmnuTree_Import_AsParent_Below.Enabled = True

            Else
                ' Parent-node adds and imports work on roots only, so they stay disabled on a
                ' child node.
                cmnuTree_Add_ParentNode_Above.Enabled = False
                cmnuTree_Add_ParentNode_Below.Enabled = False

                cmnuTree_Import_AsParent_Above.Enabled = False
                cmnuTree_Import_AsParent_Below.Enabled = False
            End If

            cmnuTree_Add_ChildNodes.Enabled = True
            cmnuTree_Remove_SelectedNode.Enabled = True

            ' FirstNode is Nothing when the node has no children.
            If tvwTree.SelectedNode.FirstNode Is Nothing Then
                cmnuTree_Remove_ChildNodes.Enabled = False
            Else
                cmnuTree_Remove_ChildNodes.Enabled = True
            End If
            cmnuTree_Import_Append.Enabled = True

        End If

    End Sub
    '-------------------------------------------------------------------------------------------------
    ' Procedure:   cmnuTreeNode_Edit_Click
    ' Description: Edit the text of the selected node
    '-------------------------------------------------------------------------------------------------
    Private Sub cmnuTree_Edit_Click(ByVal sender As System.Object,
                                    ByVal e As System.EventArgs) Handles cmnuTree_Edit.Click
        EditNodeText()

    End Sub
    '-------------------------------------------------------------------------------------------------
    ' Procedure:   cmnuTreeNode_RestoreOriginal_Click
    ' Description: Set the text of the selected node back to what it WAS
    '-------------------------------------------------------------------------------------------------
    Private Sub cmnuTree_RestoreOriginal_Click(ByVal sender As System.Object,
                                               ByVal e As System.EventArgs) Handles cmnuTree_RestoreOriginal.Click
        UpdateNodeText(OriginalText())

    End Sub
    '-------------------------------------------------------------------------------------------------
    ' Procedure:   cmnuTree_Add_ParentNode_Above_Click
    ' Description: Insert a root node
    '-------------------------------------------------------------------------------------------------
    Private Sub cmnuTree_Add_ParentNode_Above_Click(ByVal sender As System.Object,
                                                    ByVal e As System.EventArgs) Handles cmnuTree_Add_ParentNode_Above.Click
        AddRootNode(True)

    End Sub
    '-------------------------------------------------------------------------------------------------
    ' Procedure:   cmnuTree_Add_ParentNode_Below_Click
    ' Description: Insert a root node
    '-------------------------------------------------------------------------------------------------
    Private Sub cmnuTree_Add_ParentNode_Below_Click(ByVal sender As System.Object,
                                                    ByVal e As System.EventArgs) Handles cmnuTree_Add_ParentNode_Below.Click
        AddRootNode()

    End Sub
    '-------------------------------------------------------------------------------------------------
    ' Procedure:   cmnuTree_Add_ChildNodes_Click
    ' Description: Add child nodes to the selected parent node
    '-------------------------------------------------------------------------------------------------
    Private Sub cmnuTree_Add_ChildNodes_Click(ByVal sender As System.Object,
                                              ByVal e As System.EventArgs) Handles cmnuTree_Add_ChildNodes.Click
        With New F_Build_Treelist_Add
            .lblParentNode.Text = Me.tvwTree.SelectedNode.Text

            If .ShowDialog() = DialogResult.OK Then
                AddChildNodes(.ChildNodes)
            End If

        End With

    End Sub
    '-------------------------------------------------------------------------------------------------
    ' Procedure:   cmnuTreeNode_Remove_SelectedNode_Click
    ' Description: Remove the selected node
    '-------------------------------------------------------------------------------------------------
    Private Sub cmnuTree_Remove_SelectedNode_Click(ByVal sender As System.Object,
                                                   ByVal e As System.EventArgs) Handles cmnuTree_Remove_SelectedNode.Click
        ' Remove parent node and all children
        Dim lo_Msg As New C_StringBuilder

        With lo_Msg
            .AppendString("This will delete node ")
            .AppendString(tvwTree.SelectedNode.Text)
            .AppendString(" plus all child nodes")
            If Not UserIsSerious(.FullText, "Remove Selected Node") Then
                Exit Sub
            End If
        End With
        lo_Msg = Nothing

        RemoveNodes(True)

    End Sub
    '-------------------------------------------------------------------------------------------------
    ' Procedure:   cmnuTreeNode_Remove_ChildNodes_Click
    ' Description: Remove all the child nodes beneath the selected node
    '-------------------------------------------------------------------------------------------------
    Private Sub cmnuTree_Remove_ChildNodes_Click(ByVal sender As System.Object,
                                                 ByVal e As System.EventArgs) Handles cmnuTree_Remove_ChildNodes.Click
        ' Remove children but leave parent
        Dim lo_Msg As New C_StringBuilder

        With lo_Msg
            .AppendString("This will delete all the child nodes below ")
            .AppendString(tvwTree.SelectedNode.Text)
            If Not UserIsSerious(.FullText, "Remove Child Nodes") Then
                Exit Sub
            End If
        End With
        lo_Msg = Nothing

        RemoveNodes(False)

    End Sub
    '-------------------------------------------------------------------------------------------------
    ' Procedure:   cmnuTree_Import_AsParent_Above_Click
    ' Description: Import a treelist, setting it in as a parent node above the selected parent node
    '-------------------------------------------------------------------------------------------------
    Private Sub cmnuTree_Import_AsParent_Above_Click(ByVal sender As System.Object,
                                                     ByVal e As System.EventArgs) Handles cmnuTree_Import_AsParent_Above.Click
        ImportTreelist(ImportMethod.AddAbove)

    End Sub
    '-------------------------------------------------------------------------------------------------
    ' Procedure:   cmnuTree_Import_AsParent_Below_Click
    ' Description: Import a treelist, setting it in as a parent node below the selected parent node
    '-------------------------------------------------------------------------------------------------
    Private Sub cmnuTree_Import_AsParent_Below_Click(ByVal sender As System.Object,
                                                     ByVal e As System.EventArgs) Handles cmnuTree_Import_AsParent_Below.Click
        ImportTreelist(ImportMethod.AddBelow)

    End Sub
    '-------------------------------------------------------------------------------------------------
    ' Procedure:   cmnuTree_Import_Append_Click
    ' Description: Import a treelist, adding it to the selected parent node
    '-------------------------------------------------------------------------------------------------
    Private Sub cmnuTree_Import_Append_Click(ByVal sender As System.Object,
                                             ByVal e As System.EventArgs) Handles cmnuTree_Import_Append.Click
        ImportTreelist(ImportMethod.Append)

    End Sub

#End Region '===========================================================================================
#Region "Event Routines"
    '-------------------------------------------------------------------------------------------------
    ' Procedure:   lvwLineByLine_Resize
    ' Description: Resize the column
    '-------------------------------------------------------------------------------------------------
    Private Sub lvwLineByLine_Resize(ByVal sender As Object,
                                     ByVal e As System.EventArgs) Handles lvwLineByLine.Resize
        With New C_Listview
            .ResizeColumn(lvwLineByLine, 2)     ' Find
        End With

    End Sub
    '-------------------------------------------------------------------------------------------------
    ' Procedure:   lvwNodes_Resize
    ' Description: Resize the column
    '-------------------------------------------------------------------------------------------------
    Private Sub lvwNodes_Resize(ByVal sender As Object,
                                ByVal e As System.EventArgs) Handles lvwNodes.Resize
        With New C_Listview
            .ResizeColumn(lvwNodes, 0)      ' Nodes
        End With

    End Sub

    '-------------------------------------------------------------------------------------------------
    ' Procedure:   tabFilter_SelectedIndexChanged
    ' Description: Enable/disable the Include combobox
    '-------------------------------------------------------------------------------------------------
    Private Sub tabFilters_SelectedIndexChanged(ByVal sender As Object,
                                                ByVal e As System.EventArgs) Handles tabFilters.SelectedIndexChanged
        SetIncludeCombobox()

    End Sub
    '-------------------------------------------------------------------------------------------------
    ' Procedure:   tvwTree_NodeMouseClick
    ' Description: If the user right-clicks, set the selected node to the clicked upon node
    '-------------------------------------------------------------------------------------------------
    Private Sub tvwTree_NodeMouseClick(ByVal sender As System.Object,
                                       ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tvwTree.NodeMouseClick
        ' TreeView does not select a node on right-click by itself, and every context menu item
        ' acts on SelectedNode.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' Make sure the menu item acts on the selected node
            Me.tvwTree.SelectedNode = e.Node
        End If

    End Sub
    '-------------------------------------------------------------------------------------------------
    ' Procedure:   tvwTree_NodeMouseDoubleClick
    ' Description: Allow the Edit menu to edit the midified text
    '-------------------------------------------------------------------------------------------------
    Private Sub tvwTree_NodeMouseDoubleClick(ByVal sender As Object,
                                             ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) _
                                             Handles tvwTree.NodeMouseDoubleClick
        EditNodeText()

    End Sub

#End Region '===========================================================================================
#Region "Functions"
    '-------------------------------------------------------------------------------------------------
    ' Procedure:   AddChildNodes
    ' Description: Add the specified node names as children to tvwTree.SelectedNode
    '-------------------------------------------------------------------------------------------------
    Private Sub AddChildNodes(ByVal ChildNodes() As String)
        TurnOnArrow()
        ' The parent key is the selected node's Tag. cmnu_Tree_Opening disables Add Child Nodes
        ' when nothing is selected.
        Dim lt_ParentNodeKey As String = CType(tvwTree.SelectedNode.Tag, String)
        ' Numbering continues from the highest key in use. With highest 12 and children "x" and
        ' "y", the keys are "13_x" and "14_y".
        Dim liNextNodeNumber As Integer = HighestNodeNumber()

        Dim ltChildNodes() As String = New String() {}

        '-----------------------------------------------
        ' Calculate what to use for lt_SelectedNodeKey
        '-----------------------------------------------
        Dim lt_SelectedNodeKey As String = ""
        Dim lo_TreeList_Record As New C_TreeList_Record
        Dim lo_Arrays As New C_Arrays

        Dim lo_FullText As New C_StringBuilder
        For liTextName As Integer = 0 To ChildNodes.GetUpperBound(0)
            '  Details
            '  1. Add a Substitute to make sure that it is unique
            '  2. Add a NodeKey so it can be ID'd at the LVI level
            '  3. Add a record seperator
            '  4. Put the unique node name into this node
            '  5. Create the record
            liNextNodeNumber += 1
            With lo_TreeList_Record                             ' 1
                .ParentNodeKey = lt_ParentNodeKey

                ' Details for NodeKey: add a _ to separate it from the original node name
                With lo_FullText
                    .Clear()
                    .AppendString(liNextNodeNumber.ToString)
                    .AppendString("_")
                    .AppendString(ChildNodes(liTextName))
                    lo_TreeList_Record.NodeKey = .FullText
                End With
                .NodeText = ChildNodes(liTextName)              ' 4

                ' Only the first new child is remembered; it is the node selected after the
                ' rebuild.
                If lt_SelectedNodeKey.Length <= 0 Then
                    lt_SelectedNodeKey = .NodeKey
                End If
            End With

            ' Each new record is built as a child record, so it starts with the parent's NodeKey.
            ' All of them go into mtTreeNodes in one step after the loop.
            lo_Arrays.AddStringToArray(ltChildNodes, lo_TreeList_Record.ChildNode)
        Next
        mtTreeNodes = AppendNodesToArray(lt_ParentNodeKey, ltChildNodes)

        Dim lo_GenerateTreeList As New C_TreeList(tvwTree, mtTreeNodes, True)
        lo_GenerateTreeList = Nothing

        '-----------------------------------------------
        ' Select the first of the new nodes, if needed
        '-----------------------------------------------
        Dim lo_Tree As New C_Treeview
        Dim lo_TreeNode As TreeNode = lo_Tree.FindNodeByTag(tvwTree.Nodes, lt_SelectedNodeKey)
        If Not lo_TreeNode Is Nothing Then
            tvwTree.SelectedNode = lo_TreeNode
            tvwTree.SelectedNode.EnsureVisible()
        End If

        fbDataChanged = True
        TurnOnArrow()
    End Sub
    '-------------------------------------------------------------------------------------------------
    ' Procedure:   AddRootnode
    ' Description: Add a root node at the end of everything, which then selects it
    '-------------------------------------------------------------------------------------------------
    Private Sub AddRootNode(Optional ByVal AddingTopNode As Boolean = False)
        Dim lt_NodeText As String = ""

        lt_NodeText = InputBox("Enter text for the new parent node", "Add Parent Node", "Parent Node")
        ' InputBox returns an empty string both on Cancel and on empty input; either way the tree
        ' is left as it is.
        If lt_NodeText.Length <= 0 Then
            Exit Sub
        End If

        '----------------------------------------------------------
        ' Generate a NodeKey that is guarenteed unique to the tree
        '----------------------------------------------------------
        TurnOnHourglass()

        Dim lo_FullText As New C_StringBuilder
        Dim lt_NodeKey As String = ""
        With lo_FullText
            ' The key is one more than the highest number in use. For example, highest 12 with
            ' text "Fruit" gives "13_Fruit". The text part of the key survives later edits.
            .AppendString((HighestNodeNumber() + 1).ToString)
            .AppendString("_")
            .AppendString(lt_NodeText)
            lt_NodeKey = .FullText
        End With
        lo_FullText = Nothing

        '-----------------------------------------------
        ' Create the node and add it to the end of tree
        '-----------------------------------------------
        Dim lo_Node As New C_TreeList_Record
        With lo_Node
            .NodeKey = lt_NodeKey
            .NodeText = lt_NodeText
        End With

        ' Below: the new root goes after the selected root's subtree. With nothing selected it
        ' goes at the end of the array, because the single space in lt_TargetNodes never equals a
        ' NodeKey.
        If Not AddingTopNode Then
            Dim lt_NewParentNodes(0) As String
            lt_NewParentNodes(0) = lo_Node.ParentNode

            ' Append this node to the tree list array
            Dim lt_TargetNodes As String = " "
            If tvwTree.SelectedNode IsNot Nothing Then
                lt_TargetNodes = CType(tvwTree.SelectedNode.Tag, String)
            End If
            mtTreeNodes = AppendNodesToArray(lt_TargetNodes, lt_NewParentNodes, True)

        ElseIf AddingTopNode Then
            ' Above: the new root is put before every existing record. cmnu_Tree_Opening enables
            ' this only on the first root, where "above the selected node" and "top of the list"
            ' are the same place.
            Dim lt_NewTopNodes(0) As String
            lt_NewTopNodes(0) = lo_Node.ParentNode
            Dim lo_Arrays As New C_Arrays
            For liIdx As Integer = 0 To mtTreeNodes.GetUpperBound(0)
                lo_Arrays.AddStringToArray(lt_NewTopNodes, mtTreeNodes(liIdx))
            Next
            mtTreeNodes = lt_NewTopNodes

        End If
        lo_Node = Nothing

        '-------------------------------------------------
        ' Redo the Treelist and select the added parent
        '-------------------------------------------------
        Dim lo_Tree As New C_TreeList(tvwTree, mtTreeNodes, True)
        lo_Tree = Nothing

        fbDataChanged = True                            ' Mark the array as changed

        Dim lo_Treeview As New C_Treeview
        Dim lo_TreeNode As TreeNode = lo_Treeview.FindNodeByTag(tvwTree.Nodes, lt_NodeKey)
        If lo_TreeNode IsNot Nothing Then
            tvwTree.SelectedNode = lo_TreeNode
        End If

        TurnOnArrow()
    End Sub
    '-------------------------------------------------------------------------------------------------
    ' Procedure:   AllParentNodes
    ' Description: Check to see if the tree list contains only Parent Nodes
    '-------------------------------------------------------------------------------------------------
    Private Function AllParentNodes() As Boolean
        Dim lbAllParentNodes As Boolean = True

        ' Root records start with a space, so a single record without one means the tree has
        ' children. An empty array returns True.
        For liIdx As Integer = 0 To mtTreeNodes.GetUpperBound(0)
            If Not mtTreeNodes(liIdx).StartsWith(" ") Then
                Return False
            End If
        Next

        Return lbAllParentNodes
    End Function

    '-------------------------------------------------------------------------------------------------
    ' Procedure:   AppendNodesToArray
    ' Description: Add new children to an existing array, placing them at the appropriate location
    ' Notes:       The ParentNodeKey MUST be of the form to find: " 1_Fruit"
    '              AddingRootNode: set to true if root nodel even if ParentNode doesn't exist
    '-------------------------------------------------------------------------------------------------
    Private Function AppendNodesToArray(ByRef ParentNodeKey As String,
                                        ByRef AppendedNodes() As String,
                                        Optional ByVal AddingRootNode As Boolean = False) As String()
        Dim ltNewNodes() As String = New String() {}
        Dim lo_Arrays As New C_Arrays
        Dim lo_Strings As New C_Strings
        Dim lbFoundParentNode As Boolean = False
        Dim lo_Node As New C_TreeList_Record

        ' Despite its name, lbHighestNodeNumber is the array's upper bound, not a node number. A
        ' value of -1 means the array is empty, and then the new records are taken as they are,
        ' whatever ParentNodeKey says.
        Dim lbHighestNodeNumber As Integer = mtTreeNodes.GetUpperBound(0)
        If lbHighestNodeNumber < 0 Then
            '------------------------------------
            ' Special handling for the first set of nodes (Filters require this)
            '------------------------------------
            For liNode As Integer = 0 To AppendedNodes.GetUpperBound(0)
                lo_Arrays.AddStringToArray(ltNewNodes, AppendedNodes(liNode))
            Next

        Else

            ' Root insert. Records are copied up to and including the one whose NodeKey equals
            ' ParentNodeKey. The new records go just before the next root record after it, so the
            ' target's children stay under it. Example: A, a1, B with target A gives A, a1, New,
            ' B.
            Select Case AddingRootNode
                Case True
                    '-----------------------------------------------------------------------------------
                    ' Add new root nodes to the end of the list. They may come one after the other
                    ' and right now I don't want to worry about placing them in alphabetical order
                    '-----------------------------------------------------------------------------------
                    Dim lbNodesAdded As Boolean = False
                    For liNode As Integer = 0 To mtTreeNodes.GetUpperBound(0)
                        lo_Node.ParseNodeRecord(mtTreeNodes(liNode))
                        Select Case lbFoundParentNode
                            Case False
                                If lo_Node.NodeKey = ParentNodeKey Then
                                    '-----------------------------------------------------------------
                                    ' We have reached the correct parent, add this node to the array
                                    '-----------------------------------------------------------------
                                    lo_Arrays.AddStringToArray(ltNewNodes, mtTreeNodes(liNode))

                                    lbFoundParentNode = True
                                Else
                                    lo_Arrays.AddStringToArray(ltNewNodes, mtTreeNodes(liNode))

                                End If

                            Case True
                                Select Case lbNodesAdded
                                    Case False
                                        If mtTreeNodes(liNode).StartsWith(" ") Then
                                            '------------------------------------------------------------------------------------
                                            ' We have reached a new parent node, add the new parent nodes in front of it
                                            '------------------------------------------------------------------------------------
                                            For liIdx As Integer = 0 To AppendedNodes.GetUpperBound(0)
                                                lo_Arrays.AddStringToArray(ltNewNodes, AppendedNodes(liIdx))
                                            Next
                                            lbNodesAdded = True
                                        End If

                                        '------------------------------------------------------
                                        ' Add the next parent node at the end of this parent
                                        '------------------------------------------------------
                                        lo_Arrays.AddStringToArray(ltNewNodes, mtTreeNodes(liNode))

                                    Case True
                                        '------------------------------------------------------
                                        ' Keep adding nodes at the end of this parent
                                        '------------------------------------------------------
                                        lo_Arrays.AddStringToArray(ltNewNodes, mtTreeNodes(liNode))
                                End Select
                        End Select

                    Next

                    '------------------------------------------------------------------------------------------------
                    ' If we didn't find the parent node and add the nodes immediatly before it at the end of all 
                    ' parents, just add them to the end like they are prefix nodes
                    '------------------------------------------------------------------------------------------------
                    If Not lbNodesAdded Then
                        For liNew As Integer = 0 To AppendedNodes.GetUpperBound(0)
                            lo_Arrays.AddStringToArray(ltNewNodes, AppendedNodes(liNew))
                        Next
                    End If

                ' Child insert. The new records go directly after the parent's own record, ahead
                ' of any children it already has. Example: A, a1 with target A gives A, New, a1.
                Case Else
                    For liNode As Integer = 0 To mtTreeNodes.GetUpperBound(0)
                        '------------------------------------
                        ' Add everything already in the list
                        '------------------------------------
                        lo_Arrays.AddStringToArray(ltNewNodes, mtTreeNodes(liNode))

                        If Not lbFoundParentNode Then
                            lo_Node.ParseNodeRecord(mtTreeNodes(liNode))
                            If lo_Node.NodeKey = ParentNodeKey Then
                                '-----------------------------------------------------------------------------------
                                ' The parent node has been reached, now add all the new nodes as children of this
                                ' parent node. Since we can then have multiple child nodes, we need to go to the
                                ' last position by looping again
                                ' For right now, make sure the loop exists
                                '-----------------------------------------------------------------------------------
                                For liNew As Integer = 0 To AppendedNodes.GetUpperBound(0)
                                    lo_Arrays.AddStringToArray(ltNewNodes, AppendedNodes(liNew))
                                Next

                                lbFoundParentNode = True
                            End If
                        End If
                    Next

            End Select
        End If

        Return ltNewNodes
    End Function
    '-------------------------------------------------------------------------------------------------
    ' Procedure:   CollapseNodes
    ' Description: Collapses the whole tree, including condensing parent nodes
    '-------------------------------------------------------------------------------------------------
    Private Sub CollapseNodes()
        With tvwTree
            If .Nodes.Count <= 0 Then
                Beep()
            Else
                TurnOnHourglass()
                .BeginUpdate()

                '  Reset all the colors before collapsing
                Dim lo_Tree As New C_Treeview
                With lo_Tree
                    .SearchNodesByText(tvwTree.Nodes, "", Color.White)
                End With

                .CollapseAll()
                .SelectedNode = tvwTree.Nodes(0)
                .SelectedNode.EnsureVisible()

                .EndUpdate()
                TurnOnArrow()
            End If
        End With
    End Sub
    '-------------------------------------------------------------------------------------------------
    ' Procedure:   DisplayLineByLine
    ' Description: Display the filter in lvwLineByLine
    '-------------------------------------------------------------------------------------------------
    Private Sub DisplayLineByLine(ByRef fi As C_Filter_File)
        ' SelectedIndexChanged fires only if the tab actually changes, which is why
        ' tspOpen_Filter_Click calls SetIncludeCombobox itself.
        tabFilters.SelectedIndex = 1

        lvwLineByLine.BeginUpdate()
        lvwLineByLine.Items.Clear()

        Dim lo_Filter As New C_Filter_LineByLine_Node
        For liRow As Integer = 0 To fi.RowCount - 1
            lo_Filter = fi.LineByLineRow(liRow)

            '-------------------------------------------------------------------
            ' Add this filter line to the listview
            '-------------------------------------------------------------------
            Dim lo_LVI As New System.Windows.Forms.ListViewItem
            With lo_LVI
                ' Column 0 (chdrHidden) has width 0. The visible columns At, Find, Get From, To
                ' and Level follow in this order.
                .SubItems(0).Text = ""       ' Hidden
                .SubItems.Add(lo_Filter.StartAt)
                .SubItems.Add(lo_Filter.FindString)
                .SubItems.Add(lo_Filter.GetFrom)
                .SubItems.Add(lo_Filter.GetTo)
                .SubItems.Add(lo_Filter.NodeLevel)
            End With
            lvwLineByLine.Items.Add(lo_LVI)
            lo_LVI = Nothing
        Next

        lvwLineByLine.EndUpdate()

    End Sub
    '-------------------------------------------------------------------------------------------------
    ' Procedure:   DisplayOutline
    ' Description: Display the filter in lvwOutline
    '-------------------------------------------------------------------------------------------------
    Private Sub DisplayOutline(ByRef fi As C_Filter_File)
        tabFilters.SelectedIndex = 0
        lvwNodes.BeginUpdate()
        lvwNodes.Items.Clear()

        For liRow As Integer = 0 To fi.RowCount - 1
            Dim lo_LVI As New System.Windows.Forms.ListViewItem
            With lo_LVI
                .SubItems(0).Text = fi.OutlineRow(liRow)
                lvwNodes.Items.Add(lo_LVI)
            End With
            lo_LVI = Nothing
        Next

        lvwNodes.EndUpdate()

    End Sub
    '-------------------------------------------------------------------------------------------------
    ' Procedure:   DoExtract
    ' Description: Extract data from the report based upon the filter described
    ' Notes:       If being used to add new nodes to the current node, I need to insert the 
    '              ParentNodeKey right after the leading space and before the substitute 
    '-------------------------------------------------------------------------------------------------
    Private Sub DoExtract(Optional ByVal DoingAppend As Boolean = False)
        ' Appending keeps the existing tree, so the discard prompt is needed only for a new
        ' extract, which replaces it.
        If Not DoingAppend Then
            Select Case KeepTreeListData(Me, fbDataChanged, "Tree has changed. Discard the changes?")
                Case 0          ' Don't save data, the form was loaded with incorrect data
                Case 1          ' User isn't finished
                    Exit Sub
                Case 2          ' User isn't finished
                    Exit Sub
            End Select
        End If

        If rtbReport.TextLength <= 0 Then
            DisplayError("A report must be open", "Error", False)
            Exit Sub
        End If

        '---------------------------------------
        ' Figure out what type of filter
        '---------------------------------------
        Dim lt_FilterPath As String = ""
        ' Tab 0 holds the outline filter and tab 1 the line-by-line one. Each uses the path of the
        ' last filter of its own type opened, not whichever filter was opened last.
        Select Case tabFilters.SelectedIndex
            Case 0    ' Outliner
                If lvwNodes.Items.Count <= 0 Then
                    DisplayError("An Outline filter is selected but none is open", "Error", False)
                    Exit Sub
                End If
                lt_FilterPath = mtOutlinePath

            Case 1    ' Line By Line
                If lvwLineByLine.Items.Count <= 0 Then
                    DisplayError("A Line-By-Line filter is selected but none is open", "Error", False)
                    Exit Sub
                End If
                lt_FilterPath = mtLineByLinePath

        End Select

        TurnOnHourglass()

        '---------------------------
        ' Extract text from report
        '---------------------------
        Dim lo_RE As New BLL_Report_Extract

        With lo_RE
            .ReportPath = mtReportPath
            .FilterPath = lt_FilterPath

            ' Index 0 is "Include captions" and 1 is "No captions". The combobox is disabled on
            ' the line-by-line tab, but its value is still passed.
            Select Case tspInclude.SelectedIndex
                Case 0
                    .IncludeCaptions = True

                Case 1
                    .IncludeCaptions = False

            End Select

            ' Only an append needs the current highest number; a new extract replaces mtTreeNodes
            ' entirely.
            If DoingAppend Then
                .NextSeqNumber = HighestNodeNumber()
            End If

            '---------------------------------------------------------------------------------
            ' If there is an error, or no extract rows OR do not include captions generated,
            ' exit
            '---------------------------------------------------------------------------------
            If Not .ExtractOK() OrElse .RowCount <= 0 Then
                TurnOnArrow()
                Exit Sub
            End If

        End With

        Dim lt_TreeNodes() As String = lo_RE.TreeRowArray
        lo_RE = Nothing

        '-------------------------------------------------------
        ' If adding to a node in the tree, adjust the new nodes
        '-------------------------------------------------------
        Dim lt_SelectedNode As String = ""
        ' Extracted root records, the ones starting with a space, are rewritten as children of the
        ' selected node. Deeper records already point to their own parents and are left alone, as
        ' are records that fail to parse.
        If DoingAppend Then
            Dim lo_TreeListRecord As New C_TreeList_Record
            ' An append runs only with a node selected; tspExtractButton_DropDownOpening disables
            ' the menu item otherwise.
            lt_SelectedNode = tvwTree.SelectedNode.Tag.ToString()
            For liIdx As Integer = 0 To lt_TreeNodes.GetUpperBound(0)
                If lt_TreeNodes(liIdx).StartsWith(" ") Then
                    lo_TreeListRecord.ParseNodeRecord(lt_TreeNodes(liIdx))
                    If Not lo_TreeListRecord.ParseError Then
                        lo_TreeListRecord.ParentNodeKey = lt_SelectedNode
                        lt_TreeNodes(liIdx) = lo_TreeListRecord.ChildNode
                    End If
                End If
            Next
            lo_TreeListRecord = Nothing
        End If

        '------------------------
        ' Create the Treelist
        '------------------------
        tvwTree.BeginUpdate()
        Dim lo_TreeList As New C_TreeList(tvwTree, lt_TreeNodes, Not DoingAppend)

        With tvwTree
            If Not DoingAppend Then
                .ExpandAll()
                ' An extract that produced no tree nodes leaves Nodes empty; the exception from
                ' Nodes(0) is swallowed.
                Try
                    .SelectedNode = .Nodes(0)

                Catch lo_Err As Exception
                End Try

            ElseIf DoingAppend Then
                .SelectedNode.ExpandAll()

            End If
            .SelectedNode.EnsureVisible()

        End With
        tvwTree.EndUpdate()

        If lo_TreeList.AnError Then
            DisplayError(lo_TreeList.ErrorMsg, "Error", False)
        End If

        ' On a new extract the rows become the whole array. On an append they are inserted right
        ' after the selected record.
        If Not DoingAppend Then
            '-----------------------------------------
            ' Record the tree array for ease of save
            '-----------------------------------------
            mtTreeNodes = lt_TreeNodes

        ElseIf DoingAppend Then
            '--------------------------------
            ' Add the children to the array
            '--------------------------------
            mtTreeNodes = AppendNodesToArray(lt_SelectedNode, lt_TreeNodes)

        End If

        fbDataChanged = True
        TurnOnArrow()

    End Sub
    '-------------------------------------------------------------------------------------------------
    ' Procedure:   EditNodeText
    ' Description: Edit the text of the selected node
    '-------------------------------------------------------------------------------------------------
    Private Sub EditNodeText()
        Dim lt_OldText As String = tvwTree.SelectedNode.Text
        Dim lt_NewText As String = ""

        lt_NewText = InputBox("Edit text for the selected node", "Edit", lt_OldText)
        ' Cancel and an emptied box both return an empty string, so a node cannot be given empty
        ' text here. Unchanged text is not marked as a change.
        If lt_NewText.Length <= 0 Then
            Exit Sub
        End If
        If lt_NewText = lt_OldText Then
            Exit Sub
        End If

        '-----------------------------------------------------------------
        ' Update the Treelist array, then re-do the TreeList.
        '-----------------------------------------------------------------
        UpdateNodeText(lt_NewText)
    End Sub
    '-------------------------------------------------------------------------------------------------
    ' Procedure:   ExpandNodes
    ' Description: Expands the whole tree
    '-------------------------------------------------------------------------------------------------
    Private Sub ExpandNodes()
        With tvwTree
            If .Nodes.Count <= 0 Then
                Beep()
            Else
                TurnOnHourglass()
                .BeginUpdate()
                .ExpandAll()
                .SelectedNode = tvwTree.Nodes(0)
                .SelectedNode.EnsureVisible()
                .EndUpdate()
                TurnOnArrow()
            End If
        End With
    End Sub

    '-------------------------------------------------------------------------------------------------
    ' Procedure:   GetPathToTreelist
    ' Description: Find the path to the treelist
    ' Returns:     True if found, else False
    '-------------------------------------------------------------------------------------------------
    Private Function GetPathToTreelist(ByRef Path As String) As Boolean
        Dim lbFoundTreelist As Boolean = False
        Dim lo_Folder As New C_Folders_And_Files

        '---------------------
        ' Find Treelist path
        '---------------------
        If Not lo_Folder.BrowseForFile(".DbT", "Treelist Files (*.DbT)|*.DbT", "Tree List",
                                       Path) Then
            Return lbFoundTreelist
        End If
        ' Repaints the form once the dialog has closed, before any long work starts.
        Me.Refresh()

        ' A True return from BrowseForFile with an empty Path still counts as not found.
        If Path.Length > 0 Then
            ' A Report has been selected, make sure it is the latest
            Dim lt_NewPath As String = Path.ToLower()
            If lt_NewPath <> AppINIValues.PathToViewTreelist Then
                AppINIValues.PathToViewTreelist = lt_NewPath
                AppINIValues.WriteINI()
            End If

            Return True
        End If

        Return lbFoundTreelist
    End Function
    '-------------------------------------------------------------------------------------------------
    ' Procedure:   HighestNode
    ' Description: Return the highest node number (not the largest sequence number)
    ' Notes:       This value must be unique among all nodes, but keeping it as low as possible
    '              seems best
    '-------------------------------------------------------------------------------------------------
    Private Function HighestNodeNumber() As Integer
        Dim lt_Strings() As String = New String() {}
        Dim liHighestNodeNumber As Integer = 0
        Dim liNodeNumber As Integer

        Dim lo_Strings As New C_Strings

        ' Every record must split into at least three fields, with field 2 a NodeKey of the form
        ' number, underscore, text. A key with no "_" makes Substring throw, and a non-numeric
        ' prefix makes CInt throw. Keys "3_Fruit" and "12_Apple" give 12. An empty array gives 0,
        ' so the first new key starts with "1_".
        For liIdx As Integer = 0 To mtTreeNodes.GetUpperBound(0)
            lt_Strings = lo_Strings.SplitMultiple(mtTreeNodes(liIdx), "%^&", True)
            liNodeNumber = CInt(lt_Strings(2).Substring(0, lt_Strings(2).IndexOf("_")))

            If liNodeNumber > liHighestNodeNumber Then
                liHighestNodeNumber = liNodeNumber
            End If
        Next

        Return liHighestNodeNumber
    End Function
    '-------------------------------------------------------------------------------------------------
    ' Procedure:   ImportTreelist
    ' Description: Import a treelist as a child of this node
    ' Notes:       Parent node must be expanded, otherwise the reset of the treelist is reset
    '-------------------------------------------------------------------------------------------------
    Private Sub ImportTreelist(ByVal Method As ImportMethod)
        Dim lt_Path As String = AppINIValues.PathToViewTreelist
        If Not GetPathToTreelist(lt_Path) Then
            Exit Sub
        End If

        Dim lo_Node As System.Windows.Forms.TreeNode = tvwTree.SelectedNode
        ' TopNode is kept so the scroll position can be restored after the tree is rebuilt.
        Dim lo_ParentNode As System.Windows.Forms.TreeNode = tvwTree.TopNode

        TurnOnHourglass()

        Dim lt_ParentNodeKey As String = lo_Node.Tag.ToString()

        '------------------------------------------------
        ' Create the node array by generating a treelist
        '------------------------------------------------
        Dim lo_TreeList As New C_TreeList(New TreeView, lt_Path, "", "", HighestNodeNumber(), lt_ParentNodeKey)
        ' The import is built in a throwaway TreeView so tvwTree is untouched until the merge;
        ' only the resulting records are used.
        If lo_TreeList.AnError Then
            DisplayError(lo_TreeList.ErrorMsg, "Error", False)
            Exit Sub
        End If

        Dim lt_NewNodes() As String = lo_TreeList.TreeNodes
        lo_TreeList = Nothing

        '-------------------------------------------------------------------------------
        ' Consolidate the existing arrays into a new array, inserting the new array
        ' at the right spot. The ltNewNodes array is already in the desired order
        ' and for now, it is simplest to recreat the array this way
        '-------------------------------------------------------------------------------
        Dim lo_Arrays As New C_Arrays
        Dim lt_FinalNodes() As String = New String() {}

        Select Case Method
            ' Above: imported records go before all existing ones. The menu allows this only on
            ' the first root.
            Case ImportMethod.AddAbove
                For liNewNode As Integer = 0 To lt_NewNodes.GetUpperBound(0)
                    lo_Arrays.AddStringToArray(lt_FinalNodes, lt_NewNodes(liNewNode))
                Next

                For liNode As Integer = 0 To mtTreeNodes.GetUpperBound(0)
                    lo_Arrays.AddStringToArray(lt_FinalNodes, mtTreeNodes(liNode))
                Next

                mtTreeNodes = lt_FinalNodes

            Case ImportMethod.AddBelow
                Dim lo_Node_Record As New C_TreeList_Record
                Dim lt_SelectedNode As String = CType(lo_Node.Tag, String)
                Dim lb_AddedNodes As Boolean = False
                Dim liNode As Integer

                For liNode = 0 To mtTreeNodes.GetUpperBound(0)
                    lo_Arrays.AddStringToArray(lt_FinalNodes, mtTreeNodes(liNode))
                    lo_Node_Record.ParseNodeRecord(mtTreeNodes(liNode))
                    If lo_Node_Record.NodeKey = lt_SelectedNode Then
                        Exit For
                    End If
                Next

                ' liNode still holds the index where the first loop stopped, so this scan starts
                ' at the selected record, which has already been copied.
                For liNode = liNode To mtTreeNodes.GetUpperBound(0)
                    lo_Node_Record.ParseNodeRecord(mtTreeNodes(liNode))
                    If lo_Node_Record.IsRootNode Then
                        ' The next root node after this was located, add at this spot
                        For liIdx As Integer = 0 To lt_NewNodes.GetUpperBound(0)
                            lo_Arrays.AddStringToArray(lt_FinalNodes, lt_NewNodes(liIdx))
                        Next
                        For liIdx As Integer = liNode + 1 To mtTreeNodes.GetUpperBound(0)
                            lo_Arrays.AddStringToArray(lt_FinalNodes, mtTreeNodes(liIdx))
                        Next

                        lb_AddedNodes = True
                        Exit For
                    End If
                    lo_Arrays.AddStringToArray(lt_FinalNodes, mtTreeNodes(liNode))
                Next

                If Not lb_AddedNodes Then
                    ' Tree had only one parent node
                    For liIdx As Integer = 0 To lt_NewNodes.GetUpperBound(0)
                        lo_Arrays.AddStringToArray(lt_FinalNodes, lt_NewNodes(liIdx))
                    Next
                End If

                mtTreeNodes = lt_FinalNodes
                lo_Node_Record = Nothing

            Case ImportMethod.Append
                '------------------------------------------------
                ' Modify the imported nodes to be children of 
                ' this node
                '------------------------------------------------
                For liIdx As Integer = 0 To lt_NewNodes.GetUpperBound(0)
                    ' A root record's leading space is swapped for the selected NodeKey, which
                    ' makes it a child. For example, " " followed by the rest becomes "13_Fruit"
                    ' followed by the rest. Deeper records keep pointing at their own parents.
                    If lt_NewNodes(liIdx).StartsWith(" ") Then
                        ' Add this child node to this parent
                        lt_NewNodes(liIdx) = lt_ParentNodeKey & lt_NewNodes(liIdx).Substring(1)
                    End If
                Next

                ' Append these imported nodes to the arrays using the new ParentNodeKey
                mtTreeNodes = AppendNodesToArray(lt_ParentNodeKey, lt_NewNodes)

        End Select
        lo_Arrays = Nothing

        '-------------------------------------------------
        ' Redo the Treelist and select the added parent
        '-------------------------------------------------
        lt_FinalNodes = New String() {}
        tvwTree.BeginUpdate()
        Dim lo_Tree As New C_TreeList(tvwTree, mtTreeNodes, True)

        Dim lo_Treeview As New C_Treeview
        With tvwTree
            Try
                ' Any failure while restoring the view is swallowed; mtTreeNodes already holds the
                ' import at this point.
                .TopNode = lo_ParentNode

                Dim lo_TreeNode As TreeNode = lo_Treeview.FindNodeByTag(tvwTree.Nodes, lo_Node.Tag.ToString())
                .SelectedNode = lo_TreeNode
                .SelectedNode.Expand()                  '   The parent node MUST be expanded or all subsequent subchildren are dropped
                .SelectedNode.EnsureVisible()

            Catch lo_Err As Exception

            End Try
        End With

        tvwTree.EndUpdate()
        fbDataChanged = True

        TurnOnArrow()

    End Sub
    '-------------------------------------------------------------------------------------------------
    ' Procedure:   OriginalText
    ' Description: Return the current node text minus the nodekey
    '-------------------------------------------------------------------------------------------------
    Private Function OriginalText() As String
        If tvwTree.SelectedNode Is Nothing Then
            Return ""
        End If

        Dim lt_ReturnValue As String
        Dim lo_Node As TreeNode = tvwTree.SelectedNode
        Dim lt_NodeTag As String = lo_Node.Tag.ToString()

        Try
            ' Returns the text after the first underscore of the NodeKey: "13_Fruit" gives "Fruit"
            ' and "13_a_b" gives "a_b". This is the text the node had when it was created, because
            ' edits change NodeText but not the key. With no underscore, IndexOf returns -1 and
            ' the whole tag comes back.
            lt_ReturnValue = lo_Node.Tag.Substring(lt_NodeTag.IndexOf("_") + 1)

        Catch lo_Err As Exception
            lt_ReturnValue = ""

        End Try

        Return lt_ReturnValue
    End Function
    '-------------------------------------------------------------------------------------------------
    ' Procedure:   RemoveNodes
    ' Description: Remove the selected node, its childen and its itentical subchildren
    '-------------------------------------------------------------------------------------------------
    Private Sub RemoveNodes(Optional ByVal RemoveParent As Boolean = True)
        TurnOnHourglass()

        Dim lo_Arrays As C_Arrays

        '------------------------------------------------------------------------------------
        ' Find parent and all its children, recording their NodeKeys into ltNodesToRemove()
        '------------------------------------------------------------------------------------
        Dim ltNodesToRemove(0) As String
        ltNodesToRemove(0) = tvwTree.SelectedNode.Tag.ToString()
        Dim ltFields() As String = New String() {}
        Dim lo_Strings As New C_Strings

        Dim liStart As Integer
        Dim liNode As Integer
        ' Finds the selected record by comparing field 2 with the node's Tag. When only the
        ' children go, this record stays, and liStart marks where the search for descendants
        ' begins.
        For liStart = 0 To mtTreeNodes.GetUpperBound(0)
            ltFields = lo_Strings.SplitMultiple(mtTreeNodes(liStart), "%^&", True)
            If ltFields(2) = ltNodesToRemove(0) Then
                ' The parent has been found
                If RemoveParent Then
                    mtTreeNodes(liStart) = ""
                End If
                Exit For
            End If
        Next

        lo_Arrays = New C_Arrays
        ' A record that starts with any collected NodeKey is a child of that node. Its own key is
        ' added to the list, so grandchildren are caught on later passes. This finds descendants
        ' only when they come after their ancestor in the array. Matching records are blanked
        ' rather than deleted so the indexes stay valid during the scan.
        For liNode = liStart + 1 To mtTreeNodes.GetUpperBound(0)
            For liIdx As Integer = 0 To ltNodesToRemove.GetUpperBound(0)
                If mtTreeNodes(liNode).StartsWith(ltNodesToRemove(liIdx)) Then
                    ' This is a child of the parent, record the child's NodeKey
                    ltFields = lo_Strings.SplitMultiple(mtTreeNodes(liNode), "%^&", True)
                    lo_Arrays.AddStringToArray(ltNodesToRemove, ltFields(2))

                    mtTreeNodes(liNode) = ""
                End If
            Next
        Next

        '------------------------------------------------------------------------------------
        ' Find the node from the tree listview and remove it, its children & subchildren 
        '------------------------------------------------------------------------------------
        Dim lo_Node As TreeNode
        Dim lb_Start As Integer = 1
        If RemoveParent Then lb_Start = 0

        Dim lo_Tree As New C_Treeview
        ' Walks the collected keys from last to first, so descendants are removed before their
        ' ancestors and each node is still in tvwTree when FindNodeByTag looks for it. Stopping at
        ' index 1 keeps the selected node when only its children are removed.
        For liIdx As Integer = ltNodesToRemove.GetUpperBound(0) To lb_Start Step -1
            lo_Node = lo_Tree.FindNodeByTag(tvwTree.Nodes, ltNodesToRemove(liIdx))
            lo_Node.Remove()
        Next

        '----------------------------------------------------------------------------------
        ' Now remove all the emptied out nodes by resetting the mtTreelist() arrays
        '----------------------------------------------------------------------------------
        Dim ltNewNodes() As String = New String() {}
        ' Drops the blanked records. No live record is empty, because a root record starts with a
        ' space and a child record with a NodeKey.
        For liNodes As Integer = 0 To mtTreeNodes.GetUpperBound(0)
            If mtTreeNodes(liNodes).Length > 0 Then
                lo_Arrays.AddStringToArray(ltNewNodes, mtTreeNodes(liNodes))
            End If
        Next

        mtTreeNodes = ltNewNodes

        fbDataChanged = True
        TurnOnArrow()
    End Sub
    '-------------------------------------------------------------------------------------------------
    ' Procedure:   SavePublicList
    ' Description: Save the root nodes as a public list
    '-------------------------------------------------------------------------------------------------
    Private Sub SavePublicList()
        Dim lo_Form As New F_Wizard_List_Create

        For liIdx As Integer = 0 To tvwTree.Nodes.Count - 1
            Dim lo_Node As Windows.Forms.TreeNode = tvwTree.Nodes(liIdx)
            ' The root TreeNode texts are used, so any edited text is what goes into the list.
            lo_Form.AddListItem(lo_Node.Text)
            lo_Node = Nothing
        Next

        Select Case lo_Form.ShowDialog()
            Case DialogResult.OK
                ' The file is written only after the wizard returns OK.
                SaveNodes(True)

            Case DialogResult.Cancel
                tvwTree.Focus()

        End Select
    End Sub
    '-------------------------------------------------------------------------------------------------
    ' Procedure:   SaveNodes
    ' Description: Save the nodes to the ".DbT" file
    '-------------------------------------------------------------------------------------------------
    Private Sub SaveNodes(Optional ByVal SavingList As Boolean = False)
        Dim lo_Folder As New C_Folders_And_Files
        Dim lt_NewFile As String = ""

        ' The tree list's default name is the last saved or opened file name. The public list's
        ' default is always "Public List.DbC". Both start in the folder of mtSavePath.
        If Not SavingList Then
            If Not lo_Folder.GetNewFile(lo_Folder.FilenameFromPath(mtSavePath, False), "Treelist Files (*.DbT)|*.DbT",
                                        "Treelist", lt_NewFile, 1, lo_Folder.FolderFromPath(mtSavePath, "\"),
                                        True, True, True) Then
                tvwTree.Focus()
                Exit Sub
            End If

        ElseIf SavingList Then
            '-------------------------------------------------
            ' Mark the the file is public
            '-------------------------------------------------
            If Not lo_Folder.GetNewFile("Public List.DbC", "Library Files (*.DbC)|*.DbC",
                                        "Public List", lt_NewFile, 1, lo_Folder.FolderFromPath(mtSavePath, "\"),
                                        True, True, True) Then
                tvwTree.Focus()
                Exit Sub
            End If

        End If

        '----------------------------------------------------------------------------
        ' Save this file as the last one used, so next save it will be the default
        '----------------------------------------------------------------------------
        mtSavePath = lt_NewFile

        TurnOnHourglass()

        If Not SavingList Then
            '-----------------
            ' Save the nodes
            '-----------------
            Dim lo_Text As System.IO.StreamWriter
            Try
                ' File.CreateText writes UTF-8 and replaces any existing file.
                lo_Text = System.IO.File.CreateText(lt_NewFile)

            Catch lo_Err As Exception
                DisplayError(lo_Err.Message, "Error", False)
                Exit Sub
            End Try

            ' Writes one record per line in array order, so the file keeps parents before their
            ' children.
            Try
                For liNode As Integer = 0 To mtTreeNodes.GetUpperBound(0)
                    lo_Text.WriteLine(mtTreeNodes(liNode))
                Next

            Finally
                lo_Text.Close()
                lo_Text.Dispose()
            End Try

        ElseIf SavingList Then
            Dim lo_PublicList As New C_Library_File_New
            Dim lt_Name As String = lo_Folder.FilenameFromPath(lt_NewFile, False)

            With lo_PublicList
                .Filename = lt_Name
                .Title = lo_Folder.FilenameSansExtension(lt_Name)
                .Reminder = ""
                .ResponseHistory = False
                .PPCLFile = False

                Dim lo_RTB As New System.Windows.Forms.RichTextBox
                ' The list text comes from gtNewMarkers, not from mtTreeNodes. Entries are joined
                ' with CRLF and there is none after the last, so "a" and "b" give "a", CRLF, "b".
                ' RichTextBox.Text reports each line break as a single LF, so RTBText gets
                ' LF-separated lines.
                Dim liHighest As Integer = gtNewMarkers.GetUpperBound(0)
                For liIdx As Integer = 0 To liHighest
                    lo_RTB.AppendText(gtNewMarkers(liIdx))
                    If liIdx < liHighest Then
                        lo_RTB.AppendText(vbCrLf)
                    End If
                Next
                .RTBText = lo_RTB.Text

            End With

            lo_PublicList.Save(lo_Folder.FolderFromPath(lt_NewFile, "\"))
            If lo_PublicList.AnError Then
                DisplayError(lo_PublicList.ErrorMsg, "Error", False)
                Exit Sub
            End If

        End If

        fbDataChanged = False

        TurnOnArrow()

    End Sub
    '-------------------------------------------------------------------------------------------------
    ' Procedure:   SetIncludeCombobox
    ' Description: Enable/disable the include combobox
    '-------------------------------------------------------------------------------------------------
    Private Sub SetIncludeCombobox()
        ' Captions apply only to outline filters.
        Select Case tabFilters.SelectedIndex
            Case 0   ' = Outliner
                tspInclude.Enabled = True

            Case 1   ' = LineByLine
                tspInclude.Enabled = False

        End Select

    End Sub
    '-------------------------------------------------------------------------------------------------
    ' Procedure:   ShowPrintWindow
    ' Description: Print the current tree in full
    '-------------------------------------------------------------------------------------------------
    Private Sub ShowPrintWindow()
        If tvwTree.Nodes.Count <= 0 Then
            Beep()
            tvwTree.Focus()
            Exit Sub
        End If

        Dim lt_DocumentName As String = ""
        Dim lt_Header As String = ""
        Dim ldt_DateTime As Date = System.DateTime.Now()
        Dim lo_DTFormat As DateTimeFormatInfo = DateTimeFormatInfo.CurrentInfo()

        '----------------------------
        ' Create the document name
        '----------------------------
        Dim lo_FullText As New C_StringBuilder
        With lo_FullText
            .AppendString("Double Text")
            .AppendString(" Tree List")
            lt_DocumentName = .FullText()

            ' The same builder carries on, so the header begins with the document name: "Double
            ' Text Tree List", CRLF, date, a space, short time, CRLF.
            .AppendString(vbCrLf)
            ' In a custom format string, "/" is replaced by the culture's date separator, and "t"
            ' is the culture's short time pattern.
            .AppendString(ldt_DateTime.ToString("M/d/yyyy", lo_DTFormat))
            .AppendString(" ")
            .AppendString(ldt_DateTime.ToString("t", lo_DTFormat))
            .AppendString(vbCrLf)
            lt_Header = .FullText()

        End With
        lo_FullText = Nothing

        '---------------------------------------------------
        ' Create the source for the Tree List and print it 
        '---------------------------------------------------
        Dim lo_Source As New C_Print_Source(tvwTree)
        With lo_Source
            .CenterHeaderText = True
            .HeaderText = lt_Header

        End With

        Dim lo_PrintWindow As New Print_Window()            ' Create a new instance of this class
        With lo_PrintWindow
            .DocumentName = lt_DocumentName
            .TitleText = lt_DocumentName

            .Go(lo_Source)

        End With

        '----------------------------------------------------------------------------------------
        ' Since this form is hidden, the focus is going to a menu and that's bad because if
        ' an ALT key is pressed by the next form, the form focus is lost and menu has focus
        '----------------------------------------------------------------------------------------
        tvwTree.Focus()

    End Sub
    '-------------------------------------------------------------------------------------------------
    ' Procedure:   UpdateNodeText
    ' Description: Change the selected node
    '-------------------------------------------------------------------------------------------------
    Private Sub UpdateNodeText(ByVal NewText As String)
        TurnOnHourglass()

        Dim lt_NodeKey As String = tvwTree.SelectedNode.Tag.ToString()

        '--------------------------------------------------------------------
        '  First update the actual Treelist array with the edited information
        '--------------------------------------------------------------------
        Dim lo_Node As New C_TreeList_Record
        With lo_Node
            For liIdx As Integer = 0 To mtTreeNodes.GetUpperBound(0)
                .ParseNodeRecord(mtTreeNodes(liIdx))

                ' The NodeKey is left as it was and only NodeText changes, so the key still holds
                ' the original text that Restore Original reads back.
                If .NodeKey = lt_NodeKey Then
                    .NodeText = NewText

                    ' The record is rebuilt in the form it was read: ChildNode for a child record,
                    ' ParentNode for a root record, which starts with a space.
                    Select Case mtTreeNodes(liIdx).StartsWith(" ")
                        Case False ' Introduce Child Node into array
                            mtTreeNodes(liIdx) = .ChildNode
                            Exit For

                        Case True   ' Introduce Parent Node into array
                            mtTreeNodes(liIdx) = .ParentNode
                    End Select
                End If
            Next
        End With
        lo_Node = Nothing

        '-----------------------------------------------------------------
        ' Regenerate TreeList
        '-----------------------------------------------------------------
        tvwTree.BeginUpdate()
        ' Only the selected TreeNode's text changes. The structure is unchanged, so the tree is
        ' not rebuilt.
        tvwTree.SelectedNode.Text = NewText
        tvwTree.EndUpdate()

        fbDataChanged = True
        TurnOnArrow()

    End Sub
#End Region '===========================================================================================
End Class
