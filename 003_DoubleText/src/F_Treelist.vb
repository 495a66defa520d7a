' Shows a tree list loaded from a .DbT file in a TreeView and lets the user pick a node, with
' search, expand, collapse, print and switch-file commands. Callers set TreelistPath, PromptName
' and LastNodeText before the form first activates, because PopulateTreeview reads them then. OK
' and Cancel both close the form. FormClosing saves the window layout to AppINIValues and turns
' fbOKClicked into the DialogResult, so a caller reads SelectedNode after the dialog returns OK.
Imports beldeza
Imports tgs_listview
Imports tgs_folders_and_files
Imports tgs_launch
Imports tgs_stringbuilder

Public Class F_TreeList

    ''' <summary>
    ''' Stays True until the first Activated event has filled the tree, so later activations do not
    ''' reload it and lose the current selection.
    ''' </summary>
    Private fbLoadingForm As Boolean = True
    ''' <summary>
    ''' Set only by OK; FormClosing maps it to OK or Cancel, so closing by any other route returns
    ''' Cancel.
    ''' </summary>
    Private fbOKClicked As Boolean = False
    ''' <summary>
    ''' The node handed back to the caller; OK and the Again button set it, and CancelApp clears it.
    ''' </summary>
    Private foSelectedNode As TreeNode = Nothing
    ''' <summary>
    ''' Text of the node to preselect after populating; cleared when another file is chosen, so the
    ''' new tree starts at its top node.
    ''' </summary>
    Private ftLastNodeText As String = ""
    ''' <summary>
    ''' Path passed to C_TreeList; also copied into the prompt box when that box still holds its
    ''' placeholder text.
    ''' </summary>
    Private ftTreelistPath As String = ""

#Region "Form Events"

    ''' <summary>
    ''' Activated fires every time the form regains focus, so the flag limits the tree load to the
    ''' first time; Refresh paints the form before the slow load.
    ''' </summary>
    Private Sub F_Treelist_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        If fbLoadingForm Then

            Refresh()

            PopulateTreeview()

            fbLoadingForm = False

        End If

    End Sub

    Private Sub F_Treelist_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        AppINIValues.TreelistState = WindowState

        ' Size and position are saved only in the Normal state, so a maximized or minimized window
        ' does not overwrite the stored bounds; the state itself is always saved.
        If WindowState = FormWindowState.Normal Then

            AppINIValues.TreelistTop = Top
            AppINIValues.TreelistLeft = Left
            AppINIValues.TreelistWidth = Width
            AppINIValues.TreelistHeight = Height

        End If

        ' Save changes in AppINIValues object to .ini file.

        AppINIValues.WriteINI()

        ' Setting DialogResult here covers every way of closing, including the title-bar close
        ' box.
        If fbOKClicked Then

            DialogResult = System.Windows.Forms.DialogResult.OK

        Else

            DialogResult = System.Windows.Forms.DialogResult.Cancel

        End If

    End Sub

    ''' <summary>
    ''' Ctrl+Shift+K opens another file, Ctrl+P prints, Ctrl+Up and Ctrl+Down collapse and expand,
    ''' and F1, Enter and Escape need no modifier.
    ''' </summary>
    Private Sub F_Treelist_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.Control Then

            If e.Shift Then

                Select Case e.KeyCode

                    Case Keys.K

                        SelectNewTreeList()

                End Select

            Else

                Select Case e.KeyCode

                    Case Keys.P

                        ShowPrintWindow()

                        e.Handled = True

                    Case Keys.Up

                        CollapseNodes()

                        e.Handled = True


                    Case Keys.Down

                        ExpandNodes()

                        e.Handled = True

                End Select

            End If

        Else

            Select Case e.KeyCode

                Case Keys.F1
                    ' The help topic depends on whether DisableAgainButton has hidden the Again
                    ' button.
                    If tspAgainButton.Visible = False Then
                        DisplayHelp("treelistprompt")
                    ElseIf tspAgainButton.Visible = True Then
                        DisplayHelp("viewingtreelist")
                    End If


                Case Keys.Enter

                    OK()

                    e.Handled = True

                Case Keys.Escape

                    CancelApp()

                    e.Handled = True

            End Select

        End If

    End Sub

    Private Sub F_Treelist_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Top = AppINIValues.TreelistTop
        Left = AppINIValues.TreelistLeft
        Width = AppINIValues.TreelistWidth
        Height = AppINIValues.TreelistHeight
        WindowState = AppINIValues.TreelistState


        ' Only the placeholder is replaced, so a prompt set through PromptName before loading is
        ' kept.
        If txtPromptName.Text = "~@>Prompt Name<@~" Then

            txtPromptName.Text = ftTreelistPath

        End If

    End Sub

    Private Sub F_TreeList_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        Me.Refresh()
        ' The empty Catch absorbs the exception raised when no node is selected.
        Try
            tvwList.SelectedNode.EnsureVisible()

        Catch ex As Exception

        End Try



    End Sub

#End Region

#Region "Control And Menu Events"

    Private Sub tspOKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspOKButton.Click

        OK()

    End Sub

    Private Sub tspAgainButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspAgainButton.Click

        ' With nothing selected this acts as Cancel; otherwise the form stays open while the
        ' selection is recorded and its text goes to the clipboard.
        If tvwList.SelectedNode Is Nothing Then

            tspCancelButton.PerformClick()

        Else 'Save selected line

            foSelectedNode = tvwList.SelectedNode
            'Store name of selected node on clipboard.
            CopyToClipboard(foSelectedNode.Text)

        End If

    End Sub

    Private Sub tspCancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspCancelButton.Click

        CancelApp()

    End Sub

    Private Sub tspTreelistButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspTreelistButton.Click
        SelectNewTreeList()
    End Sub

    Private Sub tspPrintButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspPrintWindowButton.Click

        ShowPrintWindow()

    End Sub


    Private Sub tspGoButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspGoButton.Click

        Search()

    End Sub

    Private Sub tspCollapseAllButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspCollapseAllButton.Click

        CollapseNodes()
        tvwList.Focus()

    End Sub

    Private Sub tspExpandAllButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspExpandAllButton.Click

        ExpandNodes()
        tvwList.Focus()

    End Sub

    ''' <summary>
    ''' Double-clicking takes the same path as the OK button.
    ''' </summary>
    Private Sub tvwList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tvwList.DoubleClick

        tspOKButton.PerformClick()

    End Sub

