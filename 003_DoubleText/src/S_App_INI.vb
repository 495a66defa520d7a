''' <summary>
''' Defines variables to save/get app settings from the app.ini file
''' </summary>
Public Structure S_App_INI
    Private Const strBS As String = "\"
    ''' <summary>
    ''' Separator placed between key and value on every written line. ReadINI splits each line on
    ''' the same "=" character, so the two must stay identical.
    ''' </summary>
    Private Const strEQ As String = "="

    ''' <summary>
    ''' Startup window choices. ReadINI sets NormalAtStartup to True and the other two to False by
    ''' default, and nothing in this structure enforces that only one of them is set.
    ''' </summary>
    Public MaximizeAtStartup As Boolean
    Public MinimizeAtStartup As Boolean
    Public NormalAtStartup As Boolean
    Public LibViewAtStartup As Boolean
    Public HideMainWindow As Boolean
    Public ShowNavigationPanel As Boolean
    ''' <summary>
    ''' Held as a Long. InterpretItem reads it back with CLng, so its range is wider than the
    ''' Integer position and size fields below.
    ''' </summary>
    Public NavigationPanelWidth As Long
    Public ShowFilenamesOnNavPanel As Boolean
    Public ShowLibraryPanel As Boolean
    ''' <summary>
    ''' The three path fields are written exactly as they are. When read back, each replaces its
    ''' default only if the folder check in InterpretItem passes.
    ''' </summary>
    Public LastLibraryPath As String
    Public PathToViewTreelist As String
    Public PathToPublicList As String
    Public ShowMessages As Boolean
    Public ShowReminders As Boolean
    Public InsertTabLength As Integer
    Public ResponseHistory As Boolean
    Public AutoUpdateCheck As Boolean
    ''' <summary>
    ''' Each FormWindowState field is passed to the String parameter of wir, which turns it into its
    ''' underlying number. It is read back by assigning that text to the enum, so Normal is saved as
    ''' "0" and Maximized as "2".
    ''' </summary>
    Public LibViewState As FormWindowState
    ''' <summary>
    ''' Position and size fields are Integers. PopulateINI runs each one through Pos before writing,
    ''' so a negative value is saved as 10. Values read back are not clamped.
    ''' </summary>
    Public LibViewTop As Integer
    Public LibViewLeft As Integer
    Public LibViewWidth As Integer
    Public LibViewHeight As Integer
    Public LibViewAlwaysOnTop As Boolean
    Public LibViewShowFilenames As Boolean
    Public PromptTop As Integer
    Public PromptLeft As Integer
    Public RepeatPromptTop As Integer
    Public RepeatPromptLeft As Integer
    Public InsertState As FormWindowState
    Public InsertTop As Integer
    Public InsertLeft As Integer
    Public InsertHeight As Integer
    Public InsertWidth As Integer
    Public BTIState As FormWindowState
    Public BTITop As Integer
    Public BTILeft As Integer
    Public BTIHeight As Integer
    Public BTIWidth As Integer
    Public ListState As FormWindowState
    Public ListTop As Integer
    Public ListLeft As Integer
    Public ListHeight As Integer
    Public ListWidth As Integer
    Public TreelistState As FormWindowState
    Public TreelistTop As Integer
    Public TreelistLeft As Integer
    Public TreelistHeight As Integer
    Public TreelistWidth As Integer
    Public QuicBoardState As FormWindowState
    Public QuicBoardTop As Integer
    Public QuicBoardLeft As Integer
    Public QuicBoardHeight As Integer
    Public QuicBoardWidth As Integer
    Public ClipboardState As FormWindowState
    Public ClipboardTop As Integer
    Public ClipboardLeft As Integer
    Public ClipboardHeight As Integer
    Public ClipboardWidth As Integer
    Public EditRTBState As FormWindowState
    Public EditRTBTop As Integer
    Public EditRTBLeft As Integer
    Public EditRTBHeight As Integer
    Public EditRTBWidth As Integer
    Public EditTextState As FormWindowState
    Public EditTextTop As Integer
    Public EditTextLeft As Integer
    Public EditTextHeight As Integer
    Public EditTextWidth As Integer
    Public PromptWizardState As FormWindowState
    Public PromptWizardTop As Integer
    Public PromptWizardLeft As Integer
    Public PromptWizardHeight As Integer
    Public PromptWizardWidth As Integer
    Public RepeatingPromptWizardTop As Integer
    Public RepeatingPromptWizardLeft As Integer
    Public InsertWizardTop As Integer
    Public InsertWizardLeft As Integer
    Public FillerWizardTop As Integer
    Public FillerWizardLeft As Integer
    Public BlockWizardState As FormWindowState
    Public BlockWizardTop As Integer
    Public BlockWizardLeft As Integer
    Public BlockWizardHeight As Integer
    Public BlockWizardWidth As Integer
    Public CreateListWizardState As FormWindowState
    Public CreateListWizardTop As Integer
    Public CreateListWizardLeft As Integer
    Public CreateListWizardHeight As Integer
    Public CreateListWizardWidth As Integer
    Public LocalListWizardTop As Integer
    Public LocalListWizardLeft As Integer
    Public PublicListWizardTop As Integer
    Public PublicListWizardLeft As Integer
    Public TreeListWizardTop As Integer
    Public TreeListWizardLeft As Integer
    Public PPCLSectionWizardTop As Integer
    Public PPCLSectionWizardLeft As Integer
    Public FilterWizardState As FormWindowState
    Public FilterWizardTop As Integer
    Public FilterWizardLeft As Integer
    Public FilterWizardHeight As Integer
    Public FilterWizardWidth As Integer
    Public ReportExtractState As FormWindowState
    Public ReportExtractTop As Integer
    Public ReportExtractLeft As Integer
    Public ReportExtractHeight As Integer
    Public ReportExtractWidth As Integer
    Public PreviousPublicLists As String()
    Public PreviousPublicListTexts As String()
    Public PreviousTreeLists As String()
    Public PreviousTreelistTexts As String()

    ''' <summary>
    ''' Short key names used in the file. InterpretItem matches them exactly, and the match is
    ''' case-sensitive under the default binary comparison. Renaming a key means values saved under
    ''' the old name are silently ignored and the default is kept.
    ''' </summary>
    Private Const strKey_MaximizeAtStartup As String = "MaxAtStr"
    Private Const strKey_MinimizeAtStartup As String = "MinAtStr"
    Private Const strKey_NormalAtStartup As String = "NrmAtStr"
    Private Const strKey_LibViewAtStartup As String = "LbVAtStr"
    Private Const strKey_HideMainWindow As String = "HideMain"
    Private Const strKey_ShowNavigationPanel As String = "SwNavPnl"
    Private Const strKey_NavigationPanelWidth As String = "NvPlWdth"
    Private Const strKey_ShowFilenamesOnNavPanel As String = "NvPlFles"
    Private Const strKey_ShowLibraryPanel As String = "SwLibPnl"
    Private Const strKey_LastLibraryPath As String = "LtLibPth"
    Private Const strKey_PathToViewTreelist As String = "VwTLPath"
    Private Const strKey_PathToPublicList As String = "PbLstPth"
    Private Const strKey_ShowMessages As String = "ShowMsgs"
    Private Const strKey_ShowReminders As String = "ShowRmds"
    Private Const strKey_InsertTabLength As String = "InsTabLn"
    Private Const strKey_ResponseHistory As String = "RespHist"
    Private Const strKey_AutoUpdateCheck As String = "AutUpdCk"
    Private Const strKey_LibViewState As String = "LibVwSte"
    Private Const strKey_LibViewTop As String = "LibVwTop"
    Private Const strKey_LibViewLeft As String = "LibVwLft"
    Private Const strKey_LibViewWidth As String = "LibVwWth"
    Private Const strKey_LibViewHeight As String = "LibVwHgt"
    Private Const strKey_LibViewAlwaysOnTop As String = "LibVwAOT"
    Private Const strKey_LibViewShowFilenames As String = "LibVwSFi"
    Private Const strKey_PromptTop As String = "PromtTop"
    Private Const strKey_PromptLeft As String = "PromtLft"
    Private Const strKey_RepeatPromptTop As String = "RepPrmTop"
    Private Const strKey_RepeatPromptLeft As String = "RepPrmLft"
    Private Const strKey_InsertState As String = "InsrtSte"
    Private Const strKey_InsertTop As String = "InsrtTop"
    Private Const strKey_InsertLeft As String = "InsrtLft"
    Private Const strKey_InsertWidth As String = "InsrtWth"
    Private Const strKey_InsertHeight As String = "InsrtHgt"
    Private Const strKey_BTIState As String = "BTIWnSte"
    Private Const strKey_BTITop As String = "BTIWnTop"
    Private Const strKey_BTILeft As String = "BTIWnLft"
    Private Const strKey_BTIWidth As String = "BTIWnWth"
    Private Const strKey_BTIHeight As String = "BTIWnHgt"
    Private Const strKey_ListState As String = "LstWnSte"
    Private Const strKey_ListTop As String = "LstWnTop"
    Private Const strKey_ListLeft As String = "LstWnLft"
    Private Const strKey_ListWidth As String = "LstWnWth"
    Private Const strKey_ListHeight As String = "LstWnHgt"
    Private Const strKey_TreelistState As String = "TrLstSte"
    Private Const strKey_TreelistTop As String = "TrLstTop"
    Private Const strKey_TreelistLeft As String = "TrLstLft"
    Private Const strKey_TreelistWidth As String = "TrLstWth"
    Private Const strKey_TreelistHeight As String = "TrLstHgt"
    Private Const strKey_QuicBoardState As String = "QcBrdSte"
    Private Const strKey_QuicBoardTop As String = "QcBrdTop"
    Private Const strKey_QuicBoardLeft As String = "QcBrdLft"
    Private Const strKey_QuicBoardWidth As String = "QcBrdWth"
    Private Const strKey_QuicBoardHeight As String = "QcBrdHgt"
    Private Const strKey_ClipboardState As String = "ClpBdSte"
    Private Const strKey_ClipboardTop As String = "ClpBdTop"
    Private Const strKey_ClipboardLeft As String = "ClpBdLft"
    Private Const strKey_ClipboardWidth As String = "ClpBdWth"
    Private Const strKey_ClipboardHeight As String = "ClpBdHgt"
    Private Const strKey_EditRTBState As String = "EdRTBSte"
    Private Const strKey_EditRTBTop As String = "EdRTBTop"
    Private Const strKey_EditRTBLeft As String = "EdRTBLft"
    Private Const strKey_EditRTBWidth As String = "EdRTBWth"
    Private Const strKey_EditRTBHeight As String = "EdRTBHgt"
    Private Const strKey_EditTextState As String = "EdTxtSte"
    Private Const strKey_EditTextTop As String = "EdTxtTop"
    Private Const strKey_EditTextLeft As String = "EdTxtLft"
    Private Const strKey_EditTextWidth As String = "EdTxtWth"
    Private Const strKey_EditTextHeight As String = "EdTxtHgt"
    Private Const strKey_PromptWizardState As String = "PmtWzSte"
    Private Const strKey_PromptWizardTop As String = "PmtWzTop"
    Private Const strKey_PromptWizardLeft As String = "PmtWzLft"
    Private Const strKey_PromptWizardWidth As String = "PmtWzWth"
    Private Const strKey_PromptWizardHeight As String = "PmtWzHgt"
    Private Const strKey_RepeatingPromptWizardTop As String = "RPmtWTop"
    Private Const strKey_RepeatingPromptWizardLeft As String = "RPmtWLft"
    Private Const strKey_InsertWizardTop As String = "InsWzTop"
    Private Const strKey_InsertWizardLeft As String = "InsWzLft"
    Private Const strKey_FillerWizardTop As String = "FlrWzTop"
    Private Const strKey_FillerWizardLeft As String = "FlrWzLft"
    Private Const strKey_BlockWizardState As String = "BlkWzSte"
    Private Const strKey_BlockWizardTop As String = "BlkWzTop"
    Private Const strKey_BlockWizardLeft As String = "BlkWzLft"
    Private Const strKey_BlockWizardWidth As String = "BlkWzWth"
    Private Const strKey_BlockWizardHeight As String = "BlkWzHgt"
    Private Const strKey_CreateListWizardState As String = "CrLWzSte"
    Private Const strKey_CreateListWizardTop As String = "CrLWzTop"
    Private Const strKey_CreateListWizardLeft As String = "CrLWzLft"
    Private Const strKey_CreateListWizardWidth As String = "CrLWzWth"
    Private Const strKey_CreateListWizardHeight As String = "CrLWzHgt"
    Private Const strKey_LocalListWizardTop As String = "LoLWzTop"
    Private Const strKey_LocalListWizardLeft As String = "LoLWzLft"
    Private Const strKey_PublicListWizardTop As String = "PbLWzTop"
    Private Const strKey_PublicListWizardLeft As String = "PbLWzLft"
    Private Const strKey_TreeListWizardTop As String = "TrLWzTop"
    Private Const strKey_TreeListWizardLeft As String = "TrLWzLft"
    Private Const strKey_PPCLSectionWizardTop As String = "PPSWzTop"
    Private Const strKey_PPCLSectionWizardLeft As String = "PPSWzLft"
    Private Const strKey_FilterWizardState As String = "FilWzSte"
    Private Const strKey_FilterWizardTop As String = "FilWzTop"
    Private Const strKey_FilterWizardLeft As String = "FilWzLft"
    Private Const strKey_FilterWizardWidth As String = "FilWzWth"
    Private Const strKey_FilterWizardHeight As String = "FilWzHgt"
    Private Const strKey_ReportExtractState As String = "RpExtSte"
    Private Const strKey_ReportExtractTop As String = "RpExtTop"
    Private Const strKey_ReportExtractLeft As String = "RpExtLft"
    Private Const strKey_ReportExtractWidth As String = "RpExtWth"
    Private Const strKey_ReportExtractHeight As String = "RpExtHgt"
    ''' <summary>
    ''' These two keys are written once per list entry, so the file holds the same key many times.
    ''' InterpretItem appends each occurrence instead of overwriting.
    ''' </summary>
    Private Const strKey_PreviousPublicLists As String = "PrevPuLi"
    Private Const strKey_PreviousTreeLists As String = "PrevTrLi"

    ''' <summary>
    ''' Writes Lcl_App.INI file
    ''' </summary>
    Public Sub WriteINI()
        ' File.CreateText creates the file or empties an existing one. Every save therefore
        ' rewrites all settings from the current field values rather than merging with what the
        ' file held before.
        Dim SR As System.IO.StreamWriter = System.IO.File.CreateText(gtApp_INI_Path)
        ' If PopulateINI stops early because a write failed, the file is still closed below and
        ' holds only the lines written so far. The next ReadINI fills the missing keys from its
        ' defaults.
        PopulateINI(SR)
        ' Close flushes the writer's buffered text to disk. Without it the last lines might never
        ' reach the file.
        SR.Close()
        SR.Dispose()
    End Sub
    ''' <summary>
    ''' Adds lines to Lcl_App.ini file
    ''' </summary>
    ''' <param name="sw">Passed file</param>
    Private Sub PopulateINI(ByRef sw As System.IO.StreamWriter)

        ' Each call writes one key=value line, and a False from wir ends the whole method, so no
        ' later keys are written. Boolean.ToString produces "True" or "False", which CBool accepts
        ' when the file is read back.
        If Not wir(sw, strKey_MaximizeAtStartup, MaximizeAtStartup.ToString) Then Exit Sub
        If Not wir(sw, strKey_MinimizeAtStartup, MinimizeAtStartup.ToString) Then Exit Sub
        If Not wir(sw, strKey_NormalAtStartup, NormalAtStartup.ToString) Then Exit Sub
        If Not wir(sw, strKey_LibViewAtStartup, LibViewAtStartup.ToString) Then Exit Sub
        If Not wir(sw, strKey_HideMainWindow, HideMainWindow.ToString) Then Exit Sub
        If Not wir(sw, strKey_ShowNavigationPanel, ShowNavigationPanel.ToString) Then Exit Sub
        If Not wir(sw, strKey_NavigationPanelWidth, NavigationPanelWidth.ToString) Then Exit Sub
        If Not wir(sw, strKey_ShowFilenamesOnNavPanel, ShowFilenamesOnNavPanel.ToString) Then Exit Sub
        If Not wir(sw, strKey_ShowLibraryPanel, ShowLibraryPanel.ToString) Then Exit Sub
        ' Calling ToString on a path field that is Nothing would throw here, before wir and its
        ' Try are reached. ReadINI sets all three path fields to non-Nothing strings before
        ' anything is saved.
        If Not wir(sw, strKey_LastLibraryPath, LastLibraryPath.ToString) Then Exit Sub
        If Not wir(sw, strKey_PathToViewTreelist, PathToViewTreelist.ToString) Then Exit Sub
        If Not wir(sw, strKey_PathToPublicList, PathToPublicList.ToString) Then Exit Sub
        If Not wir(sw, strKey_ShowMessages, ShowMessages.ToString) Then Exit Sub
        If Not wir(sw, strKey_ShowReminders, ShowReminders.ToString) Then Exit Sub
        If Not wir(sw, strKey_InsertTabLength, InsertTabLength.ToString) Then Exit Sub
        If Not wir(sw, strKey_ResponseHistory, ResponseHistory.ToString) Then Exit Sub
        ' Scalar settings come first. ReadINI matches by key, so the order of lines does not
        ' affect reading. It only decides which settings are lost if a write fails partway.
        If Not wir(sw, strKey_AutoUpdateCheck, AutoUpdateCheck.ToString) Then Exit Sub

        ' The enum goes straight into a String parameter through implicit conversion, so its
        ' numeric value is written, for example "LibVwSte=0" for Normal.
        If Not wir(sw, strKey_LibViewState, LibViewState) Then Exit Sub
        ' Pos clamps negatives before writing. A Top of -32000 is stored as 10, while 0 and
        ' positive values are kept as they are.
        If Not wir(sw, strKey_LibViewTop, Pos(LibViewTop).ToString) Then Exit Sub
        If Not wir(sw, strKey_LibViewLeft, Pos(LibViewLeft).ToString) Then Exit Sub
        If Not wir(sw, strKey_LibViewWidth, Pos(LibViewWidth).ToString) Then Exit Sub
        If Not wir(sw, strKey_LibViewHeight, Pos(LibViewHeight).ToString) Then Exit Sub
        If Not wir(sw, strKey_LibViewAlwaysOnTop, LibViewAlwaysOnTop.ToString) Then Exit Sub
        If Not wir(sw, strKey_LibViewShowFilenames, LibViewShowFilenames.ToString) Then Exit Sub
        If Not wir(sw, strKey_PromptTop, Pos(PromptTop).ToString) Then Exit Sub
        If Not wir(sw, strKey_PromptLeft, Pos(PromptLeft).ToString) Then Exit Sub
        If Not wir(sw, strKey_RepeatPromptTop, Pos(RepeatPromptTop).ToString) Then Exit Sub
        If Not wir(sw, strKey_RepeatPromptLeft, Pos(RepeatPromptLeft).ToString) Then Exit Sub
        ' Each window that has a state follows the same pattern: the state line first, then Top,
        ' Left, Width and Height.
        If Not wir(sw, strKey_InsertState, InsertState) Then Exit Sub

        If Not wir(sw, strKey_InsertTop, Pos(InsertTop).ToString) Then Exit Sub
        If Not wir(sw, strKey_InsertLeft, Pos(InsertLeft).ToString) Then Exit Sub
        If Not wir(sw, strKey_InsertWidth, Pos(InsertWidth).ToString) Then Exit Sub
        If Not wir(sw, strKey_InsertHeight, Pos(InsertHeight).ToString) Then Exit Sub

        If Not wir(sw, strKey_BTIState, BTIState) Then Exit Sub
        If Not wir(sw, strKey_BTITop, Pos(BTITop).ToString) Then Exit Sub
        If Not wir(sw, strKey_BTILeft, Pos(BTILeft).ToString) Then Exit Sub
        If Not wir(sw, strKey_BTIWidth, Pos(BTIWidth.ToString)) Then Exit Sub
        If Not wir(sw, strKey_BTIHeight, Pos(BTIHeight).ToString) Then Exit Sub

        If Not wir(sw, strKey_ListState, ListState) Then Exit Sub
        If Not wir(sw, strKey_ListTop, Pos(ListTop).ToString) Then Exit Sub
        If Not wir(sw, strKey_ListLeft, Pos(ListLeft).ToString) Then Exit Sub
        If Not wir(sw, strKey_ListWidth, Pos(ListWidth).ToString) Then Exit Sub
        If Not wir(sw, strKey_ListHeight, Pos(ListHeight).ToString) Then Exit Sub

        If Not wir(sw, strKey_TreelistState, TreelistState) Then Exit Sub
        If Not wir(sw, strKey_TreelistTop, Pos(TreelistTop).ToString) Then Exit Sub
        If Not wir(sw, strKey_TreelistLeft, Pos(TreelistLeft).ToString) Then Exit Sub
        If Not wir(sw, strKey_TreelistWidth, Pos(TreelistWidth).ToString) Then Exit Sub
        If Not wir(sw, strKey_TreelistHeight, Pos(TreelistHeight).ToString) Then Exit Sub

        If Not wir(sw, strKey_QuicBoardState, QuicBoardState) Then Exit Sub
        If Not wir(sw, strKey_QuicBoardTop, Pos(QuicBoardTop).ToString) Then Exit Sub
        If Not wir(sw, strKey_QuicBoardLeft, Pos(QuicBoardLeft).ToString) Then Exit Sub
        If Not wir(sw, strKey_QuicBoardWidth, Pos(QuicBoardWidth).ToString) Then Exit Sub
        If Not wir(sw, strKey_QuicBoardHeight, Pos(QuicBoardHeight).ToString) Then Exit Sub


        If Not wir(sw, strKey_ClipboardState, ClipboardState) Then Exit Sub
        If Not wir(sw, strKey_ClipboardTop, Pos(ClipboardTop).ToString) Then Exit Sub
        If Not wir(sw, strKey_ClipboardLeft, Pos(ClipboardLeft).ToString) Then Exit Sub
        If Not wir(sw, strKey_ClipboardWidth, Pos(ClipboardWidth).ToString) Then Exit Sub
        If Not wir(sw, strKey_ClipboardHeight, Pos(ClipboardHeight).ToString) Then Exit Sub

        If Not wir(sw, strKey_EditRTBState, EditRTBState) Then Exit Sub
        If Not wir(sw, strKey_EditRTBTop, Pos(EditRTBTop).ToString) Then Exit Sub
        If Not wir(sw, strKey_EditRTBLeft, Pos(EditRTBLeft).ToString) Then Exit Sub
        If Not wir(sw, strKey_EditRTBWidth, Pos(EditRTBWidth).ToString) Then Exit Sub
        If Not wir(sw, strKey_EditRTBHeight, Pos(EditRTBHeight).ToString) Then Exit Sub

        If Not wir(sw, strKey_EditTextState, EditTextState) Then Exit Sub
        If Not wir(sw, strKey_EditTextTop, Pos(EditTextTop).ToString) Then Exit Sub
        If Not wir(sw, strKey_EditTextLeft, Pos(EditTextLeft).ToString) Then Exit Sub
        If Not wir(sw, strKey_EditTextWidth, Pos(EditTextWidth).ToString) Then Exit Sub
        If Not wir(sw, strKey_EditTextHeight, Pos(EditTextHeight).ToString) Then Exit Sub

        If Not wir(sw, strKey_PromptWizardState, PromptWizardState) Then Exit Sub
        If Not wir(sw, strKey_PromptWizardTop, Pos(PromptWizardTop).ToString) Then Exit Sub
        If Not wir(sw, strKey_PromptWizardLeft, Pos(PromptWizardLeft).ToString) Then Exit Sub
        If Not wir(sw, strKey_PromptWizardWidth, Pos(PromptWizardWidth).ToString) Then Exit Sub
        If Not wir(sw, strKey_PromptWizardHeight, Pos(PromptWizardHeight).ToString) Then Exit Sub

        ' The repeating prompt, insert and filler wizards save only Top and Left, with no state or
        ' size keys.
        If Not wir(sw, strKey_RepeatingPromptWizardTop, Pos(RepeatingPromptWizardTop).ToString) Then Exit Sub
        If Not wir(sw, strKey_RepeatingPromptWizardLeft, Pos(RepeatingPromptWizardLeft).ToString) Then Exit Sub

        If Not wir(sw, strKey_InsertWizardTop, Pos(InsertWizardTop).ToString) Then Exit Sub
        If Not wir(sw, strKey_InsertWizardLeft, Pos(InsertWizardLeft).ToString) Then Exit Sub

        If Not wir(sw, strKey_FillerWizardTop, Pos(FillerWizardTop).ToString) Then Exit Sub
        If Not wir(sw, strKey_FillerWizardLeft, Pos(FillerWizardLeft).ToString) Then Exit Sub

        If Not wir(sw, strKey_BlockWizardState, BlockWizardState) Then Exit Sub
        If Not wir(sw, strKey_BlockWizardTop, Pos(BlockWizardTop).ToString) Then Exit Sub
        If Not wir(sw, strKey_BlockWizardLeft, Pos(BlockWizardLeft).ToString) Then Exit Sub
        If Not wir(sw, strKey_BlockWizardWidth, Pos(BlockWizardWidth).ToString) Then Exit Sub
        If Not wir(sw, strKey_BlockWizardHeight, Pos(BlockWizardHeight).ToString) Then Exit Sub

        If Not wir(sw, strKey_CreateListWizardState, CreateListWizardState) Then Exit Sub
        If Not wir(sw, strKey_CreateListWizardTop, Pos(CreateListWizardTop).ToString) Then Exit Sub
        If Not wir(sw, strKey_CreateListWizardLeft, Pos(CreateListWizardLeft).ToString) Then Exit Sub
        If Not wir(sw, strKey_CreateListWizardWidth, Pos(CreateListWizardWidth).ToString) Then Exit Sub
        If Not wir(sw, strKey_CreateListWizardHeight, Pos(CreateListWizardHeight).ToString) Then Exit Sub

        ' The local list, public list, tree list and section wizards also save only their Top and
        ' Left.
        If Not wir(sw, strKey_LocalListWizardTop, Pos(LocalListWizardTop).ToString) Then Exit Sub
        If Not wir(sw, strKey_LocalListWizardLeft, Pos(LocalListWizardLeft).ToString) Then Exit Sub
        If Not wir(sw, strKey_PublicListWizardTop, Pos(PublicListWizardTop).ToString) Then Exit Sub
        If Not wir(sw, strKey_PublicListWizardLeft, Pos(PublicListWizardLeft).ToString) Then Exit Sub
        If Not wir(sw, strKey_TreeListWizardTop, Pos(TreeListWizardTop).ToString) Then Exit Sub
        If Not wir(sw, strKey_TreeListWizardLeft, Pos(TreeListWizardLeft).ToString) Then Exit Sub
        If Not wir(sw, strKey_PPCLSectionWizardTop, Pos(PPCLSectionWizardTop).ToString) Then Exit Sub
        If Not wir(sw, strKey_PPCLSectionWizardLeft, Pos(PPCLSectionWizardLeft).ToString) Then Exit Sub

        If Not wir(sw, strKey_FilterWizardState, FilterWizardState) Then Exit Sub
        If Not wir(sw, strKey_FilterWizardTop, Pos(FilterWizardTop).ToString) Then Exit Sub
        If Not wir(sw, strKey_FilterWizardLeft, Pos(FilterWizardLeft).ToString) Then Exit Sub
        If Not wir(sw, strKey_FilterWizardWidth, Pos(FilterWizardWidth).ToString) Then Exit Sub
        If Not wir(sw, strKey_FilterWizardHeight, Pos(FilterWizardHeight).ToString) Then Exit Sub

        If Not wir(sw, strKey_ReportExtractState, ReportExtractState) Then Exit Sub
        If Not wir(sw, strKey_ReportExtractTop, Pos(ReportExtractTop).ToString) Then Exit Sub
        If Not wir(sw, strKey_ReportExtractLeft, Pos(ReportExtractLeft).ToString) Then Exit Sub
        If Not wir(sw, strKey_ReportExtractWidth, Pos(ReportExtractWidth).ToString) Then Exit Sub
        If Not wir(sw, strKey_ReportExtractHeight, Pos(ReportExtractHeight).ToString) Then Exit Sub

        ' The list pairs are written last, one line per entry. A failure while writing the public
        ' list stops the method before any tree list entries are written.
        If Not WriteArrays(sw, PreviousPublicLists, PreviousPublicListTexts, strKey_PreviousPublicLists) Then Exit Sub
        If Not WriteArrays(sw, PreviousTreeLists, PreviousTreelistTexts, strKey_PreviousTreeLists) Then Exit Sub
    End Sub
    ''' <summary>
    ''' This function is only necessary because a line of code had to be repeated over 100 times, once for every possible
    ''' single change to app state
    ''' </summary>
    ''' <param name="SR">Passed filehandle</param>
    ''' <param name="INI_Key">INI key to write to file</param>
    ''' <param name="INI_Value">INI value to write to file</param>
    ''' <returns>True if file written, false if failed.</returns>
    Private Function wir(ByVal SR As System.IO.StreamWriter, _
                         ByVal INI_Key As String, _
                         ByVal INI_Value As String) As Boolean
        Try
            ' Writes one line per call, such as "InsTabLn=8". Any exception the writer raises is
            ' caught and reported as False instead of propagating to the caller.
            SR.WriteLine(INI_Key & strEQ & INI_Value)
            wir = True
        Catch ex As Exception
            wir = False
        End Try
    End Function
    ''' <summary>
    ''' Any negative number becomes 10
    ''' This prevents window parts from being positioned outside the visible monitor
    ''' Numbers like -32000 are used by Windows to position dragged off-screen windows
    ''' </summary>
    ''' <param name="IntNbr">Integer to check</param>
    ''' <returns>Original integer or 10 if original is negative</returns>
    Private Function Pos(ByVal IntNbr As Integer) As Integer
        Pos = IntNbr
        ' Only negative values are replaced: -5 gives 10, 0 stays 0 and 250 stays 250.
        If Pos < 0 Then Return (10)
        Return (IntNbr)
    End Function
    ''' <summary>
    ''' Writes two matching arrays joined by a "%^&" token.
    ''' </summary>
    ''' <param name="sw">Passed file handle</param>
    ''' <param name="PathArray">Array of paths</param>
    ''' <param name="TextArray">Array of text</param>
    ''' <returns>True if file written, false if failed</returns>
    Private Function WriteArrays(ByRef sw As System.IO.StreamWriter, _
                            ByRef PathArray As String(), _
                            ByRef TextArray As String(), _
                            ByRef INIKey As String) As Boolean
        ' Starts as True, so an empty list (upper bound -1, loop never entered) reports success
        ' and writes nothing.
        WriteArrays = True
        ' One builder serves every entry. It is cleared at the top of each pass so an entry never
        ' carries the previous entry's text.
        Dim mySB As New tgs_stringbuilder.C_StringBuilder
        ' The loop bounds come from PathArray only. TextArray must have at least as many elements,
        ' or indexing it throws IndexOutOfRangeException. ReadINI starts both arrays empty rather
        ' than Nothing.
        For I As Integer = 0 To PathArray.GetUpperBound(0)
            With mySB
                .Clear()
                .AppendString(PathArray(I))
                .AppendString("%^&")
                ' A path C:\a.txt with text Sales produces the value "C:\a.txt%^&Sales", which
                ' ParseItem splits back apart. A path or text that itself contains %^& splits into
                ' more than two parts and is dropped when read.
                .AppendString(TextArray(I))
                ' The first failed line ends the method with False, which in turn makes
                ' PopulateINI stop.
                If Not wir(sw, INIKey, .FullText) Then Return (False)
            End With
        Next I
    End Function
    ''' <summary>
    ''' Reads Lcl_App.INI file
    ''' </summary>
    Public Sub ReadINI()
        ' Every field is reset to a default first, so any key missing from the file, or rejected
        ' by InterpretItem, keeps the value set here. Because this is a Structure, ReadINI changes
        ' only the instance it is called on, not any copy of it.
        MaximizeAtStartup = False
        MinimizeAtStartup = False
        NormalAtStartup = True
        LibViewAtStartup = False
        HideMainWindow = True
        ShowNavigationPanel = True
        NavigationPanelWidth = 300
        ShowFilenamesOnNavPanel = True
        ShowLibraryPanel = True
        ' Used when the file has no LtLibPth line, or when the saved folder fails the existence
        ' check in InterpretItem.
        LastLibraryPath = "C:\"
        PathToViewTreelist = ""
        PathToPublicList = ""
        ShowMessages = True
        ShowReminders = True
        InsertTabLength = 8
        ResponseHistory = False
        AutoUpdateCheck = True
        LibViewState = FormWindowState.Normal
        LibViewTop = 10
        LibViewLeft = 10
        ' Default sizes come from the current size of each form, so reading settings accesses
        ' those form objects.
        LibViewWidth = F_LibView.Size.Width
        LibViewHeight = F_LibView.Size.Height
        LibViewAlwaysOnTop = True
        LibViewShowFilenames = True
        PromptTop = 10
        PromptLeft = 10
        RepeatPromptTop = 10
        RepeatPromptLeft = 10
        InsertState = FormWindowState.Normal
        InsertTop = 10
        InsertLeft = 10
        InsertWidth = F_Insert.Size.Width
        InsertHeight = F_Insert.Size.Height
        BTIState = FormWindowState.Normal
        BTITop = 10
        BTILeft = 10
        BTIWidth = F_BlocksToInclude.Size.Width
        BTIHeight = F_BlocksToInclude.Size.Height
        ListState = FormWindowState.Normal
        ListTop = 10
        ListLeft = 10
        ListWidth = F_List.Size.Width
        ListHeight = F_List.Size.Height
        TreelistState = FormWindowState.Normal
        TreelistTop = 10
        TreelistLeft = 10
        TreelistWidth = F_TreeList.Size.Width
        TreelistHeight = F_TreeList.Size.Height
        QuicBoardState = FormWindowState.Normal
        QuicBoardTop = 10
        QuicBoardLeft = 10
        QuicBoardWidth = F_QuicBoard.Size.Width
        QuicBoardHeight = F_QuicBoard.Size.Height
        ClipboardState = FormWindowState.Normal
        ClipboardTop = 10
        ClipboardLeft = 10
        ClipboardWidth = F_Clipboard.Size.Width
        ClipboardHeight = F_Clipboard.Size.Height
        EditRTBState = FormWindowState.Normal
        EditRTBTop = 10
        EditRTBLeft = 10
        EditRTBWidth = F_Edit_RTB.Size.Width
        EditRTBHeight = F_Edit_RTB.Size.Height
        EditTextState = FormWindowState.Normal
        EditTextTop = 10
        EditTextLeft = 10
        EditTextWidth = F_Edit_LibraryFile.Size.Width
        EditTextHeight = F_Edit_LibraryFile.Size.Height
        PromptWizardState = FormWindowState.Normal
        PromptWizardTop = 10
        PromptWizardLeft = 10
        PromptWizardWidth = F_Wizard_Prompt.Size.Width
        PromptWizardHeight = F_Wizard_Prompt.Size.Height
        RepeatingPromptWizardTop = 10
        RepeatingPromptWizardLeft = 10
        InsertWizardTop = 10
        InsertWizardLeft = 10
        FillerWizardTop = 10
        FillerWizardLeft = 10
        BlockWizardState = FormWindowState.Normal
        BlockWizardTop = 10
        BlockWizardLeft = 10
        BlockWizardWidth = F_Wizard_Block.Size.Width
        BlockWizardHeight = F_Wizard_Block.Size.Height
        CreateListWizardState = FormWindowState.Normal
        CreateListWizardTop = 10
        CreateListWizardLeft = 10
        CreateListWizardWidth = F_Wizard_List_Create.Size.Width
        CreateListWizardHeight = F_Wizard_List_Create.Size.Height
        LocalListWizardTop = 10
        LocalListWizardLeft = 10
        PublicListWizardTop = 10
        PublicListWizardLeft = 10
        TreeListWizardTop = 10
        TreeListWizardLeft = 10
        PPCLSectionWizardTop = 10
        PPCLSectionWizardLeft = 10
        FilterWizardState = FormWindowState.Normal
        FilterWizardTop = 10
        FilterWizardLeft = 10
        FilterWizardWidth = F_Filter_Wizard.Size.Width
        FilterWizardHeight = F_Filter_Wizard.Size.Height
        ReportExtractState = FormWindowState.Normal
        ReportExtractTop = 10
        ReportExtractLeft = 10
        ReportExtractWidth = F_Build_Treelist.Size.Width
        ReportExtractHeight = F_Build_Treelist.Size.Height
        ' These are set to empty arrays rather than Nothing. ParseItem can then add to them, and
        ' WriteArrays gets an upper bound of -1 instead of an exception.
        PreviousPublicLists = New String() {}
        PreviousPublicListTexts = New String() {}
        PreviousTreeLists = New String() {}
        PreviousTreelistTexts = New String() {}

        ' When no file exists yet, the defaults just assigned are saved first. The read below then
        ' always finds a file, and on a first run it reloads those same defaults. This step must
        ' stay after the default assignments.
        If Not System.IO.File.Exists(gtApp_INI_Path) Then WriteINI()

        Dim SR As System.IO.StreamReader
        ' OpenText sits outside the Try, so a failure to open the file propagates without reaching
        ' the Finally.
        SR = System.IO.File.OpenText(gtApp_INI_Path)
        Try
        ' Split replaces this array on every line, so its initial empty value is never examined.
        Dim myIniParts() As String = New String() {}
        ' Peek returns -1 at the end of the stream, so each line is read exactly once.
        Do While SR.Peek <> -1
            ' A split limit of 2 cuts only at the first "=", so values containing "=" stay whole.
            ' For example, "LtLibPth=C:\a=b" gives the key "LtLibPth" and the value "C:\a=b".
            myIniParts = SR.ReadLine.Split("=".ToCharArray, 2)
            ' A line with no "=" produces a single part (upper bound 0) and is skipped. A line
            ' ending in "=" produces an empty value, which the Boolean and numeric conversions in
            ' InterpretItem reject by throwing.
            If myIniParts.GetUpperBound(0) = 1 Then InterpretItem(myIniParts)
        Loop
        Finally
        ' The Finally closes the reader even when a conversion in InterpretItem throws. That
        ' exception still leaves ReadINI, so fields read before it keep their new values and later
        ' fields keep their defaults.
        SR.Close()
        SR.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Sets variable based on the string from the INI file
    ''' </summary>
    ''' <param name="ini">Key/Value pair [0]=key, [1]=value</param>
    Private Sub InterpretItem(ByRef ini() As String)
        ' One folder checker is reused by all three path keys. Each resets FolderPath before
        ' asking FolderExists.
        Dim mtFolderProperty As New tgs_folders_and_files.C_FolderExists
        ' Keys are matched by exact string comparison. Keys not listed fall through, since there
        ' is no Case Else, and are ignored. A repeated scalar key just overwrites, so the last
        ' matching line in the file wins.
        Select Case ini(0)
            Case strKey_MaximizeAtStartup
                ' CBool accepts the "True"/"False" text written by PopulateINI and also numeric
                ' text, where nonzero means True. Any other text throws InvalidCastException,
                ' which ends ReadINI.
                MaximizeAtStartup = CBool(ini(1))
            Case strKey_MinimizeAtStartup
                MinimizeAtStartup = CBool(ini(1))
            Case strKey_NormalAtStartup
                NormalAtStartup = CBool(ini(1))
            Case strKey_LibViewAtStartup
                LibViewAtStartup = CBool(ini(1))
            Case strKey_HideMainWindow
                HideMainWindow = CBool(ini(1))
            Case strKey_ShowNavigationPanel
                ShowNavigationPanel = CBool(ini(1))
            Case strKey_NavigationPanelWidth
                ' CLng rounds fractional text and throws for text that is not numeric.
                NavigationPanelWidth = CLng(ini(1))
            Case strKey_ShowFilenamesOnNavPanel
                ShowFilenamesOnNavPanel = CBool(ini(1))
            Case strKey_ShowLibraryPanel
                ShowLibraryPanel = CBool(ini(1))
            Case strKey_LastLibraryPath
                mtFolderProperty.FolderPath = ini(1)
                ' The saved path replaces the default "C:\" only when FolderExists is True after
                ' FolderPath is set. Otherwise the default stays.
                If mtFolderProperty.FolderExists Then LastLibraryPath = ini(1)
            Case strKey_PathToViewTreelist
                mtFolderProperty.FolderPath = ini(1)
                ' The default of an empty string remains when the saved folder fails the check.
                ' The same holds for PathToPublicList below.
                If mtFolderProperty.FolderExists Then PathToViewTreelist = ini(1)
            Case strKey_PathToPublicList
                mtFolderProperty.FolderPath = ini(1)
                If mtFolderProperty.FolderExists Then PathToPublicList = ini(1)
            Case strKey_ShowMessages
                ShowMessages = CBool(ini(1))
            Case strKey_ShowReminders
                ShowReminders = CBool(ini(1))
            Case strKey_InsertTabLength
                ' Non-numeric text throws here, so InsertTabLength keeps its default of 8 while
                ' the exception leaves ReadINI.
                InsertTabLength = CInt(ini(1))
            Case strKey_ResponseHistory
                ResponseHistory = CBool(ini(1))
            Case strKey_AutoUpdateCheck
                AutoUpdateCheck = CBool(ini(1))

            Case strKey_LibViewState
                ' Assigning the text to the enum converts it implicitly, so "2" becomes Maximized.
                ' Non-numeric text throws, and a number that is not a defined state is stored
                ' without any check.
                LibViewState = ini(1)
            Case strKey_LibViewTop
                ' The CLng result is narrowed into an Integer field, so a number beyond the
                ' Integer range throws OverflowException.
                LibViewTop = CLng(ini(1))
            Case strKey_LibViewLeft
                LibViewLeft = CLng(ini(1))
            Case strKey_LibViewWidth
                LibViewWidth = CLng(ini(1))
            Case strKey_LibViewHeight
                LibViewHeight = CLng(ini(1))
            Case strKey_LibViewAlwaysOnTop
                LibViewAlwaysOnTop = CBool(ini(1))
            Case strKey_LibViewShowFilenames
                LibViewShowFilenames = CBool(ini(1))

            Case strKey_PromptTop
                ' CInt rounds halves to the even neighbour, so "10.5" gives 10 and "11.5" gives
                ' 12. Negative values are accepted here, because Pos is applied only when saving.
                PromptTop = CInt(ini(1))
            Case strKey_PromptLeft
                PromptLeft = CInt(ini(1))
            Case strKey_RepeatPromptTop
                RepeatPromptTop = CInt(ini(1))
            Case strKey_RepeatPromptLeft
                RepeatPromptLeft = CInt(ini(1))

            Case strKey_InsertState
                InsertState = ini(1)
            Case strKey_InsertTop
                InsertTop = CInt(ini(1))
            Case strKey_InsertLeft
                InsertLeft = CInt(ini(1))
            Case strKey_InsertWidth
                InsertWidth = CInt(ini(1))
            Case strKey_InsertHeight
                InsertHeight = CInt(ini(1))

            Case strKey_BTIState
                BTIState = ini(1)
            Case strKey_BTITop
                BTITop = CInt(ini(1))
            Case strKey_BTILeft
                BTILeft = CInt(ini(1))
            Case strKey_BTIWidth
                BTIWidth = CInt(ini(1))
            Case strKey_BTIHeight
                BTIHeight = CInt(ini(1))

            Case strKey_ListState
                ListState = ini(1)
            Case strKey_ListTop
                ListTop = CInt(ini(1))
            Case strKey_ListLeft
                ListLeft = CInt(ini(1))
            Case strKey_ListWidth
                ListWidth = CInt(ini(1))
            Case strKey_ListHeight
                ListHeight = CInt(ini(1))

            Case strKey_TreelistState
                TreelistState = ini(1)
            Case strKey_TreelistTop
                TreelistTop = CInt(ini(1))
            Case strKey_TreelistLeft
                TreelistLeft = CInt(ini(1))
            Case strKey_TreelistWidth
                TreelistWidth = CInt(ini(1))
            Case strKey_TreelistHeight
                TreelistHeight = CInt(ini(1))

            Case strKey_QuicBoardState
                QuicBoardState = ini(1)
            Case strKey_QuicBoardTop
                QuicBoardTop = CInt(ini(1))
            Case strKey_QuicBoardLeft
                QuicBoardLeft = CInt(ini(1))
            Case strKey_QuicBoardWidth
                QuicBoardWidth = CInt(ini(1))
            Case strKey_QuicBoardHeight
                QuicBoardHeight = CInt(ini(1))

            Case strKey_ClipboardState
                ClipboardState = ini(1)
            Case strKey_ClipboardTop
                ClipboardTop = CInt(ini(1))
            Case strKey_ClipboardLeft
                ClipboardLeft = CInt(ini(1))
            Case strKey_ClipboardWidth
                ClipboardWidth = CInt(ini(1))
            Case strKey_ClipboardHeight
                ClipboardHeight = CInt(ini(1))

            Case strKey_EditRTBState
                EditRTBState = ini(1)
            Case strKey_EditRTBTop
                EditRTBTop = CInt(ini(1))
            Case strKey_EditRTBLeft
                EditRTBLeft = CInt(ini(1))
            Case strKey_EditRTBWidth
                EditRTBWidth = CInt(ini(1))
            Case strKey_EditRTBHeight
                EditRTBHeight = CInt(ini(1))

            Case strKey_EditTextState
                EditTextState = ini(1)
            Case strKey_EditTextTop
                EditTextTop = CInt(ini(1))
            Case strKey_EditTextLeft
                EditTextLeft = CInt(ini(1))
            Case strKey_EditTextWidth
                EditTextWidth = CInt(ini(1))
            Case strKey_EditTextHeight
                EditTextHeight = CInt(ini(1))

            Case strKey_PromptWizardState
                PromptWizardState = ini(1)
            Case strKey_PromptWizardTop
                PromptWizardTop = CInt(ini(1))
            Case strKey_PromptWizardLeft
                PromptWizardLeft = CInt(ini(1))
            Case strKey_PromptWizardWidth
                PromptWizardWidth = CInt(ini(1))
            Case strKey_PromptWizardHeight
                PromptWizardHeight = CInt(ini(1))

            Case strKey_RepeatingPromptWizardTop
                RepeatingPromptWizardTop = CInt(ini(1))
            Case strKey_RepeatingPromptWizardLeft
                RepeatingPromptWizardLeft = CInt(ini(1))

            Case strKey_InsertWizardTop
                InsertWizardTop = CInt(ini(1))
            Case strKey_InsertWizardLeft
                InsertWizardLeft = CInt(ini(1))

            Case strKey_FillerWizardTop
                FillerWizardTop = CInt(ini(1))
            Case strKey_FillerWizardLeft
                FillerWizardLeft = CInt(ini(1))

            Case strKey_BlockWizardState
                BlockWizardState = ini(1)
            Case strKey_BlockWizardTop
                BlockWizardTop = CInt(ini(1))
            Case strKey_BlockWizardLeft
                BlockWizardLeft = CInt(ini(1))
            Case strKey_BlockWizardWidth
                BlockWizardWidth = CInt(ini(1))
            Case strKey_BlockWizardHeight
                BlockWizardHeight = CInt(ini(1))

            Case strKey_CreateListWizardState
                CreateListWizardState = ini(1)
            Case strKey_CreateListWizardTop
                CreateListWizardTop = CInt(ini(1))
            Case strKey_CreateListWizardLeft
                CreateListWizardLeft = CInt(ini(1))
            Case strKey_CreateListWizardWidth
                CreateListWizardWidth = CInt(ini(1))
            Case strKey_CreateListWizardHeight
                CreateListWizardHeight = CInt(ini(1))

            Case strKey_LocalListWizardTop
                LocalListWizardTop = CInt(ini(1))
            Case strKey_LocalListWizardLeft
                LocalListWizardLeft = CInt(ini(1))
            Case strKey_PublicListWizardTop
                PublicListWizardTop = CInt(ini(1))
            Case strKey_PublicListWizardLeft
                PublicListWizardLeft = CInt(ini(1))
            Case strKey_TreeListWizardTop
                TreeListWizardTop = CInt(ini(1))
            Case strKey_TreeListWizardLeft
                TreeListWizardLeft = CInt(ini(1))
            Case strKey_PPCLSectionWizardTop
                PPCLSectionWizardTop = CInt(ini(1))
            Case strKey_PPCLSectionWizardLeft
                PPCLSectionWizardLeft = CInt(ini(1))

            Case strKey_FilterWizardState
                FilterWizardState = ini(1)
            Case strKey_FilterWizardTop
                FilterWizardTop = CInt(ini(1))
            Case strKey_FilterWizardLeft
                FilterWizardLeft = CInt(ini(1))
            Case strKey_FilterWizardWidth
                FilterWizardWidth = CInt(ini(1))
            Case strKey_FilterWizardHeight
                FilterWizardHeight = CInt(ini(1))

            Case strKey_ReportExtractState
                ' Unlike the other window states, this one uses an explicit CInt before storing
                ' the result in the enum. The outcome matches the implicit conversions used
                ' elsewhere.
                ReportExtractState = CInt(ini(1))
            Case strKey_ReportExtractTop
                ReportExtractTop = CInt(ini(1))
            Case strKey_ReportExtractLeft
                ReportExtractLeft = CInt(ini(1))
            Case strKey_ReportExtractWidth
                ReportExtractWidth = CInt(ini(1))
            Case strKey_ReportExtractHeight
                ReportExtractHeight = CInt(ini(1))

            Case strKey_PreviousPublicLists
                ' List keys append rather than overwrite. The arrays are passed ByRef so that
                ' changes ParseItem makes to the arrays themselves reach these fields.
                ParseItem(ini, PreviousPublicLists, PreviousPublicListTexts)
            Case strKey_PreviousTreeLists
                ParseItem(ini, PreviousTreeLists, PreviousTreelistTexts)

        End Select
    End Sub
    ''' <summary>
    ''' Parses a "path|title" joined by the %^& token
    ''' </summary>
    ''' <param name="ini">Key from .INI file</param>
    ''' <param name="PathArray">Path [0], Title [1]</param>
    Private Sub ParseItem(ByRef ini() As String, ByRef PathArray As String(), ByRef TextArray As String())
        ' Two entry forms are accepted: "path%^&text", and a bare path that gets an empty text.
        Dim mySplit() As String = New String() {}
        Dim myStr As New tgs_strings.C_Strings
        ' The token check comes first, so a value containing %^& is never treated as a bare path,
        ' even when splitting it fails.
        If ini(1).Contains("%^&") Then
            mySplit = myStr.SplitMultiple(ini(1), "%^&", False)
            ' Exactly two parts are required. "C:\a.txt%^&Sales" passes, while a value holding the
            ' token twice gives three parts and is dropped.
            If mySplit.GetUpperBound(0) = 1 Then
                ' File.Exists is False for directories and for missing files. Entries whose file
                ' has gone are dropped on reading, and the next save omits them.
                If System.IO.File.Exists(mySplit(0)) Then
                    myStr.AddStringToArray(PathArray, mySplit(0))
                    myStr.AddStringToArray(TextArray, mySplit(1))
                End If
            End If
            ' Returning here stops the token form from falling through to the bare-path handling
            ' below.
            Return
        End If
        ' The whole value is taken as a path. An empty string is added to the text array so both
        ' arrays keep the same length.
        If System.IO.File.Exists(ini(1)) Then
            myStr.AddStringToArray(PathArray, ini(1))
            myStr.AddStringToArray(TextArray, "")
        End If
    End Sub
End Structure
