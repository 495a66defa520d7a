' Builds report-extraction filters from a sample text report, in one of two forms chosen by the
' tabFilters tab. An Outline filter (tab 0) is a list of captions whose leading spaces mark their
' indent level. A Line-By-Line filter (tab 1) is a list of rows, each holding a start position, a
' find string, an extract range and a level. The user opens a report into rtbText and right-clicks
' a line to copy it into rtbLine. From there they either add the selected text as a caption, or
' open pnlAddLineByLine to describe a row that btnOK validates and appends. Most actions branch on
' tabFilters.SelectedIndex; each tab keeps its own file path, which Save reuses, and filters are
' written as text files with two header lines and read back through C_Filter_File.
Imports System.IO

Imports belneza_listbox
Imports tgs_listview
Imports belneza_textbox
Imports tgs_strings
Imports tgs_stringbuilder
Imports tgs_folders_and_files

''' <summary>
''' The form's own state is the two path fields below plus the visibility of pnlAddLineByLine, which
''' acts as the add-mode flag that ClearControls, StartAddLineByLine and EndAddLineByLine all rely
''' on.
''' </summary>
Public Class F_Filter_Wizard

#Region "Class Data"

    ' -----  Current Path Variables

    Private mtCurrentLineByLinePath As String = ""
    ''' <summary>
    ''' Each path field holds the file last opened or saved on its tab. An empty string means no
    ''' file yet, which makes a plain Save behave like Save As; switching tabs copies the matching
    ''' field into lblFilterPath.
    ''' </summary>
    Private mtCurrentOutlinePath As String = ""

#End Region

#Region "Form Events Handling"

    ' -----  Form Events

    Private Sub F_FilterWizard_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' -------------------------------------
        ' Save the current form position values
        ' -------------------------------------

        AppINIValues.FilterWizardState = WindowState

        ' The window state is stored on every close, but the bounds only in the Normal state.
        ' Closing while maximized or minimized therefore keeps the last restored size and position
        ' rather than the full-screen or minimized bounds.
        If WindowState = FormWindowState.Normal Then

            AppINIValues.FilterWizardTop = Top
            AppINIValues.FilterWizardLeft = Left
            AppINIValues.FilterWizardWidth = Width
            AppINIValues.FilterWizardHeight = Height

        End If

        ' The write happens after the state and the bounds have been assigned, so the saved
        ' settings include the values captured just above.
        AppINIValues.WriteINI()

    End Sub

    Private Sub F_FilterWizard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' -----------------------------------------------------
        ' Set the form position with the last saved form values
        ' -----------------------------------------------------

        Top = AppINIValues.FilterWizardTop
        Left = AppINIValues.FilterWizardLeft
        Width = AppINIValues.FilterWizardWidth
        Height = AppINIValues.FilterWizardHeight

        ' WindowState is applied after the bounds. A form saved as maximized first receives its
        ' normal-size bounds and then maximizes, leaving those bounds in place for when the user
        ' restores it.
        WindowState = AppINIValues.FilterWizardState

    End Sub

    ''' <summary>
    ''' These are form-level shortcuts. The form only sees keys typed into its child controls when
    ''' its KeyPreview property is on.
    ''' </summary>
    Private Sub F_FilterWizard_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        ' Both constants are True. The Ctrl+F case compares Shift with <>, so it fires only
        ' without Shift, while Ctrl+Shift+A and Ctrl+Shift+C need Shift held.
        Const ControlOnly As Boolean = True
        Const ControlShift As Boolean = True

        ' Select Case True runs only the first case whose condition is True, so the order of cases
        ' matters. F1 and Esc are tested before the list keys, and a Ctrl combination never
        ' reaches the list case because that case requires Control to be off.
        Select Case True

            ' --------------------------------------------------------------------------------------------------------------------------------------   
            ' F1 key - Show help info
            ' --------------------------------------------------------------------------------------------------------------------------------------   

            Case (e.Control = False) AndAlso (e.KeyCode = Keys.F1)

                e.Handled = True

                ' The help topic follows the visible tab. Any other index shows no help.
                Select Case tabFilters.SelectedIndex

                    Case 0

                        DisplayHelp("filterwizardoutline")

                    Case 1

                        DisplayHelp("filterwizardlinebyline")

                End Select

                ' -----------------------------------------------------------------------------------------------------------
                ' Esc key is used to cancel edits and close the form
                ' -----------------------------------------------------------------------------------------------------------

            Case (e.Control = False) AndAlso (e.KeyCode = Keys.Escape)

                ' Close raises FormClosing, which stores the window placement.
                Close()
                e.Handled = True

                ' -----------------------------------------------------------------------------------------------------------
                ' Del and the arrow keys delete, move, indent and outdent the selected filter row
                ' -----------------------------------------------------------------------------------------------------------

            Case (e.Control = False) AndAlso ((ActiveControl.Name = "lvwCaptions") OrElse (ActiveControl.Name = "lvwLineByLine"))

                ' These keys act only while one of the two list views has focus. Left and Right
                ' change the indent only on the Outline tab, because Line-By-Line rows carry their
                ' level in a column instead, but the keys are marked handled on both tabs.
                Select Case e.KeyCode

                    Case Keys.Delete

                        DeleteRow()
                        e.Handled = True

                    Case Keys.Up

                        MoveUp()
                        e.Handled = True

                    Case Keys.Down

                        MoveDown()
                        e.Handled = True

                    Case Keys.Right

                        If tabFilters.SelectedIndex = 0 Then MoveRight()
                        e.Handled = True

                    Case Keys.Left

                        If tabFilters.SelectedIndex = 0 Then MoveLeft()
                        e.Handled = True

                End Select

                ' ----------------------------------------
                ' Find = Ctl + F
                ' ----------------------------------------

            Case (e.Control = ControlOnly) AndAlso (e.Shift <> ControlShift) AndAlso (e.KeyCode = Keys.F)

                ' Ctrl+F opens the same find window as the toolbar Find button.
                Find()
                e.Handled = True

                ' ----------------------------------------
                ' Add = Ctl + Shift + A
                ' ----------------------------------------

            Case (e.Control = ControlOnly) AndAlso (e.Shift = ControlShift) AndAlso (e.KeyCode = Keys.A)

                Add()
                e.Handled = True


                ' ----------------------------------------------------------
                ' Clear the contents of the display 
                ' Clear = Ctl + Shift + C
                ' ----------------------------------------------------------

            Case (e.Control = ControlOnly) AndAlso (e.Shift = ControlShift) AndAlso (e.KeyCode = Keys.C)

                ' Depending on whether the add panel is showing, this empties the visible list or
                ' resets the panel inputs.
                ClearControls()
                e.Handled = True


        End Select

    End Sub

