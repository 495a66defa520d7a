<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Build_Treelist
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Build_Treelist))
        Me.tspTop = New System.Windows.Forms.ToolStrip()
        Me.tspOpenButton = New System.Windows.Forms.ToolStripSplitButton()
        Me.tspOpen_Report = New System.Windows.Forms.ToolStripMenuItem()
        Me.tspOpen_Filter = New System.Windows.Forms.ToolStripMenuItem()
        Me.tspOpen_Sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tspOpen_TreeList = New System.Windows.Forms.ToolStripMenuItem()
        Me.tspExtractButton = New System.Windows.Forms.ToolStripSplitButton()
        Me.tspExtract_New = New System.Windows.Forms.ToolStripMenuItem()
        Me.tspExtract_Append = New System.Windows.Forms.ToolStripMenuItem()
        Me.tspInclude = New System.Windows.Forms.ToolStripComboBox()
        Me.tspSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tspClearTreeList = New System.Windows.Forms.ToolStripButton()
        Me.tspSaveButton = New System.Windows.Forms.ToolStripButton()
        Me.tspPrintWindow = New System.Windows.Forms.ToolStripButton()
        Me.tspSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tspCloseButton = New System.Windows.Forms.ToolStripButton()
        Me.tspExpandAllButton = New System.Windows.Forms.ToolStripButton()
        Me.tspCollapseAllButton = New System.Windows.Forms.ToolStripButton()
        Me.tspSep4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tspGoButton = New System.Windows.Forms.ToolStripButton()
        Me.tspSearchBox = New System.Windows.Forms.ToolStripTextBox()
        Me.tspSearchLabel = New System.Windows.Forms.ToolStripLabel()
        Me.pnlLeft = New System.Windows.Forms.Panel()
        Me.tabFilters = New System.Windows.Forms.TabControl()
        Me.tabOutline = New System.Windows.Forms.TabPage()
        Me.lvwNodes = New System.Windows.Forms.ListView()
        Me.chdrNodes = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.tpgLineByLine = New System.Windows.Forms.TabPage()
        Me.lvwLineByLine = New System.Windows.Forms.ListView()
        Me.chdrHidden = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrAt = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrFind = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrGetFrom = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrTo = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrLevel = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.splLeft_Horizontal = New System.Windows.Forms.Splitter()
        Me.rtbReport = New System.Windows.Forms.RichTextBox()
        Me.splCenter_Vertical = New System.Windows.Forms.Splitter()
        Me.pnlRight = New System.Windows.Forms.Panel()
        Me.tvwTree = New System.Windows.Forms.TreeView()
        Me.cmnu_Tree = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmnuTree_Edit = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuTree_Sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnuTree_Add = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuTree_Add_ParentNode = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuTree_Add_ParentNode_Above = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuTree_Add_ParentNode_Below = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuTree_Add_ChildNodes = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuTree_Remove = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuTree_Remove_SelectedNode = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuTree_Remove_ChildNodes = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuTree_Sep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnuTree_Import = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuTree_Import_AsParent = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuTree_Import_AsParent_Above = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuTree_Import_AsParent_Below = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuTree_Import_Append = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuTree_Sep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnuTree_Cancel = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuTree_RestoreOriginal = New System.Windows.Forms.ToolStripMenuItem()
        Me.tspTop.SuspendLayout()
        Me.pnlLeft.SuspendLayout()
        Me.tabFilters.SuspendLayout()
        Me.tabOutline.SuspendLayout()
        Me.tpgLineByLine.SuspendLayout()
        Me.pnlRight.SuspendLayout()
        Me.cmnu_Tree.SuspendLayout()
        Me.SuspendLayout()
        '
        'tspTop
        '
        Me.tspTop.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tspTop.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tspOpenButton, Me.tspExtractButton, Me.tspInclude, Me.tspSep1, Me.tspClearTreeList, Me.tspSaveButton, Me.tspPrintWindow, Me.tspSep2, Me.tspCloseButton, Me.tspExpandAllButton, Me.tspCollapseAllButton, Me.tspSep4, Me.tspGoButton, Me.tspSearchBox, Me.tspSearchLabel})
        Me.tspTop.Location = New System.Drawing.Point(0, 0)
        Me.tspTop.Name = "tspTop"
        Me.tspTop.Size = New System.Drawing.Size(510, 25)
        Me.tspTop.TabIndex = 14
        '
        'tspOpenButton
        '
        Me.tspOpenButton.AutoToolTip = False
        Me.tspOpenButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspOpenButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tspOpen_Report, Me.tspOpen_Filter, Me.tspOpen_Sep1, Me.tspOpen_TreeList})
        Me.tspOpenButton.Image = CType(resources.GetObject("tspOpenButton.Image"), System.Drawing.Image)
        Me.tspOpenButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspOpenButton.Name = "tspOpenButton"
        Me.tspOpenButton.Size = New System.Drawing.Size(32, 22)
        Me.tspOpenButton.ToolTipText = "Open"
        '
        'tspOpen_Report
        '
        Me.tspOpen_Report.Image = CType(resources.GetObject("tspOpen_Report.Image"), System.Drawing.Image)
        Me.tspOpen_Report.Name = "tspOpen_Report"
        Me.tspOpen_Report.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.tspOpen_Report.Size = New System.Drawing.Size(179, 22)
        Me.tspOpen_Report.Text = "Report"
        '
        'tspOpen_Filter
        '
        Me.tspOpen_Filter.Image = CType(resources.GetObject("tspOpen_Filter.Image"), System.Drawing.Image)
        Me.tspOpen_Filter.Name = "tspOpen_Filter"
        Me.tspOpen_Filter.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.tspOpen_Filter.Size = New System.Drawing.Size(179, 22)
        Me.tspOpen_Filter.Text = "Filter"
        '
        'tspOpen_Sep1
        '
        Me.tspOpen_Sep1.Name = "tspOpen_Sep1"
        Me.tspOpen_Sep1.Size = New System.Drawing.Size(176, 6)
        '
        'tspOpen_TreeList
        '
        Me.tspOpen_TreeList.Image = CType(resources.GetObject("tspOpen_TreeList.Image"), System.Drawing.Image)
        Me.tspOpen_TreeList.Name = "tspOpen_TreeList"
        Me.tspOpen_TreeList.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.K), System.Windows.Forms.Keys)
        Me.tspOpen_TreeList.Size = New System.Drawing.Size(179, 22)
        Me.tspOpen_TreeList.Text = "Tree List"
        '
        'tspExtractButton
        '
        Me.tspExtractButton.AutoToolTip = False
        Me.tspExtractButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspExtractButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tspExtract_New, Me.tspExtract_Append})
        Me.tspExtractButton.Image = CType(resources.GetObject("tspExtractButton.Image"), System.Drawing.Image)
        Me.tspExtractButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspExtractButton.Name = "tspExtractButton"
        Me.tspExtractButton.Size = New System.Drawing.Size(32, 22)
        Me.tspExtractButton.ToolTipText = "Extract"
        '
        'tspExtract_New
        '
        Me.tspExtract_New.Image = CType(resources.GetObject("tspExtract_New.Image"), System.Drawing.Image)
        Me.tspExtract_New.Name = "tspExtract_New"
        Me.tspExtract_New.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.tspExtract_New.Size = New System.Drawing.Size(191, 22)
        Me.tspExtract_New.Text = "New"
        '
        'tspExtract_Append
        '
        Me.tspExtract_Append.Image = CType(resources.GetObject("tspExtract_Append.Image"), System.Drawing.Image)
        Me.tspExtract_Append.Name = "tspExtract_Append"
        Me.tspExtract_Append.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.tspExtract_Append.Size = New System.Drawing.Size(191, 22)
        Me.tspExtract_Append.Text = "Append"
        '
        'tspInclude
        '
        Me.tspInclude.Enabled = False
        Me.tspInclude.Items.AddRange(New Object() {"Include captions", "No captions"})
        Me.tspInclude.Name = "tspInclude"
        Me.tspInclude.Size = New System.Drawing.Size(110, 25)
        '
        'tspSep1
        '
        Me.tspSep1.Name = "tspSep1"
        Me.tspSep1.Size = New System.Drawing.Size(6, 25)
        '
        'tspClearTreeList
        '
        Me.tspClearTreeList.AutoToolTip = False
        Me.tspClearTreeList.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspClearTreeList.Image = CType(resources.GetObject("tspClearTreeList.Image"), System.Drawing.Image)
        Me.tspClearTreeList.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspClearTreeList.Name = "tspClearTreeList"
        Me.tspClearTreeList.Size = New System.Drawing.Size(23, 22)
        Me.tspClearTreeList.ToolTipText = "Clear Tree List"
        '
        'tspSaveButton
        '
        Me.tspSaveButton.AutoToolTip = False
        Me.tspSaveButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspSaveButton.Image = CType(resources.GetObject("tspSaveButton.Image"), System.Drawing.Image)
        Me.tspSaveButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspSaveButton.Name = "tspSaveButton"
        Me.tspSaveButton.Size = New System.Drawing.Size(23, 22)
        Me.tspSaveButton.ToolTipText = "Save (Ctrl+S)"
        '
        'tspPrintWindow
        '
        Me.tspPrintWindow.AutoToolTip = False
        Me.tspPrintWindow.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspPrintWindow.Image = CType(resources.GetObject("tspPrintWindow.Image"), System.Drawing.Image)
        Me.tspPrintWindow.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspPrintWindow.Name = "tspPrintWindow"
        Me.tspPrintWindow.Size = New System.Drawing.Size(23, 22)
        Me.tspPrintWindow.ToolTipText = "Print (Ctrl+P)"
        '
        'tspSep2
        '
        Me.tspSep2.Name = "tspSep2"
        Me.tspSep2.Size = New System.Drawing.Size(6, 25)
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
        'tspExpandAllButton
        '
        Me.tspExpandAllButton.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tspExpandAllButton.AutoToolTip = False
        Me.tspExpandAllButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspExpandAllButton.Image = CType(resources.GetObject("tspExpandAllButton.Image"), System.Drawing.Image)
        Me.tspExpandAllButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tspExpandAllButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspExpandAllButton.Name = "tspExpandAllButton"
        Me.tspExpandAllButton.Size = New System.Drawing.Size(23, 22)
        Me.tspExpandAllButton.ToolTipText = "Expand All (Ctrl+Down Arrow)"
        '
        'tspCollapseAllButton
        '
        Me.tspCollapseAllButton.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tspCollapseAllButton.AutoToolTip = False
        Me.tspCollapseAllButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspCollapseAllButton.Image = CType(resources.GetObject("tspCollapseAllButton.Image"), System.Drawing.Image)
        Me.tspCollapseAllButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tspCollapseAllButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspCollapseAllButton.Name = "tspCollapseAllButton"
        Me.tspCollapseAllButton.Size = New System.Drawing.Size(23, 22)
        Me.tspCollapseAllButton.ToolTipText = "Collapse All (Ctrl+Up Arrow)"
        '
        'tspSep4
        '
        Me.tspSep4.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tspSep4.Name = "tspSep4"
        Me.tspSep4.Size = New System.Drawing.Size(6, 25)
        '
        'tspGoButton
        '
        Me.tspGoButton.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tspGoButton.AutoToolTip = False
        Me.tspGoButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspGoButton.Image = CType(resources.GetObject("tspGoButton.Image"), System.Drawing.Image)
        Me.tspGoButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tspGoButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspGoButton.Name = "tspGoButton"
        Me.tspGoButton.Size = New System.Drawing.Size(23, 22)
        Me.tspGoButton.ToolTipText = "Search"
        '
        'tspSearchBox
        '
        Me.tspSearchBox.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tspSearchBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tspSearchBox.HideSelection = False
        Me.tspSearchBox.Name = "tspSearchBox"
        Me.tspSearchBox.Size = New System.Drawing.Size(100, 25)
        Me.tspSearchBox.ToolTipText = "Search"
        '
        'tspSearchLabel
        '
        Me.tspSearchLabel.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tspSearchLabel.Name = "tspSearchLabel"
        Me.tspSearchLabel.Size = New System.Drawing.Size(40, 22)
        Me.tspSearchLabel.Text = "Search"
        Me.tspSearchLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlLeft
        '
        Me.pnlLeft.Controls.Add(Me.tabFilters)
        Me.pnlLeft.Controls.Add(Me.splLeft_Horizontal)
        Me.pnlLeft.Controls.Add(Me.rtbReport)
        Me.pnlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlLeft.Location = New System.Drawing.Point(0, 25)
        Me.pnlLeft.Name = "pnlLeft"
        Me.pnlLeft.Size = New System.Drawing.Size(295, 355)
        Me.pnlLeft.TabIndex = 15
        '
        'tabFilters
        '
        Me.tabFilters.Controls.Add(Me.tabOutline)
        Me.tabFilters.Controls.Add(Me.tpgLineByLine)
        Me.tabFilters.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabFilters.Location = New System.Drawing.Point(0, 216)
        Me.tabFilters.Name = "tabFilters"
        Me.tabFilters.SelectedIndex = 0
        Me.tabFilters.Size = New System.Drawing.Size(295, 139)
        Me.tabFilters.TabIndex = 3
        '
        'tabOutline
        '
        Me.tabOutline.Controls.Add(Me.lvwNodes)
        Me.tabOutline.Location = New System.Drawing.Point(4, 22)
        Me.tabOutline.Name = "tabOutline"
        Me.tabOutline.Padding = New System.Windows.Forms.Padding(3)
        Me.tabOutline.Size = New System.Drawing.Size(287, 113)
        Me.tabOutline.TabIndex = 0
        Me.tabOutline.Text = "Outline"
        Me.tabOutline.UseVisualStyleBackColor = True
        '
        'lvwNodes
        '
        Me.lvwNodes.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chdrNodes})
        Me.lvwNodes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvwNodes.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvwNodes.FullRowSelect = True
        Me.lvwNodes.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwNodes.HideSelection = False
        Me.lvwNodes.Location = New System.Drawing.Point(3, 3)
        Me.lvwNodes.MultiSelect = False
        Me.lvwNodes.Name = "lvwNodes"
        Me.lvwNodes.Size = New System.Drawing.Size(281, 107)
        Me.lvwNodes.TabIndex = 0
        Me.lvwNodes.UseCompatibleStateImageBehavior = False
        Me.lvwNodes.View = System.Windows.Forms.View.Details
        '
        'chdrNodes
        '
        Me.chdrNodes.Text = "Caption"
        Me.chdrNodes.Width = 372
        '
        'tpgLineByLine
        '
        Me.tpgLineByLine.Controls.Add(Me.lvwLineByLine)
        Me.tpgLineByLine.Location = New System.Drawing.Point(4, 22)
        Me.tpgLineByLine.Name = "tpgLineByLine"
        Me.tpgLineByLine.Padding = New System.Windows.Forms.Padding(3)
        Me.tpgLineByLine.Size = New System.Drawing.Size(287, 113)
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
        Me.lvwLineByLine.Size = New System.Drawing.Size(281, 211)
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
        'splLeft_Horizontal
        '
        Me.splLeft_Horizontal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.splLeft_Horizontal.Dock = System.Windows.Forms.DockStyle.Top
        Me.splLeft_Horizontal.Location = New System.Drawing.Point(0, 210)
        Me.splLeft_Horizontal.Name = "splLeft_Horizontal"
        Me.splLeft_Horizontal.Size = New System.Drawing.Size(295, 6)
        Me.splLeft_Horizontal.TabIndex = 2
        Me.splLeft_Horizontal.TabStop = False
        '
        'rtbReport
        '
        Me.rtbReport.AutoWordSelection = True
        Me.rtbReport.BackColor = System.Drawing.SystemColors.Window
        Me.rtbReport.Dock = System.Windows.Forms.DockStyle.Top
        Me.rtbReport.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtbReport.HideSelection = False
        Me.rtbReport.Location = New System.Drawing.Point(0, 0)
        Me.rtbReport.Name = "rtbReport"
        Me.rtbReport.ReadOnly = True
        Me.rtbReport.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.ForcedBoth
        Me.rtbReport.ShowSelectionMargin = True
        Me.rtbReport.Size = New System.Drawing.Size(295, 210)
        Me.rtbReport.TabIndex = 1
        Me.rtbReport.Text = ""
        Me.rtbReport.WordWrap = False
        '
        'splCenter_Vertical
        '
        Me.splCenter_Vertical.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.splCenter_Vertical.Location = New System.Drawing.Point(295, 25)
        Me.splCenter_Vertical.Name = "splCenter_Vertical"
        Me.splCenter_Vertical.Size = New System.Drawing.Size(6, 355)
        Me.splCenter_Vertical.TabIndex = 16
        Me.splCenter_Vertical.TabStop = False
        '
        'pnlRight
        '
        Me.pnlRight.BackgroundImage = CType(resources.GetObject("pnlRight.BackgroundImage"), System.Drawing.Image)
        Me.pnlRight.Controls.Add(Me.tvwTree)
        Me.pnlRight.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlRight.Location = New System.Drawing.Point(301, 25)
        Me.pnlRight.Name = "pnlRight"
        Me.pnlRight.Size = New System.Drawing.Size(209, 355)
        Me.pnlRight.TabIndex = 17
        '
        'tvwTree
        '
        Me.tvwTree.ContextMenuStrip = Me.cmnu_Tree
        Me.tvwTree.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvwTree.FullRowSelect = True
        Me.tvwTree.HideSelection = False
        Me.tvwTree.Location = New System.Drawing.Point(0, 0)
        Me.tvwTree.Name = "tvwTree"
        Me.tvwTree.Size = New System.Drawing.Size(209, 355)
        Me.tvwTree.TabIndex = 4
        '
        'cmnu_Tree
        '
        Me.cmnu_Tree.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnuTree_Edit, Me.cmnuTree_RestoreOriginal, Me.cmnuTree_Sep1, Me.cmnuTree_Add, Me.cmnuTree_Remove, Me.cmnuTree_Sep2, Me.cmnuTree_Import, Me.cmnuTree_Sep3, Me.cmnuTree_Cancel})
        Me.cmnu_Tree.Name = "cmnu_Tree"
        Me.cmnu_Tree.Size = New System.Drawing.Size(163, 176)
        '
        'cmnuTree_Edit
        '
        Me.cmnuTree_Edit.Image = CType(resources.GetObject("cmnuTree_Edit.Image"), System.Drawing.Image)
        Me.cmnuTree_Edit.Name = "cmnuTree_Edit"
        Me.cmnuTree_Edit.Size = New System.Drawing.Size(162, 22)
        Me.cmnuTree_Edit.Text = "Edit"
        '
        'cmnuTree_Sep1
        '
        Me.cmnuTree_Sep1.Name = "cmnuTree_Sep1"
        Me.cmnuTree_Sep1.Size = New System.Drawing.Size(159, 6)
        '
        'cmnuTree_Add
        '
        Me.cmnuTree_Add.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnuTree_Add_ParentNode, Me.cmnuTree_Add_ChildNodes})
        Me.cmnuTree_Add.Image = CType(resources.GetObject("cmnuTree_Add.Image"), System.Drawing.Image)
        Me.cmnuTree_Add.Name = "cmnuTree_Add"
        Me.cmnuTree_Add.Size = New System.Drawing.Size(162, 22)
        Me.cmnuTree_Add.Text = "Add"
        '
        'cmnuTree_Add_ParentNode
        '
        Me.cmnuTree_Add_ParentNode.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnuTree_Add_ParentNode_Above, Me.cmnuTree_Add_ParentNode_Below})
        Me.cmnuTree_Add_ParentNode.Image = CType(resources.GetObject("cmnuTree_Add_ParentNode.Image"), System.Drawing.Image)
        Me.cmnuTree_Add_ParentNode.Name = "cmnuTree_Add_ParentNode"
        Me.cmnuTree_Add_ParentNode.Size = New System.Drawing.Size(145, 22)
        Me.cmnuTree_Add_ParentNode.Text = "Parent Node"
        '
        'cmnuTree_Add_ParentNode_Above
        '
        Me.cmnuTree_Add_ParentNode_Above.Image = CType(resources.GetObject("cmnuTree_Add_ParentNode_Above.Image"), System.Drawing.Image)
        Me.cmnuTree_Add_ParentNode_Above.Name = "cmnuTree_Add_ParentNode_Above"
        Me.cmnuTree_Add_ParentNode_Above.Size = New System.Drawing.Size(188, 22)
        Me.cmnuTree_Add_ParentNode_Above.Text = "Above Selected Node"
        '
        'cmnuTree_Add_ParentNode_Below
        '
        Me.cmnuTree_Add_ParentNode_Below.Image = CType(resources.GetObject("cmnuTree_Add_ParentNode_Below.Image"), System.Drawing.Image)
        Me.cmnuTree_Add_ParentNode_Below.Name = "cmnuTree_Add_ParentNode_Below"
        Me.cmnuTree_Add_ParentNode_Below.Size = New System.Drawing.Size(188, 22)
        Me.cmnuTree_Add_ParentNode_Below.Text = "Below Selected Node"
        '
        'cmnuTree_Add_ChildNodes
        '
        Me.cmnuTree_Add_ChildNodes.Image = CType(resources.GetObject("cmnuTree_Add_ChildNodes.Image"), System.Drawing.Image)
        Me.cmnuTree_Add_ChildNodes.Name = "cmnuTree_Add_ChildNodes"
        Me.cmnuTree_Add_ChildNodes.Size = New System.Drawing.Size(145, 22)
        Me.cmnuTree_Add_ChildNodes.Text = "Child Nodes"
        '
        'cmnuTree_Remove
        '
        Me.cmnuTree_Remove.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnuTree_Remove_SelectedNode, Me.cmnuTree_Remove_ChildNodes})
        Me.cmnuTree_Remove.Image = CType(resources.GetObject("cmnuTree_Remove.Image"), System.Drawing.Image)
        Me.cmnuTree_Remove.Name = "cmnuTree_Remove"
        Me.cmnuTree_Remove.Size = New System.Drawing.Size(162, 22)
        Me.cmnuTree_Remove.Text = "Remove"
        '
        'cmnuTree_Remove_SelectedNode
        '
        Me.cmnuTree_Remove_SelectedNode.Image = CType(resources.GetObject("cmnuTree_Remove_SelectedNode.Image"), System.Drawing.Image)
        Me.cmnuTree_Remove_SelectedNode.Name = "cmnuTree_Remove_SelectedNode"
        Me.cmnuTree_Remove_SelectedNode.Size = New System.Drawing.Size(154, 22)
        Me.cmnuTree_Remove_SelectedNode.Text = "Selected Node"
        '
        'cmnuTree_Remove_ChildNodes
        '
        Me.cmnuTree_Remove_ChildNodes.Image = CType(resources.GetObject("cmnuTree_Remove_ChildNodes.Image"), System.Drawing.Image)
        Me.cmnuTree_Remove_ChildNodes.Name = "cmnuTree_Remove_ChildNodes"
        Me.cmnuTree_Remove_ChildNodes.Size = New System.Drawing.Size(154, 22)
        Me.cmnuTree_Remove_ChildNodes.Text = "Child Nodes"
        '
        'cmnuTree_Sep2
        '
        Me.cmnuTree_Sep2.Name = "cmnuTree_Sep2"
        Me.cmnuTree_Sep2.Size = New System.Drawing.Size(159, 6)
        '
        'cmnuTree_Import
        '
        Me.cmnuTree_Import.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnuTree_Import_AsParent, Me.cmnuTree_Import_Append})
        Me.cmnuTree_Import.Image = CType(resources.GetObject("cmnuTree_Import.Image"), System.Drawing.Image)
        Me.cmnuTree_Import.Name = "cmnuTree_Import"
        Me.cmnuTree_Import.Size = New System.Drawing.Size(162, 22)
        Me.cmnuTree_Import.Text = "Import"
        '
        'cmnuTree_Import_AsParent
        '
        Me.cmnuTree_Import_AsParent.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnuTree_Import_AsParent_Above, Me.cmnuTree_Import_AsParent_Below})
        Me.cmnuTree_Import_AsParent.Image = CType(resources.GetObject("cmnuTree_Import_AsParent.Image"), System.Drawing.Image)
        Me.cmnuTree_Import_AsParent.Name = "cmnuTree_Import_AsParent"
        Me.cmnuTree_Import_AsParent.Size = New System.Drawing.Size(132, 22)
        Me.cmnuTree_Import_AsParent.Text = "As Parent"
        '
        'cmnuTree_Import_AsParent_Above
        '
        Me.cmnuTree_Import_AsParent_Above.Image = CType(resources.GetObject("cmnuTree_Import_AsParent_Above.Image"), System.Drawing.Image)
        Me.cmnuTree_Import_AsParent_Above.Name = "cmnuTree_Import_AsParent_Above"
        Me.cmnuTree_Import_AsParent_Above.Size = New System.Drawing.Size(188, 22)
        Me.cmnuTree_Import_AsParent_Above.Text = "Above Selected Node"
        '
        'cmnuTree_Import_AsParent_Below
        '
        Me.cmnuTree_Import_AsParent_Below.Image = CType(resources.GetObject("cmnuTree_Import_AsParent_Below.Image"), System.Drawing.Image)
        Me.cmnuTree_Import_AsParent_Below.Name = "cmnuTree_Import_AsParent_Below"
        Me.cmnuTree_Import_AsParent_Below.Size = New System.Drawing.Size(188, 22)
        Me.cmnuTree_Import_AsParent_Below.Text = "Below Selected Node"
        '
        'cmnuTree_Import_Append
        '
        Me.cmnuTree_Import_Append.Image = CType(resources.GetObject("cmnuTree_Import_Append.Image"), System.Drawing.Image)
        Me.cmnuTree_Import_Append.Name = "cmnuTree_Import_Append"
        Me.cmnuTree_Import_Append.Size = New System.Drawing.Size(132, 22)
        Me.cmnuTree_Import_Append.Text = "Append"
        '
        'cmnuTree_Sep3
        '
        Me.cmnuTree_Sep3.Name = "cmnuTree_Sep3"
        Me.cmnuTree_Sep3.Size = New System.Drawing.Size(159, 6)
        '
        'cmnuTree_Cancel
        '
        Me.cmnuTree_Cancel.Image = CType(resources.GetObject("cmnuTree_Cancel.Image"), System.Drawing.Image)
        Me.cmnuTree_Cancel.Name = "cmnuTree_Cancel"
        Me.cmnuTree_Cancel.Size = New System.Drawing.Size(162, 22)
        Me.cmnuTree_Cancel.Text = "Cancel"
        '
        'cmnuTree_RestoreOriginal
        '
        Me.cmnuTree_RestoreOriginal.Image = CType(resources.GetObject("cmnuTree_RestoreOriginal.Image"), System.Drawing.Image)
        Me.cmnuTree_RestoreOriginal.Name = "cmnuTree_RestoreOriginal"
        Me.cmnuTree_RestoreOriginal.Size = New System.Drawing.Size(162, 22)
        Me.cmnuTree_RestoreOriginal.Text = "Restore Original"
        '
        'F_Build_Treelist
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(510, 380)
        Me.Controls.Add(Me.pnlRight)
        Me.Controls.Add(Me.splCenter_Vertical)
        Me.Controls.Add(Me.pnlLeft)
        Me.Controls.Add(Me.tspTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(518, 414)
        Me.Name = "F_Build_Treelist"
        Me.ShowInTaskbar = False
        Me.Text = "Build Tree List"
        Me.tspTop.ResumeLayout(False)
        Me.tspTop.PerformLayout()
        Me.pnlLeft.ResumeLayout(False)
        Me.tabFilters.ResumeLayout(False)
        Me.tabOutline.ResumeLayout(False)
        Me.tpgLineByLine.ResumeLayout(False)
        Me.pnlRight.ResumeLayout(False)
        Me.cmnu_Tree.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tspTop As System.Windows.Forms.ToolStrip
    Friend WithEvents tspOpenButton As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents tspOpen_Report As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tspOpen_Filter As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tspSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tspCloseButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents pnlLeft As System.Windows.Forms.Panel
    Friend WithEvents tabFilters As System.Windows.Forms.TabControl
    Friend WithEvents tabOutline As System.Windows.Forms.TabPage
    Friend WithEvents lvwNodes As System.Windows.Forms.ListView
    Friend WithEvents chdrNodes As System.Windows.Forms.ColumnHeader
    Friend WithEvents tpgLineByLine As System.Windows.Forms.TabPage
    Friend WithEvents lvwLineByLine As System.Windows.Forms.ListView
    Friend WithEvents chdrHidden As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrAt As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrFind As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrGetFrom As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrTo As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrLevel As System.Windows.Forms.ColumnHeader
    Friend WithEvents splLeft_Horizontal As System.Windows.Forms.Splitter
    Friend WithEvents rtbReport As System.Windows.Forms.RichTextBox
    Friend WithEvents splCenter_Vertical As System.Windows.Forms.Splitter
    Friend WithEvents pnlRight As System.Windows.Forms.Panel
    Friend WithEvents tvwTree As System.Windows.Forms.TreeView
    Friend WithEvents tspSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tspExpandAllButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspCollapseAllButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspGoButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspSearchBox As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents tspSearchLabel As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tspSep4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tspSaveButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspPrintWindow As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspOpen_TreeList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tspOpen_Sep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tspExtractButton As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents tspExtract_New As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tspExtract_Append As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tspClearTreeList As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmnu_Tree As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmnuTree_Remove As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuTree_Sep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmnuTree_Cancel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuTree_Remove_SelectedNode As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuTree_Remove_ChildNodes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuTree_Add As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuTree_Add_ParentNode As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuTree_Add_ChildNodes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuTree_Add_ParentNode_Above As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuTree_Add_ParentNode_Below As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuTree_Edit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuTree_Sep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmnuTree_Import As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuTree_Sep3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmnuTree_Import_AsParent As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuTree_Import_Append As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuTree_Import_AsParent_Above As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuTree_Import_AsParent_Below As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tspInclude As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents cmnuTree_RestoreOriginal As System.Windows.Forms.ToolStripMenuItem
End Class
