<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_BlocksToInclude
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_BlocksToInclude))
        Me.lvwBlocks = New System.Windows.Forms.ListView
        Me.chdrInclude = New System.Windows.Forms.ColumnHeader
        Me.chdrBlock = New System.Windows.Forms.ColumnHeader
        Me.chdrType = New System.Windows.Forms.ColumnHeader
        Me.tspTop = New System.Windows.Forms.ToolStrip
        Me.tspOKButton = New System.Windows.Forms.ToolStripButton
        Me.tspCancelButton = New System.Windows.Forms.ToolStripButton
        Me.tspUncheckAllButton = New System.Windows.Forms.ToolStripButton
        Me.tspCheckAllButton = New System.Windows.Forms.ToolStripButton
        Me.tspTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'lvwBlocks
        '
        Me.lvwBlocks.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwBlocks.CheckBoxes = True
        Me.lvwBlocks.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chdrInclude, Me.chdrBlock, Me.chdrType})
        Me.lvwBlocks.FullRowSelect = True
        Me.lvwBlocks.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwBlocks.HideSelection = False
        Me.lvwBlocks.Location = New System.Drawing.Point(12, 40)
        Me.lvwBlocks.MultiSelect = False
        Me.lvwBlocks.Name = "lvwBlocks"
        Me.lvwBlocks.Size = New System.Drawing.Size(405, 334)
        Me.lvwBlocks.TabIndex = 0
        Me.lvwBlocks.TabStop = False
        Me.lvwBlocks.UseCompatibleStateImageBehavior = False
        Me.lvwBlocks.View = System.Windows.Forms.View.Details
        '
        'chdrInclude
        '
        Me.chdrInclude.Text = ""
        Me.chdrInclude.Width = 20
        '
        'chdrBlock
        '
        Me.chdrBlock.Text = "Block"
        Me.chdrBlock.Width = 270
        '
        'chdrType
        '
        Me.chdrType.Text = "Type"
        Me.chdrType.Width = 90
        '
        'tspTop
        '
        Me.tspTop.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tspTop.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tspOKButton, Me.tspCancelButton, Me.tspUncheckAllButton, Me.tspCheckAllButton})
        Me.tspTop.Location = New System.Drawing.Point(0, 0)
        Me.tspTop.Name = "tspTop"
        Me.tspTop.Size = New System.Drawing.Size(429, 25)
        Me.tspTop.TabIndex = 5
        '
        'tspOKButton
        '
        Me.tspOKButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspOKButton.Image = CType(resources.GetObject("tspOKButton.Image"), System.Drawing.Image)
        Me.tspOKButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tspOKButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspOKButton.Name = "tspOKButton"
        Me.tspOKButton.Size = New System.Drawing.Size(23, 22)
        Me.tspOKButton.Text = "OK (Enter)"
        '
        'tspCancelButton
        '
        Me.tspCancelButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspCancelButton.Image = CType(resources.GetObject("tspCancelButton.Image"), System.Drawing.Image)
        Me.tspCancelButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tspCancelButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspCancelButton.Name = "tspCancelButton"
        Me.tspCancelButton.Size = New System.Drawing.Size(23, 22)
        Me.tspCancelButton.Text = "Cancel (Esc)"
        '
        'tspUncheckAllButton
        '
        Me.tspUncheckAllButton.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tspUncheckAllButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspUncheckAllButton.Image = CType(resources.GetObject("tspUncheckAllButton.Image"), System.Drawing.Image)
        Me.tspUncheckAllButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tspUncheckAllButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspUncheckAllButton.Name = "tspUncheckAllButton"
        Me.tspUncheckAllButton.Size = New System.Drawing.Size(23, 22)
        Me.tspUncheckAllButton.Text = "Unselect All"
        '
        'tspCheckAllButton
        '
        Me.tspCheckAllButton.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tspCheckAllButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspCheckAllButton.Image = CType(resources.GetObject("tspCheckAllButton.Image"), System.Drawing.Image)
        Me.tspCheckAllButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspCheckAllButton.Name = "tspCheckAllButton"
        Me.tspCheckAllButton.Size = New System.Drawing.Size(23, 22)
        Me.tspCheckAllButton.Text = "Select All"
        '
        'F_BlocksToInclude
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(429, 386)
        Me.Controls.Add(Me.tspTop)
        Me.Controls.Add(Me.lvwBlocks)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(437, 420)
        Me.Name = "F_BlocksToInclude"
        Me.Text = "Blocks To Include"
        Me.tspTop.ResumeLayout(False)
        Me.tspTop.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lvwBlocks As System.Windows.Forms.ListView
    Friend WithEvents chdrInclude As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrBlock As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrType As System.Windows.Forms.ColumnHeader
    Friend WithEvents tspTop As System.Windows.Forms.ToolStrip
    Friend WithEvents tspOKButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspCancelButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspUncheckAllButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspCheckAllButton As System.Windows.Forms.ToolStripButton
End Class
