Imports Xunit
Imports Double_Text

''' <summary>
''' The main window's jobs behind the licence check: choose and list a library, display a file with
''' its note pad and history, copy and delete files, copy a library, arrange the window; and the
''' loading rules they rest on.
''' </summary>
Public Class MainWindowTests

    ''' <summary>
    ''' A library file with a header line, a title line, and a reminder between the header start and
    ''' end lines. The body has nine lines: a prompt with name Customer and default Mr Smith, an
    ''' empty line, a block Extra in group Options with a tabbed line, a comment line starting with
    ''' "|", and a list Techs holding Anna.
    ''' </summary>
    Private Const LETTER As String =
        "~~~DOUBLETEXT" & vbCrLf &
        "~~~CCTITLE: Service letter" & vbCrLf &
        "~~~CCHEADERSTART" & vbCrLf &
        "Sign it" & vbCrLf &
        "~~~CCHEADEREND" & vbCrLf &
        "Dear ~@>P/Customer^^Mr Smith<@~," & vbCrLf &
        "" & vbCrLf &
        "~@>BB/Extra^^Options<@~" & vbCrLf &
        "Extra" & vbTab & "text" & vbCrLf &
        "~@>BE/<@~" & vbCrLf &
        "| a comment" & vbCrLf &
        "~@>LB/Techs<@~" & vbCrLf &
        "~@>LI/Anna<@~" & vbCrLf &
        "~@>LE/<@~" & vbCrLf

    ''' <summary>
    ''' A PPCL library file: the header line carries "/PPCL", and the body has two numbered lines,
    ''' 00010 and 00470, with a blank line between them.
    ''' </summary>
    Private Const FAN As String =
        "~~~DOUBLETEXT/PPCL" & vbCrLf &
        "~~~CCTITLE: Fan control" & vbCrLf &
        "00010 C  FAN ~@>P/Fan^^SF1<@~" & vbCrLf &
        "" & vbCrLf &
        "00470 C  END" & vbCrLf

    ''' <summary>
    ''' A history with two timestamps and two response records. The first record holds a block
    ''' repetition and a prompt response; the second holds an insert and a PPCL section. The insert
    ''' response joins its two lines with "%^&amp;", written as "&amp;amp;" in the XML.
    ''' </summary>
    Private Const HISTORY As String =
        "<?xml version=""1.0""?>" & vbCrLf &
        "<C_History_File xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema"">" &
        "<TimeStamps><C_History_Timestamp><TimeStamp>20240131143000</TimeStamp></C_History_Timestamp>" &
        "<C_History_Timestamp><TimeStamp>20240201090500</TimeStamp></C_History_Timestamp></TimeStamps>" &
        "<RepeatResponses><C_History_Responses>" &
        "<HistoryType><string>0</string><string>1</string></HistoryType><HistoryIndex><int>0</int><int>0</int></HistoryIndex>" &
        "<BlockType><string>1</string></BlockType><BlockIteration><int>2</int></BlockIteration>" &
        "<BlockName><string>Extra</string></BlockName><BlockGroupName><string>Options</string></BlockGroupName>" &
        "<MarkerKey><string>P/</string></MarkerKey><MarkerPromptName><string>Customer</string></MarkerPromptName>" &
        "<MarkerUsersResponse><string>Mrs Jones</string></MarkerUsersResponse><MarkerDefaultResponse><string>Mr Smith</string></MarkerDefaultResponse>" &
        "</C_History_Responses><C_History_Responses>" &
        "<HistoryType><string>2</string><string>3</string></HistoryType><HistoryIndex><int>0</int><int>0</int></HistoryIndex>" &
        "<InsertKey><string>I/</string></InsertKey><InsertPromptName><string>Notes</string></InsertPromptName>" &
        "<InsertUsersResponse><string>line one%^&amp;line two</string></InsertUsersResponse>" &
        "<SectionType><string>0</string></SectionType><SectionName><string>Fan section</string></SectionName>" &
        "<SectionLineNumber><string>100</string></SectionLineNumber><SectionIncrement><string>10</string></SectionIncrement>" &
        "</C_History_Responses></RepeatResponses></C_History_File>"

    ''' <summary>
    ''' A library folder: Letter.DbC with its note pad and history, and the PPCL file Fan.DbC.
    ''' </summary>
    Private Shared Function NewLibrary() As String
        Dim lsFolder As String = NewFolder()
        IO.File.WriteAllText(IO.Path.Combine(lsFolder, "Letter.DbC"), LETTER)
        IO.File.WriteAllText(IO.Path.Combine(lsFolder, "Letter.DbN"), "{\rtf1\ansi Hello note\par}")
        ' The history file name is built from gtComputerName, so NewMain must have set that name
        ' before this runs.
        IO.File.WriteAllText(IO.Path.Combine(lsFolder, "Letter_" & M_Common.gtComputerName & ".DbHi"), HISTORY)
        IO.File.WriteAllText(IO.Path.Combine(lsFolder, "Fan.DbC"), FAN)
        Return lsFolder
    End Function

    ''' <summary>
    ''' The main window as its start leaves it, without its window handle: settings read, computer
    ''' name set, first activation done.
    ''' </summary>
    Private Shared Function NewMain(ByVal Folder As String) As F_MDIMain
        UseSettings(Folder)
        ' This name is what NewLibrary uses for the history file and what the delete test expects
        ' in its list.
        M_Common.gtComputerName = New tgs_osinfo.C_OS_Info().ComputerName
        Dim loMain As New F_MDIMain
        ' Mono keeps a list view's selection only once its handle exists, which these lists never get.
        For Each loList As ListView In {loMain.lvwFiles, loMain.lvwText}
            GetType(ListView).GetField("is_selection_available", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(loList, True)
        Next
        Activate(loMain)
        ' Confirms the window has no handle after activation, which the handle-less list views and
        ' OwnVisible checks depend on.
        Assert.False(loMain.IsHandleCreated)
        Return loMain
    End Function

    ''' <summary>
    ''' Answers the next folder dialog with Folder and OK.
    ''' </summary>
    Private Shared Function AnswerFolder(ByVal Folder As String) As Timer
        ' The callback matches a form whose type name is "DialogForm" and takes its
        ' FolderBrowserDialog from the private "owner" field. It then sets the path and clicks the
        ' OK button. Callers set this up before the click that opens the dialog.
        Return WhenShown(Function(f) f.GetType.Name = "DialogForm",
            Sub(f)
                Dim loDialog As FolderBrowserDialog = CType(f.GetType.GetField("owner", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f), FolderBrowserDialog)
                loDialog.SelectedPath = Folder
                f.Controls.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()
            End Sub)
    End Function

    ''' <summary>
    ''' The main window with a new library listed and its file Name selected.
    ''' </summary>
    Private Shared Function MainWithSelected(ByVal Name As String, ByRef Folder As String) As F_MDIMain
        ' The settings go to a folder of their own, separate from the library. NewMain runs first
        ' because NewLibrary needs the computer name it sets.
        Dim loMain As F_MDIMain = NewMain(NewFolder())
        Folder = NewLibrary()
        ' Setting the path text is enough to list the folder's files, so the row can be selected
        ' straight away.
        loMain.txtLocalPath.Text = Folder
        ' Cell 2 holds the file name without extension while names are shown.
        loMain.lvwFiles.Items.Cast(Of ListViewItem).First(Function(i) i.SubItems(2).Text = Name).Selected = True
        Return loMain
    End Function

    ''' <summary>
    ''' A control's own Visible setting, which a control in a window never shown does not report.
    ''' </summary>
    Private Shared Function OwnVisible(ByVal Ctl As Control) As Boolean
        ' Reads the private "is_visible" field, because Visible on a control in a never-shown
        ' window does not report its own setting.
        Return CBool(GetType(Control).GetField("is_visible", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Ctl))
    End Function

    Private Shared Function Cells(ByVal Item As ListViewItem) As String
        Return String.Join("|", Item.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))
    End Function

    <Fact>
    Public Sub BrowseLibrary_ListsTheChosenFolderAndKeepsItInTheSettings()
        Dim lsSettings As String = NewFolder()
        Dim loMain As F_MDIMain = NewMain(lsSettings)
        Dim lsLibrary As String = NewLibrary()
        ' Fan also gets a note pad, so each file's row has a different set of Y flags: Letter in
        ' its last three cells, Fan in its second and fifth.
        IO.File.WriteAllText(IO.Path.Combine(lsLibrary, "Fan.DbN"), "{\rtf1\ansi Fan\par}")
        AnswerFolder(lsLibrary)
        loMain.mnuFile_BrowseLibrary.PerformClick()

        Assert.Equal(lsLibrary, loMain.txtLocalPath.Text)
        ' The chosen folder is written to dt_ini.txt in the settings folder under the key
        ' LtLibPth.
        Assert.Contains("LtLibPth=" & lsLibrary, IO.File.ReadAllText(IO.Path.Combine(lsSettings, "dt_ini.txt")))
        ' The rows are sorted ordinally so the check does not depend on list order. Both rows
        ' start with " |", and then a space sorts before "Y", so Letter's row comes first.
        Dim loRows As List(Of String) = loMain.lvwFiles.Items.Cast(Of ListViewItem).Select(AddressOf Cells).OrderBy(Function(s) s, StringComparer.Ordinal).ToList()
        Assert.Equal({" | |Letter|Y|Y|Y", " |Y|Fan| |Y| "}, loRows)
        Assert.False(loMain.IsHandleCreated)
    End Sub

    <Fact>
    Public Sub RefreshFilesAndTitles_ListsNewFilesAndShowsTitlesOrNames()
        Dim lsLibrary As String = NewFolder()
        Dim loMain As F_MDIMain = NewMain(lsLibrary)
        IO.File.WriteAllText(IO.Path.Combine(lsLibrary, "Letter.DbC"), LETTER)
        loMain.txtLocalPath.Text = lsLibrary
        Assert.Equal("Letter", loMain.lvwFiles.Items(0).SubItems(2).Text)

        ' Checking the titles option renames column 2 to "Title" and shows the file's title
        ' instead of its name.
        loMain.rdoTitles.Checked = True
        Assert.Equal("Title", loMain.lvwFiles.Columns(2).Text)
        Assert.Equal("Service letter", loMain.lvwFiles.Items(0).SubItems(2).Text)

        IO.File.WriteAllText(IO.Path.Combine(lsLibrary, "Fan.DbC"), FAN)
        ' Both refresh commands re-read the folder: the first lists the added file, and the second
        ' drops the deleted one while keeping titles shown.
        loMain.tspRefreshFiles.PerformClick()
        Assert.Equal(2, loMain.lvwFiles.Items.Count)
        IO.File.Delete(IO.Path.Combine(lsLibrary, "Fan.DbC"))
        loMain.mnuFile_RefreshFilesTitles.PerformClick()
        Assert.Equal("Service letter", loMain.lvwFiles.Items.Cast(Of ListViewItem).Single.SubItems(2).Text)
    End Sub

    <Fact>
    Public Sub StartWithTitles_NamesTheFileColumnTitle()
        Dim lsFolder As String = NewFolder()
        IO.File.WriteAllText(IO.Path.Combine(lsFolder, "dt_ini.txt"), "NvPlFles=False" & vbCrLf)
        UseSettings(lsFolder)
        Dim loMain As New F_MDIMain
        ' What the start does with the setting before the first activation.
        loMain.rdoTitles.Checked = Not AppINIValues.ShowFilenamesOnNavPanel
        Assert.Equal("Title", loMain.lvwFiles.Columns(2).Text)
    End Sub

    <Fact>
    Public Sub DisplayLibraryFile_FillsTheLibraryFileNotePadAndHistoryTabs()
        Dim lsLibrary As String = Nothing
        Dim loMain As F_MDIMain = MainWithSelected("Letter", lsLibrary)
        loMain.mnuFile_Display.PerformClick()

        Assert.Equal("Service letter", loMain.lblTitle.Text)
        ' The reminder keeps the trailing CRLF of its last line.
        Assert.Equal("Sign it" & vbCrLf, loMain.txtReminder.Text)
        Dim loRows As List(Of ListViewItem) = loMain.lvwText.Items.Cast(Of ListViewItem).ToList()
        ' Only lines after the header end are shown. The tab is expanded to spaces: "Extra" is 5
        ' characters, so 3 spaces take it to column 8.
        Assert.Equal({"Dear ~@>P/Customer^^Mr Smith<@~,", "", "~@>BB/Extra^^Options<@~", "Extra   text", "~@>BE/<@~", "| a comment", "~@>LB/Techs<@~", "~@>LI/Anna<@~", "~@>LE/<@~"},
                     loRows.Select(Function(r) r.SubItems(2).Text))
        ' Column 1 numbers the rows starting from 1.
        Assert.Equal("1", loRows(0).SubItems(1).Text)
        ' Each row's text cell is coloured by kind: prompt row, plain empty row, three block rows,
        ' comment row, and three list rows.
        Assert.Equal({M_Common.clrMarkers, loMain.lvwText.BackColor, M_Common.clrBlocks, M_Common.clrBlocks, M_Common.clrBlocks, M_Common.clrComments, M_Common.clrLists, M_Common.clrLists, M_Common.clrLists},
                     loRows.Select(Function(r) r.SubItems(2).BackColor))
        ' Column 3 marks the block's start row and end row.
        Assert.Equal("Start", loRows(2).SubItems(3).Text)
        Assert.Equal("End", loRows(4).SubItems(3).Text)
        Assert.Contains("Hello note", loMain.rtbNotePad.Text)
        Assert.Equal(2, loMain.cmbTimestamps.Items.Count)
        ' The timestamps are listed newest first, so item 0 is the second stored stamp and shows
        ' the second response record.
        Assert.Contains("at 9:05 AM", CStr(loMain.cmbTimestamps.Items(0)))
        Assert.Contains("at 2:30 PM", CStr(loMain.cmbTimestamps.Items(1)))
        ' The insert response is split at "%^&": each line follows ">", and the second is indented
        ' under the first.
        For Each lsPart As String In {"Insert", "Displayed Name: Notes", "Response: >line one", "          >line two", "PPCL Section", "Type: Begin", "Name: Fan section", "Line Number: 100", "Increment: 10"}
            Assert.Contains(lsPart, loMain.rtbHistory.Text)
        Next
        ' Choosing the older timestamp redraws the history text with the first record's block and
        ' prompt details.
        loMain.cmbTimestamps.SelectedIndex = 1
        For Each lsPart As String In {"Block Repeating", "Name: Extra", "Iteration: 2", "Group: Options", "Prompt Required", "Displayed Name: Customer", "Response: Mrs Jones", "Default: Mr Smith"}
            Assert.Contains(lsPart, loMain.rtbHistory.Text)
        Next
        Assert.True(loMain.btnEditLibraryFile.Enabled)
    End Sub

    <Fact>
    Public Sub CopyLibraryFile_CopiesTheSelectedFileToTheChosenFolder()
        Dim lsLibrary As String = Nothing
        Dim loMain As F_MDIMain = MainWithSelected("Letter", lsLibrary)
        Dim lsCopy As String = NewFolder()
        AnswerFolder(lsCopy)
        ' Only the library file itself is copied; the note pad and history stay behind, as the
        ' single file in the target folder shows.
        loMain.cmnuNavPanel_CopyLibraryFile.PerformClick()
        Assert.Equal(LETTER, IO.File.ReadAllText(IO.Path.Combine(lsCopy, "Letter.DbC")))
        Assert.Single(IO.Directory.GetFiles(lsCopy))

        Dim loTexts As New List(Of String)
        AnswerFolder(lsLibrary)
        ' The message box answer is set up before the click, and loTexts receives the text it
        ' showed.
        AnswerMessageBox("OK", loTexts)
        loMain.cmnuNavPanel_CopyLibraryFile.PerformClick()
        ' Choosing the library's own folder stops the copy with this message.
        Assert.Equal("File may not be copied to the same folder!", loTexts.Single)
    End Sub

    <Fact>
    Public Sub DeleteLibraryFile_DeletesTheFileWithItsNotePadAndHistory()
        Dim lsLibrary As String = Nothing
        Dim loMain As F_MDIMain = MainWithSelected("Letter", lsLibrary)
        Dim loListed As List(Of String) = Nothing
        Dim loTexts As New List(Of String)
        ' The delete form lists the library file with its note pad and history file. OK then asks
        ' for confirmation, which the message box answer gives.
        WhenShown(Of F_DeleteLibraryFile)(
            Sub(f)
                loListed = f.lvwFiles.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).OrderBy(Function(t) t, StringComparer.Ordinal).ToList()
                AnswerMessageBox("OK", loTexts)
                f.tspOKButton.PerformClick()
            End Sub)
        loMain.cmnuNavPanel_DeleteLibraryFile.PerformClick()

        Assert.Equal({"Letter.DbC", "Letter.DbN", "Letter_" & M_Common.gtComputerName & ".DbHi"}, loListed)
        Assert.StartsWith("All listed files will be permanently deleted", loTexts.Single)
        Assert.Equal({"Fan.DbC"}, IO.Directory.GetFiles(lsLibrary).Select(AddressOf IO.Path.GetFileName))
        ' After the delete, the file list is re-read, leaving only Fan.
        Assert.Equal("Fan", loMain.lvwFiles.Items.Cast(Of ListViewItem).Single.SubItems(2).Text)
    End Sub

    <Fact>
    Public Sub CopyLibrary_CopiesCheckedFilesNotePadsAndOverview()
        Dim lsLibrary As String = Nothing
        Dim loMain As F_MDIMain = MainWithSelected("Letter", lsLibrary)
        IO.File.WriteAllText(IO.Path.Combine(lsLibrary, "Library Overview.DbO"), "{\rtf1\ansi Overview\par}")
        Dim lsCopy As String = NewFolder()
        Dim lbOverview As Boolean
        WhenShown(Of F_CopyLibrary)(
            Sub(f)
                lbOverview = f.chkOverview.Checked
                ' The folder answer is set up inside the form callback, because the folder dialog
                ' opens from the form's OK click.
                AnswerFolder(lsCopy)
                f.tspOKButton.PerformClick()
            End Sub)
        loMain.mnuFile_CopyLibrary.PerformClick()
        Assert.True(lbOverview)

        ' The library files, their note pads and the overview are copied, but no history file is
        ' copied.
        Assert.Equal({"Fan.DbC", "Letter.DbC", "Letter.DbN", "Library Overview.DbO"},
                     IO.Directory.GetFiles(lsCopy).Select(AddressOf IO.Path.GetFileName).OrderBy(Function(t) t, StringComparer.Ordinal))
        Assert.Equal(LETTER, IO.File.ReadAllText(IO.Path.Combine(lsCopy, "Letter.DbC")))
    End Sub

    <Fact>
    Public Sub ArrangeWindow_ViewMenuShowsAndHidesPanelsSwitchesTabsAndUnselectsText()
        Dim lsLibrary As String = Nothing
        Dim loMain As F_MDIMain = MainWithSelected("Letter", lsLibrary)
        loMain.mnuFile_Display.PerformClick()

        ' Each toggle is checked against the state before the click, so the test holds whatever
        ' the default is.
        Dim lbDetails As Boolean = loMain.mnuView_Library.Checked
        loMain.mnuView_Library.PerformClick()
        Assert.Equal(Not lbDetails, loMain.mnuView_Library.Checked)
        Assert.Equal(Not lbDetails, OwnVisible(loMain.pnlLibrary))

        Dim lbFiles As Boolean = loMain.mnuView_LibraryFiles.Checked
        loMain.mnuView_LibraryFiles.PerformClick()
        Assert.Equal(Not lbFiles, OwnVisible(loMain.pnlNavigation))
        ' When the files panel is hidden, the toolbar button to show it again becomes available;
        ' clicking it restores both the panel and its splitter.
        Assert.Equal(lbFiles, loMain.tspShowLibraryFiles.Available)
        loMain.tspShowLibraryFiles.PerformClick()
        Assert.Equal(lbFiles, OwnVisible(loMain.pnlNavigation))
        Assert.Equal(lbFiles, OwnVisible(loMain.splVertical))

        loMain.mnuView_History.PerformClick()
        Assert.Same(loMain.tpgHistory, loMain.tabMain.SelectedTab)
        loMain.mnuView_NotePad.PerformClick()
        Assert.Same(loMain.tpgNotePad, loMain.tabMain.SelectedTab)
        loMain.mnuView_LibraryFile.PerformClick()
        Assert.Same(loMain.tpgLibraryFile, loMain.tabMain.SelectedTab)

        loMain.lvwText.Items(0).Selected = True
        loMain.lvwText.Items(2).Selected = True
        Assert.Equal(2, loMain.lvwText.SelectedItems.Count)
        ' Clears a multiple selection in one step.
        loMain.mnuView_UnselectText.PerformClick()
        Assert.Equal(0, loMain.lvwText.SelectedItems.Count)
    End Sub

    <Fact>
    Public Sub LibraryFile_LoadsTitleReminderRowsBlocksListsAndPrompts()
        Dim lsFolder As String = NewFolder()
        Dim lsPath As String = lsFolder & "\Letter.DbC"
        ' Adds a response-history line before the first body line. It sets ResponseHistory but is
        ' not kept as a row, so there are still 9 rows and row 0 is still "Dear".
        IO.File.WriteAllText(lsPath, LETTER.Replace("Dear", "~@>RESHST<@~" & vbCrLf & "Dear"))
        Dim loFile As New C_Library_File(lsPath, True, True)
        Assert.True(loFile.ValidFile)
        ' The file name is returned without its folder, and forward slashes in the library path
        ' come back as backslashes.
        Assert.Equal({"Letter.DbC", lsFolder.Replace("/", "\")}, {loFile.Filename, loFile.LibraryPath})
        Assert.Equal({"Service letter", "Sign it" & vbCrLf}, {loFile.Title, loFile.Reminder})
        Assert.False(loFile.PPCLFile)
        Assert.True(loFile.ResponseHistory)
        Assert.Equal(9, loFile.RowCount)
        ' An empty line is stored as "%^&", while the window shows it as empty.
        Assert.Equal({"Dear ~@>P/Customer^^Mr Smith<@~,", "%^&", "~@>BB/Extra^^Options<@~"}, {loFile.FileRow(0), loFile.FileRow(1), loFile.FileRow(2)})
        ' Column 0 of the list-box table shows "@" for a prompt row, "> Start" and "< End" on
        ' block limits, and nothing on other rows.
        Assert.Equal({"@", "", "> Start", "", "< End"}, Enumerable.Range(0, 5).Select(Function(i) CStr(loFile.ListboxDatatable.Rows(i)(0))))
        Assert.Equal(1, loFile.BlockCount)
        Assert.Equal({"Extra", "Options"}, {loFile.BlockName(0), loFile.BlockGroup(0)})
        ' Block limits are 1-based row numbers: FileRow indexes 2 and 4 hold the start and end
        ' lines, giving 3 and 5.
        Assert.Equal({3, 5}, {loFile.BlockStart(0), loFile.BlockEnd(0)})
        Assert.Equal("Anna", loFile.LocalList("Techs")(0))
        Assert.Equal(1, loFile.PromptCount)

        ' Listing reads only the header.
        Dim loListed As New C_Library_File(lsPath, False, False)
        Assert.Equal({"Service letter", "Sign it" & vbCrLf}, {loListed.Title, loListed.Reminder})
        Assert.True(loListed.HasReminder)
    End Sub

    <Fact>
    Public Sub LibraryFile_PPCLHeaderNoBlocksNoHeaderAndWrongExtension()
        Dim lsFolder As String = NewFolder()
        IO.File.WriteAllText(lsFolder & "/Fan.DbC", FAN)
        Dim loFan As New C_Library_File(lsFolder & "\Fan.DbC", True, True)
        Assert.True(loFan.PPCLFile)
        ' The blank line between the two numbered lines is not counted, leaving 2 rows.
        Assert.Equal(2, loFan.RowCount)
        Assert.Equal(0, loFan.BlockCount)
        Assert.False(loFan.DuplicateBlockNames)
        ' One GOTO line number is recorded, and its old number is taken from "00470" as 470.
        Assert.Equal(1, loFan.PPCL_GOTO_LineNumbers)
        Assert.Equal(470, loFan.PPCL_GOTO_OldLineNumber(0))
        ' Opening another file on the same object keeps nothing of the first.
        IO.File.WriteAllText(lsFolder & "/Letter.DbC", LETTER)
        ' Open on the same object replaces the PPCL flag, counts and rows with those of the new
        ' file.
        loFan.Open(lsFolder & "\Letter.DbC")
        Assert.Equal({False, True}, {loFan.PPCLFile, loFan.ValidFile})
        Assert.Equal({1, 1, 9}, {loFan.PromptCount, loFan.BlockCount, loFan.RowCount})

        ' A continuation on the last line joins nothing.
        IO.File.WriteAllText(lsFolder & "/Cont.DbC", "~~~DOUBLETEXT" & vbCrLf & "Pump _")
        ' The trailing " _" is removed even with no next line to join.
        Assert.Equal("Pump", New C_Library_File(lsFolder & "\Cont.DbC", True, False).FileRow(0))

        IO.File.WriteAllText(lsFolder & "/Plain.DbC", "Just text" & vbCrLf & "more")
        ' A .DbC file with no header line is still valid, but it yields no rows and an empty
        ' title.
        Dim loPlain As New C_Library_File(lsFolder & "\Plain.DbC", True, True)
        Assert.True(loPlain.ValidFile)
        Assert.Equal(0, loPlain.RowCount)
        Assert.Equal("", loPlain.Title)

        IO.File.WriteAllText(lsFolder & "/Note.txt", LETTER)
        ' A wrong extension or a missing file gives an invalid object rather than an exception.
        Assert.False(New C_Library_File(lsFolder & "\Note.txt", True, True).ValidFile)
        Assert.False(New C_Library_File(lsFolder & "\Gone.DbC", True, True).ValidFile)
    End Sub

    <Fact>
    Public Sub LibraryFiles_ListsDbCFilesOfAnyCaseButNotHiddenOrOthers()
        Dim lsFolder As String = NewFolder()
        ' The extension is matched in any case. Names starting with a dot and other extensions are
        ' skipped.
        For Each lsName As String In {"Letter.DbC", "fan.dbc", "Notes.DbN", "Other.txt", ".Hidden.DbC"}
            IO.File.WriteAllText(IO.Path.Combine(lsFolder, lsName), LETTER)
        Next
        Dim loFiles As New C_Library_Files(lsFolder, False)
        ' The names are sorted ordinally because upper case sorts before lower case, which puts
        ' "Letter.DbC" ahead of "fan.dbc".
        Dim loNames As List(Of String) = Enumerable.Range(0, loFiles.Count).Select(Function(i) loFiles(i)).OrderBy(Function(n) n, StringComparer.Ordinal).ToList()
        Assert.Equal({"Letter.DbC", "fan.dbc"}, loNames)
        Dim lnLetter As Integer = Enumerable.Range(0, loFiles.Count).First(Function(i) loFiles(i) = "Letter.DbC")
        Assert.Equal("Letter", loFiles.FileNameLessExtension(lnLetter))
        ' FilePath joins the folder and the name with a backslash.
        Assert.Equal(lsFolder & "\Letter.DbC", loFiles.FilePath(lnLetter))
        ' Listing with False as the second argument writes no LibView file for this computer.
        Assert.False(IO.File.Exists(IO.Path.Combine(lsFolder, "LibView_" & M_Common.gtComputerName & ".DbV")))
    End Sub

    <Fact>
    Public Sub History_ReadsTheDbHiAndItsLibraryFileShowsIt()
        Dim lsFolder As String = NewFolder()
        IO.File.WriteAllText(lsFolder & "/Letter.DbC", LETTER)
        IO.File.WriteAllText(lsFolder & "/Letter_PC1.DbHi", HISTORY)
        ' The history file is found from the folder, the library file's name and the computer
        ' name, here Letter_PC1.DbHi.
        Dim loHistory As New BLL_History(lsFolder, "Letter.DbC", "PC1")
        Assert.False(loHistory.AnError)
        Assert.Equal(2, loHistory.TimestampCount)
        Assert.Equal("20240201090500", loHistory.Timestamp(1).TimeStamp)
        Assert.Equal({"0", "1"}, loHistory(0).HistoryType)
        Assert.Equal("Mrs Jones", loHistory(0).MarkerUsersResponse(0))
        Assert.Equal("line one%^&line two", loHistory(1).InsertUsersResponse(0))
        ' An index past the last response record returns Nothing.
        Assert.Null(loHistory(2))
        Assert.True(New C_Library_File(lsFolder & "\Letter.DbC", False, False).HasHistoryFile("PC1"))
        ' A computer with no history file is not an error.
        Assert.False(New BLL_History(lsFolder, "Letter.DbC", "PC2").AnError)

        ' A history without repetitions is deleted and not flagged.
        IO.File.WriteAllText(lsFolder & "/Letter_PC3.DbHi", "<?xml version=""1.0""?><C_History_File><TimeStamps /><RepeatResponses /></C_History_File>")
        ' A history with no response records counts as no history, and reading it deletes the
        ' file.
        Assert.False(New C_Library_File(lsFolder & "\Letter.DbC", False, False).HasHistoryFile("PC3"))
        Assert.False(IO.File.Exists(lsFolder & "/Letter_PC3.DbHi"))

        ' A damaged history is reported.
        IO.File.WriteAllText(lsFolder & "/Letter_PC4.DbHi", "not xml")
        ' Content that is not XML sets AnError instead of throwing.
        Assert.True(New BLL_History(lsFolder, "Letter.DbC", "PC4").AnError)
    End Sub

End Class
