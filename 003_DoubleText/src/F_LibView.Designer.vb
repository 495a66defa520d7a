<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_LibView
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_LibView))
        Me.tspTop = New System.Windows.Forms.ToolStrip()
        Me.tspBrowseButton = New System.Windows.Forms.ToolStripButton()
        Me.tspRefreshButton = New System.Windows.Forms.ToolStripButton()
        Me.tspSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tspFloatOverviewButton = New System.Windows.Forms.ToolStripButton()
        Me.tspSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tspClipboardButton = New System.Windows.Forms.ToolStripSplitButton()
        Me.tspClipboardButton_Clear = New System.Windows.Forms.ToolStripMenuItem()
        Me.tspClipboardButton_View = New System.Windows.Forms.ToolStripMenuItem()
        Me.tspQuicBoard = New System.Windows.Forms.ToolStripSplitButton()
        Me.tspQuicBoard_PasteFromClipboard = New System.Windows.Forms.ToolStripMenuItem()
        Me.tspQuicBoard_CopyToClipboard = New System.Windows.Forms.ToolStripMenuItem()
        Me.tspQuicBoard_Sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tspQuicBoard_Clear = New System.Windows.Forms.ToolStripMenuItem()
        Me.tspQuicBoard_Display = New System.Windows.Forms.ToolStripMenuItem()
        Me.tspSep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tspCloseButton = New System.Windows.Forms.ToolStripButton()
        Me.tspExitButton = New System.Windows.Forms.ToolStripButton()
        Me.tspArrowButton = New System.Windows.Forms.ToolStripButton()
        Me.lstLibraryFiles = New System.Windows.Forms.ListBox()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnRemove = New System.Windows.Forms.Button()
        Me.btnUp = New System.Windows.Forms.Button()
        Me.btnDown = New System.Windows.Forms.Button()
        Me.btnSort = New System.Windows.Forms.Button()
        Me.imlArrows = New System.Windows.Forms.ImageList(Me.components)
        Me.cmbPaths = New System.Windows.Forms.ComboBox()
        Me.rdoTitles = New System.Windows.Forms.RadioButton()
        Me.rdoFilenames = New System.Windows.Forms.RadioButton()
        Me.tspTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'tspTop
        '
        Me.tspTop.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tspTop.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tspBrowseButton, Me.tspRefreshButton, Me.tspSep1, Me.tspFloatOverviewButton, Me.tspSep2, Me.tspClipboardButton, Me.tspQuicBoard, Me.tspSep3, Me.tspCloseButton, Me.tspExitButton, Me.tspArrowButton})
        Me.tspTop.Location = New System.Drawing.Point(0, 0)
        Me.tspTop.Name = "tspTop"
        Me.tspTop.Size = New System.Drawing.Size(307, 25)
        Me.tspTop.TabIndex = 0
        Me.tspTop.Text = "ToolStrip1"
        '
        'tspBrowseButton
        '
        Me.tspBrowseButton.AutoToolTip = False
        Me.tspBrowseButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspBrowseButton.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tspBrowseButton.Image = CType(resources.GetObject("tspBrowseButton.Image"), System.Drawing.Image)
        Me.tspBrowseButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspBrowseButton.Name = "tspBrowseButton"
        Me.tspBrowseButton.Size = New System.Drawing.Size(23, 22)
        Me.tspBrowseButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tspBrowseButton.ToolTipText = "Browse (F12)"
        '
        'tspRefreshButton
        '
        Me.tspRefreshButton.AutoToolTip = False
        Me.tspRefreshButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspRefreshButton.Image = CType(resources.GetObject("tspRefreshButton.Image"), System.Drawing.Image)
        Me.tspRefreshButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tspRefreshButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspRefreshButton.Name = "tspRefreshButton"
        Me.tspRefreshButton.Size = New System.Drawing.Size(23, 22)
        Me.tspRefreshButton.ToolTipText = "Refresh (Ctrl+F5)"
        '
        'tspSep1
        '
        Me.tspSep1.Name = "tspSep1"
        Me.tspSep1.Size = New System.Drawing.Size(6, 25)
        '
        'tspFloatOverviewButton
        '
        Me.tspFloatOverviewButton.AutoToolTip = False
        Me.tspFloatOverviewButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspFloatOverviewButton.Image = CType(resources.GetObject("tspFloatOverviewButton.Image"), System.Drawing.Image)
        Me.tspFloatOverviewButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tspFloatOverviewButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspFloatOverviewButton.Name = "tspFloatOverviewButton"
        Me.tspFloatOverviewButton.Size = New System.Drawing.Size(23, 22)
        Me.tspFloatOverviewButton.ToolTipText = "Overview (Ctrl+W)"
        '
        'tspSep2
        '
        Me.tspSep2.Name = "tspSep2"
        Me.tspSep2.Size = New System.Drawing.Size(6, 25)
        '
        'tspClipboardButton
        '
        Me.tspClipboardButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspClipboardButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tspClipboardButton_Clear, Me.tspClipboardButton_View})
        Me.tspClipboardButton.Image = CType(resources.GetObject("tspClipboardButton.Image"), System.Drawing.Image)
        Me.tspClipboardButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tspClipboardButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspClipboardButton.Name = "tspClipboardButton"
        Me.tspClipboardButton.Size = New System.Drawing.Size(32, 22)
        Me.tspClipboardButton.Text = "Clipboard"
        '
        'tspClipboardButton_Clear
        '
        Me.tspClipboardButton_Clear.Image = CType(resources.GetObject("tspClipboardButton_Clear.Image"), System.Drawing.Image)
        Me.tspClipboardButton_Clear.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tspClipboardButton_Clear.Name = "tspClipboardButton_Clear"
        Me.tspClipboardButton_Clear.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.tspClipboardButton_Clear.Size = New System.Drawing.Size(141, 22)
        Me.tspClipboardButton_Clear.Text = "Clear..."
        '
        'tspClipboardButton_View
        '
        Me.tspClipboardButton_View.Image = CType(resources.GetObject("tspClipboardButton_View.Image"), System.Drawing.Image)
        Me.tspClipboardButton_View.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tspClipboardButton_View.Name = "tspClipboardButton_View"
        Me.tspClipboardButton_View.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.tspClipboardButton_View.Size = New System.Drawing.Size(141, 22)
        Me.tspClipboardButton_View.Text = "View"
        '
        'tspQuicBoard
        '
        Me.tspQuicBoard.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspQuicBoard.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tspQuicBoard_PasteFromClipboard, Me.tspQuicBoard_CopyToClipboard, Me.tspQuicBoard_Sep1, Me.tspQuicBoard_Clear, Me.tspQuicBoard_Display})
        Me.tspQuicBoard.Image = CType(resources.GetObject("tspQuicBoard.Image"), System.Drawing.Image)
        Me.tspQuicBoard.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspQuicBoard.Name = "tspQuicBoard"
        Me.tspQuicBoard.Size = New System.Drawing.Size(32, 22)
        Me.tspQuicBoard.Text = "QuicBoard"
        '
        'tspQuicBoard_PasteFromClipboard
        '
        Me.tspQuicBoard_PasteFromClipboard.Image = CType(resources.GetObject("tspQuicBoard_PasteFromClipboard.Image"), System.Drawing.Image)
        Me.tspQuicBoard_PasteFromClipboard.Name = "tspQuicBoard_PasteFromClipboard"
        Me.tspQuicBoard_PasteFromClipboard.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.tspQuicBoard_PasteFromClipboard.Size = New System.Drawing.Size(206, 22)
        Me.tspQuicBoard_PasteFromClipboard.Text = "Paste From Clipboard"
        '
        'tspQuicBoard_CopyToClipboard
        '
        Me.tspQuicBoard_CopyToClipboard.Image = CType(resources.GetObject("tspQuicBoard_CopyToClipboard.Image"), System.Drawing.Image)
        Me.tspQuicBoard_CopyToClipboard.Name = "tspQuicBoard_CopyToClipboard"
        Me.tspQuicBoard_CopyToClipboard.ShortcutKeys = System.Windows.Forms.Keys.F6
        Me.tspQuicBoard_CopyToClipboard.Size = New System.Drawing.Size(206, 22)
        Me.tspQuicBoard_CopyToClipboard.Text = "Copy To Clipboard"
        '
        'tspQuicBoard_Sep1
        '
        Me.tspQuicBoard_Sep1.Name = "tspQuicBoard_Sep1"
        Me.tspQuicBoard_Sep1.Size = New System.Drawing.Size(203, 6)
        '
        'tspQuicBoard_Clear
        '
        Me.tspQuicBoard_Clear.Image = CType(resources.GetObject("tspQuicBoard_Clear.Image"), System.Drawing.Image)
        Me.tspQuicBoard_Clear.Name = "tspQuicBoard_Clear"
        Me.tspQuicBoard_Clear.ShortcutKeys = System.Windows.Forms.Keys.F7
        Me.tspQuicBoard_Clear.Size = New System.Drawing.Size(206, 22)
        Me.tspQuicBoard_Clear.Text = "Clear..."
        '
        'tspQuicBoard_Display
        '
        Me.tspQuicBoard_Display.Image = CType(resources.GetObject("tspQuicBoard_Display.Image"), System.Drawing.Image)
        Me.tspQuicBoard_Display.Name = "tspQuicBoard_Display"
        Me.tspQuicBoard_Display.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.tspQuicBoard_Display.Size = New System.Drawing.Size(206, 22)
        Me.tspQuicBoard_Display.Text = "Display"
        '
        'tspSep3
        '
        Me.tspSep3.Name = "tspSep3"
        Me.tspSep3.Size = New System.Drawing.Size(6, 25)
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
        'tspExitButton
        '
        Me.tspExitButton.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tspExitButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspExitButton.Image = CType(resources.GetObject("tspExitButton.Image"), System.Drawing.Image)
        Me.tspExitButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspExitButton.Name = "tspExitButton"
        Me.tspExitButton.Size = New System.Drawing.Size(23, 22)
        Me.tspExitButton.Text = "Exit"
        '
        'tspArrowButton
        '
        Me.tspArrowButton.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tspArrowButton.AutoToolTip = False
        Me.tspArrowButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspArrowButton.Image = CType(resources.GetObject("tspArrowButton.Image"), System.Drawing.Image)
        Me.tspArrowButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspArrowButton.Name = "tspArrowButton"
        Me.tspArrowButton.Size = New System.Drawing.Size(23, 22)
        Me.tspArrowButton.ToolTipText = "Switch To Customize Mode (Ctrl+M)"
        '
        'lstLibraryFiles
        '
        Me.lstLibraryFiles.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstLibraryFiles.HorizontalScrollbar = True
        Me.lstLibraryFiles.Location = New System.Drawing.Point(12, 65)
        Me.lstLibraryFiles.Name = "lstLibraryFiles"
        Me.lstLibraryFiles.Size = New System.Drawing.Size(202, 147)
        Me.lstLibraryFiles.TabIndex = 0
        '
        'btnAdd
        '
        Me.btnAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAdd.BackColor = System.Drawing.SystemColors.Control
        Me.btnAdd.Enabled = False
        Me.btnAdd.Image = CType(resources.GetObject("btnAdd.Image"), System.Drawing.Image)
        Me.btnAdd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAdd.Location = New System.Drawing.Point(220, 65)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(75, 24)
        Me.btnAdd.TabIndex = 1
        Me.btnAdd.Text = "Add"
        Me.btnAdd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAdd.UseVisualStyleBackColor = False
        '
        'btnRemove
        '
        Me.btnRemove.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRemove.BackColor = System.Drawing.SystemColors.Control
        Me.btnRemove.Enabled = False
        Me.btnRemove.Image = CType(resources.GetObject("btnRemove.Image"), System.Drawing.Image)
        Me.btnRemove.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRemove.Location = New System.Drawing.Point(220, 94)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(75, 24)
        Me.btnRemove.TabIndex = 2
        Me.btnRemove.Text = "Remove"
        Me.btnRemove.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnRemove.UseVisualStyleBackColor = False
        '
        'btnUp
        '
        Me.btnUp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnUp.BackColor = System.Drawing.SystemColors.Control
        Me.btnUp.Enabled = False
        Me.btnUp.Image = CType(resources.GetObject("btnUp.Image"), System.Drawing.Image)
        Me.btnUp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnUp.Location = New System.Drawing.Point(220, 123)
        Me.btnUp.Name = "btnUp"
        Me.btnUp.Size = New System.Drawing.Size(75, 24)
        Me.btnUp.TabIndex = 3
        Me.btnUp.Text = "Up"
        Me.btnUp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnUp.UseVisualStyleBackColor = False
        '
        'btnDown
        '
        Me.btnDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDown.BackColor = System.Drawing.SystemColors.Control
        Me.btnDown.Enabled = False
        Me.btnDown.Image = CType(resources.GetObject("btnDown.Image"), System.Drawing.Image)
        Me.btnDown.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDown.Location = New System.Drawing.Point(220, 152)
        Me.btnDown.Name = "btnDown"
        Me.btnDown.Size = New System.Drawing.Size(75, 24)
        Me.btnDown.TabIndex = 4
        Me.btnDown.Text = "Down"
        Me.btnDown.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDown.UseVisualStyleBackColor = False
        '
        'btnSort
        '
        Me.btnSort.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSort.BackColor = System.Drawing.SystemColors.Control
        Me.btnSort.Enabled = False
        Me.btnSort.Image = CType(resources.GetObject("btnSort.Image"), System.Drawing.Image)
        Me.btnSort.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSort.Location = New System.Drawing.Point(220, 181)
        Me.btnSort.Name = "btnSort"
        Me.btnSort.Size = New System.Drawing.Size(75, 24)
        Me.btnSort.TabIndex = 5
        Me.btnSort.Text = "Sort"
        Me.btnSort.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSort.UseVisualStyleBackColor = False
        '
        'imlArrows
        '
        Me.imlArrows.ImageStream = CType(resources.GetObject("imlArrows.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlArrows.TransparentColor = System.Drawing.Color.Transparent
        Me.imlArrows.Images.SetKeyName(0, "Dbl arrows left.gif")
        Me.imlArrows.Images.SetKeyName(1, "Dbl arrows right.gif")
        '
        'cmbPaths
        '
        Me.cmbPaths.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbPaths.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPaths.FormattingEnabled = True
        Me.cmbPaths.Location = New System.Drawing.Point(12, 38)
        Me.cmbPaths.Name = "cmbPaths"
        Me.cmbPaths.Size = New System.Drawing.Size(283, 21)
        Me.cmbPaths.TabIndex = 6
        '
        'rdoTitles
        '
        Me.rdoTitles.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.rdoTitles.AutoSize = True
        Me.rdoTitles.BackgroundImage = CType(resources.GetObject("rdoTitles.BackgroundImage"), System.Drawing.Image)
        Me.rdoTitles.Location = New System.Drawing.Point(90, 223)
        Me.rdoTitles.Name = "rdoTitles"
        Me.rdoTitles.Size = New System.Drawing.Size(45, 17)
        Me.rdoTitles.TabIndex = 8
        Me.rdoTitles.Text = "Title"
        Me.rdoTitles.UseVisualStyleBackColor = True
        '
        'rdoFilenames
        '
        Me.rdoFilenames.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.rdoFilenames.AutoSize = True
        Me.rdoFilenames.BackgroundImage = CType(resources.GetObject("rdoFilenames.BackgroundImage"), System.Drawing.Image)
        Me.rdoFilenames.Checked = True
        Me.rdoFilenames.Location = New System.Drawing.Point(12, 223)
        Me.rdoFilenames.Name = "rdoFilenames"
        Me.rdoFilenames.Size = New System.Drawing.Size(67, 17)
        Me.rdoFilenames.TabIndex = 7
        Me.rdoFilenames.TabStop = True
        Me.rdoFilenames.Text = "Filename"
        Me.rdoFilenames.UseVisualStyleBackColor = True
        '
        'F_LibView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(307, 246)
        Me.Controls.Add(Me.rdoTitles)
        Me.Controls.Add(Me.rdoFilenames)
        Me.Controls.Add(Me.cmbPaths)
        Me.Controls.Add(Me.lstLibraryFiles)
        Me.Controls.Add(Me.btnSort)
        Me.Controls.Add(Me.btnDown)
        Me.Controls.Add(Me.btnUp)
        Me.Controls.Add(Me.btnRemove)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.tspTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(315, 280)
        Me.Name = "F_LibView"
        Me.Text = "Double Text LibView"
        Me.tspTop.ResumeLayout(False)
        Me.tspTop.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tspTop As System.Windows.Forms.ToolStrip
    Friend WithEvents tspCloseButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents lstLibraryFiles As System.Windows.Forms.ListBox
    Friend WithEvents tspExitButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspFloatOverviewButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tspBrowseButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspSep3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tspRefreshButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents btnUp As System.Windows.Forms.Button
    Friend WithEvents btnDown As System.Windows.Forms.Button
    Friend WithEvents btnSort As System.Windows.Forms.Button
    Friend WithEvents tspArrowButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents imlArrows As System.Windows.Forms.ImageList
    Friend WithEvents tspClipboardButton As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents tspClipboardButton_Clear As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tspClipboardButton_View As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tspQuicBoard As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents tspQuicBoard_PasteFromClipboard As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tspQuicBoard_CopyToClipboard As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tspQuicBoard_Sep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tspQuicBoard_Clear As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tspQuicBoard_Display As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tspSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmbPaths As System.Windows.Forms.ComboBox
    Friend WithEvents rdoTitles As System.Windows.Forms.RadioButton
    Friend WithEvents rdoFilenames As System.Windows.Forms.RadioButton
End Class