#End Region

#Region "Ordinary Methods"

    Public Sub DisableAgainButton()

        tspAgainButton.Visible = False

    End Sub

    Public WriteOnly Property LastNodeText() As String

        Set(ByVal Value As String)

            ftLastNodeText = Value

        End Set

    End Property

    Public Property PromptName() As String

        Get

            Return txtPromptName.Text

        End Get

        Set(ByVal Value As String)

            txtPromptName.Text = Value

        End Set

    End Property

    Public ReadOnly Property SelectedNode() As TreeNode

        Get

            Return foSelectedNode

        End Get


    End Property

    Public Property TreelistPath() As String

        Get

            Return ftTreelistPath

        End Get

        Set(ByVal Value As String)

            ftTreelistPath = Value

        End Set

    End Property

#End Region


    Private Sub CancelApp()

        foSelectedNode = Nothing

        Close()

    End Sub

    ''' <summary>
    ''' Passes empty text and White to the same C_Treeview search that Search runs with the user's
    ''' text and Yellow. It then collapses the tree and selects the first root; an empty tree only
    ''' beeps. The returned count is not used.
    ''' </summary>
    Private Sub CollapseNodes()

        Dim loTV As System.Windows.Forms.TreeView = tvwList
        Dim loTRV As C_Treeview
        Dim lnI As Integer

        With loTV

            If .Nodes.Count > 0 Then

                TurnOnHourglass()

                .BeginUpdate()

                loTRV = New C_Treeview

                lnI = loTRV.SearchNodesByText(.Nodes, "", Color.White)

                .CollapseAll()

                .SelectedNode = tvwList.Nodes.Item(0)

                .SelectedNode.EnsureVisible()

                .EndUpdate()

                TurnOnArrow()

            Else

                Beep()

            End If

        End With

        loTV = Nothing

    End Sub

    Private Sub ExpandNodes()

        Dim loTV As System.Windows.Forms.TreeView = tvwList

        With loTV

            If .Nodes.Count > 0 Then

                TurnOnHourglass()

                .BeginUpdate()

                .ExpandAll()

                .SelectedNode = tvwList.Nodes.Item(0)

                .SelectedNode.EnsureVisible()

                .EndUpdate()

                TurnOnArrow()

            Else

                Beep()

            End If

        End With

        loTV = Nothing

    End Sub

    ''' <summary>
    ''' With no selection it clicks Cancel instead, so the form closes with a Cancel result and a
    ''' cleared SelectedNode.
    ''' </summary>
    Private Sub OK()

        If tvwList.SelectedNode Is Nothing Then

            tspCancelButton.PerformClick()

        Else

            foSelectedNode = tvwList.SelectedNode

            fbOKClicked = True

            Close()

        End If

    End Sub

    ''' <summary>
    ''' Clears the tree and lets the C_TreeList constructor fill tvwList from ftTreelistPath, inside
    ''' BeginUpdate/EndUpdate so the control does not repaint per node. On error it ends the update
    ''' so the tree can paint again, shows the message and stops before any node is selected.
    ''' </summary>
    Private Sub PopulateTreeview()

        TurnOnHourglass()

        tvwList.Nodes.Clear()

        tvwList.BeginUpdate()

        'NOTE: TreelistPath will only be blank the first time this form is being populated
        '      since the user selected an existing treelist.

        Dim loTreelist As New C_TreeList(tvwList, ftTreelistPath, "", txtPromptName.Text, -1, "")

        If loTreelist.AnError Then

            tvwList.EndUpdate()

            DisplayError(loTreelist.ErrorMsg, "Error", False)

            Exit Sub

        End If

        ' When a last node text is known, the node with that text is selected. If there is no such
        ' node, or no text, the whole tree is expanded and the first root is selected.
        Select Case ftLastNodeText.Length > 0

            Case True

                Dim loNodeFound As New TreeNode
                Dim loTV As New C_Treeview

                loNodeFound = loTV.FindNodeByText(tvwList.Nodes, ftLastNodeText)

                If loNodeFound Is Nothing Then

                    SelectTopNode()

                Else

                    tvwList.SelectedNode = loNodeFound

                End If

            Case False

                SelectTopNode()

        End Select

        tvwList.EndUpdate()

        TurnOnArrow()

    End Sub

    ''' <summary>
    ''' An empty search box beeps and returns focus to the box. Otherwise the tree is collapsed,
    ''' C_Treeview marks matching nodes in yellow, and the first root is selected. A tree with no
    ''' nodes is left as it is.
    ''' </summary>
    Private Sub Search()

        Dim loTV As System.Windows.Forms.TreeView = tvwList

        With loTV

            If tspSearchBox.TextLength > 0 Then

                If .Nodes.Count > 0 Then

                    TurnOnHourglass()

                    .BeginUpdate()

                    .CollapseAll()

                    Dim loTRV As New C_Treeview
                    Dim lnI As Integer

                    lnI = loTRV.SearchNodesByText(.Nodes, tspSearchBox.Text, Color.Yellow)

                    .SelectedNode = tvwList.Nodes.Item(0)

                    .SelectedNode.EnsureVisible()

                    .EndUpdate()

                    .Focus()

                    TurnOnArrow()

                    Exit Sub

                End If
            Else

                Beep()

                tspSearchBox.Focus()

            End If

        End With

        loTV = Nothing

    End Sub

    ''' <summary>
    ''' lcPath starts as the stored file path from the ini values. After a successful browse, a
    ''' non-empty lcPath is lowercased, written back to the ini only if it differs, shown in the
    ''' prompt box and loaded. A cancelled browse changes nothing.
    ''' </summary>
    Private Sub SelectNewTreeList()

        Dim loFF As New C_Folders_And_Files

        Dim lcPath As String = AppINIValues.PathToViewTreelist

        If Not (loFF.BrowseForFile(".DbT", "Treelist Files (*.DbT)|*.DbT", "Tree List", lcPath)) Then Exit Sub

        Refresh()

        If lcPath.Length > 0 Then

            lcPath = lcPath.ToLower

            If lcPath <> AppINIValues.PathToViewTreelist Then

                AppINIValues.PathToViewTreelist = lcPath
                AppINIValues.WriteINI()

            End If

            ' Clearing the last node text makes the reload select the new tree's top node.
            ftLastNodeText = ""
            ftTreelistPath = lcPath

            txtPromptName.Text = ftTreelistPath

            PopulateTreeview()

        End If


    End Sub

    ''' <summary>
    ''' Expands every node and selects the first root; the empty Catch ignores any failure in
    ''' selecting or scrolling.
    ''' </summary>
    Private Sub SelectTopNode()

        With tvwList

            If .Nodes.Count > 0 Then

                .ExpandAll()

                Try

                    .SelectedNode = .Nodes.Item(0)

                    .SelectedNode.EnsureVisible()

                Catch ex As System.Exception

                End Try


            End If

        End With

    End Sub

    Private Sub ShowPrintWindow()

        Dim lcHeader As String
        Dim lcWindowTitle As String = ""
        Dim loNow As DateTime
        Dim loPS As C_Print_Source
        Dim loPW As Print_Window

        lcHeader = ""

        loNow = System.DateTime.Now

        ' FullText is read after the first two appends, so the title is just "Double Text Tree
        ' List". The header keeps appending to the same builder, giving four lines: that title,
        ' the file path, then the date and short time.
        With New C_StringBuilder

            .AppendString("Double Text")
            .AppendString(" Tree List")
            lcWindowTitle = .FullText

            .AppendString(vbCrLf)
            .AppendString(ftTreelistPath)
            .AppendString(vbCrLf)
            ' In a custom format "/" is replaced by the current culture's date separator, and "t"
            ' is that culture's short time pattern.
            .AppendString(loNow.ToString("M/d/yyyy", System.Globalization.DateTimeFormatInfo.CurrentInfo))
            .AppendString(" ")
            .AppendString(loNow.ToString("t", System.Globalization.DateTimeFormatInfo.CurrentInfo))
            .AppendString(vbCrLf)
            lcHeader = .FullText

        End With

        ' The print source wraps tvwList and gets the centred header; Print_Window uses the title
        ' as both its document name and caption.
        loPS = New C_Print_Source(tvwList)

        With loPS

            .CenterHeaderText = True
            .HeaderText = lcHeader

        End With

        loPW = New Print_Window

        With loPW

            .DocumentName = lcWindowTitle
            .TitleText = lcWindowTitle

            .Go(loPS)

        End With

        ' Focus returns to the tree so its keyboard navigation works again after printing.
        tvwList.Focus()

    End Sub

End Class