#End Region

#Region "Control Event Handling"

    ' -----  Button Events

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        ' The row is appended only after validation passes. On failure the panel stays open with
        ' focus on the control to correct.
        If LineByLineEditOK() Then

            AddNewNodeToLineByLine()
            EndAddLineByLine()

        End If

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        ' Cancel adds no row. The panel inputs keep their values, because StartAddLineByLine does
        ' not reset them, so the next add starts from them.
        EndAddLineByLine()

    End Sub


    ' -----  Context Menu Events

    Private Sub cmnuLine_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmnuLine.Opening

        Dim SelectLength As Integer

        SelectLength = rtbLine.SelectedText.Length

        ' The LineID and Extract menus need selected text to copy from, so they are disabled when
        ' nothing in rtbLine is selected.
        If SelectLength <= 0 Then

            cmnuLine_LineID.Enabled = False
            cmnuLine_Extract.Enabled = False

        Else

            cmnuLine_LineID.Enabled = True
            cmnuLine_Extract.Enabled = True

        End If


    End Sub
    Private Sub cmnuLine_LineID_Position_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnuLine_LineID_Position.Click

        rdoStartAtPosition.Checked = True
        ' SelectionStart is zero-based while the position boxes are one-based, so a selection
        ' starting at index 4 stores 5. Changing the value fires nudFindPosition_ValueChanged,
        ' which selects that character again.
        nudStartAtPosition.Value = rtbLine.SelectionStart + 1

    End Sub
    Private Sub cmnuLine_LineID_Find_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnuLine_LineID_Find.Click

        ' The selected text becomes the Find string that identifies the report line.
        txtFind.Text = rtbLine.SelectedText

    End Sub

    Private Sub cmnuLine_Extract_GetFrom_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnuLine_Extract_GetFrom.DropDownOpening

        Const PositionYes As Boolean = True

        ' Only the Get From entry that matches the current mode is offered, position or string, as
        ' chosen by rdoGetFromPosition.
        Select Case rdoGetFromPosition.Checked

            Case PositionYes

                cmnuLine_Extract_GetFrom_Position.Enabled = True
                cmnuLine_Extract_GetFrom_String.Enabled = False

            Case Else

                cmnuLine_Extract_GetFrom_Position.Enabled = False
                cmnuLine_Extract_GetFrom_String.Enabled = True

        End Select

    End Sub
    Private Sub cmnuLine_Extract_GetFrom_Position_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnuLine_Extract_GetFrom_Position.Click

        ' This uses the same zero-based to one-based conversion as the start position: index 4
        ' gives 5.
        nudGetFromPosition.Value = rtbLine.SelectionStart + 1

    End Sub

    Private Sub cmnuLine_Extract_GetFrom_String_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnuLine_Extract_GetFrom_String.Click

        txtGetFromString.Text = rtbLine.SelectedText

    End Sub


    ''' <summary>
    ''' The To menu is enabled from the same rdoGetFromPosition radio, so one mode setting governs
    ''' both ends of the extract.
    ''' </summary>
    Private Sub cmnuLine_Extract_To_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnuLine_Extract_To.DropDownOpening

        Const PositionYes As Boolean = True

        Select Case rdoGetFromPosition.Checked

            Case PositionYes

                cmnuLine_Extract_To_Position.Enabled = True
                cmnuLine_Extract_To_String.Enabled = False

            Case Else

                cmnuLine_Extract_To_Position.Enabled = False
                cmnuLine_Extract_To_String.Enabled = True

        End Select

    End Sub
    Private Sub cmnuLine_Extract_To_Position_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnuLine_Extract_To_Position.Click

        ' The To position is the one-based position of the last selected character. Selecting
        ' indices 4 through 7 gives SelectionStart 4 plus SelectionLength 4, which is 8, the
        ' one-based position of index 7.
        nudGetToPosition.Value = rtbLine.SelectionStart + rtbLine.SelectionLength

    End Sub

    Private Sub cmnuLine_Extract_To_String_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnuLine_Extract_To_String.Click

        txtGetToString.Text = rtbLine.SelectedText

    End Sub

    ' -----  Open Button Events

    Private Sub tspOpen_Report_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspOpen_Report.Click

        Dim NewFolderAndFiles As New C_Folders_And_Files
        Dim Path As String = ""

        ' The report is loaded only when BrowseForFile returns True, limited to text files by
        ' default.
        If NewFolderAndFiles.BrowseForFile("*.txt", "Text Files (*.txt)|*.txt|All Files (*.*)|*.*", _
                                           "Report", Path) Then

            With rtbText

                ' The box is cleared before loading, so a file that fails to load leaves it empty
                ' instead of showing the previous report. The error is displayed and the caret
                ' still moves to the top.
                .Clear()

                Try
                    .LoadFile(Path, RichTextBoxStreamType.PlainText)

                Catch ex As Exception
                    DisplayError(ex.Message, "Error", False)

                End Try

                .SelectionStart = 0
                .SelectionLength = 0
                .Focus()

            End With

            ' rtbLine held a line from the previous report, so it is emptied and cannot feed rows
            ' from the old text.
            rtbLine.Clear()

        End If

    End Sub

    Private Sub tspOpen_Filter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspOpen_Filter.Click

        Dim NewFolderAndFiles As New C_Folders_And_Files
        Dim Path As String = ""
        Dim RF As C_Filter_File

        If NewFolderAndFiles.BrowseForFile(".DbF", "Report Extract Filters (*.DbF)|*.DbF", _
                                           "Filter", Path) Then

            ' C_Filter_File is built from the chosen path. Its ValidFilter result decides whether
            ' anything is loaded, so an invalid file leaves both lists and both paths untouched.
            RF = New C_Filter_File(Path)

            If RF.ValidFilter Then

                Select Case RF.TypeFilter

                    Case FilterType.Outline

                        ' The tab is switched first, which lets SelectedIndexChanged put that
                        ' tab's old path in the label. The field and the label are then
                        ' overwritten with the new path, and this order keeps the label correct.
                        tabFilters.SelectedIndex = 0
                        OpenOutlineFilter(RF)

                        mtCurrentOutlinePath = Path
                        lblFilterPath.Text = Path

                    Case FilterType.LineByLine

                        tabFilters.SelectedIndex = 1
                        OpenLineByLineFilter(RF)

                        mtCurrentLineByLinePath = Path
                        lblFilterPath.Text = Path

                End Select

                rtbLine.Focus()

            End If

        End If

    End Sub


    ' -----  Top Toolstrip Button Events

    Private Sub tspFindButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspFindButton.Click

        Find()

    End Sub
    Private Sub tspCloseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspCloseButton.Click

        Close()

    End Sub


    ' -----  Filter Toolstrip Button Events

    Private Sub tspFilter_Add_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tspFilter_Add.Click

        Add()

    End Sub

    Private Sub tspFilter_Save_Save_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tspFilter_Save_Save.Click

        ' False reuses the tab's stored path when there is one; SaveAs passes True so that a file
        ' is always asked for.
        SaveFilter(False)

    End Sub

    Private Sub tspFilter_Save_SaveAs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tspFilter_Save_SaveAs.Click

        SaveFilter(True)

    End Sub

    Private Sub tspFilter_Delete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tspFilter_Delete.Click

        DeleteRow()

    End Sub

    Private Sub tspFilter_Up_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tspFilter_Up.Click

        MoveUp()

    End Sub

    Private Sub tspFilter_Down_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tspFilter_Down.Click

        MoveDown()

    End Sub

    Private Sub tspFilter_Indent_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tspFilter_Indent.Click

        MoveRight()

    End Sub

    Private Sub tspFilter_Outdent_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tspFilter_Outdent.Click

        MoveLeft()

    End Sub


    Private Sub tspFilter_Clear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tspFilter_Clear.Click

        ClearControls()

    End Sub

    ' -----  Main Control Events Events

    Private Sub chkEndOfLine_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkEndOfLine.CheckedChanged

        Const Selected As Boolean = True

        ' EOL means the extract runs to the end of the line, so the numeric To box is disabled
        ' while the box is checked.
        Select Case chkEndOfLine.Checked

            Case Selected

                nudGetToPosition.Enabled = False

            Case Else

                nudGetToPosition.Enabled = True

        End Select

    End Sub

    Private Sub lvwLineByLine_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwLineByLine.Resize

        Dim lvw As New C_Listview

        ' Column 2 is the Find column in the row layout that AddNewNodeToLineByLine builds.
        ' C_Listview is asked to resize it on every size change of the list.
        lvw.ResizeColumn(lvwLineByLine, 2)

    End Sub

    Private Sub lvwNodes_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwCaptions.Resize

        Dim lvw As New C_Listview

        ' Column 0 is the only caption column on the Outline list.
        lvw.ResizeColumn(lvwCaptions, 0)

    End Sub

    Private Sub nudFindPosition_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudStartAtPosition.ValueChanged

        ' This reverses the one-based conversion: position 5 selects the character at index 4 with
        ' length 1, showing the user where the row's line check starts.
        rtbLine.SelectionStart = CInt(nudStartAtPosition.Value) - 1
        rtbLine.SelectionLength = 1

    End Sub

    Private Sub rdoGetFromPosition_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoGetFromPosition.CheckedChanged

        Const PositionYes As Boolean = True

        ' Position mode and string mode exclude each other. The first branch enables only the
        ' numeric From and To boxes. The second enables only the two strings and their Inc, Exc
        ' and include-count options.
        Select Case rdoGetFromPosition.Checked

            Case PositionYes

                nudGetFromPosition.Enabled = True
                nudGetToPosition.Enabled = True
                txtGetFromString.Enabled = False
                rdoFromStringInclude.Enabled = False
                rdoFromStringExclude.Enabled = False
                rdoFromStringIncludeFrom.Enabled = False
                nudFromStringIncludeFrom.Enabled = False
                txtGetToString.Enabled = False
                rdoToStringInclude.Enabled = False
                rdoToStringExclude.Enabled = False
                rdoToStringIncludeTo.Enabled = False
                nudToStringIncludeTo.Enabled = False

            Case Else

                nudGetFromPosition.Enabled = False
                nudGetToPosition.Enabled = False
                txtGetFromString.Enabled = True
                rdoFromStringInclude.Enabled = True
                rdoFromStringExclude.Enabled = True
                rdoFromStringIncludeFrom.Enabled = True
                nudFromStringIncludeFrom.Enabled = True
                txtGetToString.Enabled = True
                rdoToStringInclude.Enabled = True
                rdoToStringExclude.Enabled = True
                rdoToStringIncludeTo.Enabled = True
                nudToStringIncludeTo.Enabled = True

        End Select

    End Sub

    Private Sub rdoPosition_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoStartAtPosition.CheckedChanged

        Const Selected As Boolean = True

        ' With the radio off the start position is not used, and AddNewNodeToLineByLine stores Any
        ' instead of a number.
        Select Case rdoStartAtPosition.Checked

            Case Selected

                nudStartAtPosition.Enabled = True

            Case Else

                nudStartAtPosition.Enabled = False

        End Select


    End Sub

    Private Sub rtbText_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles rtbText.MouseDown

        If e.Button = MouseButtons.Right Then

            With rtbText

                ' A right click moves the caret to the character under the mouse. The whole line
                ' holding that character is then copied into rtbLine as the sample for new filter
                ' entries.
                .SelectionStart = .GetCharIndexFromPosition(e.Location)
                .SelectionLength = 0

                Dim liLine As Integer = .GetLineFromCharIndex(.SelectionStart)
                ' GetLineFromCharIndex can return a line index that the Lines array lacks, for
                ' example 0 on an empty box whose Lines array is empty, so the copy is skipped in
                ' that case.
                If liLine < .Lines.Length Then
                    rtbLine.Text = .Lines(liLine)
                End If

            End With

        End If

    End Sub

    Private Sub tabParameters_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabFilters.SelectedIndexChanged

        ' Indent and Outdent apply only to Outline captions, so they are disabled on the
        ' Line-By-Line tab. The label shows the path remembered for the tab now in front.
        Select Case tabFilters.SelectedIndex

            Case 0

                ' ----------------------------------------------------------------------------------------------------------- 
                ' Outline Tab
                ' -----------------------------------------------------------------------------------------------------------

                tspFilter_Indent.Enabled = True
                tspFilter_Outdent.Enabled = True

                lblFilterPath.Text = mtCurrentOutlinePath

            Case 1

                ' ----------------------------------------------------------------------------------------------------------- 
                ' Line-By-Line Tab
                ' -----------------------------------------------------------------------------------------------------------

                tspFilter_Indent.Enabled = False
                tspFilter_Outdent.Enabled = False

                lblFilterPath.Text = mtCurrentLineByLinePath

        End Select

    End Sub

    Private Sub txtGetFromString_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGetFromString.TextChanged

        ' An empty From string sets Maximum to 0, and the NumericUpDown then lowers its Minimum to
        ' match, so the include count can only be 0. Otherwise the range runs from 1 to the string
        ' length, for example 1 to 5 for Name:. Maximum is raised before Minimum is set to 1, so
        ' the range stays valid.
        Select Case txtGetFromString.TextLength

            Case 0  ' No string

                nudFromStringIncludeFrom.Maximum = 0

            Case Else

                nudFromStringIncludeFrom.Maximum = txtGetFromString.TextLength
                nudFromStringIncludeFrom.Minimum = 1

        End Select

    End Sub

    Private Sub txtGetToString_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGetToString.TextChanged

        ' The To string's include count follows the same rule: 0 when the string is empty, and
        ' from 1 to its length otherwise.
        Select Case txtGetToString.TextLength

            Case 0  ' No string

                nudToStringIncludeTo.Maximum = 0

            Case Else

                nudToStringIncludeTo.Maximum = txtGetToString.TextLength
                nudToStringIncludeTo.Minimum = 1

        End Select

    End Sub

