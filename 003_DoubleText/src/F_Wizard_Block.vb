' Shows a dialog where the user picks or types the displayed name and group of a block marker. The
' list offers existing block markers found in the text of an edit form, and optionally those held
' by every library file in a folder. The caller sets EditForm, LibraryFolder, MarkerName and Type
' before showing the form, and Load restores the saved window geometry and fills the list. OK,
' Enter, or a close where the user keeps changes runs EditOK and then BuildMarker, which leaves
' the marker string in M_Common.gtNewMarker. FormClosing saves the window geometry to the INI on
' every close and returns DialogResult OK only when a marker was accepted.
#Region "ProgramHeader"
Option Explicit On
Imports dradeto
Imports tgs_listview
#End Region
''' <summary>
''' Reusing and creating block markers
''' </summary>
''' <remarks></remarks>
Public Class F_Wizard_Block

#Region "Declarations"

    ''' <summary>
    ''' Stays True until the first Activated event, which then clears mbDataChanged so that
    ''' TextChanged events raised while the form was being set up don't count as user edits.
    ''' </summary>
    Private mbLoadingForm As Boolean = True
    ''' <summary>
    ''' Dirty flag set by either text box's TextChanged and cleared by BuildMarker; FormClosing
    ''' passes it to KeepChangedData.
    ''' </summary>
    Private mbDataChanged As Boolean = False
    ''' <summary>
    ''' Set only when a marker has been built and accepted; FormClosing turns it into the
    ''' DialogResult.
    ''' </summary>
    Private mbOKClicked As Boolean = False
    Private meBlockType As M_Enums.BlockType = BlockType.BlockSingle
    ''' <summary>
    ''' Replaced through the EditForm setter, so the form passed in must convert to
    ''' F_Edit_LibraryFile; PopulateListview reads the lines of its rtbText.
    ''' </summary>
    Private moEditForm As New F_Edit_LibraryFile
    Private mtKey As String = ""
    Private mtLibraryFolder As String = ""

#End Region
#Region "FormEvents"
    'Called on a startup.
    'Called on Activate (toggle between forms).
    Private Sub F_BlockWizard_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles MyBase.Activated
        If mbLoadingForm Then
            mbDataChanged = False
            mbLoadingForm = False
        End If

    End Sub
    Private Sub F_BlockWizard_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) _
    Handles MyBase.FormClosing

        ' Result 0 validates and builds the marker, and cancels the close if EditOK fails so the
        ' user can correct the entry; 1 lets the close go ahead without building; 2 cancels the
        ' close.
        Select Case M_Common.KeepChangedData(Me, mbDataChanged, Nothing)
            Case 0
                If Not EditOK() Then
                    e.Cancel = True
                    Exit Sub
                Else
                    BuildMarker()
                    mbOKClicked = True
                End If
            Case 1
            Case 2
                e.Cancel = True
                Exit Sub
        End Select
        'The current screen location is saved to the _INI as the "last location for use/reuse of this form. 
        'Note save Normal state details only. Minimize/maximize not saved
        '_INI values are not written until Close().
        If Me.WindowState <> FormWindowState.Minimized Then
            ' A minimized state is never saved, so the form reopens normal or maximized.
            M_Common.AppINIValues.BlockWizardState = Me.WindowState
        End If
        ' Bounds are saved only in the Normal state, so a maximized close doesn't overwrite the
        ' normal size and position.
        If Me.WindowState = FormWindowState.Normal Then
            M_Common.AppINIValues.BlockWizardTop = Me.Top
            M_Common.AppINIValues.BlockWizardLeft = Me.Left
            M_Common.AppINIValues.BlockWizardWidth = Me.Width
            M_Common.AppINIValues.BlockWizardHeight = Me.Height
        End If
        M_Common.AppINIValues.WriteINI()
        ' Set last because every close path (OK, Enter, Escape, Cancel, close box) passes through
        ' here.
        Select Case mbOKClicked
            Case True
                DialogResult = Windows.Forms.DialogResult.OK
            Case Else
                DialogResult = Windows.Forms.DialogResult.Cancel
        End Select
    End Sub
    Private Sub F_BlockWizard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Bounds are applied before WindowState so that a restored maximized window keeps them as
        ' its normal bounds.
        Me.Top = M_Common.AppINIValues.BlockWizardTop
        Me.Left = M_Common.AppINIValues.BlockWizardLeft
        Me.Width = M_Common.AppINIValues.BlockWizardWidth
        Me.Height = M_Common.AppINIValues.BlockWizardHeight
        Me.WindowState = M_Common.AppINIValues.BlockWizardState
        PopulateListview()
    End Sub
    Private Sub F_BlockWizard_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F1
                M_Common.DisplayHelp("embeddingblocks")
            ' Enter works like the OK button: it validates, builds the marker and closes with OK.
            Case Keys.Enter
                If EditOK() Then
                    BuildMarker()
                    OKButton()
                End If
            Case Keys.Escape
                Me.Close()
        End Select
       
    End Sub
