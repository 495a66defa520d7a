Partial Class F_Edit_LibraryFile
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Edit_LibraryFile))
        Me.tspTop = New System.Windows.Forms.ToolStrip()
        Me.tspOKButton = New System.Windows.Forms.ToolStripButton()
        Me.tspCancelButton = New System.Windows.Forms.ToolStripButton()
        Me.tspTop_Sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tspSaveButton = New System.Windows.Forms.ToolStripButton()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.lblReminder = New System.Windows.Forms.Label()
        Me.txtReminder = New System.Windows.Forms.TextBox()
        Me.txtTitle = New System.Windows.Forms.TextBox()
        Me.rtbText = New System.Windows.Forms.RichTextBox()
        Me.cmnuEdit = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmnuEdit_Cut = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuEdit_Copy = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuEdit_Paste = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuEdit_Sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnuEdit_Undo = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuEdit_Redo = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuEdit_Sep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnuEdit_Clear = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuEdit_Sep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnuEdit_Find = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuEdit_Replace = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuEdit_Sep4 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnuEdit_Properties = New System.Windows.Forms.ToolStripMenuItem()
        Me.chkPPCLFile = New System.Windows.Forms.CheckBox()
        Me.lblLibrary = New System.Windows.Forms.Label()
        Me.txtLibrary = New System.Windows.Forms.TextBox()
        Me.mnuMarkers = New System.Windows.Forms.MenuStrip()
        Me.mnuMarkers_Edit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMarkers_Edit_Cut = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMarkers_Edit_Copy = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMarkers_Edit_Paste = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMarkers_Edit_Sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMarkers_Edit_Undo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMarkers_Edit_Redo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMarkers_Edit_Sep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMarkers_Edit_Clear = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMarkers_Edit_Sep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMarkers_Edit_Find = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMarkers_Edit_Replace = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMarkers_Import = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMarkers_Import_TextFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMarkers_Import_PPCLCode = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMarkers_Import_PPCLCode_FromClipboard = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMarkers_Import_PPCLCode_SourceFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMarkers_Prompt = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMarkers_Prompt_Required = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMarkers_Prompt_Optional = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMarkers_Prompt_Repeating = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMarkers_Prompt_Insert = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMarkers_Prompt_Sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMarkers_Prompt_Filler_ = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMarkers_Prompt_Filler_Single = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMarkers_Prompt_Filler_Persistent = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMarkers_Prompt_Filler_Sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMarkers_Prompt_Filler_End = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMarkers_Block = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMarkers_Block_Single = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMarkers_Block_Repeating = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMarkers_Block_Sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMarkers_Block_End = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMarkers_Block_Sep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.AutoInsertToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMarkers_Block_AutoInsert_On = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMarkers_Block_AutoInsert_Off = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMarkers_List = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMarkers_List_Create = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMarkers_List_Create_NewList = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMarkers_List_Create_AddItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMarkers_List_Sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMarkers_List_Marker = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMarkers_List_Marker_Local = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMarkers_List_Marker_Sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMarkers_List_Marker_Public = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMarkers_List_Marker_Tree = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMarkers_PPCL = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMarkers_PPCL_Section = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMarkers_PPCL_SectionEnd = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMarkers_Calendar = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMarkers_Calendar_FixedDate = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMarkers_Calendar_FixedDate_mdyyyy = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMarkers_Calendar_FixedDate_mmddyyyy = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMarkers_Calendar_FixedDate_Sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMarkers_Calendar_FixedDate_mmmmdyyyy = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMarkers_Calendar_Weekday = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMarkers_Calendar_Weekday_FullName = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMarkers_Calendar_Weekday_Abbreviated = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMarkers_Calendar_FixedTime = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMarkers_Calendar_FixedTime_hhmm = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMarkers_Calendar_FixedTime_hhmmss = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMarkers_Calendar_Sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMarkers_Calendar_LocaleAware = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMarkers_Calendar_LocaleAware_Date = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMarkers_Calendar_LocaleAware_Date_Short = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMarkers_Calendar_LocaleAware_Date_Medium = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMarkers_Calendar_LocaleAware_Date_Long = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMarkers_Calendar_LocaleAware_Time = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMarkers_Calendar_LocaleAware_Time_Short = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMarkers_Calendar_LocaleAware_Time_Medium = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMarkers_Calendar_LocaleAware_Time_Long = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMarkers_Calendar_LocaleAware_Sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMarkers_Calendar_LocaleAware_DateandTime = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMarkers_InLine = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMarkers_InLine_Message = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMarkers_InLine_Message_Begin = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMarkers_InLine_Message_End = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMarkers_InLine_MaximumLineLength = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMarkers_InLine_MaximumLineLength_Set = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMarkers_InLine_MaximumLineLength_End = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMarkers_InLine_Sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMarkers_InLine_Comment = New System.Windows.Forms.ToolStripMenuItem()
        Me.chkResponseHistory = New System.Windows.Forms.CheckBox()
        Me.lblHint = New System.Windows.Forms.Label()
        Me.txtFilename = New System.Windows.Forms.TextBox()
        Me.lblFilename = New System.Windows.Forms.Label()
        Me.lblHint1 = New System.Windows.Forms.Label()
        Me.lblHint2 = New System.Windows.Forms.Label()
        Me.btnChangeLibrary = New System.Windows.Forms.Button()
        Me.tspTop.SuspendLayout()
        Me.cmnuEdit.SuspendLayout()
        Me.mnuMarkers.SuspendLayout()
        Me.SuspendLayout()
        '
        'tspTop
        '
        Me.tspTop.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tspTop.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tspOKButton, Me.tspCancelButton, Me.tspTop_Sep1, Me.tspSaveButton})
        Me.tspTop.Location = New System.Drawing.Point(0, 0)
        Me.tspTop.Name = "tspTop"
        Me.tspTop.Size = New System.Drawing.Size(599, 25)
        Me.tspTop.TabIndex = 12
        '
        'tspOKButton
        '
        Me.tspOKButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspOKButton.Image = CType(resources.GetObject("tspOKButton.Image"), System.Drawing.Image)
        Me.tspOKButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tspOKButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspOKButton.Name = "tspOKButton"
        Me.tspOKButton.Size = New System.Drawing.Size(23, 22)
        Me.tspOKButton.Text = "OK"
        '
        'tspCancelButton
        '
        Me.tspCancelButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspCancelButton.Image = CType(resources.GetObject("tspCancelButton.Image"), System.Drawing.Image)
        Me.tspCancelButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tspCancelButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspCancelButton.Name = "tspCancelButton"
        Me.tspCancelButton.Size = New System.Drawing.Size(23, 22)
        Me.tspCancelButton.Text = "Close (Esc)"
        '
        'tspTop_Sep1
        '
        Me.tspTop_Sep1.Name = "tspTop_Sep1"
        Me.tspTop_Sep1.Size = New System.Drawing.Size(6, 25)
        '
        'tspSaveButton
        '
        Me.tspSaveButton.AutoToolTip = False
        Me.tspSaveButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspSaveButton.Image = CType(resources.GetObject("tspSaveButton.Image"), System.Drawing.Image)
        Me.tspSaveButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspSaveButton.Name = "tspSaveButton"
        Me.tspSaveButton.Size = New System.Drawing.Size(23, 22)
        Me.tspSaveButton.Text = "Save (Ctrl+S)"
        Me.tspSaveButton.ToolTipText = "Save (Ctrl+S)"
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Image = CType(resources.GetObject("lblTitle.Image"), System.Drawing.Image)
        Me.lblTitle.Location = New System.Drawing.Point(9, 95)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(27, 13)
        Me.lblTitle.TabIndex = 13
        Me.lblTitle.Text = "Title"
        '
        'lblReminder
        '
        Me.lblReminder.AutoSize = True
        Me.lblReminder.Image = CType(resources.GetObject("lblReminder.Image"), System.Drawing.Image)
        Me.lblReminder.Location = New System.Drawing.Point(9, 134)
        Me.lblReminder.Name = "lblReminder"
        Me.lblReminder.Size = New System.Drawing.Size(52, 13)
        Me.lblReminder.TabIndex = 14
        Me.lblReminder.Text = "Reminder"
        '
        'txtReminder
        '
        Me.txtReminder.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtReminder.Location = New System.Drawing.Point(12, 150)
        Me.txtReminder.Multiline = True
        Me.txtReminder.Name = "txtReminder"
        Me.txtReminder.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtReminder.Size = New System.Drawing.Size(575, 63)
        Me.txtReminder.TabIndex = 2
        '
        'txtTitle
        '
        Me.txtTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTitle.Location = New System.Drawing.Point(12, 111)
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New System.Drawing.Size(575, 20)
        Me.txtTitle.TabIndex = 1
        '
        'rtbText
        '
        Me.rtbText.AcceptsTab = True
        Me.rtbText.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rtbText.AutoWordSelection = True
        Me.rtbText.ContextMenuStrip = Me.cmnuEdit
        Me.rtbText.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtbText.HideSelection = False
        Me.rtbText.Location = New System.Drawing.Point(12, 245)
        Me.rtbText.Name = "rtbText"
        Me.rtbText.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.ForcedBoth
        Me.rtbText.ShowSelectionMargin = True
        Me.rtbText.Size = New System.Drawing.Size(575, 140)
        Me.rtbText.TabIndex = 5
        Me.rtbText.Text = ""
        Me.rtbText.WordWrap = False
        '
        'cmnuEdit
        '
        Me.cmnuEdit.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnuEdit_Cut, Me.cmnuEdit_Copy, Me.cmnuEdit_Paste, Me.cmnuEdit_Sep1, Me.cmnuEdit_Undo, Me.cmnuEdit_Redo, Me.cmnuEdit_Sep2, Me.cmnuEdit_Clear, Me.cmnuEdit_Sep3, Me.cmnuEdit_Find, Me.cmnuEdit_Replace, Me.cmnuEdit_Sep4, Me.cmnuEdit_Properties})
        Me.cmnuEdit.Name = "cmnuEdit"
        Me.cmnuEdit.Size = New System.Drawing.Size(136, 226)
        '
        'cmnuEdit_Cut
        '
        Me.cmnuEdit_Cut.Image = CType(resources.GetObject("cmnuEdit_Cut.Image"), System.Drawing.Image)
        Me.cmnuEdit_Cut.Name = "cmnuEdit_Cut"
        Me.cmnuEdit_Cut.Size = New System.Drawing.Size(135, 22)
        Me.cmnuEdit_Cut.Text = "&Cut"
        '
        'cmnuEdit_Copy
        '
        Me.cmnuEdit_Copy.Image = CType(resources.GetObject("cmnuEdit_Copy.Image"), System.Drawing.Image)
        Me.cmnuEdit_Copy.Name = "cmnuEdit_Copy"
        Me.cmnuEdit_Copy.Size = New System.Drawing.Size(135, 22)
        Me.cmnuEdit_Copy.Text = "C&opy"
        '
        'cmnuEdit_Paste
        '
        Me.cmnuEdit_Paste.Image = CType(resources.GetObject("cmnuEdit_Paste.Image"), System.Drawing.Image)
        Me.cmnuEdit_Paste.Name = "cmnuEdit_Paste"
        Me.cmnuEdit_Paste.Size = New System.Drawing.Size(135, 22)
        Me.cmnuEdit_Paste.Text = "&Paste"
        '
        'cmnuEdit_Sep1
        '
        Me.cmnuEdit_Sep1.Name = "cmnuEdit_Sep1"
        Me.cmnuEdit_Sep1.Size = New System.Drawing.Size(132, 6)
        '
        'cmnuEdit_Undo
        '
        Me.cmnuEdit_Undo.Image = CType(resources.GetObject("cmnuEdit_Undo.Image"), System.Drawing.Image)
        Me.cmnuEdit_Undo.Name = "cmnuEdit_Undo"
        Me.cmnuEdit_Undo.Size = New System.Drawing.Size(135, 22)
        Me.cmnuEdit_Undo.Text = "&Undo"
        '
        'cmnuEdit_Redo
        '
        Me.cmnuEdit_Redo.Image = CType(resources.GetObject("cmnuEdit_Redo.Image"), System.Drawing.Image)
        Me.cmnuEdit_Redo.Name = "cmnuEdit_Redo"
        Me.cmnuEdit_Redo.Size = New System.Drawing.Size(135, 22)
        Me.cmnuEdit_Redo.Text = "R&edo"
        '
        'cmnuEdit_Sep2
        '
        Me.cmnuEdit_Sep2.Name = "cmnuEdit_Sep2"
        Me.cmnuEdit_Sep2.Size = New System.Drawing.Size(132, 6)
        '
        'cmnuEdit_Clear
        '
        Me.cmnuEdit_Clear.Image = CType(resources.GetObject("cmnuEdit_Clear.Image"), System.Drawing.Image)
        Me.cmnuEdit_Clear.Name = "cmnuEdit_Clear"
        Me.cmnuEdit_Clear.Size = New System.Drawing.Size(135, 22)
        Me.cmnuEdit_Clear.Text = "C&lear..."
        '
        'cmnuEdit_Sep3
        '
        Me.cmnuEdit_Sep3.Name = "cmnuEdit_Sep3"
        Me.cmnuEdit_Sep3.Size = New System.Drawing.Size(132, 6)
        '
        'cmnuEdit_Find
        '
        Me.cmnuEdit_Find.Image = CType(resources.GetObject("cmnuEdit_Find.Image"), System.Drawing.Image)
        Me.cmnuEdit_Find.Name = "cmnuEdit_Find"
        Me.cmnuEdit_Find.Size = New System.Drawing.Size(135, 22)
        Me.cmnuEdit_Find.Text = "&Find..."
        '
        'cmnuEdit_Replace
        '
        Me.cmnuEdit_Replace.Image = CType(resources.GetObject("cmnuEdit_Replace.Image"), System.Drawing.Image)
        Me.cmnuEdit_Replace.Name = "cmnuEdit_Replace"
        Me.cmnuEdit_Replace.Size = New System.Drawing.Size(135, 22)
        Me.cmnuEdit_Replace.Text = "&Replace..."
        '
        'cmnuEdit_Sep4
        '
        Me.cmnuEdit_Sep4.Name = "cmnuEdit_Sep4"
        Me.cmnuEdit_Sep4.Size = New System.Drawing.Size(132, 6)
        '
        'cmnuEdit_Properties
        '
        Me.cmnuEdit_Properties.Image = CType(resources.GetObject("cmnuEdit_Properties.Image"), System.Drawing.Image)
        Me.cmnuEdit_Properties.Name = "cmnuEdit_Properties"
        Me.cmnuEdit_Properties.Size = New System.Drawing.Size(135, 22)
        Me.cmnuEdit_Properties.Text = "Proper&ties"
        '
        'chkPPCLFile
        '
        Me.chkPPCLFile.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkPPCLFile.AutoSize = True
        Me.chkPPCLFile.BackgroundImage = CType(resources.GetObject("chkPPCLFile.BackgroundImage"), System.Drawing.Image)
        Me.chkPPCLFile.Location = New System.Drawing.Point(521, 222)
        Me.chkPPCLFile.Name = "chkPPCLFile"
        Me.chkPPCLFile.Size = New System.Drawing.Size(78, 17)
        Me.chkPPCLFile.TabIndex = 4
        Me.chkPPCLFile.Text = "PPCL File  "
        Me.chkPPCLFile.UseVisualStyleBackColor = True
        '
        'lblLibrary
        '
        Me.lblLibrary.AutoSize = True
        Me.lblLibrary.Image = CType(resources.GetObject("lblLibrary.Image"), System.Drawing.Image)
        Me.lblLibrary.Location = New System.Drawing.Point(9, 43)
        Me.lblLibrary.Name = "lblLibrary"
        Me.lblLibrary.Size = New System.Drawing.Size(38, 13)
        Me.lblLibrary.TabIndex = 15
        Me.lblLibrary.Text = "Library"
        '
        'txtLibrary
        '
        Me.txtLibrary.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLibrary.Location = New System.Drawing.Point(64, 40)
        Me.txtLibrary.Name = "txtLibrary"
        Me.txtLibrary.ReadOnly = True
        Me.txtLibrary.Size = New System.Drawing.Size(442, 20)
        Me.txtLibrary.TabIndex = 16
        Me.txtLibrary.TabStop = False
        Me.txtLibrary.WordWrap = False
        '
        'mnuMarkers
        '
        Me.mnuMarkers.BackgroundImage = CType(resources.GetObject("mnuMarkers.BackgroundImage"), System.Drawing.Image)
        Me.mnuMarkers.Dock = System.Windows.Forms.DockStyle.None
        Me.mnuMarkers.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMarkers_Edit, Me.mnuMarkers_Import, Me.mnuMarkers_Prompt, Me.mnuMarkers_Block, Me.mnuMarkers_List, Me.mnuMarkers_PPCL, Me.mnuMarkers_Calendar, Me.mnuMarkers_InLine})
        Me.mnuMarkers.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.mnuMarkers.Location = New System.Drawing.Point(12, 218)
        Me.mnuMarkers.Name = "mnuMarkers"
        Me.mnuMarkers.Size = New System.Drawing.Size(476, 24)
        Me.mnuMarkers.TabIndex = 17
        '
        'mnuMarkers_Edit
        '
        Me.mnuMarkers_Edit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMarkers_Edit_Cut, Me.mnuMarkers_Edit_Copy, Me.mnuMarkers_Edit_Paste, Me.mnuMarkers_Edit_Sep1, Me.mnuMarkers_Edit_Undo, Me.mnuMarkers_Edit_Redo, Me.mnuMarkers_Edit_Sep2, Me.mnuMarkers_Edit_Clear, Me.mnuMarkers_Edit_Sep3, Me.mnuMarkers_Edit_Find, Me.mnuMarkers_Edit_Replace})
        Me.mnuMarkers_Edit.Name = "mnuMarkers_Edit"
        Me.mnuMarkers_Edit.Size = New System.Drawing.Size(37, 20)
        Me.mnuMarkers_Edit.Text = "&Edit"
        '
        'mnuMarkers_Edit_Cut
        '
        Me.mnuMarkers_Edit_Cut.Image = CType(resources.GetObject("mnuMarkers_Edit_Cut.Image"), System.Drawing.Image)
        Me.mnuMarkers_Edit_Cut.Name = "mnuMarkers_Edit_Cut"
        Me.mnuMarkers_Edit_Cut.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.mnuMarkers_Edit_Cut.Size = New System.Drawing.Size(174, 22)
        Me.mnuMarkers_Edit_Cut.Text = "&Cut"
        '
        'mnuMarkers_Edit_Copy
        '
        Me.mnuMarkers_Edit_Copy.Image = CType(resources.GetObject("mnuMarkers_Edit_Copy.Image"), System.Drawing.Image)
        Me.mnuMarkers_Edit_Copy.Name = "mnuMarkers_Edit_Copy"
        Me.mnuMarkers_Edit_Copy.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.mnuMarkers_Edit_Copy.Size = New System.Drawing.Size(174, 22)
        Me.mnuMarkers_Edit_Copy.Text = "C&opy"
        '
        'mnuMarkers_Edit_Paste
        '
        Me.mnuMarkers_Edit_Paste.Image = CType(resources.GetObject("mnuMarkers_Edit_Paste.Image"), System.Drawing.Image)
        Me.mnuMarkers_Edit_Paste.Name = "mnuMarkers_Edit_Paste"
        Me.mnuMarkers_Edit_Paste.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.mnuMarkers_Edit_Paste.Size = New System.Drawing.Size(174, 22)
        Me.mnuMarkers_Edit_Paste.Text = "&Paste"
        '
        'mnuMarkers_Edit_Sep1
        '
        Me.mnuMarkers_Edit_Sep1.Name = "mnuMarkers_Edit_Sep1"
        Me.mnuMarkers_Edit_Sep1.Size = New System.Drawing.Size(171, 6)
        '
        'mnuMarkers_Edit_Undo
        '
        Me.mnuMarkers_Edit_Undo.Image = CType(resources.GetObject("mnuMarkers_Edit_Undo.Image"), System.Drawing.Image)
        Me.mnuMarkers_Edit_Undo.Name = "mnuMarkers_Edit_Undo"
        Me.mnuMarkers_Edit_Undo.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.mnuMarkers_Edit_Undo.Size = New System.Drawing.Size(174, 22)
        Me.mnuMarkers_Edit_Undo.Text = "&Undo"
        '
        'mnuMarkers_Edit_Redo
        '
        Me.mnuMarkers_Edit_Redo.Image = CType(resources.GetObject("mnuMarkers_Edit_Redo.Image"), System.Drawing.Image)
        Me.mnuMarkers_Edit_Redo.Name = "mnuMarkers_Edit_Redo"
        Me.mnuMarkers_Edit_Redo.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Y), System.Windows.Forms.Keys)
        Me.mnuMarkers_Edit_Redo.Size = New System.Drawing.Size(174, 22)
        Me.mnuMarkers_Edit_Redo.Text = "R&edo"
        '
        'mnuMarkers_Edit_Sep2
        '
        Me.mnuMarkers_Edit_Sep2.Name = "mnuMarkers_Edit_Sep2"
        Me.mnuMarkers_Edit_Sep2.Size = New System.Drawing.Size(171, 6)
        '
        'mnuMarkers_Edit_Clear
        '
        Me.mnuMarkers_Edit_Clear.Image = CType(resources.GetObject("mnuMarkers_Edit_Clear.Image"), System.Drawing.Image)
        Me.mnuMarkers_Edit_Clear.Name = "mnuMarkers_Edit_Clear"
        Me.mnuMarkers_Edit_Clear.Size = New System.Drawing.Size(174, 22)
        Me.mnuMarkers_Edit_Clear.Text = "C&lear..."
        '
        'mnuMarkers_Edit_Sep3
        '
        Me.mnuMarkers_Edit_Sep3.Name = "mnuMarkers_Edit_Sep3"
        Me.mnuMarkers_Edit_Sep3.Size = New System.Drawing.Size(171, 6)
        '
        'mnuMarkers_Edit_Find
        '
        Me.mnuMarkers_Edit_Find.Image = CType(resources.GetObject("mnuMarkers_Edit_Find.Image"), System.Drawing.Image)
        Me.mnuMarkers_Edit_Find.Name = "mnuMarkers_Edit_Find"
        Me.mnuMarkers_Edit_Find.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.mnuMarkers_Edit_Find.Size = New System.Drawing.Size(174, 22)
        Me.mnuMarkers_Edit_Find.Text = "&Find..."
        '
        'mnuMarkers_Edit_Replace
        '
        Me.mnuMarkers_Edit_Replace.Image = CType(resources.GetObject("mnuMarkers_Edit_Replace.Image"), System.Drawing.Image)
        Me.mnuMarkers_Edit_Replace.Name = "mnuMarkers_Edit_Replace"
        Me.mnuMarkers_Edit_Replace.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys)
        Me.mnuMarkers_Edit_Replace.Size = New System.Drawing.Size(174, 22)
        Me.mnuMarkers_Edit_Replace.Text = "&Replace..."
        '
        'mnuMarkers_Import
        '
        Me.mnuMarkers_Import.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMarkers_Import_TextFile, Me.mnuMarkers_Import_PPCLCode})
        Me.mnuMarkers_Import.Name = "mnuMarkers_Import"
        Me.mnuMarkers_Import.Size = New System.Drawing.Size(51, 20)
        Me.mnuMarkers_Import.Text = "I&mport"
        '
        'mnuMarkers_Import_TextFile
        '
        Me.mnuMarkers_Import_TextFile.Name = "mnuMarkers_Import_TextFile"
        Me.mnuMarkers_Import_TextFile.Size = New System.Drawing.Size(138, 22)
        Me.mnuMarkers_Import_TextFile.Text = "&Text File..."
        '
        'mnuMarkers_Import_PPCLCode
        '
        Me.mnuMarkers_Import_PPCLCode.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMarkers_Import_PPCLCode_FromClipboard, Me.mnuMarkers_Import_PPCLCode_SourceFile})
        Me.mnuMarkers_Import_PPCLCode.Name = "mnuMarkers_Import_PPCLCode"
        Me.mnuMarkers_Import_PPCLCode.Size = New System.Drawing.Size(138, 22)
        Me.mnuMarkers_Import_PPCLCode.Text = "PP&CL Code"
        '
        'mnuMarkers_Import_PPCLCode_FromClipboard
        '
        Me.mnuMarkers_Import_PPCLCode_FromClipboard.Name = "mnuMarkers_Import_PPCLCode_FromClipboard"
        Me.mnuMarkers_Import_PPCLCode_FromClipboard.Size = New System.Drawing.Size(157, 22)
        Me.mnuMarkers_Import_PPCLCode_FromClipboard.Text = "From &Clipboard"
        '
        'mnuMarkers_Import_PPCLCode_SourceFile
        '
        Me.mnuMarkers_Import_PPCLCode_SourceFile.Name = "mnuMarkers_Import_PPCLCode_SourceFile"
        Me.mnuMarkers_Import_PPCLCode_SourceFile.Size = New System.Drawing.Size(157, 22)
        Me.mnuMarkers_Import_PPCLCode_SourceFile.Text = "&Source File..."
        '
        'mnuMarkers_Prompt
        '
        Me.mnuMarkers_Prompt.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.mnuMarkers_Prompt.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMarkers_Prompt_Required, Me.mnuMarkers_Prompt_Optional, Me.mnuMarkers_Prompt_Repeating, Me.mnuMarkers_Prompt_Insert, Me.mnuMarkers_Prompt_Sep1, Me.mnuMarkers_Prompt_Filler_})
        Me.mnuMarkers_Prompt.Name = "mnuMarkers_Prompt"
        Me.mnuMarkers_Prompt.Size = New System.Drawing.Size(53, 20)
        Me.mnuMarkers_Prompt.Text = "&Prompt"
        '
        'mnuMarkers_Prompt_Required
        '
        Me.mnuMarkers_Prompt_Required.Name = "mnuMarkers_Prompt_Required"
        Me.mnuMarkers_Prompt_Required.Size = New System.Drawing.Size(146, 22)
        Me.mnuMarkers_Prompt_Required.Text = "&Required..."
        '
        'mnuMarkers_Prompt_Optional
        '
        Me.mnuMarkers_Prompt_Optional.Name = "mnuMarkers_Prompt_Optional"
        Me.mnuMarkers_Prompt_Optional.Size = New System.Drawing.Size(146, 22)
        Me.mnuMarkers_Prompt_Optional.Text = "&Optional..."
        '
        'mnuMarkers_Prompt_Repeating
        '
        Me.mnuMarkers_Prompt_Repeating.Name = "mnuMarkers_Prompt_Repeating"
        Me.mnuMarkers_Prompt_Repeating.Size = New System.Drawing.Size(146, 22)
        Me.mnuMarkers_Prompt_Repeating.Text = "Re&peating..."
        '
        'mnuMarkers_Prompt_Insert
        '
        Me.mnuMarkers_Prompt_Insert.Name = "mnuMarkers_Prompt_Insert"
        Me.mnuMarkers_Prompt_Insert.Size = New System.Drawing.Size(146, 22)
        Me.mnuMarkers_Prompt_Insert.Text = "&Insert..."
        '
        'mnuMarkers_Prompt_Sep1
        '
        Me.mnuMarkers_Prompt_Sep1.Name = "mnuMarkers_Prompt_Sep1"
        Me.mnuMarkers_Prompt_Sep1.Size = New System.Drawing.Size(143, 6)
        '
        'mnuMarkers_Prompt_Filler_
        '
        Me.mnuMarkers_Prompt_Filler_.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMarkers_Prompt_Filler_Single, Me.mnuMarkers_Prompt_Filler_Persistent, Me.mnuMarkers_Prompt_Filler_Sep1, Me.mnuMarkers_Prompt_Filler_End})
        Me.mnuMarkers_Prompt_Filler_.Name = "mnuMarkers_Prompt_Filler_"
        Me.mnuMarkers_Prompt_Filler_.Size = New System.Drawing.Size(146, 22)
        Me.mnuMarkers_Prompt_Filler_.Text = "&Filler"
        '
        'mnuMarkers_Prompt_Filler_Single
        '
        Me.mnuMarkers_Prompt_Filler_Single.Name = "mnuMarkers_Prompt_Filler_Single"
        Me.mnuMarkers_Prompt_Filler_Single.Size = New System.Drawing.Size(171, 22)
        Me.mnuMarkers_Prompt_Filler_Single.Text = "&Single..."
        '
        'mnuMarkers_Prompt_Filler_Persistent
        '
        Me.mnuMarkers_Prompt_Filler_Persistent.Name = "mnuMarkers_Prompt_Filler_Persistent"
        Me.mnuMarkers_Prompt_Filler_Persistent.Size = New System.Drawing.Size(171, 22)
        Me.mnuMarkers_Prompt_Filler_Persistent.Text = "&Persistent..."
        '
        'mnuMarkers_Prompt_Filler_Sep1
        '
        Me.mnuMarkers_Prompt_Filler_Sep1.Name = "mnuMarkers_Prompt_Filler_Sep1"
        Me.mnuMarkers_Prompt_Filler_Sep1.Size = New System.Drawing.Size(168, 6)
        '
        'mnuMarkers_Prompt_Filler_End
        '
        Me.mnuMarkers_Prompt_Filler_End.Name = "mnuMarkers_Prompt_Filler_End"
        Me.mnuMarkers_Prompt_Filler_End.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                        Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.mnuMarkers_Prompt_Filler_End.Size = New System.Drawing.Size(171, 22)
        Me.mnuMarkers_Prompt_Filler_End.Text = "&End"
        '
        'mnuMarkers_Block
        '
        Me.mnuMarkers_Block.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMarkers_Block_Single, Me.mnuMarkers_Block_Repeating, Me.mnuMarkers_Block_Sep1, Me.mnuMarkers_Block_End, Me.mnuMarkers_Block_Sep2, Me.AutoInsertToolStripMenuItem})
        Me.mnuMarkers_Block.Name = "mnuMarkers_Block"
        Me.mnuMarkers_Block.Size = New System.Drawing.Size(43, 20)
        Me.mnuMarkers_Block.Text = "&Block"
        '
        'mnuMarkers_Block_Single
        '
        Me.mnuMarkers_Block_Single.Name = "mnuMarkers_Block_Single"
        Me.mnuMarkers_Block_Single.Size = New System.Drawing.Size(171, 22)
        Me.mnuMarkers_Block_Single.Text = "&Single..."
        '
        'mnuMarkers_Block_Repeating
        '
        Me.mnuMarkers_Block_Repeating.Name = "mnuMarkers_Block_Repeating"
        Me.mnuMarkers_Block_Repeating.Size = New System.Drawing.Size(171, 22)
        Me.mnuMarkers_Block_Repeating.Text = "&Repeating..."
        '
        'mnuMarkers_Block_Sep1
        '
        Me.mnuMarkers_Block_Sep1.Name = "mnuMarkers_Block_Sep1"
        Me.mnuMarkers_Block_Sep1.Size = New System.Drawing.Size(168, 6)
        '
        'mnuMarkers_Block_End
        '
        Me.mnuMarkers_Block_End.Name = "mnuMarkers_Block_End"
        Me.mnuMarkers_Block_End.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                        Or System.Windows.Forms.Keys.B), System.Windows.Forms.Keys)
        Me.mnuMarkers_Block_End.Size = New System.Drawing.Size(171, 22)
        Me.mnuMarkers_Block_End.Text = "&End"
        '
        'mnuMarkers_Block_Sep2
        '
        Me.mnuMarkers_Block_Sep2.Name = "mnuMarkers_Block_Sep2"
        Me.mnuMarkers_Block_Sep2.Size = New System.Drawing.Size(168, 6)
        '
        'AutoInsertToolStripMenuItem
        '
        Me.AutoInsertToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMarkers_Block_AutoInsert_On, Me.mnuMarkers_Block_AutoInsert_Off})
        Me.AutoInsertToolStripMenuItem.Name = "AutoInsertToolStripMenuItem"
        Me.AutoInsertToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.AutoInsertToolStripMenuItem.Text = "&Auto Insert"
        '
        'mnuMarkers_Block_AutoInsert_On
        '
        Me.mnuMarkers_Block_AutoInsert_On.Name = "mnuMarkers_Block_AutoInsert_On"
        Me.mnuMarkers_Block_AutoInsert_On.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                        Or System.Windows.Forms.Keys.U), System.Windows.Forms.Keys)
        Me.mnuMarkers_Block_AutoInsert_On.Size = New System.Drawing.Size(169, 22)
        Me.mnuMarkers_Block_AutoInsert_On.Text = "O&n"
        '
        'mnuMarkers_Block_AutoInsert_Off
        '
        Me.mnuMarkers_Block_AutoInsert_Off.Name = "mnuMarkers_Block_AutoInsert_Off"
        Me.mnuMarkers_Block_AutoInsert_Off.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                        Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.mnuMarkers_Block_AutoInsert_Off.Size = New System.Drawing.Size(169, 22)
        Me.mnuMarkers_Block_AutoInsert_Off.Text = "O&ff"
        '
        'mnuMarkers_List
        '
        Me.mnuMarkers_List.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMarkers_List_Create, Me.mnuMarkers_List_Sep1, Me.mnuMarkers_List_Marker})
        Me.mnuMarkers_List.Name = "mnuMarkers_List"
        Me.mnuMarkers_List.Size = New System.Drawing.Size(35, 20)
        Me.mnuMarkers_List.Text = "&List"
        '
        'mnuMarkers_List_Create
        '
        Me.mnuMarkers_List_Create.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMarkers_List_Create_NewList, Me.mnuMarkers_List_Create_AddItem})
        Me.mnuMarkers_List_Create.Name = "mnuMarkers_List_Create"
        Me.mnuMarkers_List_Create.Size = New System.Drawing.Size(118, 22)
        Me.mnuMarkers_List_Create.Text = "&Create"
        '
        'mnuMarkers_List_Create_NewList
        '
        Me.mnuMarkers_List_Create_NewList.Name = "mnuMarkers_List_Create_NewList"
        Me.mnuMarkers_List_Create_NewList.Size = New System.Drawing.Size(141, 22)
        Me.mnuMarkers_List_Create_NewList.Text = "New List..."
        '
        'mnuMarkers_List_Create_AddItem
        '
        Me.mnuMarkers_List_Create_AddItem.Name = "mnuMarkers_List_Create_AddItem"
        Me.mnuMarkers_List_Create_AddItem.Size = New System.Drawing.Size(141, 22)
        Me.mnuMarkers_List_Create_AddItem.Text = "Add Item..."
        '
        'mnuMarkers_List_Sep1
        '
        Me.mnuMarkers_List_Sep1.Name = "mnuMarkers_List_Sep1"
        Me.mnuMarkers_List_Sep1.Size = New System.Drawing.Size(115, 6)
        '
        'mnuMarkers_List_Marker
        '
        Me.mnuMarkers_List_Marker.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMarkers_List_Marker_Local, Me.mnuMarkers_List_Marker_Sep1, Me.mnuMarkers_List_Marker_Public, Me.mnuMarkers_List_Marker_Tree})
        Me.mnuMarkers_List_Marker.Name = "mnuMarkers_List_Marker"
        Me.mnuMarkers_List_Marker.Size = New System.Drawing.Size(118, 22)
        Me.mnuMarkers_List_Marker.Text = "&Marker"
        '
        'mnuMarkers_List_Marker_Local
        '
        Me.mnuMarkers_List_Marker_Local.Name = "mnuMarkers_List_Marker_Local"
        Me.mnuMarkers_List_Marker_Local.Size = New System.Drawing.Size(112, 22)
        Me.mnuMarkers_List_Marker_Local.Text = "&Local"
        '
        'mnuMarkers_List_Marker_Sep1
        '
        Me.mnuMarkers_List_Marker_Sep1.Name = "mnuMarkers_List_Marker_Sep1"
        Me.mnuMarkers_List_Marker_Sep1.Size = New System.Drawing.Size(109, 6)
        '
        'mnuMarkers_List_Marker_Public
        '
        Me.mnuMarkers_List_Marker_Public.Name = "mnuMarkers_List_Marker_Public"
        Me.mnuMarkers_List_Marker_Public.Size = New System.Drawing.Size(112, 22)
        Me.mnuMarkers_List_Marker_Public.Text = "&Public"
        '
        'mnuMarkers_List_Marker_Tree
        '
        Me.mnuMarkers_List_Marker_Tree.Name = "mnuMarkers_List_Marker_Tree"
        Me.mnuMarkers_List_Marker_Tree.Size = New System.Drawing.Size(112, 22)
        Me.mnuMarkers_List_Marker_Tree.Text = "&Tree"
        '
        'mnuMarkers_PPCL
        '
        Me.mnuMarkers_PPCL.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMarkers_PPCL_Section, Me.mnuMarkers_PPCL_SectionEnd})
        Me.mnuMarkers_PPCL.Name = "mnuMarkers_PPCL"
        Me.mnuMarkers_PPCL.Size = New System.Drawing.Size(43, 20)
        Me.mnuMarkers_PPCL.Text = "PP&CL"
        '
        'mnuMarkers_PPCL_Section
        '
        Me.mnuMarkers_PPCL_Section.Name = "mnuMarkers_PPCL_Section"
        Me.mnuMarkers_PPCL_Section.Size = New System.Drawing.Size(209, 22)
        Me.mnuMarkers_PPCL_Section.Text = "&Section..."
        '
        'mnuMarkers_PPCL_SectionEnd
        '
        Me.mnuMarkers_PPCL_SectionEnd.Name = "mnuMarkers_PPCL_SectionEnd"
        Me.mnuMarkers_PPCL_SectionEnd.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                        Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.mnuMarkers_PPCL_SectionEnd.Size = New System.Drawing.Size(209, 22)
        Me.mnuMarkers_PPCL_SectionEnd.Text = "Section &End"
        '
        'mnuMarkers_Calendar
        '
        Me.mnuMarkers_Calendar.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMarkers_Calendar_FixedDate, Me.mnuMarkers_Calendar_Weekday, Me.mnuMarkers_Calendar_FixedTime, Me.mnuMarkers_Calendar_Sep1, Me.mnuMarkers_Calendar_LocaleAware})
        Me.mnuMarkers_Calendar.Name = "mnuMarkers_Calendar"
        Me.mnuMarkers_Calendar.Size = New System.Drawing.Size(62, 20)
        Me.mnuMarkers_Calendar.Text = "C&alender"
        '
        'mnuMarkers_Calendar_FixedDate
        '
        Me.mnuMarkers_Calendar_FixedDate.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMarkers_Calendar_FixedDate_mdyyyy, Me.mnuMarkers_Calendar_FixedDate_mmddyyyy, Me.mnuMarkers_Calendar_FixedDate_Sep1, Me.mnuMarkers_Calendar_FixedDate_mmmmdyyyy})
        Me.mnuMarkers_Calendar_FixedDate.Name = "mnuMarkers_Calendar_FixedDate"
        Me.mnuMarkers_Calendar_FixedDate.Size = New System.Drawing.Size(149, 22)
        Me.mnuMarkers_Calendar_FixedDate.Text = "Fixed &Date"
        '
        'mnuMarkers_Calendar_FixedDate_mdyyyy
        '
        Me.mnuMarkers_Calendar_FixedDate_mdyyyy.Name = "mnuMarkers_Calendar_FixedDate_mdyyyy"
        Me.mnuMarkers_Calendar_FixedDate_mdyyyy.Size = New System.Drawing.Size(157, 22)
        Me.mnuMarkers_Calendar_FixedDate_mdyyyy.Text = "&m/d/yyyy"
        '
        'mnuMarkers_Calendar_FixedDate_mmddyyyy
        '
        Me.mnuMarkers_Calendar_FixedDate_mmddyyyy.Name = "mnuMarkers_Calendar_FixedDate_mmddyyyy"
        Me.mnuMarkers_Calendar_FixedDate_mmddyyyy.Size = New System.Drawing.Size(157, 22)
        Me.mnuMarkers_Calendar_FixedDate_mmddyyyy.Text = "mm/&dd/yyyy"
        '
        'mnuMarkers_Calendar_FixedDate_Sep1
        '
        Me.mnuMarkers_Calendar_FixedDate_Sep1.Name = "mnuMarkers_Calendar_FixedDate_Sep1"
        Me.mnuMarkers_Calendar_FixedDate_Sep1.Size = New System.Drawing.Size(154, 6)
        '
        'mnuMarkers_Calendar_FixedDate_mmmmdyyyy
        '
        Me.mnuMarkers_Calendar_FixedDate_mmmmdyyyy.Name = "mnuMarkers_Calendar_FixedDate_mmmmdyyyy"
        Me.mnuMarkers_Calendar_FixedDate_mmmmdyyyy.Size = New System.Drawing.Size(157, 22)
        Me.mnuMarkers_Calendar_FixedDate_mmmmdyyyy.Text = "mmmm d, &yyyy"
        '
        'mnuMarkers_Calendar_Weekday
        '
        Me.mnuMarkers_Calendar_Weekday.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMarkers_Calendar_Weekday_FullName, Me.mnuMarkers_Calendar_Weekday_Abbreviated})
        Me.mnuMarkers_Calendar_Weekday.Name = "mnuMarkers_Calendar_Weekday"
        Me.mnuMarkers_Calendar_Weekday.Size = New System.Drawing.Size(149, 22)
        Me.mnuMarkers_Calendar_Weekday.Text = "&Weekday"
        '
        'mnuMarkers_Calendar_Weekday_FullName
        '
        Me.mnuMarkers_Calendar_Weekday_FullName.Name = "mnuMarkers_Calendar_Weekday_FullName"
        Me.mnuMarkers_Calendar_Weekday_FullName.Size = New System.Drawing.Size(144, 22)
        Me.mnuMarkers_Calendar_Weekday_FullName.Text = "&Full Name"
        '
        'mnuMarkers_Calendar_Weekday_Abbreviated
        '
        Me.mnuMarkers_Calendar_Weekday_Abbreviated.Name = "mnuMarkers_Calendar_Weekday_Abbreviated"
        Me.mnuMarkers_Calendar_Weekday_Abbreviated.Size = New System.Drawing.Size(144, 22)
        Me.mnuMarkers_Calendar_Weekday_Abbreviated.Text = "&Abbreviated"
        '
        'mnuMarkers_Calendar_FixedTime
        '
        Me.mnuMarkers_Calendar_FixedTime.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMarkers_Calendar_FixedTime_hhmm, Me.mnuMarkers_Calendar_FixedTime_hhmmss})
        Me.mnuMarkers_Calendar_FixedTime.Name = "mnuMarkers_Calendar_FixedTime"
        Me.mnuMarkers_Calendar_FixedTime.Size = New System.Drawing.Size(149, 22)
        Me.mnuMarkers_Calendar_FixedTime.Text = "Fixed &Time"
        '
        'mnuMarkers_Calendar_FixedTime_hhmm
        '
        Me.mnuMarkers_Calendar_FixedTime_hhmm.Name = "mnuMarkers_Calendar_FixedTime_hhmm"
        Me.mnuMarkers_Calendar_FixedTime_hhmm.Size = New System.Drawing.Size(131, 22)
        Me.mnuMarkers_Calendar_FixedTime_hhmm.Text = "&hh:mm"
        '
        'mnuMarkers_Calendar_FixedTime_hhmmss
        '
        Me.mnuMarkers_Calendar_FixedTime_hhmmss.Name = "mnuMarkers_Calendar_FixedTime_hhmmss"
        Me.mnuMarkers_Calendar_FixedTime_hhmmss.Size = New System.Drawing.Size(131, 22)
        Me.mnuMarkers_Calendar_FixedTime_hhmmss.Text = "hh:&mm:ss"
        '
        'mnuMarkers_Calendar_Sep1
        '
        Me.mnuMarkers_Calendar_Sep1.Name = "mnuMarkers_Calendar_Sep1"
        Me.mnuMarkers_Calendar_Sep1.Size = New System.Drawing.Size(146, 6)
        '
        'mnuMarkers_Calendar_LocaleAware
        '
        Me.mnuMarkers_Calendar_LocaleAware.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMarkers_Calendar_LocaleAware_Date, Me.mnuMarkers_Calendar_LocaleAware_Time, Me.mnuMarkers_Calendar_LocaleAware_Sep1, Me.mnuMarkers_Calendar_LocaleAware_DateandTime})
        Me.mnuMarkers_Calendar_LocaleAware.Name = "mnuMarkers_Calendar_LocaleAware"
        Me.mnuMarkers_Calendar_LocaleAware.Size = New System.Drawing.Size(149, 22)
        Me.mnuMarkers_Calendar_LocaleAware.Text = "&Locale Aware"
        '
        'mnuMarkers_Calendar_LocaleAware_Date
        '
        Me.mnuMarkers_Calendar_LocaleAware_Date.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMarkers_Calendar_LocaleAware_Date_Short, Me.mnuMarkers_Calendar_LocaleAware_Date_Medium, Me.mnuMarkers_Calendar_LocaleAware_Date_Long})
        Me.mnuMarkers_Calendar_LocaleAware_Date.Name = "mnuMarkers_Calendar_LocaleAware_Date"
        Me.mnuMarkers_Calendar_LocaleAware_Date.Size = New System.Drawing.Size(154, 22)
        Me.mnuMarkers_Calendar_LocaleAware_Date.Text = "&Date"
        '
        'mnuMarkers_Calendar_LocaleAware_Date_Short
        '
        Me.mnuMarkers_Calendar_LocaleAware_Date_Short.Name = "mnuMarkers_Calendar_LocaleAware_Date_Short"
        Me.mnuMarkers_Calendar_LocaleAware_Date_Short.Size = New System.Drawing.Size(121, 22)
        Me.mnuMarkers_Calendar_LocaleAware_Date_Short.Text = "&Short"
        '
        'mnuMarkers_Calendar_LocaleAware_Date_Medium
        '
        Me.mnuMarkers_Calendar_LocaleAware_Date_Medium.Name = "mnuMarkers_Calendar_LocaleAware_Date_Medium"
        Me.mnuMarkers_Calendar_LocaleAware_Date_Medium.Size = New System.Drawing.Size(121, 22)
        Me.mnuMarkers_Calendar_LocaleAware_Date_Medium.Text = "&Medium"
        '
        'mnuMarkers_Calendar_LocaleAware_Date_Long
        '
        Me.mnuMarkers_Calendar_LocaleAware_Date_Long.Name = "mnuMarkers_Calendar_LocaleAware_Date_Long"
        Me.mnuMarkers_Calendar_LocaleAware_Date_Long.Size = New System.Drawing.Size(121, 22)
        Me.mnuMarkers_Calendar_LocaleAware_Date_Long.Text = "&Long"
        '
        'mnuMarkers_Calendar_LocaleAware_Time
        '
        Me.mnuMarkers_Calendar_LocaleAware_Time.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMarkers_Calendar_LocaleAware_Time_Short, Me.mnuMarkers_Calendar_LocaleAware_Time_Medium, Me.mnuMarkers_Calendar_LocaleAware_Time_Long})
        Me.mnuMarkers_Calendar_LocaleAware_Time.Name = "mnuMarkers_Calendar_LocaleAware_Time"
        Me.mnuMarkers_Calendar_LocaleAware_Time.Size = New System.Drawing.Size(154, 22)
        Me.mnuMarkers_Calendar_LocaleAware_Time.Text = "&Time"
        '
        'mnuMarkers_Calendar_LocaleAware_Time_Short
        '
        Me.mnuMarkers_Calendar_LocaleAware_Time_Short.Name = "mnuMarkers_Calendar_LocaleAware_Time_Short"
        Me.mnuMarkers_Calendar_LocaleAware_Time_Short.Size = New System.Drawing.Size(121, 22)
        Me.mnuMarkers_Calendar_LocaleAware_Time_Short.Text = "&Short"
        '
        'mnuMarkers_Calendar_LocaleAware_Time_Medium
        '
        Me.mnuMarkers_Calendar_LocaleAware_Time_Medium.Name = "mnuMarkers_Calendar_LocaleAware_Time_Medium"
        Me.mnuMarkers_Calendar_LocaleAware_Time_Medium.Size = New System.Drawing.Size(121, 22)
        Me.mnuMarkers_Calendar_LocaleAware_Time_Medium.Text = "&Medium"
        '
        'mnuMarkers_Calendar_LocaleAware_Time_Long
        '
        Me.mnuMarkers_Calendar_LocaleAware_Time_Long.Name = "mnuMarkers_Calendar_LocaleAware_Time_Long"
        Me.mnuMarkers_Calendar_LocaleAware_Time_Long.Size = New System.Drawing.Size(121, 22)
        Me.mnuMarkers_Calendar_LocaleAware_Time_Long.Text = "&Long"
        '
        'mnuMarkers_Calendar_LocaleAware_Sep1
        '
        Me.mnuMarkers_Calendar_LocaleAware_Sep1.Name = "mnuMarkers_Calendar_LocaleAware_Sep1"
        Me.mnuMarkers_Calendar_LocaleAware_Sep1.Size = New System.Drawing.Size(151, 6)
        '
        'mnuMarkers_Calendar_LocaleAware_DateandTime
        '
        Me.mnuMarkers_Calendar_LocaleAware_DateandTime.Name = "mnuMarkers_Calendar_LocaleAware_DateandTime"
        Me.mnuMarkers_Calendar_LocaleAware_DateandTime.Size = New System.Drawing.Size(154, 22)
        Me.mnuMarkers_Calendar_LocaleAware_DateandTime.Text = "Date &and Time"
        '
        'mnuMarkers_InLine
        '
        Me.mnuMarkers_InLine.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMarkers_InLine_Message, Me.mnuMarkers_InLine_MaximumLineLength, Me.mnuMarkers_InLine_Sep1, Me.mnuMarkers_InLine_Comment})
        Me.mnuMarkers_InLine.Name = "mnuMarkers_InLine"
        Me.mnuMarkers_InLine.Size = New System.Drawing.Size(52, 20)
        Me.mnuMarkers_InLine.Text = "&In-Line"
        '
        'mnuMarkers_InLine_Message
        '
        Me.mnuMarkers_InLine_Message.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMarkers_InLine_Message_Begin, Me.mnuMarkers_InLine_Message_End})
        Me.mnuMarkers_InLine_Message.Name = "mnuMarkers_InLine_Message"
        Me.mnuMarkers_InLine_Message.Size = New System.Drawing.Size(187, 22)
        Me.mnuMarkers_InLine_Message.Text = "&Message"
        '
        'mnuMarkers_InLine_Message_Begin
        '
        Me.mnuMarkers_InLine_Message_Begin.Name = "mnuMarkers_InLine_Message_Begin"
        Me.mnuMarkers_InLine_Message_Begin.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                        Or System.Windows.Forms.Keys.M), System.Windows.Forms.Keys)
        Me.mnuMarkers_InLine_Message_Begin.Size = New System.Drawing.Size(181, 22)
        Me.mnuMarkers_InLine_Message_Begin.Text = "&Begin"
        '
        'mnuMarkers_InLine_Message_End
        '
        Me.mnuMarkers_InLine_Message_End.Name = "mnuMarkers_InLine_Message_End"
        Me.mnuMarkers_InLine_Message_End.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                        Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.mnuMarkers_InLine_Message_End.Size = New System.Drawing.Size(181, 22)
        Me.mnuMarkers_InLine_Message_End.Text = "&End"
        '
        'mnuMarkers_InLine_MaximumLineLength
        '
        Me.mnuMarkers_InLine_MaximumLineLength.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMarkers_InLine_MaximumLineLength_Set, Me.mnuMarkers_InLine_MaximumLineLength_End})
        Me.mnuMarkers_InLine_MaximumLineLength.Name = "mnuMarkers_InLine_MaximumLineLength"
        Me.mnuMarkers_InLine_MaximumLineLength.Size = New System.Drawing.Size(187, 22)
        Me.mnuMarkers_InLine_MaximumLineLength.Text = "Maximum &Line Length"
        '
        'mnuMarkers_InLine_MaximumLineLength_Set
        '
        Me.mnuMarkers_InLine_MaximumLineLength_Set.Name = "mnuMarkers_InLine_MaximumLineLength_Set"
        Me.mnuMarkers_InLine_MaximumLineLength_Set.Size = New System.Drawing.Size(170, 22)
        Me.mnuMarkers_InLine_MaximumLineLength_Set.Text = "&Set..."
        '
        'mnuMarkers_InLine_MaximumLineLength_End
        '
        Me.mnuMarkers_InLine_MaximumLineLength_End.Name = "mnuMarkers_InLine_MaximumLineLength_End"
        Me.mnuMarkers_InLine_MaximumLineLength_End.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                        Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.mnuMarkers_InLine_MaximumLineLength_End.Size = New System.Drawing.Size(170, 22)
        Me.mnuMarkers_InLine_MaximumLineLength_End.Text = "&End"
        '
        'mnuMarkers_InLine_Sep1
        '
        Me.mnuMarkers_InLine_Sep1.Name = "mnuMarkers_InLine_Sep1"
        Me.mnuMarkers_InLine_Sep1.Size = New System.Drawing.Size(184, 6)
        '
        'mnuMarkers_InLine_Comment
        '
        Me.mnuMarkers_InLine_Comment.Name = "mnuMarkers_InLine_Comment"
        Me.mnuMarkers_InLine_Comment.Size = New System.Drawing.Size(187, 22)
        Me.mnuMarkers_InLine_Comment.Text = "&Comment"
        '
        'chkResponseHistory
        '
        Me.chkResponseHistory.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkResponseHistory.AutoSize = True
        Me.chkResponseHistory.BackgroundImage = CType(resources.GetObject("chkResponseHistory.BackgroundImage"), System.Drawing.Image)
        Me.chkResponseHistory.Location = New System.Drawing.Point(406, 222)
        Me.chkResponseHistory.Name = "chkResponseHistory"
        Me.chkResponseHistory.Size = New System.Drawing.Size(109, 17)
        Me.chkResponseHistory.TabIndex = 3
        Me.chkResponseHistory.Text = "Response History"
        Me.chkResponseHistory.UseVisualStyleBackColor = True
        '
        'lblHint
        '
        Me.lblHint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblHint.AutoSize = True
        Me.lblHint.Image = CType(resources.GetObject("lblHint.Image"), System.Drawing.Image)
        Me.lblHint.Location = New System.Drawing.Point(9, 388)
        Me.lblHint.Name = "lblHint"
        Me.lblHint.Size = New System.Drawing.Size(306, 13)
        Me.lblHint.TabIndex = 18
        Me.lblHint.Text = "Hint: Position the cursor in the text first before inserting a marker"
        '
        'txtFilename
        '
        Me.txtFilename.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFilename.Location = New System.Drawing.Point(64, 66)
        Me.txtFilename.Name = "txtFilename"
        Me.txtFilename.Size = New System.Drawing.Size(523, 20)
        Me.txtFilename.TabIndex = 0
        '
        'lblFilename
        '
        Me.lblFilename.AutoSize = True
        Me.lblFilename.Image = CType(resources.GetObject("lblFilename.Image"), System.Drawing.Image)
        Me.lblFilename.Location = New System.Drawing.Point(9, 69)
        Me.lblFilename.Name = "lblFilename"
        Me.lblFilename.Size = New System.Drawing.Size(49, 13)
        Me.lblFilename.TabIndex = 19
        Me.lblFilename.Text = "Filename"
        '
        'lblHint1
        '
        Me.lblHint1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHint1.AutoSize = True
        Me.lblHint1.Image = CType(resources.GetObject("lblHint1.Image"), System.Drawing.Image)
        Me.lblHint1.Location = New System.Drawing.Point(372, 95)
        Me.lblHint1.Name = "lblHint1"
        Me.lblHint1.Size = New System.Drawing.Size(218, 13)
        Me.lblHint1.TabIndex = 21
        Me.lblHint1.Text = "(optional - set to filename when not provided)"
        '
        'lblHint2
        '
        Me.lblHint2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHint2.AutoSize = True
        Me.lblHint2.Image = CType(resources.GetObject("lblHint2.Image"), System.Drawing.Image)
        Me.lblHint2.Location = New System.Drawing.Point(540, 134)
        Me.lblHint2.Name = "lblHint2"
        Me.lblHint2.Size = New System.Drawing.Size(50, 13)
        Me.lblHint2.TabIndex = 22
        Me.lblHint2.Text = "(optional)"
        '
        'btnChangeLibrary
        '
        Me.btnChangeLibrary.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnChangeLibrary.Image = CType(resources.GetObject("btnChangeLibrary.Image"), System.Drawing.Image)
        Me.btnChangeLibrary.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnChangeLibrary.Location = New System.Drawing.Point(512, 37)
        Me.btnChangeLibrary.Name = "btnChangeLibrary"
        Me.btnChangeLibrary.Size = New System.Drawing.Size(75, 24)
        Me.btnChangeLibrary.TabIndex = 1
        Me.btnChangeLibrary.Text = "Change"
        Me.btnChangeLibrary.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnChangeLibrary.UseVisualStyleBackColor = True
        '
        'F_Edit_LibraryFile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(599, 410)
        Me.Controls.Add(Me.btnChangeLibrary)
        Me.Controls.Add(Me.lblHint1)
        Me.Controls.Add(Me.lblHint2)
        Me.Controls.Add(Me.txtFilename)
        Me.Controls.Add(Me.lblFilename)
        Me.Controls.Add(Me.lblHint)
        Me.Controls.Add(Me.txtLibrary)
        Me.Controls.Add(Me.chkResponseHistory)
        Me.Controls.Add(Me.lblLibrary)
        Me.Controls.Add(Me.rtbText)
        Me.Controls.Add(Me.chkPPCLFile)
        Me.Controls.Add(Me.txtTitle)
        Me.Controls.Add(Me.txtReminder)
        Me.Controls.Add(Me.lblReminder)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.tspTop)
        Me.Controls.Add(Me.mnuMarkers)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.mnuMarkers
        Me.MinimumSize = New System.Drawing.Size(607, 375)
        Me.Name = "F_Edit_LibraryFile"
        Me.Text = "Edit Library File"
        Me.tspTop.ResumeLayout(False)
        Me.tspTop.PerformLayout()
        Me.cmnuEdit.ResumeLayout(False)
        Me.mnuMarkers.ResumeLayout(False)
        Me.mnuMarkers.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