#End Region

#Region "Private Methods"

    ' -----  General Methods

    Private Sub Add()

        ' Add means different things per tab. On the Outline tab it appends the selected caption;
        ' on the Line-By-Line tab it opens the row panel.
        Select Case tabFilters.SelectedIndex

            Case 0

                ' ----------------------------------------------------------------------------------------------------------- 
                ' Outline Tab
                ' -----------------------------------------------------------------------------------------------------------

                If rtbLine.SelectionLength > 0 Then

                    ' The selected part of rtbLine becomes a new caption at the end of the list
                    ' with no leading spaces, which is the top level. Without a selection the call
                    ' beeps and returns, leaving the list unchanged.
                    AddNodeToOutline(rtbLine.SelectedText)

                Else

                    Beep()
                    rtbLine.Focus()
                    Exit Sub

                End If

            Case 1

                ' ----------------------------------------------------------------------------------------------------------- 
                ' Line-By-Line Tab
                ' -----------------------------------------------------------------------------------------------------------

                StartAddLineByLine()

        End Select


        ' Focus goes back to rtbLine so the user can select the next caption or fill in the panel.
        rtbLine.Focus()

    End Sub

    ''' <summary>
    ''' Turns the panel inputs into one list row with cells in a fixed order: a blank cell, the
    ''' start position or Any, the Find string, Get From, Get To, and Level. SaveFilter and
    ''' SaveLineByLineFilter read cells 1 to 5 by index, so this order must match theirs.
    ''' </summary>
    Private Sub AddNewNodeToLineByLine()

        Const YesPosition As Boolean = True

        Dim NewStringBuilder As C_StringBuilder
        Dim NewListViewItem As New ListViewItem

        With NewListViewItem

            ' -----  Hide Column
            .SubItems(0).Text = ""

            ' -----  At Column
            Select Case rdoStartAtPosition.Checked

                Case YesPosition

                    ' The position is stored as text, for example 12. Any is stored when the
                    ' start-position radio is off.
                    .SubItems.Add(nudStartAtPosition.Value.ToString)

                Case Else

                    .SubItems.Add("Any")

            End Select

            ' -----  Find Column
            .SubItems.Add(txtFind.Text)

            ' -----  Get From and To Columns
            Select Case rdoGetFromPosition.Checked

                Case YesPosition

                    ' Position mode stores the two numbers as text, for example From 3 and To 10.
                    ' When the end-of-line box is checked it stores EOL in place of the To number.
                    .SubItems.Add(nudGetFromPosition.Value.ToString)

                    Select Case chkEndOfLine.Checked

                        Case YesPosition

                            .SubItems.Add("EOL")

                        Case Else

                            .SubItems.Add(nudGetToPosition.Value.ToString)

                    End Select

                Case Else

                    ' String mode writes each end as the string followed by its option in
                    ' parentheses: Inc, Exc, or Fm plus the include count. From ID= with count 2
                    ' becomes ID=(Fm2); From Name: with Exclude becomes Name:(Exc).
                    NewStringBuilder = New C_StringBuilder

                    With NewStringBuilder

                        .AppendString(txtGetFromString.Text)
                        .AppendString("(")

                        If rdoFromStringInclude.Checked Then

                            .AppendString("Inc")

                        ElseIf rdoFromStringExclude.Checked Then

                            .AppendString("Exc")

                        Else

                            .AppendString("Fm")
                            .AppendString(nudFromStringIncludeFrom.Value.ToString)

                        End If

                        .AppendString(")")

                        NewListViewItem.SubItems.Add(.FullText)

                        ' The builder is cleared so that the To cell does not begin with the From
                        ' text.
                        .Clear()

                        Select Case txtGetToString.TextLength

                            ' An empty To string is stored as EOL, the same marker position mode
                            ' uses for extracting to the end of the line.
                            Case 0

                                NewListViewItem.SubItems.Add("EOL")

                            Case Else

                                .AppendString(txtGetToString.Text)
                                .AppendString("(")

                                If rdoToStringInclude.Checked Then

                                    .AppendString("Inc")

                                ElseIf rdoToStringExclude.Checked Then

                                    .AppendString("Exc")

                                Else

                                    .AppendString("Fm")
                                    .AppendString(nudToStringIncludeTo.Value.ToString)

                                End If

                                .AppendString(")")

                                NewListViewItem.SubItems.Add(.FullText)

                        End Select

                    End With

            End Select

            ' -----  Level Column
            If rdoParent.Checked Then
                ' Each level radio maps to a short token. Only Parent or OTP may appear in the
                ' first row, as SaveFilter checks.
                .SubItems.Add("Parent")
            ElseIf rdoOneTimeParent.Checked Then
                .SubItems.Add("OTP")
            ElseIf rdo1stChild.Checked Then
                .SubItems.Add("1st")
            ElseIf rdo2ndChild.Checked Then
                .SubItems.Add("2nd")
            ElseIf rdo3rdChild.Checked Then
                .SubItems.Add("3rd")
            ElseIf rdo4thChild.Checked Then
                .SubItems.Add("4th")
            ElseIf rdo5thChild.Checked Then
                .SubItems.Add("5th")
            End If

        End With


        ' New rows always go to the end of the list. MoveUp and MoveDown change their order
        ' afterwards.
        lvwLineByLine.Items.Add(NewListViewItem)

    End Sub

    ''' <summary>
    ''' An Outline row has a single caption cell. Leading spaces in NodeText are kept, so
    ''' OpenOutlineFilter restores saved indentation through this same method.
    ''' </summary>
    Private Sub AddNodeToOutline(ByVal NodeText As String)

        Dim NodeListViewItem As New ListViewItem

        ' -----  Add node to the list

        NodeListViewItem.SubItems(0).Text = NodeText

        lvwCaptions.Items.Add(NodeListViewItem)

    End Sub

    Private Sub ClearControls()

        ' With the panel hidden, the visible list is emptied and its path is forgotten, so the
        ' next Save asks for a file. With the panel showing, only the panel inputs return to their
        ' defaults and the lists stay as they are.
        If pnlAddLineByLine.Visible = False Then

            ' --------------------------------------------
            ' AddLineByLine panel is closed, clear display
            ' --------------------------------------------

            Select Case tabFilters.SelectedIndex

                Case 0

                    lvwCaptions.Items.Clear()

                    mtCurrentOutlinePath = ""

                    lblFilterPath.Text = ""

                Case 1

                    lvwLineByLine.Items.Clear()

                    mtCurrentLineByLinePath = ""

                    lblFilterPath.Text = ""

            End Select

        Else

            ' ---------------------------------------------------------------
            ' AddLineByLine parameters are open, clear the control parameters
            ' ---------------------------------------------------------------

            rdoStartAtPosition.Checked = True
            nudStartAtPosition.Value = 1
            txtFind.Text = ""
            ' Turning position mode on fires rdoGetFromPosition_CheckedChanged when the radio
            ' changes, which enables the numeric boxes and disables the string inputs.
            rdoGetFromPosition.Checked = True
            nudGetFromPosition.Value = 1
            nudGetToPosition.Value = 1
            ' The two strings are cleared before the include counts are set. When the strings held
            ' text, their TextChanged handlers drop the count ranges to 0, so the 0 values set
            ' below stay within range.
            txtGetFromString.Text = ""
            txtGetToString.Text = ""
            rdoFromStringInclude.Checked = True
            rdoToStringInclude.Checked = True
            nudFromStringIncludeFrom.Value = 0
            nudToStringIncludeTo.Value = 0
            rdoParent.Checked = True

        End If

        rtbLine.Focus()

    End Sub

    Private Sub DeleteRow()

        ' --------------------------------------------------------------------------------------------
        ' Delete an item from the filter, doesn't matter where the caret resides in the rtb
        ' --------------------------------------------------------------------------------------------

        Select Case tabFilters.SelectedIndex

            Case 0

                ' ----------------------------------------------------------------------------------------------------------- 
                ' Outline Tab
                ' -----------------------------------------------------------------------------------------------------------

                If lvwCaptions.SelectedItems.Count > 0 Then

                    ' Only the first selected row is removed. With nothing selected the call beeps
                    ' instead.
                    lvwCaptions.Items.RemoveAt(lvwCaptions.SelectedIndices(0))

                    lvwCaptions.Focus()

                Else

                    Beep()
                    lvwCaptions.Focus()
                    Exit Sub

                End If

            Case 1

                ' ----------------------------------------------------------------------------------------------------------- 
                ' Line-By-Line Tab
                ' -----------------------------------------------------------------------------------------------------------

                If lvwLineByLine.SelectedItems.Count > 0 Then

                    lvwLineByLine.Items.RemoveAt(lvwLineByLine.SelectedIndices(0))

                    lvwLineByLine.Focus()

                Else

                    Beep()
                    lvwLineByLine.Focus()
                    Exit Sub

                End If

        End Select

    End Sub
    ''' <summary>
    ''' Reverses StartAddLineByLine control by control, re-enabling the report, the open, find and
    ''' list buttons, and showing the lists again. Detaching cmnuLine takes the fill-in commands off
    ''' rtbLine while the panel is hidden.
    ''' </summary>
    Private Sub EndAddLineByLine()

        ' --------------------------------------------------------------------------------
        ' Closes the AddLineByLine control panel
        ' --------------------------------------------------------------------------------

        rtbText.Enabled = True
        tspOpen_Report.Enabled = True
        tspOpen_Filter.Enabled = True
        tspFindButton.Enabled = True
        tspFilter_Add.Enabled = True
        tspFilter_Save_Save.Enabled = True
        tspFilter_Save_SaveAs.Enabled = True
        tspFilter_Delete.Enabled = True
        tspFilter_Up.Enabled = True
        tspFilter_Down.Enabled = True
        tabFilters.Visible = True

        pnlAddLineByLine.Visible = False
        rtbLine.ContextMenuStrip = Nothing
        rtbLine.Focus()

    End Sub

    Private Sub Find()

        rtbText.Focus()

        ' Each call shows a separate, non-modal F_FindReplace aimed at rtbText, so the wizard
        ' stays usable while the find window is open.
        With New F_FindReplace

            .TargetRTB = rtbText
            .Show()

        End With

    End Sub
    ''' <summary>
    ''' Checks the panel inputs in a fixed order, stopping at the first problem with a message and
    ''' focus on the control to fix. A Find string is always required, string mode needs a Get From
    ''' string, and position mode without EOL needs To at least equal to From. From 10 with To 5 is
    ''' refused, and From 10 with To 10 passes. An empty To string is allowed and is stored as EOL.
    ''' </summary>
    Private Function LineByLineEditOK() As Boolean

        Const NoPosition As Boolean = False
        Const YesPosition As Boolean = True
        Const NoEndOfLine As Boolean = False
        Const YesEndOfLine As Boolean = True

        If txtFind.TextLength <= 0 Then

            ' -----  Must have a line ID Find string
            DisplayError(" A Line ID Find string is required", "Error", False)
            txtFind.Focus()
            Return False

        Else

            Select Case rdoGetFromPosition.Checked

                Case NoPosition

                    ' ---------------------------------------------------------------------------
                    ' Get From defined by string - Check that the Get From string exists
                    ' -----------------------------------------------------------------------

                    If txtGetFromString.TextLength <= 0 Then

                        DisplayError("An Extract Get From String is required", "Error", False)
                        txtGetFromString.Focus()
                        Return False

                    End If

                Case YesPosition

                    Select Case chkEndOfLine.Checked

                        Case NoEndOfLine

                            ' -----------------------------------------------------------------------------------------------------------
                            ' Get From defined by position - the Get To position must be >= Get From
                            ' -----------------------------------------------------------------------------------------------------------

                            If nudGetToPosition.Value < nudGetFromPosition.Value Then

                                DisplayError("The Extract To position cannot be less that the Get From value", "Error", False)
                                nudGetToPosition.Focus()
                                Return False

                            End If

                        Case YesEndOfLine

                            ' -----------------------------------------------------------------------------------------------------------
                            ' Get From defined by position (can have a Get To End of line) - good to go
                            ' -----------------------------------------------------------------------------------------------------------

                    End Select

            End Select

        End If

        ' -----  If we get here, were good to go

        Return True

    End Function

    Private Sub MoveDown()

        ' -----------------------------------------------------------------------------------------------
        ' Moves a selected row down (make the current row the one following it and the following row the current one)
        ' -----------------------------------------------------------------------------------------------

        Select Case tabFilters.SelectedIndex

            Case 0

                ' ----------------------------------------------------------------------------------------------------------- 
                ' Outline Tab
                ' -----------------------------------------------------------------------------------------------------------

                If lvwCaptions.SelectedItems.Count > 0 Then

                    Dim LVW As New C_Listview

                    ' C_Listview.MoveItem shifts the selected row, with False meaning down and
                    ' True meaning up in MoveUp.
                    LVW.MoveItem(lvwCaptions, False)

                    lvwCaptions.Focus()

                Else

                    Beep()
                    lvwCaptions.Focus()
                    Exit Sub

                End If

            Case 1

                ' ----------------------------------------------------------------------------------------------------------- 
                ' Line-By-Line Tab
                ' -----------------------------------------------------------------------------------------------------------

                If lvwLineByLine.SelectedItems.Count > 0 Then

                    Dim LVW As New C_Listview

                    LVW.MoveItem(lvwLineByLine, False)

                    lvwLineByLine.Focus()

                Else

                    Beep()
                    lvwLineByLine.Focus()
                    Exit Sub

                End If

        End Select

    End Sub
    ''' <summary>
    ''' Outline depth is the number of leading spaces in a caption, so outdenting removes one space:
    ''' two leading spaces before Total become one. A caption with no leading space is already at
    ''' the top level, and the call beeps without changing it.
    ''' </summary>
    Private Sub MoveLeft()

        ' -----------------------------------------------------------------------------------------------
        ' Move the selected caption column to the left
        ' -----------------------------------------------------------------------------------------------

        ' -------------------------------------------------------------------------
        ' This Outline Move Left function works down the caption string 
        ' instead of the tree string
        ' -----------------------------------------------------------------------

        ' -----  Must be a selected node

        With lvwCaptions

            If .SelectedItems.Count <= 0 Then

                Beep()
                .Focus()
                Exit Sub

            End If

            ' -----------------
            ' Define variables
            ' -----------------

            Dim NewListViewItem As ListViewItem = .SelectedItems(0)
            Dim i As Integer = .SelectedIndices(0)

            ' ---------------------------------------------------------------------------
            ' If at left margin, exit; else, remove first space from Caption Column text
            ' ---------------------------------------------------------------------------

            If NewListViewItem.SubItems(0).Text.StartsWith(" ") Then

                NewListViewItem.SubItems(0).Text = _
                    NewListViewItem.SubItems(0).Text.Substring(1)

            Else

                Beep()
                .Focus()
                Exit Sub

            End If

            ' -------------------------------------------------------
            ' Modify the row data on the display
            ' -------------------------------------------------------

            With lvwCaptions

                ' The edited item is removed and inserted back at the same index inside one
                ' BeginUpdate and EndUpdate pair. Its place in the list is unchanged and the list
                ' repaints once.
                .BeginUpdate()
                .Items.RemoveAt(i)
                .Items.Insert(i, NewListViewItem)
                .EndUpdate()

            End With

            .Focus()

        End With

    End Sub

    Private Sub MoveRight()

        ' -----------------------------------------------------------------------------------------------
        ' Move a selected Column to the right
        ' -----------------------------------------------------------------------------------------------

        ' -------------------------------------------------------------------------
        ' This Outline Move Right function works down the caption string instead of
        ' the tree string
        ' -----------------------------------------------------------------------

        ' -----  Must be a selected node

        With lvwCaptions

            ' Indenting needs a selected caption, as outdenting does. There is no upper limit:
            ' each call adds one more leading space, for example Total becomes a caption with one
            ' leading space.
            If .SelectedItems.Count <= 0 Then

                Beep()
                .Focus()
                Exit Sub

            End If

            ' -----------------
            ' Define variables
            ' -----------------

            Dim NewListViewItem As ListViewItem = .SelectedItems(0)
            Dim i As Integer = .SelectedIndices(0)

            ' ---------------------------------------------------------------------------
            ' Add a space at the beginning of the Caption Column text
            ' ---------------------------------------------------------------------------

            NewListViewItem.SubItems(0).Text = " " + NewListViewItem.SubItems(0).Text

            ' -------------------------------------------------------
            ' Modify the row data on the display
            ' -------------------------------------------------------

            With lvwCaptions

                .BeginUpdate()
                .Items.RemoveAt(i)
                .Items.Insert(i, NewListViewItem)
                .EndUpdate()

            End With

            .Focus()

        End With


    End Sub

    Private Sub MoveUp()

        ' -----------------------------------------------------------------------------------------------
        ' Moves a selected row up (make the current row the one preceding it and the preceding row the current one)
        ' -----------------------------------------------------------------------------------------------

        Select Case tabFilters.SelectedIndex

            Case 0

                ' ----------------------------------------------------------------------------------------------------------- 
                ' Outline Tab
                ' -----------------------------------------------------------------------------------------------------------

                If lvwCaptions.SelectedItems.Count > 0 Then

                    Dim LVW As New C_Listview

                    LVW.MoveItem(lvwCaptions, True)

                    lvwCaptions.Focus()

                Else

                    Beep()
                    lvwCaptions.Focus()
                    Exit Sub

                End If

            Case 1

                ' ----------------------------------------------------------------------------------------------------------- 
                ' Line-By-Line Tab
                ' -----------------------------------------------------------------------------------------------------------

                If lvwLineByLine.SelectedItems.Count > 0 Then

                    Dim LVW As New C_Listview

                    LVW.MoveItem(lvwLineByLine, True)

                    lvwLineByLine.Focus()

                Else

                    Beep()
                    lvwLineByLine.Focus()
                    Exit Sub

                End If

        End Select

    End Sub

    ''' <summary>
    ''' Rebuilds the Line-By-Line list from rf, row by row, in the same six-cell layout that
    ''' AddNewNodeToLineByLine uses. The first row that reports AnError shows its message and ends
    ''' the load, leaving the rows read before it in the list.
    ''' </summary>
    Private Sub OpenLineByLineFilter(ByVal rf As C_Filter_File)

        TurnOnHourglass()

        lvwLineByLine.Items.Clear()

        Dim RowToAdd As New C_Filter_LineByLine_Node

        lvwLineByLine.BeginUpdate()

        ' -----  Load the LineByLine ListView from the file
        For i As Integer = 0 To rf.RowCount - 1

            RowToAdd = rf.LineByLineRow(i)

            Select Case RowToAdd.AnError

                Case False

                Case True       ' -----  Error

                    DisplayError(RowToAdd.ErrorMsg, "Error", False)
                    Exit For

                Case Else

                    Continue For

            End Select

            Dim NewListViewItem As New ListViewItem

            With NewListViewItem

                .SubItems(0).Text = ""
                .SubItems.Add(RowToAdd.StartAt)
                .SubItems.Add(RowToAdd.FindString)
                .SubItems.Add(RowToAdd.GetFrom)
                .SubItems.Add(RowToAdd.GetTo)
                .SubItems.Add(RowToAdd.NodeLevel)

            End With

            lvwLineByLine.Items.Add(NewListViewItem)

        Next

        ' EndUpdate is reached after the loop ends normally or through Exit For, so the list
        ' repaints with whatever rows were added.
        lvwLineByLine.EndUpdate()

        TurnOnArrow()

    End Sub
    ''' <summary>
    ''' Each stored row becomes one caption through AddNodeToOutline, keeping its leading spaces and
    ''' therefore its indent level. The list is cleared first so rows are never merged with an
    ''' earlier filter.
    ''' </summary>
    Private Sub OpenOutlineFilter(ByVal rf As C_Filter_File)

        TurnOnHourglass()

        lvwCaptions.Items.Clear()

        Dim Err As String = ""

        lvwCaptions.BeginUpdate()

        For i As Integer = 0 To rf.RowCount - 1

            AddNodeToOutline(rf.OutlineRow(i))

        Next

        lvwCaptions.EndUpdate()

        TurnOnArrow()

    End Sub

    ''' <summary>
    ''' Both tabs refuse an empty list and require a top-level first row before anything is written.
    ''' On the Outline tab that means a first caption with no leading space; on the Line-By-Line tab
    ''' a first Level cell starting with Parent or OTP.
    ''' </summary>
    Private Sub SaveFilter(ByVal SaveAs As Boolean)

        ' -----------------------------------------------------------------------------------------------------------
        ' Save the current filters (there are two filtertypes)
        ' -----------------------------------------------------------------------------------------------------------

        Select Case tabFilters.SelectedIndex

            Case 0

                ' ----------------------------------------------------------------------------------------------------------- 
                ' Outline Tab
                ' -----------------------------------------------------------------------------------------------------------

                If lvwCaptions.Items.Count <= 0 Then

                    DisplayError("Add nodes to the Outline filter before saving", "Error", False)
                    lvwCaptions.Focus()
                    Exit Sub

                End If

                If lvwCaptions.Items(0).SubItems(0).Text.StartsWith(" ") Then

                    DisplayError("The first node must be a parent node (no indent)", "Error", False)
                    lvwCaptions.Focus()
                    Exit Sub

                End If

                SaveOutlineFilter(SaveAs)
                lvwCaptions.Focus()

            Case 1

                ' ----------------------------------------------------------------------------------------------------------- 
                ' Line-By-Line Tab
                ' -----------------------------------------------------------------------------------------------------------

                If lvwLineByLine.Items.Count <= 0 Then

                    DisplayError("Add lines to the Line-By-Line filter before saving", "Error", False)
                    lvwLineByLine.Focus()
                    Exit Sub

                End If

                ' Cell 5 is the Level column. A first row at level 1st, for example, fails both
                ' tests and the save stops with a message.
                If lvwLineByLine.Items(0).SubItems(5).Text.StartsWith("Parent") = False Then

                    If lvwLineByLine.Items(0).SubItems(5).Text.StartsWith("OTP") = False Then

                        DisplayError("The first node must be a parent node (Level Parent or OTP)", "Error", False)
                        lvwLineByLine.Focus()
                        Exit Sub

                    End If

                End If

                SaveLineByLineFilter(SaveAs)
                lvwLineByLine.Focus()

        End Select

    End Sub

    ''' <summary>
    ''' Writes the Line-By-Line list to a text file: two header lines, then one record per row,
    ''' built by C_Filter_LineByLine_Node.LineByLineRecord from cells 1 to 5.
    ''' </summary>
    Private Sub SaveLineByLineFilter(ByVal SaveAs As Boolean)

        Dim SavePath As String = ""
        Dim TempNode As C_Filter_LineByLine_Node

        ' -----  If no existing path, Save As

        If (mtCurrentLineByLinePath.Length <= 0) OrElse SaveAs Then

            ' Without a stored path, or when SaveAs is True, the user picks a file, starting in
            ' the folder of the current path. A cancelled dialog leaves the path unchanged and
            ' writes nothing.
            With New C_Folders_And_Files

                If .GetNewFile("Line-By-Line Filter.DbF", "Report Extract Filters (*.DbF)|*.DbF", "Extract Line-By-Line Filter", _
                                SavePath, 1, .FolderFromPath(mtCurrentLineByLinePath, "\"), True, True, True) = False Then

                    rtbLine.Focus()
                    Exit Sub

                End If

                ' The new path is recorded before writing, so later plain Saves go to the same
                ' file.
                mtCurrentLineByLinePath = SavePath
                lblFilterPath.Text = SavePath

            End With

        Else

            SavePath = mtCurrentLineByLinePath

        End If

        TurnOnHourglass()

        Dim Writer As StreamWriter

        Try

            ' File.CreateText creates the file or overwrites an existing one, so each save
            ' replaces the whole filter.
            Writer = File.CreateText(SavePath)

        Catch ex As Exception

            DisplayError(ex.Message, "Error", False)
            Exit Sub

        End Try

        ' -----  Write the file header onto the first lines

        Try

            ' The first line marks the file as a filter and the second names its type. These are
            ' the two header lines every saved filter begins with.
            Writer.WriteLine("~~~DOUBLETEXT/FILTER")
            Writer.WriteLine("~~~LINEBYLINE")

        Catch ex As Exception

            DisplayError(ex.Message, "Error", False)
            Writer.Close()
            Exit Sub

        End Try

        ' -----  Write one record for each listview row

        TempNode = New C_Filter_LineByLine_Node

        ' One TempNode is reused for every row. All five of its fields are overwritten on each
        ' pass before its record is read.
        For i As Integer = 0 To lvwLineByLine.Items.Count - 1

            With lvwLineByLine.Items(i)

                TempNode.StartAt = .SubItems(1).Text
                TempNode.FindString = .SubItems(2).Text
                TempNode.GetFrom = .SubItems(3).Text
                TempNode.GetTo = .SubItems(4).Text
                TempNode.NodeLevel = .SubItems(5).Text

            End With

            Try

                Writer.WriteLine(TempNode.LineByLineRecord)

            Catch ex As Exception

                DisplayError(ex.Message, "Error", False)
                Writer.Close()
                Exit Sub

            End Try

        Next

        ' ------------------------------------------
        ' Flush data into the buffer and close file
        ' ------------------------------------------

        Writer.Close()
        Writer.Dispose()

        TurnOnArrow()

    End Sub
    ''' <summary>
    ''' Writes the Outline list the same way as SaveLineByLineFilter: the same path rules, a
    ''' two-line header, then one line per caption.
    ''' </summary>
    Private Sub SaveOutlineFilter(ByVal SaveAs As Boolean)

        Dim SavePath As String = ""

        ' -----  If no existing path, Save As

        If (mtCurrentOutlinePath.Length <= 0) OrElse SaveAs Then

            With New C_Folders_And_Files

                If .GetNewFile("Outline Filter.DbF", "Report Extract Filters (*.DbF)|*.DbF", "Extract Outline Filter", _
                                SavePath, 1, .FolderFromPath(mtCurrentOutlinePath, "\"), True, True, True) = False Then

                    rtbLine.Focus()
                    Exit Sub

                End If

                mtCurrentOutlinePath = SavePath
                lblFilterPath.Text = SavePath

            End With

        Else

            SavePath = mtCurrentOutlinePath

        End If

        TurnOnHourglass()

        Dim Writer As StreamWriter

        Try

            Writer = File.CreateText(SavePath)

        Catch ex As Exception

            DisplayError(ex.Message, "Error", False)
            Exit Sub

        End Try

        ' -----  Write the file header onto the first lines

        Try

            Writer.WriteLine("~~~DOUBLETEXT/FILTER")
            Writer.WriteLine("~~~OUTLINE")

        Catch ex As Exception

            DisplayError(ex.Message, "Error", False)
            Writer.Close()
            Exit Sub

        End Try

        ' -----  Save the listview contents

        For i As Integer = 0 To lvwCaptions.Items.Count - 1

            With lvwCaptions.Items(i)

                Try

                    ' Captions are written with their leading spaces, so the indentation comes
                    ' back when the filter is reopened.
                    Writer.WriteLine(.SubItems(0).Text)

                Catch ex As Exception

                    DisplayError(ex.Message, "Error", False)
                    Writer.Close()
                    Exit Sub

                End Try

            End With

        Next

        ' ------------------------------------------
        ' Flush data into the buffer and close file
        ' ------------------------------------------

        Writer.Close()
        Writer.Dispose()

        TurnOnArrow()

    End Sub

    ''' <summary>
    ''' Enters add mode, but only when rtbLine holds non-blank text. It disables the report, the
    ''' open, find and list-editing buttons, hides the lists and shows the panel; EndAddLineByLine
    ''' undoes each of these.
    ''' </summary>
    Private Sub StartAddLineByLine()

        ' ----------------------------------------------------------------------
        ' Prepare controls for add
        ' ----------------------------------------------------------------------

        ' -----  Check if anything on the current line
        If rtbLine.Text.Trim.Length <= 0 Then

            Beep()
            rtbLine.Focus()
            Exit Sub

        End If

        rtbText.Enabled = False
        tspOpen_Report.Enabled = False
        tspOpen_Filter.Enabled = False
        tspFindButton.Enabled = False
        tspFilter_Add.Enabled = False
        tspFilter_Save_Save.Enabled = False
        tspFilter_Save_SaveAs.Enabled = False
        tspFilter_Delete.Enabled = False
        tspFilter_Up.Enabled = False
        tspFilter_Down.Enabled = False
        tabFilters.Visible = False

        pnlAddLineByLine.Visible = True

        ' ---------------------------------------------------------------------
        ' Set the line upper limits
        ' ---------------------------------------------------------------------

        Dim LineLength As New Decimal(rtbLine.TextLength)

        ' The position boxes are capped at the sample line's length. For a 40-character line, no
        ' start, From or To position above 40 can be entered.
        nudStartAtPosition.Maximum = LineLength
        nudGetFromPosition.Maximum = LineLength
        nudGetToPosition.Maximum = LineLength

        ' ----------------------------------------------------------------------
        ' ContextMenu allows right click activated menu
        ' ----------------------------------------------------------------------

        rtbLine.ContextMenuStrip = cmnuLine

        ' With cmnuLine attached, right-clicking a selection in rtbLine can fill the panel's Find,
        ' position and string inputs.
        rtbLine.Focus()

    End Sub

#End Region

End Class
