<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Filter_Wizard
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Filter_Wizard))
        Me.tspTop = New System.Windows.Forms.ToolStrip()
        Me.tspOpenButton = New System.Windows.Forms.ToolStripSplitButton()
        Me.tspOpen_Report = New System.Windows.Forms.ToolStripMenuItem()
        Me.tspOpen_Filter = New System.Windows.Forms.ToolStripMenuItem()
        Me.tspFindButton = New System.Windows.Forms.ToolStripButton()
        Me.tspSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tspCloseButton = New System.Windows.Forms.ToolStripButton()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.rtbText = New System.Windows.Forms.RichTextBox()
        Me.splHorizontal = New System.Windows.Forms.Splitter()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.lblFilterPath = New System.Windows.Forms.Label()
        Me.tspFilter = New System.Windows.Forms.ToolStrip()
        Me.tspFilter_Add = New System.Windows.Forms.ToolStripButton()
        Me.tspFilter_Save = New System.Windows.Forms.ToolStripSplitButton()
        Me.tspFilter_Save_Save = New System.Windows.Forms.ToolStripMenuItem()
        Me.tspFilter_Save_SaveAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.tspFilter_Sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tspFilter_Delete = New System.Windows.Forms.ToolStripButton()
        Me.tspFilter_Sep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tspFilter_Up = New System.Windows.Forms.ToolStripButton()
        Me.tspFilter_Down = New System.Windows.Forms.ToolStripButton()
        Me.tspFilter_Sep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tspFilter_Indent = New System.Windows.Forms.ToolStripButton()
        Me.tspFilter_Outdent = New System.Windows.Forms.ToolStripButton()
        Me.tspFilter_Sep4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tspFilter_Clear = New System.Windows.Forms.ToolStripButton()
        Me.rtbLine = New System.Windows.Forms.RichTextBox()
        Me.tabFilters = New System.Windows.Forms.TabControl()
        Me.tabOutline = New System.Windows.Forms.TabPage()
        Me.lvwCaptions = New System.Windows.Forms.ListView()
        Me.chdrNodes = New System.Windows.Forms.ColumnHeader()
        Me.tpgLineByLine = New System.Windows.Forms.TabPage()
        Me.lvwLineByLine = New System.Windows.Forms.ListView()
        Me.chdrHidden = New System.Windows.Forms.ColumnHeader()
        Me.chdrAt = New System.Windows.Forms.ColumnHeader()
        Me.chdrFind = New System.Windows.Forms.ColumnHeader()
        Me.chdrGetFrom = New System.Windows.Forms.ColumnHeader()
        Me.chdrTo = New System.Windows.Forms.ColumnHeader()
        Me.chdrLevel = New System.Windows.Forms.ColumnHeader()
        Me.pnlAddLineByLine = New System.Windows.Forms.Panel()
        Me.grpNodeLevel = New System.Windows.Forms.GroupBox()
        Me.rdoOneTimeParent = New System.Windows.Forms.RadioButton()
        Me.rdo5thChild = New System.Windows.Forms.RadioButton()
        Me.rdo4thChild = New System.Windows.Forms.RadioButton()
        Me.rdo3rdChild = New System.Windows.Forms.RadioButton()
        Me.rdo2ndChild = New System.Windows.Forms.RadioButton()
        Me.rdo1stChild = New System.Windows.Forms.RadioButton()
        Me.rdoParent = New System.Windows.Forms.RadioButton()
        Me.grpExtract = New System.Windows.Forms.GroupBox()
        Me.pnlEndOfLine = New System.Windows.Forms.Panel()
        Me.chkEndOfLine = New System.Windows.Forms.CheckBox()
        Me.pnlToString = New System.Windows.Forms.Panel()
        Me.nudToStringIncludeTo = New System.Windows.Forms.NumericUpDown()
        Me.rdoToStringIncludeTo = New System.Windows.Forms.RadioButton()
        Me.rdoToStringExclude = New System.Windows.Forms.RadioButton()
        Me.rdoToStringInclude = New System.Windows.Forms.RadioButton()
        Me.pnlFromString = New System.Windows.Forms.Panel()
        Me.nudFromStringIncludeFrom = New System.Windows.Forms.NumericUpDown()
        Me.rdoFromStringIncludeFrom = New System.Windows.Forms.RadioButton()
        Me.rdoFromStringExclude = New System.Windows.Forms.RadioButton()
        Me.rdoFromStringInclude = New System.Windows.Forms.RadioButton()
        Me.nudGetToPosition = New System.Windows.Forms.NumericUpDown()
        Me.txtGetFromString = New System.Windows.Forms.TextBox()
        Me.txtGetToString = New System.Windows.Forms.TextBox()
        Me.lblTo = New System.Windows.Forms.Label()
        Me.nudGetFromPosition = New System.Windows.Forms.NumericUpDown()
        Me.rdoGetFromString = New System.Windows.Forms.RadioButton()
        Me.rdoGetFromPosition = New System.Windows.Forms.RadioButton()
        Me.lblGetFrom = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.grpLineID = New System.Windows.Forms.GroupBox()
        Me.txtFind = New System.Windows.Forms.TextBox()
        Me.lblFind = New System.Windows.Forms.Label()
        Me.nudStartAtPosition = New System.Windows.Forms.NumericUpDown()
        Me.rdoAnywhere = New System.Windows.Forms.RadioButton()
        Me.rdoStartAtPosition = New System.Windows.Forms.RadioButton()
        Me.lblStartingAt = New System.Windows.Forms.Label()
        Me.cmnuLine = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmnuLine_LineID = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLine_LineID_Position = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLine_LineID_Find = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLine_Extract = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLine_Extract_GetFrom = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLine_Extract_GetFrom_Position = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLine_Extract_GetFrom_String = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLine_Extract_To = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLine_Extract_To_Position = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuLine_Extract_To_String = New System.Windows.Forms.ToolStripMenuItem()
        Me.tspTop.SuspendLayout()
        Me.pnlTop.SuspendLayout()
        Me.pnlBottom.SuspendLayout()
        Me.tspFilter.SuspendLayout()
        Me.tabFilters.SuspendLayout()
        Me.tabOutline.SuspendLayout()
        Me.tpgLineByLine.SuspendLayout()
        Me.pnlAddLineByLine.SuspendLayout()
        Me.grpNodeLevel.SuspendLayout()
        Me.grpExtract.SuspendLayout()
        Me.pnlEndOfLine.SuspendLayout()
        Me.pnlToString.SuspendLayout()
        CType(Me.nudToStringIncludeTo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlFromString.SuspendLayout()
        CType(Me.nudFromStringIncludeFrom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudGetToPosition, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudGetFromPosition, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpLineID.SuspendLayout()
        CType(Me.nudStartAtPosition, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmnuLine.SuspendLayout()
        Me.SuspendLayout()
        '
        'tspTop
        '
        Me.tspTop.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tspTop.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tspOpenButton, Me.tspFindButton, Me.tspSep1, Me.tspCloseButton})
        Me.tspTop.Location = New System.Drawing.Point(0, 0)
        Me.tspTop.Name = "tspTop"
        Me.tspTop.Size = New System.Drawing.Size(645, 25)
        Me.tspTop.TabIndex = 13
        '
        'tspOpenButton
        '
        Me.tspOpenButton.AutoToolTip = False
        Me.tspOpenButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspOpenButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tspOpen_Report, Me.tspOpen_Filter})
        Me.tspOpenButton.Image = CType(resources.GetObject("tspOpenButton.Image"), System.Drawing.Image)
        Me.tspOpenButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspOpenButton.Name = "tspOpenButton"
        Me.tspOpenButton.Size = New System.Drawing.Size(32, 22)
        Me.tspOpenButton.ToolTipText = "Open"
        '
        'tspOpen_Report
        '
        Me.tspOpen_Report.Name = "tspOpen_Report"
        Me.tspOpen_Report.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.tspOpen_Report.Size = New System.Drawing.Size(179, 22)
        Me.tspOpen_Report.Text = "Report"
        '
        'tspOpen_Filter
        '
        Me.tspOpen_Filter.Name = "tspOpen_Filter"
        Me.tspOpen_Filter.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.tspOpen_Filter.Size = New System.Drawing.Size(179, 22)
        Me.tspOpen_Filter.Text = "Filter"
        '
        'tspFindButton
        '
        Me.tspFindButton.AutoToolTip = False
        Me.tspFindButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspFindButton.Image = CType(resources.GetObject("tspFindButton.Image"), System.Drawing.Image)
        Me.tspFindButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspFindButton.Name = "tspFindButton"
        Me.tspFindButton.Size = New System.Drawing.Size(23, 22)
        Me.tspFindButton.ToolTipText = "Find (Ctrl+F)"
        '
        'tspSep1
        '
        Me.tspSep1.Name = "tspSep1"
        Me.tspSep1.Size = New System.Drawing.Size(6, 25)
        '
        'tspCloseButton
        '
        Me.tspCloseButton.AutoToolTip = False
        Me.tspCloseButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspCloseButton.Image = CType(resources.GetObject("tspCloseButton.Image"), System.Drawing.Image)
        Me.tspCloseButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tspCloseButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspCloseButton.Name = "tspCloseButton"
        Me.tspCloseButton.Size = New System.Drawing.Size(23, 22)
        Me.tspCloseButton.ToolTipText = "Close (Esc)"
        '
        'pnlTop
        '
        Me.pnlTop.BackgroundImage = CType(resources.GetObject("pnlTop.BackgroundImage"), System.Drawing.Image)
        Me.pnlTop.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlTop.Controls.Add(Me.rtbText)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 25)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(645, 117)
        Me.pnlTop.TabIndex = 14
        '
        'rtbText
        '
        Me.rtbText.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rtbText.BackColor = System.Drawing.SystemColors.Window
        Me.rtbText.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtbText.HideSelection = False
        Me.rtbText.Location = New System.Drawing.Point(3, 3)
        Me.rtbText.Name = "rtbText"
        Me.rtbText.ReadOnly = True
        Me.rtbText.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.ForcedBoth
        Me.rtbText.ShowSelectionMargin = True
        Me.rtbText.Size = New System.Drawing.Size(635, 107)
        Me.rtbText.TabIndex = 0
        Me.rtbText.Text = ""
        Me.rtbText.WordWrap = False
        '
        'splHorizontal
        '
        Me.splHorizontal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.splHorizontal.Dock = System.Windows.Forms.DockStyle.Top
        Me.splHorizontal.Location = New System.Drawing.Point(0, 142)
        Me.splHorizontal.Name = "splHorizontal"
        Me.splHorizontal.Size = New System.Drawing.Size(645, 6)
        Me.splHorizontal.TabIndex = 15
        Me.splHorizontal.TabStop = False
        '
        'pnlBottom
        '
        Me.pnlBottom.BackgroundImage = CType(resources.GetObject("pnlBottom.BackgroundImage"), System.Drawing.Image)
        Me.pnlBottom.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlBottom.Controls.Add(Me.lblFilterPath)
        Me.pnlBottom.Controls.Add(Me.tspFilter)
        Me.pnlBottom.Controls.Add(Me.rtbLine)
        Me.pnlBottom.Controls.Add(Me.pnlAddLineByLine)
        Me.pnlBottom.Controls.Add(Me.tabFilters)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBottom.Location = New System.Drawing.Point(0, 148)
        Me.pnlBottom.MinimumSize = New System.Drawing.Size(4, 292)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(645, 412)
        Me.pnlBottom.TabIndex = 18
        '
        'lblFilterPath
        '
        Me.lblFilterPath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFilterPath.Image = CType(resources.GetObject("lblFilterPath.Image"), System.Drawing.Image)
        Me.lblFilterPath.Location = New System.Drawing.Point(7, 55)
        Me.lblFilterPath.Name = "lblFilterPath"
        Me.lblFilterPath.Size = New System.Drawing.Size(406, 13)
        Me.lblFilterPath.TabIndex = 28
        '
        'tspFilter
        '
        Me.tspFilter.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tspFilter.Dock = System.Windows.Forms.DockStyle.None
        Me.tspFilter.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tspFilter.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tspFilter_Add, Me.tspFilter_Save, Me.tspFilter_Sep1, Me.tspFilter_Delete, Me.tspFilter_Sep2, Me.tspFilter_Up, Me.tspFilter_Down, Me.tspFilter_Sep3, Me.tspFilter_Indent, Me.tspFilter_Outdent, Me.tspFilter_Sep4, Me.tspFilter_Clear})
        Me.tspFilter.Location = New System.Drawing.Point(418, 49)
        Me.tspFilter.Name = "tspFilter"
        Me.tspFilter.Size = New System.Drawing.Size(220, 25)
        Me.tspFilter.TabIndex = 27
        '
        'tspFilter_Add
        '
        Me.tspFilter_Add.AutoToolTip = False
        Me.tspFilter_Add.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspFilter_Add.Image = CType(resources.GetObject("tspFilter_Add.Image"), System.Drawing.Image)
        Me.tspFilter_Add.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspFilter_Add.Name = "tspFilter_Add"
        Me.tspFilter_Add.Size = New System.Drawing.Size(23, 22)
        Me.tspFilter_Add.ToolTipText = "Add (Ctrl+Shift+A)"
        '
        'tspFilter_Save
        '
        Me.tspFilter_Save.AutoToolTip = False
        Me.tspFilter_Save.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspFilter_Save.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tspFilter_Save_Save, Me.tspFilter_Save_SaveAs})
        Me.tspFilter_Save.Image = CType(resources.GetObject("tspFilter_Save.Image"), System.Drawing.Image)
        Me.tspFilter_Save.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspFilter_Save.Name = "tspFilter_Save"
        Me.tspFilter_Save.Size = New System.Drawing.Size(32, 22)
        Me.tspFilter_Save.ToolTipText = "Save Filter"
        '
        'tspFilter_Save_Save
        '
        Me.tspFilter_Save_Save.Name = "tspFilter_Save_Save"
        Me.tspFilter_Save_Save.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.tspFilter_Save_Save.Size = New System.Drawing.Size(192, 22)
        Me.tspFilter_Save_Save.Text = "Save"
        '
        'tspFilter_Save_SaveAs
        '
        Me.tspFilter_Save_SaveAs.Image = CType(resources.GetObject("tspFilter_Save_SaveAs.Image"), System.Drawing.Image)
        Me.tspFilter_Save_SaveAs.Name = "tspFilter_Save_SaveAs"
        Me.tspFilter_Save_SaveAs.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.tspFilter_Save_SaveAs.Size = New System.Drawing.Size(192, 22)
        Me.tspFilter_Save_SaveAs.Text = "Save As"
        '
        'tspFilter_Sep1
        '
        Me.tspFilter_Sep1.Name = "tspFilter_Sep1"
        Me.tspFilter_Sep1.Size = New System.Drawing.Size(6, 25)
        '
        'tspFilter_Delete
        '
        Me.tspFilter_Delete.AutoToolTip = False
        Me.tspFilter_Delete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspFilter_Delete.Image = CType(resources.GetObject("tspFilter_Delete.Image"), System.Drawing.Image)
        Me.tspFilter_Delete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspFilter_Delete.Name = "tspFilter_Delete"
        Me.tspFilter_Delete.Size = New System.Drawing.Size(23, 22)
        Me.tspFilter_Delete.ToolTipText = "Delete (Del)"
        '
        'tspFilter_Sep2
        '
        Me.tspFilter_Sep2.Name = "tspFilter_Sep2"
        Me.tspFilter_Sep2.Size = New System.Drawing.Size(6, 25)
        '
        'tspFilter_Up
        '
        Me.tspFilter_Up.AutoToolTip = False
        Me.tspFilter_Up.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspFilter_Up.Image = CType(resources.GetObject("tspFilter_Up.Image"), System.Drawing.Image)
        Me.tspFilter_Up.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspFilter_Up.Name = "tspFilter_Up"
        Me.tspFilter_Up.Size = New System.Drawing.Size(23, 22)
        Me.tspFilter_Up.ToolTipText = "Up (Up Arrow)"
        '
        'tspFilter_Down
        '
        Me.tspFilter_Down.AutoToolTip = False
        Me.tspFilter_Down.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspFilter_Down.Image = CType(resources.GetObject("tspFilter_Down.Image"), System.Drawing.Image)
        Me.tspFilter_Down.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspFilter_Down.Name = "tspFilter_Down"
        Me.tspFilter_Down.Size = New System.Drawing.Size(23, 22)
        Me.tspFilter_Down.ToolTipText = "Down (Down Arrow)"
        '
        'tspFilter_Sep3
        '
        Me.tspFilter_Sep3.Name = "tspFilter_Sep3"
        Me.tspFilter_Sep3.Size = New System.Drawing.Size(6, 25)
        '
        'tspFilter_Indent
        '
        Me.tspFilter_Indent.AutoToolTip = False
        Me.tspFilter_Indent.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspFilter_Indent.Image = CType(resources.GetObject("tspFilter_Indent.Image"), System.Drawing.Image)
        Me.tspFilter_Indent.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspFilter_Indent.Name = "tspFilter_Indent"
        Me.tspFilter_Indent.Size = New System.Drawing.Size(23, 22)
        Me.tspFilter_Indent.ToolTipText = "Indent (Right Arrow)"
        '
        'tspFilter_Outdent
        '
        Me.tspFilter_Outdent.AutoToolTip = False
        Me.tspFilter_Outdent.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspFilter_Outdent.Image = CType(resources.GetObject("tspFilter_Outdent.Image"), System.Drawing.Image)
        Me.tspFilter_Outdent.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspFilter_Outdent.Name = "tspFilter_Outdent"
        Me.tspFilter_Outdent.Size = New System.Drawing.Size(23, 22)
        Me.tspFilter_Outdent.ToolTipText = "Outdent (Left Arrow)"
        '
        'tspFilter_Sep4
        '
        Me.tspFilter_Sep4.Name = "tspFilter_Sep4"
        Me.tspFilter_Sep4.Size = New System.Drawing.Size(6, 25)
        '
        'tspFilter_Clear
        '
        Me.tspFilter_Clear.AutoToolTip = False
        Me.tspFilter_Clear.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspFilter_Clear.Image = CType(resources.GetObject("tspFilter_Clear.Image"), System.Drawing.Image)
        Me.tspFilter_Clear.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspFilter_Clear.Name = "tspFilter_Clear"
        Me.tspFilter_Clear.Size = New System.Drawing.Size(23, 22)
        Me.tspFilter_Clear.ToolTipText = "Clear (Ctrl+Shift+C)"
        '
        'rtbLine
        '
        Me.rtbLine.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rtbLine.AutoWordSelection = True
        Me.rtbLine.BackColor = System.Drawing.SystemColors.Window
        Me.rtbLine.DetectUrls = False
        Me.rtbLine.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtbLine.Location = New System.Drawing.Point(3, 4)
        Me.rtbLine.Name = "rtbLine"
        Me.rtbLine.ReadOnly = True
        Me.rtbLine.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.ForcedHorizontal
        Me.rtbLine.ShowSelectionMargin = True
        Me.rtbLine.Size = New System.Drawing.Size(635, 42)
        Me.rtbLine.TabIndex = 3
        Me.rtbLine.Text = ""
        Me.rtbLine.WordWrap = False
        '
        'tabFilters
        '
        Me.tabFilters.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabFilters.Controls.Add(Me.tabOutline)
        Me.tabFilters.Controls.Add(Me.tpgLineByLine)
        Me.tabFilters.Location = New System.Drawing.Point(3, 83)
        Me.tabFilters.Name = "tabFilters"
        Me.tabFilters.SelectedIndex = 0
        Me.tabFilters.Size = New System.Drawing.Size(635, 327)
        Me.tabFilters.TabIndex = 4
        '
        'tabOutline
        '
        Me.tabOutline.Controls.Add(Me.lvwCaptions)
        Me.tabOutline.Location = New System.Drawing.Point(4, 22)
        Me.tabOutline.Name = "tabOutline"
        Me.tabOutline.Padding = New System.Windows.Forms.Padding(3)
        Me.tabOutline.Size = New System.Drawing.Size(627, 301)
        Me.tabOutline.TabIndex = 0
        Me.tabOutline.Text = "Outline"
        Me.tabOutline.UseVisualStyleBackColor = True
        '
        'lvwCaptions
        '
        Me.lvwCaptions.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chdrNodes})
        Me.lvwCaptions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvwCaptions.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvwCaptions.FullRowSelect = True
        Me.lvwCaptions.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwCaptions.HideSelection = False
        Me.lvwCaptions.Location = New System.Drawing.Point(3, 3)
        Me.lvwCaptions.MultiSelect = False
        Me.lvwCaptions.Name = "lvwCaptions"
        Me.lvwCaptions.Size = New System.Drawing.Size(621, 295)
        Me.lvwCaptions.TabIndex = 0
        Me.lvwCaptions.UseCompatibleStateImageBehavior = False
        Me.lvwCaptions.View = System.Windows.Forms.View.Details
        '
        'chdrNodes
        '
        Me.chdrNodes.Text = "Caption"
        Me.chdrNodes.Width = 399
        '
        'tpgLineByLine
        '
        Me.tpgLineByLine.Controls.Add(Me.lvwLineByLine)
        Me.tpgLineByLine.Location = New System.Drawing.Point(4, 22)
        Me.tpgLineByLine.Name = "tpgLineByLine"
        Me.tpgLineByLine.Padding = New System.Windows.Forms.Padding(3)
        Me.tpgLineByLine.Size = New System.Drawing.Size(627, 307)
        Me.tpgLineByLine.TabIndex = 1
        Me.tpgLineByLine.Text = "Line By Line"
        Me.tpgLineByLine.UseVisualStyleBackColor = True
        '
        'lvwLineByLine
        '
        Me.lvwLineByLine.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chdrHidden, Me.chdrAt, Me.chdrFind, Me.chdrGetFrom, Me.chdrTo, Me.chdrLevel})
        Me.lvwLineByLine.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvwLineByLine.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvwLineByLine.FullRowSelect = True
        Me.lvwLineByLine.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwLineByLine.HideSelection = False
        Me.lvwLineByLine.Location = New System.Drawing.Point(3, 3)
        Me.lvwLineByLine.MultiSelect = False
        Me.lvwLineByLine.Name = "lvwLineByLine"
        Me.lvwLineByLine.Size = New System.Drawing.Size(621, 301)
        Me.lvwLineByLine.TabIndex = 0
        Me.lvwLineByLine.UseCompatibleStateImageBehavior = False
        Me.lvwLineByLine.View = System.Windows.Forms.View.Details
        '
        'chdrHidden
        '
        Me.chdrHidden.Text = ""
        Me.chdrHidden.Width = 0
        '
        'chdrAt
        '
        Me.chdrAt.Text = "At"
        Me.chdrAt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.chdrAt.Width = 62
        '
        'chdrFind
        '
        Me.chdrFind.Text = "Find"
        Me.chdrFind.Width = 111
        '
        'chdrGetFrom
        '
        Me.chdrGetFrom.Text = "Get From"
        Me.chdrGetFrom.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.chdrGetFrom.Width = 78
        '
        'chdrTo
        '
        Me.chdrTo.Text = "To"
        Me.chdrTo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.chdrTo.Width = 78
        '
        'chdrLevel
        '
        Me.chdrLevel.Text = "Level"
        Me.chdrLevel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.chdrLevel.Width = 75
        '
        'pnlAddLineByLine
        '
        Me.pnlAddLineByLine.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlAddLineByLine.BackgroundImage = CType(resources.GetObject("pnlAddLineByLine.BackgroundImage"), System.Drawing.Image)
        Me.pnlAddLineByLine.Controls.Add(Me.grpNodeLevel)
        Me.pnlAddLineByLine.Controls.Add(Me.grpExtract)
        Me.pnlAddLineByLine.Controls.Add(Me.btnOK)
        Me.pnlAddLineByLine.Controls.Add(Me.btnCancel)
        Me.pnlAddLineByLine.Controls.Add(Me.grpLineID)
        Me.pnlAddLineByLine.Location = New System.Drawing.Point(3, 77)
        Me.pnlAddLineByLine.Name = "pnlAddLineByLine"
        Me.pnlAddLineByLine.Size = New System.Drawing.Size(640, 328)
        Me.pnlAddLineByLine.TabIndex = 25
        Me.pnlAddLineByLine.Visible = False
        '
        'grpNodeLevel
        '
        Me.grpNodeLevel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpNodeLevel.BackgroundImage = CType(resources.GetObject("grpNodeLevel.BackgroundImage"), System.Drawing.Image)
        Me.grpNodeLevel.Controls.Add(Me.rdoOneTimeParent)
        Me.grpNodeLevel.Controls.Add(Me.rdo5thChild)
        Me.grpNodeLevel.Controls.Add(Me.rdo4thChild)
        Me.grpNodeLevel.Controls.Add(Me.rdo3rdChild)
        Me.grpNodeLevel.Controls.Add(Me.rdo2ndChild)
        Me.grpNodeLevel.Controls.Add(Me.rdo1stChild)
        Me.grpNodeLevel.Controls.Add(Me.rdoParent)
        Me.grpNodeLevel.Location = New System.Drawing.Point(10, 230)
        Me.grpNodeLevel.Name = "grpNodeLevel"
        Me.grpNodeLevel.Size = New System.Drawing.Size(620, 48)
        Me.grpNodeLevel.TabIndex = 6
        Me.grpNodeLevel.TabStop = False
        Me.grpNodeLevel.Text = "  Node Level  "
        '
        'rdoOneTimeParent
        '
        Me.rdoOneTimeParent.AutoSize = True
        Me.rdoOneTimeParent.BackgroundImage = CType(resources.GetObject("rdoOneTimeParent.BackgroundImage"), System.Drawing.Image)
        Me.rdoOneTimeParent.Location = New System.Drawing.Point(76, 20)
        Me.rdoOneTimeParent.Name = "rdoOneTimeParent"
        Me.rdoOneTimeParent.Size = New System.Drawing.Size(105, 17)
        Me.rdoOneTimeParent.TabIndex = 1
        Me.rdoOneTimeParent.Text = "One Time Parent"
        Me.rdoOneTimeParent.UseVisualStyleBackColor = True
        '
        'rdo5thChild
        '
        Me.rdo5thChild.AutoSize = True
        Me.rdo5thChild.BackgroundImage = CType(resources.GetObject("rdo5thChild.BackgroundImage"), System.Drawing.Image)
        Me.rdo5thChild.Location = New System.Drawing.Point(457, 20)
        Me.rdo5thChild.Name = "rdo5thChild"
        Me.rdo5thChild.Size = New System.Drawing.Size(66, 17)
        Me.rdo5thChild.TabIndex = 6
        Me.rdo5thChild.Text = "5th Child"
        Me.rdo5thChild.UseVisualStyleBackColor = True
        '
        'rdo4thChild
        '
        Me.rdo4thChild.AutoSize = True
        Me.rdo4thChild.BackgroundImage = CType(resources.GetObject("rdo4thChild.BackgroundImage"), System.Drawing.Image)
        Me.rdo4thChild.Location = New System.Drawing.Point(389, 20)
        Me.rdo4thChild.Name = "rdo4thChild"
        Me.rdo4thChild.Size = New System.Drawing.Size(66, 17)
        Me.rdo4thChild.TabIndex = 5
        Me.rdo4thChild.Text = "4th Child"
        Me.rdo4thChild.UseVisualStyleBackColor = True
        '
        'rdo3rdChild
        '
        Me.rdo3rdChild.AutoSize = True
        Me.rdo3rdChild.BackgroundImage = CType(resources.GetObject("rdo3rdChild.BackgroundImage"), System.Drawing.Image)
        Me.rdo3rdChild.Location = New System.Drawing.Point(321, 20)
        Me.rdo3rdChild.Name = "rdo3rdChild"
        Me.rdo3rdChild.Size = New System.Drawing.Size(66, 17)
        Me.rdo3rdChild.TabIndex = 4
        Me.rdo3rdChild.Text = "3rd Child"
        Me.rdo3rdChild.UseVisualStyleBackColor = True
        '
        'rdo2ndChild
        '
        Me.rdo2ndChild.AutoSize = True
        Me.rdo2ndChild.BackgroundImage = CType(resources.GetObject("rdo2ndChild.BackgroundImage"), System.Drawing.Image)
        Me.rdo2ndChild.Location = New System.Drawing.Point(250, 20)
        Me.rdo2ndChild.Name = "rdo2ndChild"
        Me.rdo2ndChild.Size = New System.Drawing.Size(69, 17)
        Me.rdo2ndChild.TabIndex = 3
        Me.rdo2ndChild.Text = "2nd Child"
        Me.rdo2ndChild.UseVisualStyleBackColor = True
        '
        'rdo1stChild
        '
        Me.rdo1stChild.AutoSize = True
        Me.rdo1stChild.BackgroundImage = CType(resources.GetObject("rdo1stChild.BackgroundImage"), System.Drawing.Image)
        Me.rdo1stChild.Location = New System.Drawing.Point(183, 20)
        Me.rdo1stChild.Name = "rdo1stChild"
        Me.rdo1stChild.Size = New System.Drawing.Size(65, 17)
        Me.rdo1stChild.TabIndex = 2
        Me.rdo1stChild.Text = "1st Child"
        Me.rdo1stChild.UseVisualStyleBackColor = True
        '
        'rdoParent
        '
        Me.rdoParent.AutoSize = True
        Me.rdoParent.BackgroundImage = CType(resources.GetObject("rdoParent.BackgroundImage"), System.Drawing.Image)
        Me.rdoParent.Checked = True
        Me.rdoParent.Location = New System.Drawing.Point(18, 20)
        Me.rdoParent.Name = "rdoParent"
        Me.rdoParent.Size = New System.Drawing.Size(56, 17)
        Me.rdoParent.TabIndex = 0
        Me.rdoParent.TabStop = True
        Me.rdoParent.Text = "Parent"
        Me.rdoParent.UseVisualStyleBackColor = True
        '
        'grpExtract
        '
        Me.grpExtract.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpExtract.BackgroundImage = CType(resources.GetObject("grpExtract.BackgroundImage"), System.Drawing.Image)
        Me.grpExtract.Controls.Add(Me.pnlEndOfLine)
        Me.grpExtract.Controls.Add(Me.pnlToString)
        Me.grpExtract.Controls.Add(Me.pnlFromString)
        Me.grpExtract.Controls.Add(Me.nudGetToPosition)
        Me.grpExtract.Controls.Add(Me.txtGetFromString)
        Me.grpExtract.Controls.Add(Me.txtGetToString)
        Me.grpExtract.Controls.Add(Me.lblTo)
        Me.grpExtract.Controls.Add(Me.nudGetFromPosition)
        Me.grpExtract.Controls.Add(Me.rdoGetFromString)
        Me.grpExtract.Controls.Add(Me.rdoGetFromPosition)
        Me.grpExtract.Controls.Add(Me.lblGetFrom)
        Me.grpExtract.Location = New System.Drawing.Point(10, 94)
        Me.grpExtract.Name = "grpExtract"
        Me.grpExtract.Size = New System.Drawing.Size(620, 130)
        Me.grpExtract.TabIndex = 5
        Me.grpExtract.TabStop = False
        Me.grpExtract.Text = "  Extract  "
        '
        'pnlEndOfLine
        '
        Me.pnlEndOfLine.BackgroundImage = CType(resources.GetObject("pnlEndOfLine.BackgroundImage"), System.Drawing.Image)
        Me.pnlEndOfLine.Controls.Add(Me.chkEndOfLine)
        Me.pnlEndOfLine.Location = New System.Drawing.Point(124, 91)
        Me.pnlEndOfLine.Name = "pnlEndOfLine"
        Me.pnlEndOfLine.Size = New System.Drawing.Size(90, 26)
        Me.pnlEndOfLine.TabIndex = 4
        '
        'chkEndOfLine
        '
        Me.chkEndOfLine.AutoSize = True
        Me.chkEndOfLine.BackgroundImage = CType(resources.GetObject("chkEndOfLine.BackgroundImage"), System.Drawing.Image)
        Me.chkEndOfLine.Location = New System.Drawing.Point(9, 6)
        Me.chkEndOfLine.Name = "chkEndOfLine"
        Me.chkEndOfLine.Size = New System.Drawing.Size(76, 17)
        Me.chkEndOfLine.TabIndex = 0
        Me.chkEndOfLine.Text = "End of line"
        Me.chkEndOfLine.UseVisualStyleBackColor = True
        '
        'pnlToString
        '
        Me.pnlToString.BackgroundImage = CType(resources.GetObject("pnlToString.BackgroundImage"), System.Drawing.Image)
        Me.pnlToString.Controls.Add(Me.nudToStringIncludeTo)
        Me.pnlToString.Controls.Add(Me.rdoToStringIncludeTo)
        Me.pnlToString.Controls.Add(Me.rdoToStringExclude)
        Me.pnlToString.Controls.Add(Me.rdoToStringInclude)
        Me.pnlToString.Location = New System.Drawing.Point(260, 91)
        Me.pnlToString.Name = "pnlToString"
        Me.pnlToString.Size = New System.Drawing.Size(299, 26)
        Me.pnlToString.TabIndex = 8
        '
        'nudToStringIncludeTo
        '
        Me.nudToStringIncludeTo.Location = New System.Drawing.Point(234, 5)
        Me.nudToStringIncludeTo.Maximum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudToStringIncludeTo.Name = "nudToStringIncludeTo"
        Me.nudToStringIncludeTo.Size = New System.Drawing.Size(43, 20)
        Me.nudToStringIncludeTo.TabIndex = 3
        '
        'rdoToStringIncludeTo
        '
        Me.rdoToStringIncludeTo.AutoSize = True
        Me.rdoToStringIncludeTo.BackgroundImage = CType(resources.GetObject("rdoToStringIncludeTo.BackgroundImage"), System.Drawing.Image)
        Me.rdoToStringIncludeTo.Location = New System.Drawing.Point(146, 5)
        Me.rdoToStringIncludeTo.Name = "rdoToStringIncludeTo"
        Me.rdoToStringIncludeTo.Size = New System.Drawing.Size(76, 17)
        Me.rdoToStringIncludeTo.TabIndex = 2
        Me.rdoToStringIncludeTo.Text = "Include To"
        Me.rdoToStringIncludeTo.UseVisualStyleBackColor = True
        '
        'rdoToStringExclude
        '
        Me.rdoToStringExclude.AutoSize = True
        Me.rdoToStringExclude.BackgroundImage = CType(resources.GetObject("rdoToStringExclude.BackgroundImage"), System.Drawing.Image)
        Me.rdoToStringExclude.Location = New System.Drawing.Point(77, 5)
        Me.rdoToStringExclude.Name = "rdoToStringExclude"
        Me.rdoToStringExclude.Size = New System.Drawing.Size(63, 17)
        Me.rdoToStringExclude.TabIndex = 1
        Me.rdoToStringExclude.Text = "Exclude"
        Me.rdoToStringExclude.UseVisualStyleBackColor = True
        '
        'rdoToStringInclude
        '
        Me.rdoToStringInclude.AutoSize = True
        Me.rdoToStringInclude.BackgroundImage = CType(resources.GetObject("rdoToStringInclude.BackgroundImage"), System.Drawing.Image)
        Me.rdoToStringInclude.Checked = True
        Me.rdoToStringInclude.Location = New System.Drawing.Point(11, 5)
        Me.rdoToStringInclude.Name = "rdoToStringInclude"
        Me.rdoToStringInclude.Size = New System.Drawing.Size(60, 17)
        Me.rdoToStringInclude.TabIndex = 0
        Me.rdoToStringInclude.TabStop = True
        Me.rdoToStringInclude.Text = "Include"
        Me.rdoToStringInclude.UseVisualStyleBackColor = True
        '
        'pnlFromString
        '
        Me.pnlFromString.BackgroundImage = CType(resources.GetObject("pnlFromString.BackgroundImage"), System.Drawing.Image)
        Me.pnlFromString.Controls.Add(Me.nudFromStringIncludeFrom)
        Me.pnlFromString.Controls.Add(Me.rdoFromStringIncludeFrom)
        Me.pnlFromString.Controls.Add(Me.rdoFromStringExclude)
        Me.pnlFromString.Controls.Add(Me.rdoFromStringInclude)
        Me.pnlFromString.Location = New System.Drawing.Point(260, 40)
        Me.pnlFromString.Name = "pnlFromString"
        Me.pnlFromString.Size = New System.Drawing.Size(299, 26)
        Me.pnlFromString.TabIndex = 6
        '
        'nudFromStringIncludeFrom
        '
        Me.nudFromStringIncludeFrom.Location = New System.Drawing.Point(234, 5)
        Me.nudFromStringIncludeFrom.Maximum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudFromStringIncludeFrom.Name = "nudFromStringIncludeFrom"
        Me.nudFromStringIncludeFrom.Size = New System.Drawing.Size(43, 20)
        Me.nudFromStringIncludeFrom.TabIndex = 3
        '
        'rdoFromStringIncludeFrom
        '
        Me.rdoFromStringIncludeFrom.AutoSize = True
        Me.rdoFromStringIncludeFrom.BackgroundImage = CType(resources.GetObject("rdoFromStringIncludeFrom.BackgroundImage"), System.Drawing.Image)
        Me.rdoFromStringIncludeFrom.Location = New System.Drawing.Point(146, 5)
        Me.rdoFromStringIncludeFrom.Name = "rdoFromStringIncludeFrom"
        Me.rdoFromStringIncludeFrom.Size = New System.Drawing.Size(86, 17)
        Me.rdoFromStringIncludeFrom.TabIndex = 2
        Me.rdoFromStringIncludeFrom.Text = "Include From"
        Me.rdoFromStringIncludeFrom.UseVisualStyleBackColor = True
        '
        'rdoFromStringExclude
        '
        Me.rdoFromStringExclude.AutoSize = True
        Me.rdoFromStringExclude.BackgroundImage = CType(resources.GetObject("rdoFromStringExclude.BackgroundImage"), System.Drawing.Image)
        Me.rdoFromStringExclude.Location = New System.Drawing.Point(77, 5)
        Me.rdoFromStringExclude.Name = "rdoFromStringExclude"
        Me.rdoFromStringExclude.Size = New System.Drawing.Size(63, 17)
        Me.rdoFromStringExclude.TabIndex = 1
        Me.rdoFromStringExclude.Text = "Exclude"
        Me.rdoFromStringExclude.UseVisualStyleBackColor = True
        '
        'rdoFromStringInclude
        '
        Me.rdoFromStringInclude.AutoSize = True
        Me.rdoFromStringInclude.BackgroundImage = CType(resources.GetObject("rdoFromStringInclude.BackgroundImage"), System.Drawing.Image)
        Me.rdoFromStringInclude.Checked = True
        Me.rdoFromStringInclude.Location = New System.Drawing.Point(11, 5)
        Me.rdoFromStringInclude.Name = "rdoFromStringInclude"
        Me.rdoFromStringInclude.Size = New System.Drawing.Size(60, 17)
        Me.rdoFromStringInclude.TabIndex = 0
        Me.rdoFromStringInclude.TabStop = True
        Me.rdoFromStringInclude.Text = "Include"
        Me.rdoFromStringInclude.UseVisualStyleBackColor = True
        '
        'nudGetToPosition
        '
        Me.nudGetToPosition.Location = New System.Drawing.Point(133, 71)
        Me.nudGetToPosition.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudGetToPosition.Name = "nudGetToPosition"
        Me.nudGetToPosition.Size = New System.Drawing.Size(54, 20)
        Me.nudGetToPosition.TabIndex = 2
        Me.nudGetToPosition.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtGetFromString
        '
        Me.txtGetFromString.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtGetFromString.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGetFromString.Location = New System.Drawing.Point(270, 19)
        Me.txtGetFromString.Name = "txtGetFromString"
        Me.txtGetFromString.Size = New System.Drawing.Size(338, 20)
        Me.txtGetFromString.TabIndex = 5
        '
        'txtGetToString
        '
        Me.txtGetToString.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtGetToString.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGetToString.Location = New System.Drawing.Point(270, 70)
        Me.txtGetToString.Name = "txtGetToString"
        Me.txtGetToString.Size = New System.Drawing.Size(338, 20)
        Me.txtGetToString.TabIndex = 7
        '
        'lblTo
        '
        Me.lblTo.AutoSize = True
        Me.lblTo.Image = CType(resources.GetObject("lblTo.Image"), System.Drawing.Image)
        Me.lblTo.Location = New System.Drawing.Point(15, 73)
        Me.lblTo.Name = "lblTo"
        Me.lblTo.Size = New System.Drawing.Size(20, 13)
        Me.lblTo.TabIndex = 4
        Me.lblTo.Text = "To"
        '
        'nudGetFromPosition
        '
        Me.nudGetFromPosition.Location = New System.Drawing.Point(133, 20)
        Me.nudGetFromPosition.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudGetFromPosition.Name = "nudGetFromPosition"
        Me.nudGetFromPosition.Size = New System.Drawing.Size(54, 20)
        Me.nudGetFromPosition.TabIndex = 1
        Me.nudGetFromPosition.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'rdoGetFromString
        '
        Me.rdoGetFromString.AutoSize = True
        Me.rdoGetFromString.BackgroundImage = CType(resources.GetObject("rdoGetFromString.BackgroundImage"), System.Drawing.Image)
        Me.rdoGetFromString.Location = New System.Drawing.Point(214, 20)
        Me.rdoGetFromString.Name = "rdoGetFromString"
        Me.rdoGetFromString.Size = New System.Drawing.Size(50, 17)
        Me.rdoGetFromString.TabIndex = 4
        Me.rdoGetFromString.Text = "string"
        Me.rdoGetFromString.UseVisualStyleBackColor = True
        '
        'rdoGetFromPosition
        '
        Me.rdoGetFromPosition.AutoSize = True
        Me.rdoGetFromPosition.BackgroundImage = CType(resources.GetObject("rdoGetFromPosition.BackgroundImage"), System.Drawing.Image)
        Me.rdoGetFromPosition.Checked = True
        Me.rdoGetFromPosition.Location = New System.Drawing.Point(72, 20)
        Me.rdoGetFromPosition.Name = "rdoGetFromPosition"
        Me.rdoGetFromPosition.Size = New System.Drawing.Size(61, 17)
        Me.rdoGetFromPosition.TabIndex = 0
        Me.rdoGetFromPosition.TabStop = True
        Me.rdoGetFromPosition.Text = "position"
        Me.rdoGetFromPosition.UseVisualStyleBackColor = True
        '
        'lblGetFrom
        '
        Me.lblGetFrom.AutoSize = True
        Me.lblGetFrom.Image = CType(resources.GetObject("lblGetFrom.Image"), System.Drawing.Image)
        Me.lblGetFrom.Location = New System.Drawing.Point(15, 22)
        Me.lblGetFrom.Name = "lblGetFrom"
        Me.lblGetFrom.Size = New System.Drawing.Size(47, 13)
        Me.lblGetFrom.TabIndex = 0
        Me.lblGetFrom.Text = "Get from"
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Image = CType(resources.GetObject("btnOK.Image"), System.Drawing.Image)
        Me.btnOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOK.Location = New System.Drawing.Point(556, 19)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 24)
        Me.btnOK.TabIndex = 7
        Me.btnOK.Text = "OK"
        Me.btnOK.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Image = CType(resources.GetObject("btnCancel.Image"), System.Drawing.Image)
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.Location = New System.Drawing.Point(556, 52)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 24)
        Me.btnCancel.TabIndex = 8
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'grpLineID
        '
        Me.grpLineID.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpLineID.BackgroundImage = CType(resources.GetObject("grpLineID.BackgroundImage"), System.Drawing.Image)
        Me.grpLineID.Controls.Add(Me.txtFind)
        Me.grpLineID.Controls.Add(Me.lblFind)
        Me.grpLineID.Controls.Add(Me.nudStartAtPosition)
        Me.grpLineID.Controls.Add(Me.rdoAnywhere)
        Me.grpLineID.Controls.Add(Me.rdoStartAtPosition)
        Me.grpLineID.Controls.Add(Me.lblStartingAt)
        Me.grpLineID.Location = New System.Drawing.Point(10, 6)
        Me.grpLineID.Name = "grpLineID"
        Me.grpLineID.Size = New System.Drawing.Size(540, 82)
        Me.grpLineID.TabIndex = 4
        Me.grpLineID.TabStop = False
        Me.grpLineID.Text = "  Line ID  "
        '
        'txtFind
        '
        Me.txtFind.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFind.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFind.Location = New System.Drawing.Point(72, 46)
        Me.txtFind.Name = "txtFind"
        Me.txtFind.Size = New System.Drawing.Size(455, 20)
        Me.txtFind.TabIndex = 3
        '
        'lblFind
        '
        Me.lblFind.AutoSize = True
        Me.lblFind.Image = CType(resources.GetObject("lblFind.Image"), System.Drawing.Image)
        Me.lblFind.Location = New System.Drawing.Point(15, 49)
        Me.lblFind.Name = "lblFind"
        Me.lblFind.Size = New System.Drawing.Size(27, 13)
        Me.lblFind.TabIndex = 4
        Me.lblFind.Text = "Find"
        '
        'nudStartAtPosition
        '
        Me.nudStartAtPosition.Location = New System.Drawing.Point(133, 20)
        Me.nudStartAtPosition.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudStartAtPosition.Name = "nudStartAtPosition"
        Me.nudStartAtPosition.Size = New System.Drawing.Size(54, 20)
        Me.nudStartAtPosition.TabIndex = 1
        Me.nudStartAtPosition.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'rdoAnywhere
        '
        Me.rdoAnywhere.AutoSize = True
        Me.rdoAnywhere.BackgroundImage = CType(resources.GetObject("rdoAnywhere.BackgroundImage"), System.Drawing.Image)
        Me.rdoAnywhere.Location = New System.Drawing.Point(193, 20)
        Me.rdoAnywhere.Name = "rdoAnywhere"
        Me.rdoAnywhere.Size = New System.Drawing.Size(71, 17)
        Me.rdoAnywhere.TabIndex = 2
        Me.rdoAnywhere.Text = "anywhere"
        Me.rdoAnywhere.UseVisualStyleBackColor = True
        '
        'rdoStartAtPosition
        '
        Me.rdoStartAtPosition.AutoSize = True
        Me.rdoStartAtPosition.BackgroundImage = CType(resources.GetObject("rdoStartAtPosition.BackgroundImage"), System.Drawing.Image)
        Me.rdoStartAtPosition.Checked = True
        Me.rdoStartAtPosition.Location = New System.Drawing.Point(72, 20)
        Me.rdoStartAtPosition.Name = "rdoStartAtPosition"
        Me.rdoStartAtPosition.Size = New System.Drawing.Size(61, 17)
        Me.rdoStartAtPosition.TabIndex = 0
        Me.rdoStartAtPosition.TabStop = True
        Me.rdoStartAtPosition.Text = "position"
        Me.rdoStartAtPosition.UseVisualStyleBackColor = True
        '
        'lblStartingAt
        '
        Me.lblStartingAt.AutoSize = True
        Me.lblStartingAt.Image = CType(resources.GetObject("lblStartingAt.Image"), System.Drawing.Image)
        Me.lblStartingAt.Location = New System.Drawing.Point(15, 22)
        Me.lblStartingAt.Name = "lblStartingAt"
        Me.lblStartingAt.Size = New System.Drawing.Size(55, 13)
        Me.lblStartingAt.TabIndex = 0
        Me.lblStartingAt.Text = "Starting at"
        '
        'cmnuLine
        '
        Me.cmnuLine.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnuLine_LineID, Me.cmnuLine_Extract})
        Me.cmnuLine.Name = "cmnuLine"
        Me.cmnuLine.Size = New System.Drawing.Size(121, 48)
        '
        'cmnuLine_LineID
        '
        Me.cmnuLine_LineID.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnuLine_LineID_Position, Me.cmnuLine_LineID_Find})
        Me.cmnuLine_LineID.Name = "cmnuLine_LineID"
        Me.cmnuLine_LineID.Size = New System.Drawing.Size(120, 22)
        Me.cmnuLine_LineID.Text = "Line ID"
        '
        'cmnuLine_LineID_Position
        '
        Me.cmnuLine_LineID_Position.Name = "cmnuLine_LineID_Position"
        Me.cmnuLine_LineID_Position.Size = New System.Drawing.Size(122, 22)
        Me.cmnuLine_LineID_Position.Text = "Position"
        '
        'cmnuLine_LineID_Find
        '
        Me.cmnuLine_LineID_Find.Name = "cmnuLine_LineID_Find"
        Me.cmnuLine_LineID_Find.Size = New System.Drawing.Size(122, 22)
        Me.cmnuLine_LineID_Find.Text = "Find"
        '
        'cmnuLine_Extract
        '
        Me.cmnuLine_Extract.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnuLine_Extract_GetFrom, Me.cmnuLine_Extract_To})
        Me.cmnuLine_Extract.Name = "cmnuLine_Extract"
        Me.cmnuLine_Extract.Size = New System.Drawing.Size(120, 22)
        Me.cmnuLine_Extract.Text = "Extract"
        '
        'cmnuLine_Extract_GetFrom
        '
        Me.cmnuLine_Extract_GetFrom.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnuLine_Extract_GetFrom_Position, Me.cmnuLine_Extract_GetFrom_String})
        Me.cmnuLine_Extract_GetFrom.Name = "cmnuLine_Extract_GetFrom"
        Me.cmnuLine_Extract_GetFrom.Size = New System.Drawing.Size(129, 22)
        Me.cmnuLine_Extract_GetFrom.Text = "Get From"
        '
        'cmnuLine_Extract_GetFrom_Position
        '
        Me.cmnuLine_Extract_GetFrom_Position.Name = "cmnuLine_Extract_GetFrom_Position"
        Me.cmnuLine_Extract_GetFrom_Position.Size = New System.Drawing.Size(122, 22)
        Me.cmnuLine_Extract_GetFrom_Position.Text = "Position"
        '
        'cmnuLine_Extract_GetFrom_String
        '
        Me.cmnuLine_Extract_GetFrom_String.Name = "cmnuLine_Extract_GetFrom_String"
        Me.cmnuLine_Extract_GetFrom_String.Size = New System.Drawing.Size(122, 22)
        Me.cmnuLine_Extract_GetFrom_String.Text = "String"
        '
        'cmnuLine_Extract_To
        '
        Me.cmnuLine_Extract_To.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnuLine_Extract_To_Position, Me.cmnuLine_Extract_To_String})
        Me.cmnuLine_Extract_To.Name = "cmnuLine_Extract_To"
        Me.cmnuLine_Extract_To.Size = New System.Drawing.Size(129, 22)
        Me.cmnuLine_Extract_To.Text = "To"
        '
        'cmnuLine_Extract_To_Position
        '
        Me.cmnuLine_Extract_To_Position.Name = "cmnuLine_Extract_To_Position"
        Me.cmnuLine_Extract_To_Position.Size = New System.Drawing.Size(122, 22)
        Me.cmnuLine_Extract_To_Position.Text = "Position"
        '
        'cmnuLine_Extract_To_String
        '
        Me.cmnuLine_Extract_To_String.Name = "cmnuLine_Extract_To_String"
        Me.cmnuLine_Extract_To_String.Size = New System.Drawing.Size(122, 22)
        Me.cmnuLine_Extract_To_String.Text = "String"
        '
        'F_Report_Filter_Wizard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(645, 560)
        Me.Controls.Add(Me.pnlBottom)
        Me.Controls.Add(Me.splHorizontal)
        Me.Controls.Add(Me.pnlTop)
        Me.Controls.Add(Me.tspTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(653, 594)
        Me.Name = "F_Report_Filter_Wizard"
        Me.ShowInTaskbar = False
        Me.Text = "Report Filter Wizard"
        Me.tspTop.ResumeLayout(False)
        Me.tspTop.PerformLayout()
        Me.pnlTop.ResumeLayout(False)
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlBottom.PerformLayout()
        Me.tspFilter.ResumeLayout(False)
        Me.tspFilter.PerformLayout()
        Me.tabFilters.ResumeLayout(False)
        Me.tabOutline.ResumeLayout(False)
        Me.tpgLineByLine.ResumeLayout(False)
        Me.pnlAddLineByLine.ResumeLayout(False)
        Me.grpNodeLevel.ResumeLayout(False)
        Me.grpNodeLevel.PerformLayout()
        Me.grpExtract.ResumeLayout(False)
        Me.grpExtract.PerformLayout()
        Me.pnlEndOfLine.ResumeLayout(False)
        Me.pnlEndOfLine.PerformLayout()
        Me.pnlToString.ResumeLayout(False)
        Me.pnlToString.PerformLayout()
        CType(Me.nudToStringIncludeTo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlFromString.ResumeLayout(False)
        Me.pnlFromString.PerformLayout()
        CType(Me.nudFromStringIncludeFrom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudGetToPosition, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudGetFromPosition, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpLineID.ResumeLayout(False)
        Me.grpLineID.PerformLayout()
        CType(Me.nudStartAtPosition, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmnuLine.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tspTop As System.Windows.Forms.ToolStrip
    Friend WithEvents tspCloseButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents rtbText As System.Windows.Forms.RichTextBox
    Friend WithEvents splHorizontal As System.Windows.Forms.Splitter
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents rtbLine As System.Windows.Forms.RichTextBox
    Friend WithEvents tabFilters As System.Windows.Forms.TabControl
    Friend WithEvents tabOutline As System.Windows.Forms.TabPage
    Friend WithEvents tpgLineByLine As System.Windows.Forms.TabPage
    Friend WithEvents lvwCaptions As System.Windows.Forms.ListView
    Friend WithEvents chdrNodes As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvwLineByLine As System.Windows.Forms.ListView
    Friend WithEvents chdrFind As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrAt As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrGetFrom As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrTo As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrLevel As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrHidden As System.Windows.Forms.ColumnHeader
    Friend WithEvents pnlAddLineByLine As System.Windows.Forms.Panel
    Friend WithEvents grpLineID As System.Windows.Forms.GroupBox
    Friend WithEvents txtFind As System.Windows.Forms.TextBox
    Friend WithEvents lblFind As System.Windows.Forms.Label
    Friend WithEvents nudStartAtPosition As System.Windows.Forms.NumericUpDown
    Friend WithEvents rdoAnywhere As System.Windows.Forms.RadioButton
    Friend WithEvents rdoStartAtPosition As System.Windows.Forms.RadioButton
    Friend WithEvents lblStartingAt As System.Windows.Forms.Label
    Friend WithEvents cmnuLine As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmnuLine_LineID As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuLine_LineID_Position As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuLine_LineID_Find As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents grpExtract As System.Windows.Forms.GroupBox
    Friend WithEvents nudGetToPosition As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtGetFromString As System.Windows.Forms.TextBox
    Friend WithEvents txtGetToString As System.Windows.Forms.TextBox
    Friend WithEvents lblTo As System.Windows.Forms.Label
    Friend WithEvents nudGetFromPosition As System.Windows.Forms.NumericUpDown
    Friend WithEvents rdoGetFromString As System.Windows.Forms.RadioButton
    Friend WithEvents rdoGetFromPosition As System.Windows.Forms.RadioButton
    Friend WithEvents lblGetFrom As System.Windows.Forms.Label
    Friend WithEvents cmnuLine_Extract As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuLine_Extract_GetFrom As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuLine_Extract_GetFrom_Position As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuLine_Extract_GetFrom_String As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuLine_Extract_To As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuLine_Extract_To_Position As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuLine_Extract_To_String As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents grpNodeLevel As System.Windows.Forms.GroupBox
    Friend WithEvents rdo5thChild As System.Windows.Forms.RadioButton
    Friend WithEvents rdo4thChild As System.Windows.Forms.RadioButton
    Friend WithEvents rdo3rdChild As System.Windows.Forms.RadioButton
    Friend WithEvents rdo2ndChild As System.Windows.Forms.RadioButton
    Friend WithEvents rdo1stChild As System.Windows.Forms.RadioButton
    Friend WithEvents rdoParent As System.Windows.Forms.RadioButton
    Friend WithEvents pnlToString As System.Windows.Forms.Panel
    Friend WithEvents nudToStringIncludeTo As System.Windows.Forms.NumericUpDown
    Friend WithEvents rdoToStringIncludeTo As System.Windows.Forms.RadioButton
    Friend WithEvents rdoToStringExclude As System.Windows.Forms.RadioButton
    Friend WithEvents rdoToStringInclude As System.Windows.Forms.RadioButton
    Friend WithEvents pnlFromString As System.Windows.Forms.Panel
    Friend WithEvents nudFromStringIncludeFrom As System.Windows.Forms.NumericUpDown
    Friend WithEvents rdoFromStringIncludeFrom As System.Windows.Forms.RadioButton
    Friend WithEvents rdoFromStringExclude As System.Windows.Forms.RadioButton
    Friend WithEvents rdoFromStringInclude As System.Windows.Forms.RadioButton
    Friend WithEvents tspOpenButton As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents tspOpen_Report As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tspOpen_Filter As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tspSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tspFindButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspFilter As System.Windows.Forms.ToolStrip
    Friend WithEvents tspFilter_Add As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspFilter_Save As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents tspFilter_Save_Save As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tspFilter_Save_SaveAs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tspFilter_Sep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tspFilter_Delete As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspFilter_Sep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tspFilter_Up As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspFilter_Down As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspFilter_Sep3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tspFilter_Indent As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspFilter_Outdent As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspFilter_Sep4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tspFilter_Clear As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblFilterPath As System.Windows.Forms.Label
    Friend WithEvents pnlEndOfLine As System.Windows.Forms.Panel
    Friend WithEvents chkEndOfLine As System.Windows.Forms.CheckBox
    Friend WithEvents rdoOneTimeParent As System.Windows.Forms.RadioButton
End Class
