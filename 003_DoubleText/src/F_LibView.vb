Imports dradeto

Public Class F_LibView
    ''' <summary>
    ''' Holds the TopMost value saved by the last TurnOffTopMost call. The pairs must not nest,
    ''' because a second TurnOffTopMost would overwrite the saved value with False.
    ''' </summary>
    Private mbCurrentTopMost As Boolean = False
    ''' <summary>
    ''' Stays True until the first activation, so Resize and the radio button handler do nothing
    ''' while the form is still being built.
    ''' </summary>
    Private mbLoadingForm As Boolean = True
    Private meMode As FormMode = FormMode.Repeat
    Private moListboxExtension As New C_Listbox_Extension
    Private moLibFiles As C_Library_Files
    Private moLibraryFile As C_Library_File = Nothing
    ''' <summary>
    ''' Holds full folder paths parallel to cmbPaths.Items, so index i in the combo is path i here.
    ''' Every read by cmbPaths.SelectedIndex requires a selected path, since -1 is out of range.
    ''' </summary>
    Private mtFullPaths() As String = {}

    ''' <summary>
    ''' These values double as indexes into imlArrows (0 is the left arrows, 1 the right arrows), so
    ''' renumbering them changes the toolbar image.
    ''' </summary>
    Private Enum FormMode As Integer
        Repeat = 0
        Customize = 1
    End Enum

    Public Sub New()

        InitializeComponent()

        AddHandler Me.Load, AddressOf F_LivView_Load

    End Sub

    ''' <summary>
    ''' Restores the window and the Title/Filename choice from the settings that FormClosing and
    ''' Resize keep, binds the list box to the file list and fills it.
    ''' </summary>
    Private Sub F_LivView_Load(ByVal sender As Object, ByVal e As System.EventArgs)

        Me.Top = AppINIValues.LibViewTop
        Me.Left = AppINIValues.LibViewLeft
        Me.Width = AppINIValues.LibViewWidth
        Me.Height = AppINIValues.LibViewHeight
        Me.WindowState = AppINIValues.LibViewState

        rdoFilenames.Checked = AppINIValues.LibViewShowFilenames
        rdoTitles.Checked = Not AppINIValues.LibViewShowFilenames

        moListboxExtension.Bind(lstLibraryFiles)
        PopulateListbox()

    End Sub

    Private Sub F_LibView_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        mbLoadingForm = False
    End Sub

    Private Sub F_LivView_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Checks the stored state rather than the current one, so a maximized size never
        ' overwrites the normal size used on restore.
        If AppINIValues.LibViewState <> FormWindowState.Maximized Then
            ' don't save the width and height if someone is trying to restore it
            AppINIValues.LibViewWidth = Me.Width
            AppINIValues.LibViewHeight = Me.Height
        End If

        If Me.Visible Then
            ' Only save the form position if you CAN see the form
            '   If you are using the system tray this should not be overwritten
            '   with a non-visible form
            AppINIValues.LibViewTop = Me.Top
            AppINIValues.LibViewLeft = Me.Left
        End If

        AppINIValues.LibViewShowFilenames = rdoFilenames.Checked
        AppINIValues.LastLibraryPath = mtFullPaths(cmbPaths.SelectedIndex)

        ' save the settings
        AppINIValues.WriteINI()

        F_MDIMain.ReturnFromLibView(mtFullPaths(cmbPaths.SelectedIndex))

    End Sub

    Private Sub F_LivView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.Control AndAlso Not e.Shift Then
            Select Case e.KeyCode
                Case Keys.M                             ' Ctrl+M    (Switch modes)
                    e.Handled = True
                    SwitchMode()

                Case Keys.W                             ' Ctrl+W    (Show overview)
                    e.Handled = True
                    F_MDIMain.ShowOverview(mtFullPaths(cmbPaths.SelectedIndex))

                ' This only hides the form. Unlike Esc it neither sets enuLibViewExit nor closes.
                Case Keys.F3                            ' Ctrl+F3   (Close This window)
                    e.Handled = True
                    HideMe()

                Case Keys.F5                            ' Ctrl+F5   (Refresh!)
                    e.Handled = True
                    tspRefreshButton.PerformClick()

            End Select

        ElseIf e.Control AndAlso e.Shift Then
            Select Case e.KeyCode
                Case Keys.R
                    If meMode = FormMode.Repeat Then
                        If lstLibraryFiles.SelectedIndex > -1 Then
                            e.Handled = True
                            RepeatFile()
                        End If
                    End If

            End Select

        Else
            Select Case e.KeyCode
                Case Keys.Escape                        '   Esc     (Close This window)
                    e.Handled = True
                    tspCloseButton.PerformClick()

                Case Keys.F1                            '   F1      (Help)
                    e.Handled = True
                    DisplayHelp("libview")

                Case Keys.F3                            '   F3      (Clear clipboard)
                    e.Handled = True
                    ClearClipboard()

                Case Keys.F4                            '   F4      (View clipboard)
                    e.Handled = True
                    ' TopMost is dropped around the calls that show something, so their windows
                    ' are not covered by this form.
                    TurnOffTopMost()
                    DisplayClipboard()
                    ResetTopMost()

                Case Keys.F5                            '   F5      (Copy clipboard to quicboard)
                    e.Handled = True
                    CopyClipboardToQuicBoard()

                Case Keys.F6                            '   F6      (Copy quicboard to clipboard)
                    e.Handled = True
                    TurnOffTopMost()
                    CopyQuicBoardToClipboard()
                    ResetTopMost()

                Case Keys.F7                            '   F7      (Clear quicboard)
                    e.Handled = True
                    ClearQuicBoard()

                Case Keys.F8                            '   F8      (View quicboard)
                    e.Handled = True
                    TurnOffTopMost()
                    DisplayQuicBoard()
                    ResetTopMost()

                Case Keys.F12                           '   F12     (Browse for path)
                    e.Handled = True
                    tspBrowseButton.PerformClick()

                ' When not in customize mode the key is left unhandled and passes on to the
                ' focused control.
                Case Keys.Delete                        '   DEL     (Delete the selected filename)
                    If meMode = FormMode.Customize Then
                        If lstLibraryFiles.SelectedIndex > -1 Then
                            e.Handled = True
                            btnRemove.PerformClick()
                        End If
                    End If

            End Select
        End If

    End Sub

    Private Sub F_LibView_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

        If mbLoadingForm Then Exit Sub

        ' Minimizing hides the form instead, and no state is saved, so Minimized is never stored
        ' as the starting state.
        If Me.WindowState = FormWindowState.Minimized Then
            ' You have clicked on the 'Minimize' button, so
            ' Minimize to the system tray
            HideMe()
        Else
            ' Use this opportunity to record the form state
            ' for the next time the program reloads
            AppINIValues.LibViewState = Me.WindowState
            ' This writes the INI file on every non-minimized resize event.
            AppINIValues.WriteINI()
        End If

    End Sub

    Private Sub F_LibView_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        ' I wish to set this via the form properties but can't
        ' do this until run time because of the animation effect
        ' when the form is loading.  IOW, it needs to shown before
        ' applying the 'topmost' property.
        Me.ShowInTaskbar = Not AppINIValues.LibViewAlwaysOnTop
        ' An always-on-top window is kept out of the taskbar.
        Me.TopMost = AppINIValues.LibViewAlwaysOnTop

    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click

        Dim tht_HashTable As New Hashtable
        Dim tio_DirectoryInfo As System.IO.DirectoryInfo
        Dim tti_Arr() As System.IO.FileInfo
        Dim tfi_FileInfo As System.IO.FileInfo

        tio_DirectoryInfo = New System.IO.DirectoryInfo(mtFullPaths(cmbPaths.SelectedIndex))
        tti_Arr = tio_DirectoryInfo.GetFiles

        For Each tfi_FileInfo In tti_Arr
            If tfi_FileInfo.Name.EndsWith(".DbC") Then
                ' The key is the name without its extension, for example Verbs.DbC becomes Verbs.
                ' EndsWith is case-sensitive here, so a file ending in .dbc is not offered.
                tht_HashTable.Add(tfi_FileInfo.Name.Substring(0, tfi_FileInfo.Name.Length - ".DbC".Length), tfi_FileInfo.FullName)
            End If
        Next

        tio_DirectoryInfo = Nothing
        tti_Arr = Nothing

        ' Remove the filename from the file listing hashtable.
        ' All we are left with are unlisted filenames.

        Dim Counter As Integer
        Dim Item As String
        Item = ""
        ' The list box may show titles, so the listed names come from moLibFiles.
        For Counter = 0 To moLibFiles.Count - 1
            Item = moLibFiles.FileNameLessExtension(Counter)
            If tht_HashTable.Contains(Item) Then
                tht_HashTable.Remove(Item)
            End If
        Next

        If tht_HashTable.Count <= 0 Then

            ' There are no files to add.

            Dim temp As String = "There are no unlisted files in this library"
            DisplayOops(temp, False, "List Library Files")

        Else

            ' Call the form to add the files.

            TurnOffTopMost()

            Dim tfa_frmAdd As New F_LibView_Add
            tfa_frmAdd.FilesTable = tht_HashTable
            tht_HashTable = Nothing

            If tfa_frmAdd.ShowDialog = Windows.Forms.DialogResult.OK Then

                ' Add the files!

                tht_HashTable = tfa_frmAdd.FilesTable
                tfa_frmAdd = Nothing

                For Each tde_DictionaryEntry As DictionaryEntry In tht_HashTable
                    ' The collection gets the name with .DbC put back. Hashtable order is
                    ' unspecified, so newly added files appear in no set order.
                    moLibFiles.Add(tde_DictionaryEntry.Key & ".DbC")
                Next

            End If

            ' Saved even when the dialog is cancelled; the list box then shows the saved list,
            ' with titles or file names.
            moLibFiles.Save()
            PopulateListbox()
            ResetTopMost()

            lstLibraryFiles.Focus()  ' Set focus to the listbox!

        End If

    End Sub

    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click

        With lstLibraryFiles
            If .SelectedIndex > -1 Then                     ' Am I looking at anything?
                Dim Folder As New tgs_folders_and_files.C_Folders_And_Files
                Dim Filename As String = Folder.FilenameFromPath(moListboxExtension.Tag(.SelectedIndex), False)
                moLibFiles.Remove(Folder.FilenameSansExtension(Filename))
                moLibFiles.Save()
                moListboxExtension.RemoveAt(.SelectedIndex)
                ' Selection returns to the first entry rather than to the neighbour of the removed
                ' one.
                If .Items.Count > 0 Then .SelectedIndex = 0
            End If
        End With

        lstLibraryFiles.Focus()

    End Sub

    Private Sub btnUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUp.Click

        With lstLibraryFiles
            If .SelectedIndex > -1 Then
                ' moLibFiles and the listbox are moved by the same index so the two lists stay
                ' aligned. Remove, Up and Down all rely on position i meaning the same file in
                ' both.
                moLibFiles.MoveUp(.SelectedIndex)
                .SelectedIndex = moListboxExtension.MoveUp(.SelectedIndex, 1)
            End If
        End With

        moLibFiles.Save()
        lstLibraryFiles.Focus()

    End Sub

    Private Sub btnDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDown.Click

        With lstLibraryFiles
            If .SelectedIndex > -1 Then
                moLibFiles.MoveDown(.SelectedIndex)
                .SelectedIndex = moListboxExtension.MoveDown(.SelectedIndex, 1)
            End If
        End With

        moLibFiles.Save()
        lstLibraryFiles.Focus()

    End Sub

    Private Sub btnSort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSort.Click

        ' moLibFiles is sorted by file name and the list box reloaded from it, so later Up, Down
        ' and Remove calls find the same file at every index in both.
        moLibFiles.Sort()
        moLibFiles.Save()
        PopulateListbox()

    End Sub

    Private Sub tspArrowButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspArrowButton.Click

        SwitchMode()

    End Sub

    Private Sub tspBrowseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspBrowseButton.Click

        TurnOnHourglass()

        TurnOffTopMost()

        Dim Folder As New tgs_folders_and_files.C_Folders_And_Files
        Dim Path As String = ""

        If Folder.BrowseForFolder(mtFullPaths(cmbPaths.SelectedIndex), _
                                  "Double Text Library", Path, False, False) Then

            ' AddLibraryPath only raises SelectedIndexChanged when the index actually changes, so
            ' re-picking the folder already shown would not reload the list without the explicit
            ' PopulateListbox call.
            AddLibraryPath(Path)
            PopulateListbox()
            tspFloatOverviewButton.Enabled = HaveOverviewFile()

        End If

        ResetTopMost()

    End Sub

    Private Sub tspClipboardButton_Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspClipboardButton_Clear.Click

        TurnOffTopMost()
        ClearClipboard()
        ResetTopMost()

    End Sub

    Private Sub tspClipboardButton_View_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspClipboardButton_View.Click

        TurnOffTopMost()
        DisplayClipboard()
        ResetTopMost()

    End Sub

    Private Sub tspCloseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspCloseButton.Click

        ' Hiding before Close means FormClosing sees the form as invisible and leaves the saved
        ' top and left unchanged. Exit skips the hide, so that path does save the position.
        HideMe()

        ' Set before Close so the exit kind is already in place when FormClosing hands control
        ' back to the main form.
        enuLibViewExit = M_Enums.LibViewExit.Normal

        Me.Close()

    End Sub

    Private Sub tspExitButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspExitButton.Click

        enuLibViewExit = M_Enums.LibViewExit.FullExit

        Me.Close()

    End Sub

    Private Sub tspFloatOverviewButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspFloatOverviewButton.Click

        F_MDIMain.ShowOverview(mtFullPaths(cmbPaths.SelectedIndex))

    End Sub

    Private Sub tspQuicBoard_Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspQuicBoard_Clear.Click

        ClearQuicBoard()

    End Sub

    Private Sub tspQuicBoard_CopyToClipboard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspQuicBoard_CopyToClipboard.Click

        TurnOffTopMost()
        CopyQuicBoardToClipboard()
        ResetTopMost()

    End Sub

    Private Sub tspQuicBoard_Display_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspQuicBoard_Display.Click

        TurnOffTopMost()
        DisplayQuicBoard()
        ResetTopMost()

    End Sub

    Private Sub tspQuicBoard_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles tspQuicBoard.DropDownOpening

        ' Paste stays enabled because it fills an empty board, while the other items need content.
        With quicBoard
            If .Count = 0 Then
                tspQuicBoard_CopyToClipboard.Enabled = False
                tspQuicBoard_Clear.Enabled = False
                tspQuicBoard_Display.Enabled = False
            Else
                tspQuicBoard_CopyToClipboard.Enabled = True
                tspQuicBoard_Clear.Enabled = True
                tspQuicBoard_Display.Enabled = True
            End If
        End With

    End Sub

    Private Sub tspQuicBoard_PasteFromClipboard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspQuicBoard_PasteFromClipboard.Click

        CopyClipboardToQuicBoard()

    End Sub

    Private Sub tspRefreshButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspRefreshButton.Click

        PopulateListbox(True)

    End Sub

    Private Sub cmbPaths_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPaths.SelectedIndexChanged

        PopulateListbox()

    End Sub

    Private Sub lstLibraryFiles_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstLibraryFiles.Click
        ' Click!  You're it !!

        If meMode = FormMode.Repeat Then
            RepeatFile()
        End If

    End Sub

    Private Sub lstLibraryFiles_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lstLibraryFiles.KeyDown

        ' Enter repeats in either mode, whereas a click and Ctrl+Shift+R only repeat in Repeat
        ' mode.
        If e.KeyCode = Keys.Enter Then
            If lstLibraryFiles.SelectedItems.Count > 0 Then
                RepeatFile()
            End If
        End If

    End Sub

    Private Sub rdoFilenames_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoFilenames.CheckedChanged

        ' Only rdoFilenames has a handler, because checking Title always unchecks Filename and so
        ' raises this event exactly once per switch.
        If Not mbLoadingForm Then PopulateListbox()

    End Sub

    Friend Sub ShowMe()

        ' Moving from the Form Designer to the INI file for the height
        ' and width because the height was being recorded as zero.
        ' Currently don't know why.  Results when running under .NET 2.0

        Me.Show()
        Me.WindowState = AppINIValues.LibViewState
        Me.Width = AppINIValues.LibViewWidth
        Me.Height = AppINIValues.LibViewHeight

    End Sub

    ''' <summary>
    ''' Get requires a selected path. Set either selects an existing entry or adds a new one.
    ''' </summary>
    Public Property LibraryPath() As String
        Get
            Return mtFullPaths(cmbPaths.SelectedIndex)
        End Get
        Set(ByVal Path As String)
            AddLibraryPath(Path)
        End Set
    End Property

    Private Sub AddLibraryPath(ByVal NewPath As String)

        Dim Folder As New tgs_folders_and_files.C_Folders_And_Files
        Dim PathExists As Boolean = False
        Dim Counter As Integer

        ' Get the path into the array.
        ' If the array is empty, then populate the first item
        ' otherwise populate the last item which will automatically
        ' be selected, thereby firing the selection changing event
        ' of the combo box and populating the listbox.

        Select Case mtFullPaths.GetUpperBound(0)
            Case Is <= -1
                cmbPaths.Items.Add(Folder.FilenameFromPath(NewPath, False))

            Case Else
                For Counter = 0 To mtFullPaths.GetUpperBound(0)
                    If mtFullPaths(Counter) = NewPath Then
                        cmbPaths.SelectedIndex = Counter
                        PathExists = True
                        Exit For
                    End If
                Next

                If PathExists = False Then cmbPaths.Items.Add(Folder.FilenameFromPath(NewPath, False))
        End Select

        If PathExists = False Then
            Dim Arrays As New tgs_arrays.C_Arrays
            Arrays.AddStringToArray(mtFullPaths, NewPath)
            ' The array must grow before this line, because selecting the new entry raises
            ' SelectedIndexChanged, which calls PopulateListbox and reads mtFullPaths at that same
            ' index.
            cmbPaths.SelectedIndex = cmbPaths.Items.Count - 1
        End If

    End Sub

    Private Function HaveOverviewFile() As Boolean
        ' Return True if this library has an overview

        Dim f As Boolean = False
        Dim Dir As System.IO.DirectoryInfo
        Dim Files() As System.IO.FileInfo

        Try
            ' A missing selection or a bad path throws here and is reported as no overview.
            Dir = New System.IO.DirectoryInfo(mtFullPaths(cmbPaths.SelectedIndex))
        Catch ex As Exception
            Return f
        End Try

        ' Builds the pattern *.DbO.
        Files = Dir.GetFiles(Join(New String() {"*", ".DbO"}, ""))

        If Files.GetUpperBound(0) > -1 Then
            ' I have an overview file

            Return True

        End If

        Return f

    End Function

    Private Sub HideMe()
        ' Hide this form

        Me.Hide()

    End Sub

    ''' <summary>
    ''' With RefreshOnly the existing moLibFiles is reloaded, which requires an earlier full
    ''' populate. Either way each entry's tag is the full file path, so the display mode never
    ''' affects which file is repeated or removed.
    ''' </summary>
    Private Sub PopulateListbox(Optional ByVal RefreshOnly As Boolean = False)

        TurnOnHourglass()

        Dim Counter As Integer

        If RefreshOnly = False Then
            moLibFiles = New C_Library_Files(mtFullPaths(cmbPaths.SelectedIndex), _
                                         True)

        Else
            moLibFiles.Refresh()

        End If

        With lstLibraryFiles
            .BeginUpdate()

            moListboxExtension.Clear()

            Select Case rdoFilenames.Checked
                Case False
                    For Counter = 0 To moLibFiles.Count - 1
                        moLibraryFile = New C_Library_File(moLibFiles.FilePath(Counter), _
                                                                       False, False)  ' Some cost cutting
                        moListboxExtension.Add(moLibraryFile.Title, moLibFiles.FilePath(Counter))
                    Next

                    moLibraryFile = Nothing

                Case True
                    For Counter = 0 To moLibFiles.Count - 1
                        moListboxExtension.Add(moLibFiles.FileNameLessExtension(Counter), moLibFiles.FilePath(Counter))
                    Next

            End Select

            If lstLibraryFiles.Items.Count > 0 Then lstLibraryFiles.SelectedIndex = 0

            .EndUpdate()

            .Focus()

        End With

        TurnOnArrow()

    End Sub

    ''' <summary>
    ''' Requires a selected entry. The file is opened once only to read PPCLFile, and that value
    ''' decides how it is reopened for repeating.
    ''' </summary>
    Private Sub RepeatFile()

        Dim GLF As C_Library_File
        Dim Path As String = moListboxExtension.Tag(lstLibraryFiles.SelectedIndex)
        Dim LFF As New C_Library_File(Path, False, False)
        Dim PPCL As Boolean = LFF.PPCLFile
        LFF = Nothing
        GLF = New C_Library_File

        Select Case PPCL
            Case False
                GLF = New C_Library_File(Path, True, True)
            Case True
                GLF = New C_Library_File(Path, True, False)

        End Select

        Dim BLL_Repeater As New BLL_Repeater(GLF)

        BLL_Repeater.LibraryFolder = mtFullPaths(cmbPaths.SelectedIndex)

        ' The form stays hidden until Repeat returns.
        Me.Visible = False

        BLL_Repeater.Repeat()

        Me.Visible = True

    End Sub

    Private Sub ResetTopMost()

        ' Without a prior TurnOffTopMost this sets TopMost to False, the field's initial value.
        Me.TopMost = mbCurrentTopMost

    End Sub

    Private Sub SwitchMode()

        Select Case meMode
            Case FormMode.Repeat
                SwitchToCustomize()
            Case FormMode.Customize
                SwitchToRepeat()
        End Select

    End Sub

    Private Sub SwitchToCustomize()
        ' Enable the buttons so you can customize the library listing

        btnAdd.Enabled = True
        btnRemove.Enabled = True
        btnUp.Enabled = True
        btnDown.Enabled = True
        btnSort.Enabled = True

        lstLibraryFiles.BackColor = btnAdd.BackColor

        tspArrowButton.ToolTipText = "Switch To Repeat Mode (Ctrl+M)"

        ' This narrows the list to leave room for the button column, for example 283 - 75 - 10 =
        ' 198 pixels.
        lstLibraryFiles.Width = cmbPaths.Width - btnAdd.Width - 10

        tspArrowButton.Image = imlArrows.Images(FormMode.Customize)
        meMode = FormMode.Customize

    End Sub

    Private Sub SwitchToRepeat()
        ' Disable the customize buttons so you can just repeat files

        btnAdd.Enabled = False
        btnRemove.Enabled = False
        btnUp.Enabled = False
        btnDown.Enabled = False
        btnSort.Enabled = False

        lstLibraryFiles.BackColor = System.Drawing.Color.White

        tspArrowButton.ToolTipText = "Switch To Customize Mode (Ctrl+M)"

        lstLibraryFiles.Width = cmbPaths.Width

        tspArrowButton.Image = imlArrows.Images(FormMode.Repeat)
        meMode = FormMode.Repeat

    End Sub

    Private Sub TurnOffTopMost()
        ' Call this to turn off topmost.  This will happen quite a bit

        mbCurrentTopMost = Me.TopMost
        Me.TopMost = False

    End Sub

End Class