#End Region
#Region "FormObjects"
    'Click on the OK button in the toolstrip.
    Private Sub tspOKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles tspOKButton.Click
        If EditOK() Then 'Check name for validity.
            'If all's well, build the new marker.
            BuildMarker()
            OKButton()
        End If
    End Sub
    Private Sub tspCancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspCancelButton.Click
        Me.Close()

    End Sub
    Private Sub lvwExistingMarkers_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwExistingMarkers.DoubleClick
        'Double clicking a row transfers the existing block name/group to the replacement block name/group.
        'Should you wish to replace the block name and group with a block name from a different group, use double-click and then edit.
        Try
            ' With no row selected, SelectedItems(0) throws and the empty Catch ignores the
            ' double-click; column 1 holds the name and column 2 the group.
            With lvwExistingMarkers.SelectedItems(0)
                txtDisplayedName.Text = .SubItems(1).Text
                txtGroup.Text = .SubItems(2).Text
            End With
        Catch ex As Exception
        End Try
    End Sub
    Private Sub lvwExistingMarkers_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwExistingMarkers.Resize
        Dim loListView As New C_Listview

        With loListView
            ' Column 1 holds the displayed name (see PopulateListview).
            .ResizeColumn(lvwExistingMarkers, 1)
        End With
    End Sub
    Private Sub rdoAllLibraryFiles_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoAllLibraryFiles.CheckedChanged
        PopulateListview()
        lvwExistingMarkers.Focus()
    End Sub
    Private Sub rdoEditText_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoEditText.CheckedChanged
        PopulateListview()
        lvwExistingMarkers.Focus()
    End Sub
    Private Sub txtGroup_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGroup.TextChanged
        mbDataChanged = True
    End Sub
    Private Sub txtDisplayedName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDisplayedName.TextChanged
        mbDataChanged = True
    End Sub
#End Region
#Region "Properties"
    ''' <summary>
    ''' The caller must set this before Load, because PopulateListview reads the edit form's text.
    ''' </summary>
    WriteOnly Property EditForm() As Form
        Set(ByVal teSet As Form)
            moEditForm = teSet
        End Set
    End Property
    WriteOnly Property Key() As String
        Set(ByVal teSet As String)
            mtKey = teSet
        End Set
    End Property
    WriteOnly Property LibraryFolder() As String
        Set(ByVal teSet As String)
            mtLibraryFolder = teSet
        End Set
    End Property
    WriteOnly Property MarkerName() As String
        Set(ByVal teSet As String)
            lblMarker.Text = teSet
        End Set
    End Property
    ''' <summary>
    ''' Copied into the marker by BuildMarker.
    ''' </summary>
    WriteOnly Property [Type]() As M_Enums.BlockType
        Set(ByVal teSet As BlockType)
            meBlockType = teSet
        End Set
    End Property
