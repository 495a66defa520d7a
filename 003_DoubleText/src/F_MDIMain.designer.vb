Partial Class F_MDIMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_MDIMain))
        Me.mnuMenu = New System.Windows.Forms.MenuStrip
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFile_NewLibraryFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFile_Sep1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuFile_BrowseLibrary = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFile_RefreshFilesTitles = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFile_CopyLibrary = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFile_Sep2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuFile_Display = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFile_Refresh = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFile_Repeat = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFile_RepeatToFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFile_Sep3 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuFile_SystemTray = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFile_Exit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEdit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEdit_Overview = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEdit_Sep1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuEdit_LibraryFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEdit_NotePad = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEdit_Sep2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuEdit_DeleteHistory = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuView = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuView_Library = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuView_LibraryFiles = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuView_Sep1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuView_Overview = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuView_Tree_List = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuView_Sep2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuView_LibraryFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuView_NotePad = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuView_History = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuView_Sep3 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuView_UnselectText = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuTools = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuTools_LibView = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuTools_Sep1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuTools_FilterWizard = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuTools_BuildTreeList = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuTools_Sep2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuTools_Clipboard = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuTools_Clipboard_Clear = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuTools_Clipboard_View = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuTools_QuicBoard = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuTools_QuicBoard_PasteFromClipboard = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuTools_QuicBoard_CopyToClipboard = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuTools_QuicBoard_Sep1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuTools_QuicBoard_Clear = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuTools_QuicBoard_View = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuMenu_Tools_Sep3 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuTools_Options = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelp_UserGuide = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelp_Sep1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuHelp_DoubleTextOnline = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelp_ContactUs = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelp_CheckForUpdate = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelp_Sep2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuHelp_BuyLicense = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelp_EnterActivationCode = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelp_Sep3 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuHelp_About = New System.Windows.Forms.ToolStripMenuItem
        Me.nicSysTray = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.cmnuSysTray = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmnuSysTray_Restore = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuSysTray_Sep1 = New System.Windows.Forms.ToolStripSeparator
        Me.cmnuSysTray_Exit = New System.Windows.Forms.ToolStripMenuItem
        Me.imgSysTray = New System.Windows.Forms.ImageList(Me.components)
        Me.pnlLibrary = New System.Windows.Forms.Panel
        Me.btnOverview = New System.Windows.Forms.Button
        Me.btnBrowse = New System.Windows.Forms.Button
        Me.lblLibrary = New System.Windows.Forms.Label
        Me.txtLocalPath = New System.Windows.Forms.TextBox
        Me.pnlNavigation = New System.Windows.Forms.Panel
        Me.rdoTitles = New System.Windows.Forms.RadioButton
        Me.rdoFilenames = New System.Windows.Forms.RadioButton
        Me.lvwFiles = New System.Windows.Forms.ListView
        Me.chdrHiddenx = New System.Windows.Forms.ColumnHeader
        Me.chdrPPCL = New System.Windows.Forms.ColumnHeader
        Me.chdrFile = New System.Windows.Forms.ColumnHeader
        Me.chdrReminder = New System.Windows.Forms.ColumnHeader
        Me.chdrNotePad = New System.Windows.Forms.ColumnHeader
        Me.chdrHistory = New System.Windows.Forms.ColumnHeader
        Me.cmnuNavPanel = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmnuNavPanel_Display = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuNavPanel_RefreshLibraryFile = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuNavPanel_Repeat = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuNavPanel_RepeatToFile = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnNavPanel_Sep1 = New System.Windows.Forms.ToolStripSeparator
        Me.cmnuNavPanel_EditLibraryFile = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuNavPanel_CopyLibraryFile = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuNavPanel_DeleteLibraryFile = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnNavPanel_Sep2 = New System.Windows.Forms.ToolStripSeparator
        Me.cmnuNavPanel_Cancel = New System.Windows.Forms.ToolStripMenuItem
        Me.tspTreeBar = New System.Windows.Forms.ToolStrip
        Me.tspHideLibraryFiles = New System.Windows.Forms.ToolStripButton
        Me.tspRefreshFiles = New System.Windows.Forms.ToolStripButton
        Me.splVertical = New System.Windows.Forms.Splitter
        Me.pnlFile = New System.Windows.Forms.Panel
        Me.tspDesktopBar = New System.Windows.Forms.ToolStrip
        Me.tspShowLibraryFiles = New System.Windows.Forms.ToolStripButton
        Me.tabMain = New System.Windows.Forms.TabControl
        Me.tpgLibraryFile = New System.Windows.Forms.TabPage
        Me.txtReminder = New System.Windows.Forms.TextBox
        Me.btnEditLibraryFile = New System.Windows.Forms.Button
        Me.lvwText = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.lblReminder = New System.Windows.Forms.Label
        Me.lblTitleCaption = New System.Windows.Forms.Label
        Me.lblTitle = New System.Windows.Forms.Label
        Me.tpgNotePad = New System.Windows.Forms.TabPage
        Me.btnEditNotePad = New System.Windows.Forms.Button
        Me.rtbNotePad = New System.Windows.Forms.RichTextBox
        Me.tpgHistory = New System.Windows.Forms.TabPage
        Me.btnDeleteHistory = New System.Windows.Forms.Button
        Me.rtbHistory = New System.Windows.Forms.RichTextBox
        Me.cmnuHistory = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmnuHistory_Copy = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuHistory_Sep1 = New System.Windows.Forms.ToolStripSeparator
        Me.cmnuHistory_Cancel = New System.Windows.Forms.ToolStripMenuItem
        Me.lblRepetition = New System.Windows.Forms.Label
        Me.cmbTimestamps = New System.Windows.Forms.ComboBox
        Me.imgList = New System.Windows.Forms.ImageList(Me.components)
        Me.chdrHidden = New System.Windows.Forms.ColumnHeader
        Me.chdrRow = New System.Windows.Forms.ColumnHeader
        Me.chdrText = New System.Windows.Forms.ColumnHeader
        Me.chdrBlocks = New System.Windows.Forms.ColumnHeader
        Me.mnuMenu.SuspendLayout()
        Me.cmnuSysTray.SuspendLayout()
        Me.pnlLibrary.SuspendLayout()
        Me.pnlNavigation.SuspendLayout()
        Me.cmnuNavPanel.SuspendLayout()
        Me.tspTreeBar.SuspendLayout()
        Me.pnlFile.SuspendLayout()
        Me.tspDesktopBar.SuspendLayout()
        Me.tabMain.SuspendLayout()
        Me.tpgLibraryFile.SuspendLayout()
        Me.tpgNotePad.SuspendLayout()
        Me.tpgHistory.SuspendLayout()
        Me.cmnuHistory.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuMenu
        '
        Me.mnuMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuEdit, Me.mnuView, Me.mnuTools, Me.mnuHelp})
        Me.mnuMenu.Location = New System.Drawing.Point(0, 0)
        Me.mnuMenu.Name = "mnuMenu"
        Me.mnuMenu.Size = New System.Drawing.Size(747, 24)
        Me.mnuMenu.TabIndex = 1
        Me.mnuMenu.Text = "MenuStrip1"
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile_NewLibraryFile, Me.mnuFile_Sep1, Me.mnuFile_BrowseLibrary, Me.mnuFile_RefreshFilesTitles, Me.mnuFile_CopyLibrary, Me.mnuFile_Sep2, Me.mnuFile_Display, Me.mnuFile_Refresh, Me.mnuFile_Repeat, Me.mnuFile_RepeatToFile, Me.mnuFile_Sep3, Me.mnuFile_SystemTray, Me.mnuFile_Exit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(35, 20)
        Me.mnuFile.Text = "&File"
        '
        'mnuFile_NewLibraryFile
        '
        Me.mnuFile_NewLibraryFile.Image = CType(resources.GetObject("mnuFile_NewLibraryFile.Image"), System.Drawing.Image)
        Me.mnuFile_NewLibraryFile.Name = "mnuFile_NewLibraryFile"
        Me.mnuFile_NewLibraryFile.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.mnuFile_NewLibraryFile.Size = New System.Drawing.Size(224, 22)
        Me.mnuFile_NewLibraryFile.Text = "&New Library File"
        '
        'mnuFile_Sep1
        '
        Me.mnuFile_Sep1.Name = "mnuFile_Sep1"
        Me.mnuFile_Sep1.Size = New System.Drawing.Size(221, 6)
        '
        'mnuFile_BrowseLibrary
        '
        Me.mnuFile_BrowseLibrary.Image = CType(resources.GetObject("mnuFile_BrowseLibrary.Image"), System.Drawing.Image)
        Me.mnuFile_BrowseLibrary.Name = "mnuFile_BrowseLibrary"
        Me.mnuFile_BrowseLibrary.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.mnuFile_BrowseLibrary.Size = New System.Drawing.Size(224, 22)
        Me.mnuFile_BrowseLibrary.Text = "&Browse Library"
        '
        'mnuFile_RefreshFilesTitles
        '
        Me.mnuFile_RefreshFilesTitles.Image = CType(resources.GetObject("mnuFile_RefreshFilesTitles.Image"), System.Drawing.Image)
        Me.mnuFile_RefreshFilesTitles.Name = "mnuFile_RefreshFilesTitles"
        Me.mnuFile_RefreshFilesTitles.Size = New System.Drawing.Size(224, 22)
        Me.mnuFile_RefreshFilesTitles.Text = "Refresh Files/&Titles"
        '
        'mnuFile_CopyLibrary
        '
        Me.mnuFile_CopyLibrary.Image = CType(resources.GetObject("mnuFile_CopyLibrary.Image"), System.Drawing.Image)
        Me.mnuFile_CopyLibrary.Name = "mnuFile_CopyLibrary"
        Me.mnuFile_CopyLibrary.Size = New System.Drawing.Size(224, 22)
        Me.mnuFile_CopyLibrary.Text = "&Copy Library"
        '
        'mnuFile_Sep2
        '
        Me.mnuFile_Sep2.Name = "mnuFile_Sep2"
        Me.mnuFile_Sep2.Size = New System.Drawing.Size(221, 6)
        '
        'mnuFile_Display
        '
        Me.mnuFile_Display.Image = CType(resources.GetObject("mnuFile_Display.Image"), System.Drawing.Image)
        Me.mnuFile_Display.Name = "mnuFile_Display"
        Me.mnuFile_Display.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.Y), System.Windows.Forms.Keys)
        Me.mnuFile_Display.Size = New System.Drawing.Size(224, 22)
        Me.mnuFile_Display.Text = "&Display"
        '
        'mnuFile_Refresh
        '
        Me.mnuFile_Refresh.Image = CType(resources.GetObject("mnuFile_Refresh.Image"), System.Drawing.Image)
        Me.mnuFile_Refresh.Name = "mnuFile_Refresh"
        Me.mnuFile_Refresh.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F5), System.Windows.Forms.Keys)
        Me.mnuFile_Refresh.Size = New System.Drawing.Size(224, 22)
        Me.mnuFile_Refresh.Text = "Re&fresh"
        '
        'mnuFile_Repeat
        '
        Me.mnuFile_Repeat.Image = CType(resources.GetObject("mnuFile_Repeat.Image"), System.Drawing.Image)
        Me.mnuFile_Repeat.Name = "mnuFile_Repeat"
        Me.mnuFile_Repeat.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.mnuFile_Repeat.Size = New System.Drawing.Size(224, 22)
        Me.mnuFile_Repeat.Text = "&Repeat"
        '
        'mnuFile_RepeatToFile
        '
        Me.mnuFile_RepeatToFile.Image = CType(resources.GetObject("mnuFile_RepeatToFile.Image"), System.Drawing.Image)
        Me.mnuFile_RepeatToFile.Name = "mnuFile_RepeatToFile"
        Me.mnuFile_RepeatToFile.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.Q), System.Windows.Forms.Keys)
        Me.mnuFile_RepeatToFile.Size = New System.Drawing.Size(224, 22)
        Me.mnuFile_RepeatToFile.Text = "R&epeat To File"
        '
        'mnuFile_Sep3
        '
        Me.mnuFile_Sep3.Name = "mnuFile_Sep3"
        Me.mnuFile_Sep3.Size = New System.Drawing.Size(221, 6)
        '
        'mnuFile_SystemTray
        '
        Me.mnuFile_SystemTray.Image = CType(resources.GetObject("mnuFile_SystemTray.Image"), System.Drawing.Image)
        Me.mnuFile_SystemTray.Name = "mnuFile_SystemTray"
        Me.mnuFile_SystemTray.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F3), System.Windows.Forms.Keys)
        Me.mnuFile_SystemTray.Size = New System.Drawing.Size(224, 22)
        Me.mnuFile_SystemTray.Text = "&System Tray"
        '
        'mnuFile_Exit
        '
        Me.mnuFile_Exit.Image = CType(resources.GetObject("mnuFile_Exit.Image"), System.Drawing.Image)
        Me.mnuFile_Exit.Name = "mnuFile_Exit"
        Me.mnuFile_Exit.Size = New System.Drawing.Size(224, 22)
        Me.mnuFile_Exit.Text = "E&xit"
        '
        'mnuEdit
        '
        Me.mnuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEdit_Overview, Me.mnuEdit_Sep1, Me.mnuEdit_LibraryFile, Me.mnuEdit_NotePad, Me.mnuEdit_Sep2, Me.mnuEdit_DeleteHistory})
        Me.mnuEdit.Name = "mnuEdit"
        Me.mnuEdit.Size = New System.Drawing.Size(37, 20)
        Me.mnuEdit.Text = "&Edit"
        '
        'mnuEdit_Overview
        '
        Me.mnuEdit_Overview.Image = CType(resources.GetObject("mnuEdit_Overview.Image"), System.Drawing.Image)
        Me.mnuEdit_Overview.Name = "mnuEdit_Overview"
        Me.mnuEdit_Overview.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.W), System.Windows.Forms.Keys)
        Me.mnuEdit_Overview.Size = New System.Drawing.Size(205, 22)
        Me.mnuEdit_Overview.Text = "&Overview"
        '
        'mnuEdit_Sep1
        '
        Me.mnuEdit_Sep1.Name = "mnuEdit_Sep1"
        Me.mnuEdit_Sep1.Size = New System.Drawing.Size(202, 6)
        '
        'mnuEdit_LibraryFile
        '
        Me.mnuEdit_LibraryFile.Image = CType(resources.GetObject("mnuEdit_LibraryFile.Image"), System.Drawing.Image)
        Me.mnuEdit_LibraryFile.Name = "mnuEdit_LibraryFile"
        Me.mnuEdit_LibraryFile.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.mnuEdit_LibraryFile.Size = New System.Drawing.Size(205, 22)
        Me.mnuEdit_LibraryFile.Text = "&Library File"
        '
        'mnuEdit_NotePad
        '
        Me.mnuEdit_NotePad.Image = CType(resources.GetObject("mnuEdit_NotePad.Image"), System.Drawing.Image)
        Me.mnuEdit_NotePad.Name = "mnuEdit_NotePad"
        Me.mnuEdit_NotePad.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.mnuEdit_NotePad.Size = New System.Drawing.Size(205, 22)
        Me.mnuEdit_NotePad.Text = "&Note Pad"
        '
        'mnuEdit_Sep2
        '
        Me.mnuEdit_Sep2.Name = "mnuEdit_Sep2"
        Me.mnuEdit_Sep2.Size = New System.Drawing.Size(202, 6)
        '
        'mnuEdit_DeleteHistory
        '
        Me.mnuEdit_DeleteHistory.Image = CType(resources.GetObject("mnuEdit_DeleteHistory.Image"), System.Drawing.Image)
        Me.mnuEdit_DeleteHistory.Name = "mnuEdit_DeleteHistory"
        Me.mnuEdit_DeleteHistory.Size = New System.Drawing.Size(205, 22)
        Me.mnuEdit_DeleteHistory.Text = "Delete &History"
        '
        'mnuView
        '
        Me.mnuView.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuView_Library, Me.mnuView_LibraryFiles, Me.mnuView_Sep1, Me.mnuView_Overview, Me.mnuView_Tree_List, Me.mnuView_Sep2, Me.mnuView_LibraryFile, Me.mnuView_NotePad, Me.mnuView_History, Me.mnuView_Sep3, Me.mnuView_UnselectText})
        Me.mnuView.Name = "mnuView"
        Me.mnuView.Size = New System.Drawing.Size(41, 20)
        Me.mnuView.Text = "&View"
        '
        'mnuView_Library
        '
        Me.mnuView_Library.Name = "mnuView_Library"
        Me.mnuView_Library.ShortcutKeys = System.Windows.Forms.Keys.F10
        Me.mnuView_Library.Size = New System.Drawing.Size(196, 22)
        Me.mnuView_Library.Text = "Library &Details"
        '
        'mnuView_LibraryFiles
        '
        Me.mnuView_LibraryFiles.CheckOnClick = True
        Me.mnuView_LibraryFiles.Name = "mnuView_LibraryFiles"
        Me.mnuView_LibraryFiles.ShortcutKeys = System.Windows.Forms.Keys.F11
        Me.mnuView_LibraryFiles.Size = New System.Drawing.Size(196, 22)
        Me.mnuView_LibraryFiles.Text = "Library &Files"
        '
        'mnuView_Sep1
        '
        Me.mnuView_Sep1.Name = "mnuView_Sep1"
        Me.mnuView_Sep1.Size = New System.Drawing.Size(193, 6)
        '
        'mnuView_Overview
        '
        Me.mnuView_Overview.Enabled = False
        Me.mnuView_Overview.Image = CType(resources.GetObject("mnuView_Overview.Image"), System.Drawing.Image)
        Me.mnuView_Overview.Name = "mnuView_Overview"
        Me.mnuView_Overview.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.W), System.Windows.Forms.Keys)
        Me.mnuView_Overview.Size = New System.Drawing.Size(196, 22)
        Me.mnuView_Overview.Text = "&Overview"
        '
        'mnuView_Tree_List
        '
        Me.mnuView_Tree_List.Image = CType(resources.GetObject("mnuView_Tree_List.Image"), System.Drawing.Image)
        Me.mnuView_Tree_List.Name = "mnuView_Tree_List"
        Me.mnuView_Tree_List.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.K), System.Windows.Forms.Keys)
        Me.mnuView_Tree_List.Size = New System.Drawing.Size(196, 22)
        Me.mnuView_Tree_List.Text = "&Tree List"
        '
        'mnuView_Sep2
        '
        Me.mnuView_Sep2.Name = "mnuView_Sep2"
        Me.mnuView_Sep2.Size = New System.Drawing.Size(193, 6)
        '
        'mnuView_LibraryFile
        '
        Me.mnuView_LibraryFile.Image = CType(resources.GetObject("mnuView_LibraryFile.Image"), System.Drawing.Image)
        Me.mnuView_LibraryFile.Name = "mnuView_LibraryFile"
        Me.mnuView_LibraryFile.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.mnuView_LibraryFile.Size = New System.Drawing.Size(196, 22)
        Me.mnuView_LibraryFile.Text = "&Library File Tab"
        '
        'mnuView_NotePad
        '
        Me.mnuView_NotePad.Image = CType(resources.GetObject("mnuView_NotePad.Image"), System.Drawing.Image)
        Me.mnuView_NotePad.Name = "mnuView_NotePad"
        Me.mnuView_NotePad.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.mnuView_NotePad.Size = New System.Drawing.Size(196, 22)
        Me.mnuView_NotePad.Text = "&Note Pad Tab"
        '
        'mnuView_History
        '
        Me.mnuView_History.Image = CType(resources.GetObject("mnuView_History.Image"), System.Drawing.Image)
        Me.mnuView_History.Name = "mnuView_History"
        Me.mnuView_History.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.G), System.Windows.Forms.Keys)
        Me.mnuView_History.Size = New System.Drawing.Size(196, 22)
        Me.mnuView_History.Text = "&History Tab"
        '
        'mnuView_Sep3
        '
        Me.mnuView_Sep3.Name = "mnuView_Sep3"
        Me.mnuView_Sep3.Size = New System.Drawing.Size(193, 6)
        '
        'mnuView_UnselectText
        '
        Me.mnuView_UnselectText.Name = "mnuView_UnselectText"
        Me.mnuView_UnselectText.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Q), System.Windows.Forms.Keys)
        Me.mnuView_UnselectText.Size = New System.Drawing.Size(196, 22)
        Me.mnuView_UnselectText.Text = "&Unselect Text"
        '
        'mnuTools
        '
        Me.mnuTools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTools_LibView, Me.mnuTools_Sep1, Me.mnuTools_FilterWizard, Me.mnuTools_BuildTreeList, Me.mnuTools_Sep2, Me.mnuTools_Clipboard, Me.mnuTools_QuicBoard, Me.mnuMenu_Tools_Sep3, Me.mnuTools_Options})
        Me.mnuTools.Name = "mnuTools"
        Me.mnuTools.Size = New System.Drawing.Size(44, 20)
        Me.mnuTools.Text = "&Tools"
        '
        'mnuTools_LibView
        '
        Me.mnuTools_LibView.Image = CType(resources.GetObject("mnuTools_LibView.Image"), System.Drawing.Image)
        Me.mnuTools_LibView.Name = "mnuTools_LibView"
        Me.mnuTools_LibView.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.J), System.Windows.Forms.Keys)
        Me.mnuTools_LibView.Size = New System.Drawing.Size(219, 22)
        Me.mnuTools_LibView.Text = "Lib&View"
        '
        'mnuTools_Sep1
        '
        Me.mnuTools_Sep1.Name = "mnuTools_Sep1"
        Me.mnuTools_Sep1.Size = New System.Drawing.Size(216, 6)
        '
        'mnuTools_FilterWizard
        '
        Me.mnuTools_FilterWizard.Image = CType(resources.GetObject("mnuTools_FilterWizard.Image"), System.Drawing.Image)
        Me.mnuTools_FilterWizard.Name = "mnuTools_FilterWizard"
        Me.mnuTools_FilterWizard.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.mnuTools_FilterWizard.Size = New System.Drawing.Size(219, 22)
        Me.mnuTools_FilterWizard.Text = "&Filter Wizard"
        '
        'mnuTools_BuildTreeList
        '
        Me.mnuTools_BuildTreeList.Image = CType(resources.GetObject("mnuTools_BuildTreeList.Image"), System.Drawing.Image)
        Me.mnuTools_BuildTreeList.Name = "mnuTools_BuildTreeList"
        Me.mnuTools_BuildTreeList.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.mnuTools_BuildTreeList.Size = New System.Drawing.Size(219, 22)
        Me.mnuTools_BuildTreeList.Text = "&Build Tree List"
        '
        'mnuTools_Sep2
        '
        Me.mnuTools_Sep2.Name = "mnuTools_Sep2"
        Me.mnuTools_Sep2.Size = New System.Drawing.Size(216, 6)
        '
        'mnuTools_Clipboard
        '
        Me.mnuTools_Clipboard.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTools_Clipboard_Clear, Me.mnuTools_Clipboard_View})
        Me.mnuTools_Clipboard.Image = CType(resources.GetObject("mnuTools_Clipboard.Image"), System.Drawing.Image)
        Me.mnuTools_Clipboard.Name = "mnuTools_Clipboard"
        Me.mnuTools_Clipboard.Size = New System.Drawing.Size(219, 22)
        Me.mnuTools_Clipboard.Text = "&Clipboard"
        '
        'mnuTools_Clipboard_Clear
        '
        Me.mnuTools_Clipboard_Clear.Image = CType(resources.GetObject("mnuTools_Clipboard_Clear.Image"), System.Drawing.Image)
        Me.mnuTools_Clipboard_Clear.Name = "mnuTools_Clipboard_Clear"
        Me.mnuTools_Clipboard_Clear.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.mnuTools_Clipboard_Clear.Size = New System.Drawing.Size(141, 22)
        Me.mnuTools_Clipboard_Clear.Text = "&Clear..."
        '
        'mnuTools_Clipboard_View
        '
        Me.mnuTools_Clipboard_View.Image = CType(resources.GetObject("mnuTools_Clipboard_View.Image"), System.Drawing.Image)
        Me.mnuTools_Clipboard_View.Name = "mnuTools_Clipboard_View"
        Me.mnuTools_Clipboard_View.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.mnuTools_Clipboard_View.Size = New System.Drawing.Size(141, 22)
        Me.mnuTools_Clipboard_View.Text = "&View"
        '
        'mnuTools_QuicBoard
        '
        Me.mnuTools_QuicBoard.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTools_QuicBoard_PasteFromClipboard, Me.mnuTools_QuicBoard_CopyToClipboard, Me.mnuTools_QuicBoard_Sep1, Me.mnuTools_QuicBoard_Clear, Me.mnuTools_QuicBoard_View})
        Me.mnuTools_QuicBoard.Image = CType(resources.GetObject("mnuTools_QuicBoard.Image"), System.Drawing.Image)
        Me.mnuTools_QuicBoard.Name = "mnuTools_QuicBoard"
        Me.mnuTools_QuicBoard.Size = New System.Drawing.Size(219, 22)
        Me.mnuTools_QuicBoard.Text = "&QuicBoard"
        '
        'mnuTools_QuicBoard_PasteFromClipboard
        '
        Me.mnuTools_QuicBoard_PasteFromClipboard.Image = CType(resources.GetObject("mnuTools_QuicBoard_PasteFromClipboard.Image"), System.Drawing.Image)
        Me.mnuTools_QuicBoard_PasteFromClipboard.Name = "mnuTools_QuicBoard_PasteFromClipboard"
        Me.mnuTools_QuicBoard_PasteFromClipboard.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.mnuTools_QuicBoard_PasteFromClipboard.Size = New System.Drawing.Size(206, 22)
        Me.mnuTools_QuicBoard_PasteFromClipboard.Text = "&Paste From Clipboard"
        '
        'mnuTools_QuicBoard_CopyToClipboard
        '
        Me.mnuTools_QuicBoard_CopyToClipboard.Image = CType(resources.GetObject("mnuTools_QuicBoard_CopyToClipboard.Image"), System.Drawing.Image)
        Me.mnuTools_QuicBoard_CopyToClipboard.Name = "mnuTools_QuicBoard_CopyToClipboard"
        Me.mnuTools_QuicBoard_CopyToClipboard.ShortcutKeys = System.Windows.Forms.Keys.F6
        Me.mnuTools_QuicBoard_CopyToClipboard.Size = New System.Drawing.Size(206, 22)
        Me.mnuTools_QuicBoard_CopyToClipboard.Text = "C&opy To Clipboard"
        '
        'mnuTools_QuicBoard_Sep1
        '
        Me.mnuTools_QuicBoard_Sep1.Name = "mnuTools_QuicBoard_Sep1"
        Me.mnuTools_QuicBoard_Sep1.Size = New System.Drawing.Size(203, 6)
        '
        'mnuTools_QuicBoard_Clear
        '
        Me.mnuTools_QuicBoard_Clear.Image = CType(resources.GetObject("mnuTools_QuicBoard_Clear.Image"), System.Drawing.Image)
        Me.mnuTools_QuicBoard_Clear.Name = "mnuTools_QuicBoard_Clear"
        Me.mnuTools_QuicBoard_Clear.ShortcutKeys = System.Windows.Forms.Keys.F7
        Me.mnuTools_QuicBoard_Clear.Size = New System.Drawing.Size(206, 22)
        Me.mnuTools_QuicBoard_Clear.Text = "&Clear..."
        '
        'mnuTools_QuicBoard_View
        '
        Me.mnuTools_QuicBoard_View.Image = CType(resources.GetObject("mnuTools_QuicBoard_View.Image"), System.Drawing.Image)
        Me.mnuTools_QuicBoard_View.Name = "mnuTools_QuicBoard_View"
        Me.mnuTools_QuicBoard_View.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.mnuTools_QuicBoard_View.Size = New System.Drawing.Size(206, 22)
        Me.mnuTools_QuicBoard_View.Text = "&View"
        '
        'mnuMenu_Tools_Sep3
        '
        Me.mnuMenu_Tools_Sep3.Name = "mnuMenu_Tools_Sep3"
        Me.mnuMenu_Tools_Sep3.Size = New System.Drawing.Size(216, 6)
        '
        'mnuTools_Options
        '
        Me.mnuTools_Options.Image = CType(resources.GetObject("mnuTools_Options.Image"), System.Drawing.Image)
        Me.mnuTools_Options.Name = "mnuTools_Options"
        Me.mnuTools_Options.Size = New System.Drawing.Size(219, 22)
        Me.mnuTools_Options.Text = "&Options"
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelp_UserGuide, Me.mnuHelp_Sep1, Me.mnuHelp_DoubleTextOnline, Me.mnuHelp_ContactUs, Me.mnuHelp_CheckForUpdate, Me.mnuHelp_Sep2, Me.mnuHelp_BuyLicense, Me.mnuHelp_EnterActivationCode, Me.mnuHelp_Sep3, Me.mnuHelp_About})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(40, 20)
        Me.mnuHelp.Text = "&Help"
        '
        'mnuHelp_UserGuide
        '
        Me.mnuHelp_UserGuide.Image = CType(resources.GetObject("mnuHelp_UserGuide.Image"), System.Drawing.Image)
        Me.mnuHelp_UserGuide.Name = "mnuHelp_UserGuide"
        Me.mnuHelp_UserGuide.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.mnuHelp_UserGuide.Size = New System.Drawing.Size(190, 22)
        Me.mnuHelp_UserGuide.Text = "&User Guide..."
        '
        'mnuHelp_Sep1
        '
        Me.mnuHelp_Sep1.Name = "mnuHelp_Sep1"
        Me.mnuHelp_Sep1.Size = New System.Drawing.Size(187, 6)
        '
        'mnuHelp_DoubleTextOnline
        '
        Me.mnuHelp_DoubleTextOnline.Image = CType(resources.GetObject("mnuHelp_DoubleTextOnline.Image"), System.Drawing.Image)
        Me.mnuHelp_DoubleTextOnline.Name = "mnuHelp_DoubleTextOnline"
        Me.mnuHelp_DoubleTextOnline.Size = New System.Drawing.Size(190, 22)
        Me.mnuHelp_DoubleTextOnline.Text = "&Double Text Online"
        '
        'mnuHelp_ContactUs
        '
        Me.mnuHelp_ContactUs.Image = CType(resources.GetObject("mnuHelp_ContactUs.Image"), System.Drawing.Image)
        Me.mnuHelp_ContactUs.Name = "mnuHelp_ContactUs"
        Me.mnuHelp_ContactUs.Size = New System.Drawing.Size(190, 22)
        Me.mnuHelp_ContactUs.Text = "&Contact Us"
        '
        'mnuHelp_CheckForUpdate
        '
        Me.mnuHelp_CheckForUpdate.Image = CType(resources.GetObject("mnuHelp_CheckForUpdate.Image"), System.Drawing.Image)
        Me.mnuHelp_CheckForUpdate.Name = "mnuHelp_CheckForUpdate"
        Me.mnuHelp_CheckForUpdate.Size = New System.Drawing.Size(190, 22)
        Me.mnuHelp_CheckForUpdate.Text = "C&heck For Update"
        '
        'mnuHelp_Sep2
        '
        Me.mnuHelp_Sep2.Name = "mnuHelp_Sep2"
        Me.mnuHelp_Sep2.Size = New System.Drawing.Size(187, 6)
        '
        'mnuHelp_BuyLicense
        '
        Me.mnuHelp_BuyLicense.Name = "mnuHelp_BuyLicense"
        Me.mnuHelp_BuyLicense.Size = New System.Drawing.Size(190, 22)
        Me.mnuHelp_BuyLicense.Text = "&Buy License"
        '
        'mnuHelp_EnterActivationCode
        '
        Me.mnuHelp_EnterActivationCode.Name = "mnuHelp_EnterActivationCode"
        Me.mnuHelp_EnterActivationCode.Size = New System.Drawing.Size(190, 22)
        Me.mnuHelp_EnterActivationCode.Text = "&Enter Activation Code"
        '
        'mnuHelp_Sep3
        '
        Me.mnuHelp_Sep3.Name = "mnuHelp_Sep3"
        Me.mnuHelp_Sep3.Size = New System.Drawing.Size(187, 6)
        '
        'mnuHelp_About
        '
        Me.mnuHelp_About.Name = "mnuHelp_About"
        Me.mnuHelp_About.Size = New System.Drawing.Size(190, 22)
        Me.mnuHelp_About.Text = "&About..."
        '
        'nicSysTray
        '
        Me.nicSysTray.ContextMenuStrip = Me.cmnuSysTray
        Me.nicSysTray.Icon = CType(resources.GetObject("nicSysTray.Icon"), System.Drawing.Icon)
        Me.nicSysTray.Text = "Double Text"
        Me.nicSysTray.Visible = True
        '
        'cmnuSysTray
        '
        Me.cmnuSysTray.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnuSysTray_Restore, Me.cmnuSysTray_Sep1, Me.cmnuSysTray_Exit})
        Me.cmnuSysTray.Name = "cmnuSystemTray"
        Me.cmnuSysTray.Size = New System.Drawing.Size(124, 54)
        '
        'cmnuSysTray_Restore
        '
        Me.cmnuSysTray_Restore.Image = CType(resources.GetObject("cmnuSysTray_Restore.Image"), System.Drawing.Image)
        Me.cmnuSysTray_Restore.Name = "cmnuSysTray_Restore"
        Me.cmnuSysTray_Restore.Size = New System.Drawing.Size(123, 22)
        Me.cmnuSysTray_Restore.Text = strRESTORE
        '
        'cmnuSysTray_Sep1
        '
        Me.cmnuSysTray_Sep1.Name = "cmnuSysTray_Sep1"
        Me.cmnuSysTray_Sep1.Size = New System.Drawing.Size(120, 6)
        '
        'cmnuSysTray_Exit
        '
        Me.cmnuSysTray_Exit.Image = CType(resources.GetObject("cmnuSysTray_Exit.Image"), System.Drawing.Image)
        Me.cmnuSysTray_Exit.Name = "cmnuSysTray_Exit"
        Me.cmnuSysTray_Exit.Size = New System.Drawing.Size(123, 22)
        Me.cmnuSysTray_Exit.Text = "Exit"
        '
        'imgSysTray
        '
        Me.imgSysTray.ImageStream = CType(resources.GetObject("imgSysTray.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgSysTray.TransparentColor = System.Drawing.Color.Transparent
        Me.imgSysTray.Images.SetKeyName(0, "arrowdn_16x16x256.ico")
        Me.imgSysTray.Images.SetKeyName(1, "arrowup_16x16x256.ico")
        '
        'pnlLibrary
        '
        Me.pnlLibrary.BackgroundImage = CType(resources.GetObject("pnlLibrary.BackgroundImage"), System.Drawing.Image)
        Me.pnlLibrary.Controls.Add(Me.btnOverview)
        Me.pnlLibrary.Controls.Add(Me.btnBrowse)
        Me.pnlLibrary.Controls.Add(Me.lblLibrary)
        Me.pnlLibrary.Controls.Add(Me.txtLocalPath)
        Me.pnlLibrary.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlLibrary.Location = New System.Drawing.Point(0, 24)
        Me.pnlLibrary.Name = "pnlLibrary"
        Me.pnlLibrary.Size = New System.Drawing.Size(747, 32)
        Me.pnlLibrary.TabIndex = 6
        '
        'btnOverview
        '
        Me.btnOverview.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOverview.Enabled = False
        Me.btnOverview.Image = CType(resources.GetObject("btnOverview.Image"), System.Drawing.Image)
        Me.btnOverview.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOverview.Location = New System.Drawing.Point(663, 3)
        Me.btnOverview.Name = "btnOverview"
        Me.btnOverview.Size = New System.Drawing.Size(75, 24)
        Me.btnOverview.TabIndex = 25
        Me.btnOverview.Text = "Overview"
        Me.btnOverview.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnOverview.UseVisualStyleBackColor = True
        '
        'btnBrowse
        '
        Me.btnBrowse.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBrowse.Image = CType(resources.GetObject("btnBrowse.Image"), System.Drawing.Image)
        Me.btnBrowse.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBrowse.Location = New System.Drawing.Point(582, 3)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(75, 24)
        Me.btnBrowse.TabIndex = 2
        Me.btnBrowse.Text = "Browse"
        Me.btnBrowse.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'lblLibrary
        '
        Me.lblLibrary.AutoSize = True
        Me.lblLibrary.Image = CType(resources.GetObject("lblLibrary.Image"), System.Drawing.Image)
        Me.lblLibrary.Location = New System.Drawing.Point(5, 9)
        Me.lblLibrary.Name = "lblLibrary"
        Me.lblLibrary.Size = New System.Drawing.Size(38, 13)
        Me.lblLibrary.TabIndex = 1
        Me.lblLibrary.Text = "Library"
        '
        'txtLocalPath
        '
        Me.txtLocalPath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLocalPath.BackColor = System.Drawing.SystemColors.Window
        Me.txtLocalPath.Location = New System.Drawing.Point(49, 6)
        Me.txtLocalPath.Name = "txtLocalPath"
        Me.txtLocalPath.ReadOnly = True
        Me.txtLocalPath.Size = New System.Drawing.Size(527, 20)
        Me.txtLocalPath.TabIndex = 0
        Me.txtLocalPath.TabStop = False
        Me.txtLocalPath.WordWrap = False
        '
        'pnlNavigation
        '
        Me.pnlNavigation.BackgroundImage = CType(resources.GetObject("pnlNavigation.BackgroundImage"), System.Drawing.Image)
        Me.pnlNavigation.Controls.Add(Me.rdoTitles)
        Me.pnlNavigation.Controls.Add(Me.rdoFilenames)
        Me.pnlNavigation.Controls.Add(Me.lvwFiles)
        Me.pnlNavigation.Controls.Add(Me.tspTreeBar)
        Me.pnlNavigation.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlNavigation.Location = New System.Drawing.Point(0, 56)
        Me.pnlNavigation.MinimumSize = New System.Drawing.Size(120, 0)
        Me.pnlNavigation.Name = "pnlNavigation"
        Me.pnlNavigation.Size = New System.Drawing.Size(293, 320)
        Me.pnlNavigation.TabIndex = 7
        '
        'rdoTitles
        '
        Me.rdoTitles.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.rdoTitles.AutoSize = True
        Me.rdoTitles.BackgroundImage = CType(resources.GetObject("rdoTitles.BackgroundImage"), System.Drawing.Image)
        Me.rdoTitles.Location = New System.Drawing.Point(90, 291)
        Me.rdoTitles.Name = "rdoTitles"
        Me.rdoTitles.Size = New System.Drawing.Size(45, 17)
        Me.rdoTitles.TabIndex = 2
        Me.rdoTitles.Text = "Title"
        Me.rdoTitles.UseVisualStyleBackColor = True
        '
        'rdoFilenames
        '
        Me.rdoFilenames.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.rdoFilenames.AutoSize = True
        Me.rdoFilenames.BackgroundImage = CType(resources.GetObject("rdoFilenames.BackgroundImage"), System.Drawing.Image)
        Me.rdoFilenames.Checked = True
        Me.rdoFilenames.Location = New System.Drawing.Point(12, 291)
        Me.rdoFilenames.Name = "rdoFilenames"
        Me.rdoFilenames.Size = New System.Drawing.Size(67, 17)
        Me.rdoFilenames.TabIndex = 1
        Me.rdoFilenames.TabStop = True
        Me.rdoFilenames.Text = "Filename"
        Me.rdoFilenames.UseVisualStyleBackColor = True
        '
        'lvwFiles
        '
        Me.lvwFiles.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwFiles.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chdrHiddenx, Me.chdrPPCL, Me.chdrFile, Me.chdrReminder, Me.chdrNotePad, Me.chdrHistory})
        Me.lvwFiles.ContextMenuStrip = Me.cmnuNavPanel
        Me.lvwFiles.FullRowSelect = True
        Me.lvwFiles.GridLines = True
        Me.lvwFiles.HideSelection = False
        Me.lvwFiles.Location = New System.Drawing.Point(0, 25)
        Me.lvwFiles.MultiSelect = False
        Me.lvwFiles.Name = "lvwFiles"
        Me.lvwFiles.Size = New System.Drawing.Size(293, 260)
        Me.lvwFiles.TabIndex = 0
        Me.lvwFiles.UseCompatibleStateImageBehavior = False
        Me.lvwFiles.View = System.Windows.Forms.View.Details
        '
        'chdrHiddenx
        '
        Me.chdrHiddenx.Text = ""
        Me.chdrHiddenx.Width = 0
        '
        'chdrPPCL
        '
        Me.chdrPPCL.Text = "PPCL"
        Me.chdrPPCL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.chdrPPCL.Width = 42
        '
        'chdrFile
        '
        Me.chdrFile.Text = "Filename"
        Me.chdrFile.Width = 100
        '
        'chdrReminder
        '
        Me.chdrReminder.Text = "Rmdr"
        Me.chdrReminder.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.chdrReminder.Width = 42
        '
        'chdrNotePad
        '
        Me.chdrNotePad.Text = "NPad"
        Me.chdrNotePad.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.chdrNotePad.Width = 42
        '
        'chdrHistory
        '
        Me.chdrHistory.Text = "Hist"
        Me.chdrHistory.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.chdrHistory.Width = 42
        '
        'cmnuNavPanel
        '
        Me.cmnuNavPanel.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnuNavPanel_Display, Me.cmnuNavPanel_RefreshLibraryFile, Me.cmnuNavPanel_Repeat, Me.cmnuNavPanel_RepeatToFile, Me.cmnNavPanel_Sep1, Me.cmnuNavPanel_EditLibraryFile, Me.cmnuNavPanel_CopyLibraryFile, Me.cmnuNavPanel_DeleteLibraryFile, Me.cmnNavPanel_Sep2, Me.cmnuNavPanel_Cancel})
        Me.cmnuNavPanel.Name = "cmnuNavPanel"
        Me.cmnuNavPanel.Size = New System.Drawing.Size(159, 192)
        '
        'cmnuNavPanel_Display
        '
        Me.cmnuNavPanel_Display.Enabled = False
        Me.cmnuNavPanel_Display.Image = CType(resources.GetObject("cmnuNavPanel_Display.Image"), System.Drawing.Image)
        Me.cmnuNavPanel_Display.Name = "cmnuNavPanel_Display"
        Me.cmnuNavPanel_Display.Size = New System.Drawing.Size(158, 22)
        Me.cmnuNavPanel_Display.Text = "Display"
        '
        'cmnuNavPanel_RefreshLibraryFile
        '
        Me.cmnuNavPanel_RefreshLibraryFile.Enabled = False
        Me.cmnuNavPanel_RefreshLibraryFile.Image = CType(resources.GetObject("cmnuNavPanel_RefreshLibraryFile.Image"), System.Drawing.Image)
        Me.cmnuNavPanel_RefreshLibraryFile.Name = "cmnuNavPanel_RefreshLibraryFile"
        Me.cmnuNavPanel_RefreshLibraryFile.Size = New System.Drawing.Size(158, 22)
        Me.cmnuNavPanel_RefreshLibraryFile.Text = "Refresh"
        '
        'cmnuNavPanel_Repeat
        '
        Me.cmnuNavPanel_Repeat.Image = CType(resources.GetObject("cmnuNavPanel_Repeat.Image"), System.Drawing.Image)
        Me.cmnuNavPanel_Repeat.Name = "cmnuNavPanel_Repeat"
        Me.cmnuNavPanel_Repeat.Size = New System.Drawing.Size(158, 22)
        Me.cmnuNavPanel_Repeat.Text = "Repeat"
        '
        'cmnuNavPanel_RepeatToFile
        '
        Me.cmnuNavPanel_RepeatToFile.Image = CType(resources.GetObject("cmnuNavPanel_RepeatToFile.Image"), System.Drawing.Image)
        Me.cmnuNavPanel_RepeatToFile.Name = "cmnuNavPanel_RepeatToFile"
        Me.cmnuNavPanel_RepeatToFile.Size = New System.Drawing.Size(158, 22)
        Me.cmnuNavPanel_RepeatToFile.Text = "Repeat To File"
        '
        'cmnNavPanel_Sep1
        '
        Me.cmnNavPanel_Sep1.Name = "cmnNavPanel_Sep1"
        Me.cmnNavPanel_Sep1.Size = New System.Drawing.Size(155, 6)
        '
        'cmnuNavPanel_EditLibraryFile
        '
        Me.cmnuNavPanel_EditLibraryFile.Image = CType(resources.GetObject("cmnuNavPanel_EditLibraryFile.Image"), System.Drawing.Image)
        Me.cmnuNavPanel_EditLibraryFile.Name = "cmnuNavPanel_EditLibraryFile"
        Me.cmnuNavPanel_EditLibraryFile.Size = New System.Drawing.Size(158, 22)
        Me.cmnuNavPanel_EditLibraryFile.Text = "Edit Library File"
        '
        'cmnuNavPanel_CopyLibraryFile
        '
        Me.cmnuNavPanel_CopyLibraryFile.Image = CType(resources.GetObject("cmnuNavPanel_CopyLibraryFile.Image"), System.Drawing.Image)
        Me.cmnuNavPanel_CopyLibraryFile.Name = "cmnuNavPanel_CopyLibraryFile"
        Me.cmnuNavPanel_CopyLibraryFile.Size = New System.Drawing.Size(158, 22)
        Me.cmnuNavPanel_CopyLibraryFile.Text = "Copy"
        '
        'cmnuNavPanel_DeleteLibraryFile
        '
        Me.cmnuNavPanel_DeleteLibraryFile.Image = CType(resources.GetObject("cmnuNavPanel_DeleteLibraryFile.Image"), System.Drawing.Image)
        Me.cmnuNavPanel_DeleteLibraryFile.Name = "cmnuNavPanel_DeleteLibraryFile"
        Me.cmnuNavPanel_DeleteLibraryFile.Size = New System.Drawing.Size(158, 22)
        Me.cmnuNavPanel_DeleteLibraryFile.Text = "Delete"
        '
        'cmnNavPanel_Sep2
        '
        Me.cmnNavPanel_Sep2.Name = "cmnNavPanel_Sep2"
        Me.cmnNavPanel_Sep2.Size = New System.Drawing.Size(155, 6)
        '
        'cmnuNavPanel_Cancel
        '
        Me.cmnuNavPanel_Cancel.Image = CType(resources.GetObject("cmnuNavPanel_Cancel.Image"), System.Drawing.Image)
        Me.cmnuNavPanel_Cancel.Name = "cmnuNavPanel_Cancel"
        Me.cmnuNavPanel_Cancel.Size = New System.Drawing.Size(158, 22)
        Me.cmnuNavPanel_Cancel.Text = "Cancel"
        '
        'tspTreeBar
        '
        Me.tspTreeBar.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tspTreeBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tspHideLibraryFiles, Me.tspRefreshFiles})
        Me.tspTreeBar.Location = New System.Drawing.Point(0, 0)
        Me.tspTreeBar.Name = "tspTreeBar"
        Me.tspTreeBar.Size = New System.Drawing.Size(293, 25)
        Me.tspTreeBar.TabIndex = 3
        '
        'tspHideLibraryFiles
        '
        Me.tspHideLibraryFiles.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tspHideLibraryFiles.AutoToolTip = False
        Me.tspHideLibraryFiles.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspHideLibraryFiles.Image = CType(resources.GetObject("tspHideLibraryFiles.Image"), System.Drawing.Image)
        Me.tspHideLibraryFiles.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tspHideLibraryFiles.ImageTransparentColor = System.Drawing.Color.Black
        Me.tspHideLibraryFiles.Name = "tspHideLibraryFiles"
        Me.tspHideLibraryFiles.Size = New System.Drawing.Size(23, 22)
        Me.tspHideLibraryFiles.ToolTipText = "Hide Library Files"
        '
        'tspRefreshFiles
        '
        Me.tspRefreshFiles.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tspRefreshFiles.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspRefreshFiles.Image = CType(resources.GetObject("tspRefreshFiles.Image"), System.Drawing.Image)
        Me.tspRefreshFiles.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspRefreshFiles.Name = "tspRefreshFiles"
        Me.tspRefreshFiles.Size = New System.Drawing.Size(23, 22)
        Me.tspRefreshFiles.Text = "Refresh Files/Titles"
        '
        'splVertical
        '
        Me.splVertical.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.splVertical.Location = New System.Drawing.Point(293, 56)
        Me.splVertical.Name = "splVertical"
        Me.splVertical.Size = New System.Drawing.Size(6, 320)
        Me.splVertical.TabIndex = 8
        Me.splVertical.TabStop = False
        '
        'pnlFile
        '
        Me.pnlFile.BackgroundImage = CType(resources.GetObject("pnlFile.BackgroundImage"), System.Drawing.Image)
        Me.pnlFile.Controls.Add(Me.tspDesktopBar)
        Me.pnlFile.Controls.Add(Me.tabMain)
        Me.pnlFile.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlFile.Location = New System.Drawing.Point(299, 56)
        Me.pnlFile.Name = "pnlFile"
        Me.pnlFile.Size = New System.Drawing.Size(448, 320)
        Me.pnlFile.TabIndex = 10
        '
        'tspDesktopBar
        '
        Me.tspDesktopBar.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tspDesktopBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tspShowLibraryFiles})
        Me.tspDesktopBar.Location = New System.Drawing.Point(0, 0)
        Me.tspDesktopBar.Name = "tspDesktopBar"
        Me.tspDesktopBar.Size = New System.Drawing.Size(448, 25)
        Me.tspDesktopBar.TabIndex = 22
        '
        'tspShowLibraryFiles
        '
        Me.tspShowLibraryFiles.AutoToolTip = False
        Me.tspShowLibraryFiles.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspShowLibraryFiles.Image = CType(resources.GetObject("tspShowLibraryFiles.Image"), System.Drawing.Image)
        Me.tspShowLibraryFiles.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tspShowLibraryFiles.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspShowLibraryFiles.Name = "tspShowLibraryFiles"
        Me.tspShowLibraryFiles.Size = New System.Drawing.Size(23, 22)
        Me.tspShowLibraryFiles.ToolTipText = "Show Library Files"
        Me.tspShowLibraryFiles.Visible = False
        '
        'tabMain
        '
        Me.tabMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabMain.Controls.Add(Me.tpgLibraryFile)
        Me.tabMain.Controls.Add(Me.tpgNotePad)
        Me.tabMain.Controls.Add(Me.tpgHistory)
        Me.tabMain.ImageList = Me.imgList
        Me.tabMain.Location = New System.Drawing.Point(6, 28)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.SelectedIndex = 0
        Me.tabMain.Size = New System.Drawing.Size(437, 279)
        Me.tabMain.TabIndex = 21
        '
        'tpgLibraryFile
        '
        Me.tpgLibraryFile.Controls.Add(Me.txtReminder)
        Me.tpgLibraryFile.Controls.Add(Me.btnEditLibraryFile)
        Me.tpgLibraryFile.Controls.Add(Me.lvwText)
        Me.tpgLibraryFile.Controls.Add(Me.lblReminder)
        Me.tpgLibraryFile.Controls.Add(Me.lblTitleCaption)
        Me.tpgLibraryFile.Controls.Add(Me.lblTitle)
        Me.tpgLibraryFile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tpgLibraryFile.ImageIndex = 0
        Me.tpgLibraryFile.Location = New System.Drawing.Point(4, 23)
        Me.tpgLibraryFile.Name = "tpgLibraryFile"
        Me.tpgLibraryFile.Padding = New System.Windows.Forms.Padding(3)
        Me.tpgLibraryFile.Size = New System.Drawing.Size(429, 252)
        Me.tpgLibraryFile.TabIndex = 0
        Me.tpgLibraryFile.Text = "Library File"
        Me.tpgLibraryFile.UseVisualStyleBackColor = True
        '
        'txtReminder
        '
        Me.txtReminder.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtReminder.Location = New System.Drawing.Point(61, 31)
        Me.txtReminder.Multiline = True
        Me.txtReminder.Name = "txtReminder"
        Me.txtReminder.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtReminder.Size = New System.Drawing.Size(365, 67)
        Me.txtReminder.TabIndex = 1
        '
        'btnEditLibraryFile
        '
        Me.btnEditLibraryFile.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEditLibraryFile.Enabled = False
        Me.btnEditLibraryFile.Image = CType(resources.GetObject("btnEditLibraryFile.Image"), System.Drawing.Image)
        Me.btnEditLibraryFile.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEditLibraryFile.Location = New System.Drawing.Point(350, 4)
        Me.btnEditLibraryFile.Name = "btnEditLibraryFile"
        Me.btnEditLibraryFile.Size = New System.Drawing.Size(73, 24)
        Me.btnEditLibraryFile.TabIndex = 0
        Me.btnEditLibraryFile.Text = "Edit"
        Me.btnEditLibraryFile.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnEditLibraryFile.UseVisualStyleBackColor = True
        '
        'lvwText
        '
        Me.lvwText.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwText.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4})
        Me.lvwText.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvwText.FullRowSelect = True
        Me.lvwText.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwText.Location = New System.Drawing.Point(3, 104)
        Me.lvwText.Name = "lvwText"
        Me.lvwText.Size = New System.Drawing.Size(423, 145)
        Me.lvwText.TabIndex = 2
        Me.lvwText.UseCompatibleStateImageBehavior = False
        Me.lvwText.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = ""
        Me.ColumnHeader1.Width = 0
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Row"
        Me.ColumnHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Text"
        Me.ColumnHeader3.Width = 102
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Blocks"
        Me.ColumnHeader4.Width = 91
        '
        'lblReminder
        '
        Me.lblReminder.AutoSize = True
        Me.lblReminder.Location = New System.Drawing.Point(3, 34)
        Me.lblReminder.Name = "lblReminder"
        Me.lblReminder.Size = New System.Drawing.Size(52, 13)
        Me.lblReminder.TabIndex = 27
        Me.lblReminder.Text = "Reminder"
        '
        'lblTitleCaption
        '
        Me.lblTitleCaption.AutoSize = True
        Me.lblTitleCaption.Location = New System.Drawing.Point(3, 12)
        Me.lblTitleCaption.Name = "lblTitleCaption"
        Me.lblTitleCaption.Size = New System.Drawing.Size(27, 13)
        Me.lblTitleCaption.TabIndex = 25
        Me.lblTitleCaption.Text = "Title"
        '
        'lblTitle
        '
        Me.lblTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTitle.BackColor = System.Drawing.SystemColors.Window
        Me.lblTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(58, 12)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(286, 13)
        Me.lblTitle.TabIndex = 24
        '
        'tpgNotePad
        '
        Me.tpgNotePad.Controls.Add(Me.btnEditNotePad)
        Me.tpgNotePad.Controls.Add(Me.rtbNotePad)
        Me.tpgNotePad.ImageIndex = 1
        Me.tpgNotePad.Location = New System.Drawing.Point(4, 23)
        Me.tpgNotePad.Name = "tpgNotePad"
        Me.tpgNotePad.Size = New System.Drawing.Size(429, 252)
        Me.tpgNotePad.TabIndex = 2
        Me.tpgNotePad.Text = "Note Pad"
        Me.tpgNotePad.UseVisualStyleBackColor = True
        '
        'btnEditNotePad
        '
        Me.btnEditNotePad.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEditNotePad.Enabled = False
        Me.btnEditNotePad.Image = CType(resources.GetObject("btnEditNotePad.Image"), System.Drawing.Image)
        Me.btnEditNotePad.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEditNotePad.Location = New System.Drawing.Point(344, 4)
        Me.btnEditNotePad.Name = "btnEditNotePad"
        Me.btnEditNotePad.Size = New System.Drawing.Size(73, 24)
        Me.btnEditNotePad.TabIndex = 0
        Me.btnEditNotePad.Text = "Edit"
        Me.btnEditNotePad.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnEditNotePad.UseVisualStyleBackColor = True
        '
        'rtbNotePad
        '
        Me.rtbNotePad.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rtbNotePad.BackColor = System.Drawing.SystemColors.Window
        Me.rtbNotePad.DetectUrls = False
        Me.rtbNotePad.HideSelection = False
        Me.rtbNotePad.Location = New System.Drawing.Point(0, 34)
        Me.rtbNotePad.Name = "rtbNotePad"
        Me.rtbNotePad.ReadOnly = True
        Me.rtbNotePad.ShowSelectionMargin = True
        Me.rtbNotePad.Size = New System.Drawing.Size(423, 218)
        Me.rtbNotePad.TabIndex = 1
        Me.rtbNotePad.Text = ""
        '
        'tpgHistory
        '
        Me.tpgHistory.Controls.Add(Me.btnDeleteHistory)
        Me.tpgHistory.Controls.Add(Me.rtbHistory)
        Me.tpgHistory.Controls.Add(Me.lblRepetition)
        Me.tpgHistory.Controls.Add(Me.cmbTimestamps)
        Me.tpgHistory.ImageIndex = 2
        Me.tpgHistory.Location = New System.Drawing.Point(4, 23)
        Me.tpgHistory.Name = "tpgHistory"
        Me.tpgHistory.Padding = New System.Windows.Forms.Padding(3)
        Me.tpgHistory.Size = New System.Drawing.Size(429, 252)
        Me.tpgHistory.TabIndex = 4
        Me.tpgHistory.Text = "History"
        Me.tpgHistory.UseVisualStyleBackColor = True
        '
        'btnDeleteHistory
        '
        Me.btnDeleteHistory.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDeleteHistory.Enabled = False
        Me.btnDeleteHistory.Image = CType(resources.GetObject("btnDeleteHistory.Image"), System.Drawing.Image)
        Me.btnDeleteHistory.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDeleteHistory.Location = New System.Drawing.Point(344, 4)
        Me.btnDeleteHistory.Name = "btnDeleteHistory"
        Me.btnDeleteHistory.Size = New System.Drawing.Size(73, 24)
        Me.btnDeleteHistory.TabIndex = 1
        Me.btnDeleteHistory.Text = "Delete..."
        Me.btnDeleteHistory.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDeleteHistory.UseVisualStyleBackColor = True
        '
        'rtbHistory
        '
        Me.rtbHistory.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rtbHistory.BackColor = System.Drawing.SystemColors.Window
        Me.rtbHistory.ContextMenuStrip = Me.cmnuHistory
        Me.rtbHistory.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtbHistory.HideSelection = False
        Me.rtbHistory.Location = New System.Drawing.Point(0, 34)
        Me.rtbHistory.Name = "rtbHistory"
        Me.rtbHistory.ReadOnly = True
        Me.rtbHistory.ShowSelectionMargin = True
        Me.rtbHistory.Size = New System.Drawing.Size(420, 215)
        Me.rtbHistory.TabIndex = 2
        Me.rtbHistory.Text = ""
        Me.rtbHistory.WordWrap = False
        '
        'cmnuHistory
        '
        Me.cmnuHistory.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnuHistory_Copy, Me.cmnuHistory_Sep1, Me.cmnuHistory_Cancel})
        Me.cmnuHistory.Name = "cmnuHistory"
        Me.cmnuHistory.Size = New System.Drawing.Size(118, 54)
        '
        'cmnuHistory_Copy
        '
        Me.cmnuHistory_Copy.Image = CType(resources.GetObject("cmnuHistory_Copy.Image"), System.Drawing.Image)
        Me.cmnuHistory_Copy.Name = "cmnuHistory_Copy"
        Me.cmnuHistory_Copy.Size = New System.Drawing.Size(117, 22)
        Me.cmnuHistory_Copy.Text = "Copy"
        '
        'cmnuHistory_Sep1
        '
        Me.cmnuHistory_Sep1.Name = "cmnuHistory_Sep1"
        Me.cmnuHistory_Sep1.Size = New System.Drawing.Size(114, 6)
        '
        'cmnuHistory_Cancel
        '
        Me.cmnuHistory_Cancel.Image = CType(resources.GetObject("cmnuHistory_Cancel.Image"), System.Drawing.Image)
        Me.cmnuHistory_Cancel.Name = "cmnuHistory_Cancel"
        Me.cmnuHistory_Cancel.Size = New System.Drawing.Size(117, 22)
        Me.cmnuHistory_Cancel.Text = "Cancel"
        '
        'lblRepetition
        '
        Me.lblRepetition.AutoSize = True
        Me.lblRepetition.Location = New System.Drawing.Point(3, 9)
        Me.lblRepetition.Name = "lblRepetition"
        Me.lblRepetition.Size = New System.Drawing.Size(55, 13)
        Me.lblRepetition.TabIndex = 1
        Me.lblRepetition.Text = "Repetition"
        '
        'cmbTimestamps
        '
        Me.cmbTimestamps.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbTimestamps.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTimestamps.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTimestamps.FormattingEnabled = True
        Me.cmbTimestamps.Location = New System.Drawing.Point(64, 6)
        Me.cmbTimestamps.Name = "cmbTimestamps"
        Me.cmbTimestamps.Size = New System.Drawing.Size(274, 22)
        Me.cmbTimestamps.TabIndex = 0
        '
        'imgList
        '
        Me.imgList.ImageStream = CType(resources.GetObject("imgList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList.TransparentColor = System.Drawing.Color.Transparent
        Me.imgList.Images.SetKeyName(0, "page_white_text.png")
        Me.imgList.Images.SetKeyName(1, "notepad.ico")
        Me.imgList.Images.SetKeyName(2, "history.png")
        '
        'chdrHidden
        '
        Me.chdrHidden.DisplayIndex = 0
        Me.chdrHidden.Text = ""
        Me.chdrHidden.Width = 0
        '
        'chdrRow
        '
        Me.chdrRow.DisplayIndex = 1
        Me.chdrRow.Text = "Row"
        Me.chdrRow.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chdrText
        '
        Me.chdrText.DisplayIndex = 2
        Me.chdrText.Text = "Text"
        Me.chdrText.Width = 102
        '
        'chdrBlocks
        '
        Me.chdrBlocks.DisplayIndex = 3
        Me.chdrBlocks.Text = "Blocks"
        Me.chdrBlocks.Width = 91
        '
        'F_MDIMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(747, 376)
        Me.Controls.Add(Me.pnlFile)
        Me.Controls.Add(Me.splVertical)
        Me.Controls.Add(Me.pnlNavigation)
        Me.Controls.Add(Me.pnlLibrary)
        Me.Controls.Add(Me.mnuMenu)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.mnuMenu
        Me.MinimumSize = New System.Drawing.Size(654, 410)
        Me.Name = "F_MDIMain"
        Me.Text = "Double Text"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.mnuMenu.ResumeLayout(False)
        Me.mnuMenu.PerformLayout()
        Me.cmnuSysTray.ResumeLayout(False)
        Me.pnlLibrary.ResumeLayout(False)
        Me.pnlLibrary.PerformLayout()
        Me.pnlNavigation.ResumeLayout(False)
        Me.pnlNavigation.PerformLayout()
        Me.cmnuNavPanel.ResumeLayout(False)
        Me.tspTreeBar.ResumeLayout(False)
        Me.tspTreeBar.PerformLayout()
        Me.pnlFile.ResumeLayout(False)
        Me.pnlFile.PerformLayout()
        Me.tspDesktopBar.ResumeLayout(False)
        Me.tspDesktopBar.PerformLayout()
        Me.tabMain.ResumeLayout(False)
        Me.tpgLibraryFile.ResumeLayout(False)
        Me.tpgLibraryFile.PerformLayout()
        Me.tpgNotePad.ResumeLayout(False)
        Me.tpgHistory.ResumeLayout(False)
        Me.tpgHistory.PerformLayout()
        Me.cmnuHistory.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
