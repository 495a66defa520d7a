Imports System.Windows.Forms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_TreeList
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_TreeList))
        Me.tvwList = New System.Windows.Forms.TreeView
        Me.tspTop = New System.Windows.Forms.ToolStrip
        Me.tspOKButton = New System.Windows.Forms.ToolStripButton
        Me.tspAgainButton = New System.Windows.Forms.ToolStripButton
        Me.tspCancelButton = New System.Windows.Forms.ToolStripButton
        Me.tspSep1 = New System.Windows.Forms.ToolStripSeparator
        Me.tspTreelistButton = New System.Windows.Forms.ToolStripButton
        Me.tspPrintWindowButton = New System.Windows.Forms.ToolStripButton
        Me.tspExpandAllButton = New System.Windows.Forms.ToolStripButton
        Me.tspCollapseAllButton = New System.Windows.Forms.ToolStripButton
        Me.tspSep2 = New System.Windows.Forms.ToolStripSeparator
        Me.tspGoButton = New System.Windows.Forms.ToolStripButton
        Me.tspSearchBox = New System.Windows.Forms.ToolStripTextBox
        Me.tspSearchLabel = New System.Windows.Forms.ToolStripLabel
        Me.txtPromptName = New System.Windows.Forms.TextBox
        Me.tspTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'tvwList
        '
        Me.tvwList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or _
                    (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.tvwList.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tvwList.FullRowSelect = True
        Me.tvwList.HideSelection = False
        Me.tvwList.Location = New System.Drawing.Point(12, 59)
        Me.tvwList.Name = "tvwList"
        Me.tvwList.Size = New System.Drawing.Size(371, 166)
        Me.tvwList.TabIndex = 0
        '
        'tspTop
        '
        Me.tspTop.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tspTop.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tspOKButton, Me.tspAgainButton, Me.tspCancelButton, Me.tspSep1, Me.tspTreelistButton, Me.tspPrintWindowButton, Me.tspExpandAllButton, Me.tspCollapseAllButton, Me.tspSep2, Me.tspGoButton, Me.tspSearchBox, Me.tspSearchLabel})
        Me.tspTop.Location = New System.Drawing.Point(0, 0)
        Me.tspTop.Name = "tspTop"
        Me.tspTop.Size = New System.Drawing.Size(395, 25)
        Me.tspTop.TabIndex = 7
        '
        'tspOKButton
        '
        Me.tspOKButton.AutoToolTip = False
        Me.tspOKButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspOKButton.Image = CType(resources.GetObject("tspOKButton.Image"), System.Drawing.Image)
        Me.tspOKButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tspOKButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspOKButton.Name = "tspOKButton"
        Me.tspOKButton.Size = New System.Drawing.Size(23, 22)
        Me.tspOKButton.ToolTipText = "OK (Enter)"
        '
        'tspAgainButton
        '
        Me.tspAgainButton.AutoToolTip = False
        Me.tspAgainButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspAgainButton.Image = CType(resources.GetObject("tspAgainButton.Image"), System.Drawing.Image)
        Me.tspAgainButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tspAgainButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspAgainButton.Name = "tspAgainButton"
        Me.tspAgainButton.Size = New System.Drawing.Size(23, 22)
        Me.tspAgainButton.ToolTipText = "OK And Don't Exit"
        '
        'tspCancelButton
        '
        Me.tspCancelButton.AutoToolTip = False
        Me.tspCancelButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspCancelButton.Image = CType(resources.GetObject("tspCancelButton.Image"), System.Drawing.Image)
        Me.tspCancelButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tspCancelButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspCancelButton.Name = "tspCancelButton"
        Me.tspCancelButton.Size = New System.Drawing.Size(23, 22)
        Me.tspCancelButton.ToolTipText = "Cancel (Esc)"
        '
        'tspSep1
        '
        Me.tspSep1.Name = "tspSep1"
        Me.tspSep1.Size = New System.Drawing.Size(6, 25)
        '
        'tspTreelistButton
        '
        Me.tspTreelistButton.AutoToolTip = False
        Me.tspTreelistButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspTreelistButton.Image = CType(resources.GetObject("tspTreelistButton.Image"), System.Drawing.Image)
        Me.tspTreelistButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspTreelistButton.Name = "tspTreelistButton"
        Me.tspTreelistButton.Size = New System.Drawing.Size(23, 22)
        Me.tspTreelistButton.ToolTipText = "Tree List (Ctrl+Shift+K)"
        '
        'tspPrintWindowButton
        '
        Me.tspPrintWindowButton.AutoToolTip = False
        Me.tspPrintWindowButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspPrintWindowButton.Image = CType(resources.GetObject("tspPrintWindowButton.Image"), System.Drawing.Image)
        Me.tspPrintWindowButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tspPrintWindowButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspPrintWindowButton.Name = "tspPrintWindowButton"
        Me.tspPrintWindowButton.Size = New System.Drawing.Size(23, 22)
        Me.tspPrintWindowButton.ToolTipText = "Print (Ctrl+P)"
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
        'tspSep2
        '
        Me.tspSep2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tspSep2.Name = "tspSep2"
        Me.tspSep2.Size = New System.Drawing.Size(6, 25)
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
        'txtPromptName
        '
        Me.txtPromptName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPromptName.BackColor = System.Drawing.SystemColors.Window
        Me.txtPromptName.Location = New System.Drawing.Point(12, 33)
        Me.txtPromptName.Name = "txtPromptName"
        Me.txtPromptName.ReadOnly = True
        Me.txtPromptName.Size = New System.Drawing.Size(371, 20)
        Me.txtPromptName.TabIndex = 9
        Me.txtPromptName.TabStop = False
        Me.txtPromptName.Text = "~@>Prompt Name<@~"
        Me.txtPromptName.WordWrap = False
        '
        'F_TreeList
        '
        Me.AutoScaleDimensions() = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(395, 236)
        Me.Controls.Add(Me.txtPromptName)
        Me.Controls.Add(Me.tspTop)
        Me.Controls.Add(Me.tvwList)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(403, 270)
        Me.Name = "F_TreeList"
        Me.ShowInTaskbar = False
        Me.Text = "Tree List"
        Me.tspTop.ResumeLayout(False)
        Me.tspTop.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents tvwList As System.Windows.Forms.TreeView
    Friend WithEvents tspTop As System.Windows.Forms.ToolStrip
    Friend WithEvents tspOKButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspAgainButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspPrintWindowButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspCancelButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspCollapseAllButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspGoButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspSearchBox As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents tspSearchLabel As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tspSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tspExpandAllButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents txtPromptName As TextBox
    Friend WithEvents tspTreelistButton As ToolStripButton
End Class