#End Region
#Region "WorkerSubs"
    ''' <summary>
    ''' C_Marker_Block composes the marker string from name, group and type, and the result is left
    ''' in the global gtNewMarker for the caller to read after an OK result. Clearing mbDataChanged
    ''' keeps the close that follows from treating the entry as unsaved.
    ''' </summary>
    Private Sub BuildMarker()
        Dim loMarker As New C_Marker_Block

        With loMarker
            .DisplayedName = txtDisplayedName.Text
            .Group = txtGroup.Text
            .Type = Me.meBlockType
            M_Common.gtNewMarker = .Marker
        End With
        mbDataChanged = False
    End Sub
    ''' <summary>
    ''' Verify that edit controls contain valid data.
    ''' </summary>
    ''' <returns>True if OK, False if not</returns>
    ''' <remarks>When invalid data is detected, a message is thrown, the control gets 
    ''' focus, and we return False.</remarks>
    Private Function EditOK() As Boolean
        EditOK = False

        ' The trimmed value is written back, so a name of only spaces fails the empty check and
        ' the marker never carries outer spaces.
        txtDisplayedName.Text = txtDisplayedName.Text.Trim
        If txtDisplayedName.TextLength <= 0 Then
            M_Common.DisplayError("A Displayed Name is required", "Error", False)
            txtDisplayedName.Focus()
            Exit Function
        End If
        If M_Common.InvalidMarkerCharacter(txtDisplayedName.Text, False, "_") Then
            M_Common.MayNotContainMessage("Displayed Name")
            txtDisplayedName.Focus()
            Exit Function
        End If

        txtGroup.Text = txtGroup.Text.Trim
        ' Group is optional; an empty group skips the character check.
        If txtGroup.Text.Length > 0 Then
            If M_Common.InvalidMarkerCharacter(txtGroup.Text, False, "_") Then
                M_Common.MayNotContainMessage("Group")
                txtGroup.Focus()
                Exit Function
            End If
        End If
        Return True
    End Function
    Private Sub OKButton()
        ' Set before Close so FormClosing returns DialogResult OK; BuildMarker has already cleared
        ' mbDataChanged by this point.
        mbOKClicked = True
        Me.Close()
    End Sub
    ''' <summary>
    ''' Fills the list in groups: key "0" holds block markers found in the edit form's text, and
    ''' when rdoAllLibraryFiles is checked, keys "1" to "n" hold the blocks of each library file.
    ''' </summary>
    Private Sub PopulateListview()
        Const TRUE_VALUE As Boolean = True
        Dim liCount As Integer
        Dim loListViewItem As ListViewItem
        Dim loFindMarker As New BLL_FindMarker
        Dim ltList As String
        Dim ltGroup As String
        Dim loMarker As New C_Marker
        Dim loLibraryFiles As C_Library_Files
        Dim loLibraryFile As C_Library_File
        Dim liCount2 As Integer

        ' Each exit pairs the hourglass with TurnOnArrow and BeginUpdate with EndUpdate.
        M_Common.TurnOnHourglass()
        lvwExistingMarkers.Items.Clear()

        '"Edit Text" Group 
        '---------------------
        ltList = "0"
        ltGroup = ""
        Me.lvwExistingMarkers.BeginUpdate()
        Me.lvwExistingMarkers.Groups.Add(ltList, "Edit Text")
        ' Each line of the edit form's text is scanned separately.
        For liCount = 0 To moEditForm.rtbText.Lines.Length - 1
            loFindMarker.LibraryFileRow = moEditForm.rtbText.Lines(liCount)
            loFindMarker.FindMarker()
            loMarker = loFindMarker.Marker
            ' After each marker, the search restarts on TrailingText, so a line holding two
            ' markers goes round this loop twice and the loop ends when no further marker is
            ' found.
            Do While loFindMarker.MarkerFound()
                ' Only markers with key "BB/" or "RB/" are listed.
                If loMarker.Key = "BB/" OrElse _
                loMarker.Key = "RB/" Then
                    loListViewItem = New ListViewItem
                    With loListViewItem
                        .SubItems(0).Text = loMarker.KeyName
                        .SubItems.Add(loMarker.mtMarkerFields(0))
                        ' A marker with only one field throws here, and " " is added instead so
                        ' every row keeps three columns.
                        Try
                            .SubItems.Add(loMarker.mtMarkerFields(1))
                        Catch ex As Exception
                            .SubItems.Add(" ")
                        End Try
                        .Group = Me.lvwExistingMarkers.Groups(ltList)
                    End With
                    Me.lvwExistingMarkers.Items.Add(loListViewItem)
                    loListViewItem = Nothing
                End If
                loFindMarker.LibraryFileRow = loFindMarker.TrailingText
                loFindMarker.FindMarker()
                loMarker = loFindMarker.Marker
            Loop
        Next liCount
        loFindMarker = Nothing

        'Limit to "All library files"?
        '---------------------------------
        If Not rdoAllLibraryFiles.Checked Then
            ' This early exit must still end the update and restore the cursor.
            Me.lvwExistingMarkers.EndUpdate()
            M_Common.TurnOnArrow()
            Exit Sub
        End If
        loLibraryFiles = New C_Library_Files(Me.mtLibraryFolder, False)
        'Create a group for each Library; add the display name and database name.
        For liCount = 0 To loLibraryFiles.Count - 1
            ' Keys are offset by one because "0" is taken by the Edit Text group, so the third
            ' library file (index 2) gets key "3".
            ltList = (liCount + 1).ToString
            loLibraryFile = New C_Library_File(loLibraryFiles.FilePath(liCount), TRUE_VALUE, False)
            ' The group header shows the file's title or its bare file name, depending on the INI
            ' setting.
            Select Case M_Common.AppINIValues.ShowFilenamesOnNavPanel
                Case False
                    Me.lvwExistingMarkers.Groups.Add(ltList, loLibraryFile.Title)
                Case True
                    Me.lvwExistingMarkers.Groups.Add(ltList, loLibraryFiles.FileNameLessExtension(liCount))
            End Select
            For liCount2 = 0 To loLibraryFile.BlockCount - 1
                'Create a list item for each block in that Library.
                loListViewItem = New ListViewItem
                With loListViewItem
                    ' loMarker is reused only to turn the stored block key into the KeyName shown
                    ' in column 0.
                    loMarker.Key = loLibraryFile.BlockKey(liCount2)
                    .SubItems(0).Text = loMarker.KeyName
                    .SubItems.Add(loLibraryFile.BlockName(liCount2))
                    .SubItems.Add(loLibraryFile.BlockGroup(liCount2))
                    loListViewItem.Group = lvwExistingMarkers.Groups(ltList)
                End With
                Me.lvwExistingMarkers.Items.Add(loListViewItem)
                loListViewItem = Nothing
            Next
        Next

        Me.lvwExistingMarkers.EndUpdate()
        M_Common.TurnOnArrow()
    End Sub
#End Region

End Class
