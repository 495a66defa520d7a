<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_QuicBoard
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_QuicBoard))
        Me.tspTop = New System.Windows.Forms.ToolStrip()
        Me.tspCopyToClipboardButton = New System.Windows.Forms.ToolStripButton()
        Me.tspSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tspPrintWindowButton = New System.Windows.Forms.ToolStripButton()
        Me.tspDeleteButton = New System.Windows.Forms.ToolStripButton()
        Me.tspSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tspCloseButton = New System.Windows.Forms.ToolStripButton()
        Me.nudItem = New System.Windows.Forms.NumericUpDown()
        Me.lblItem = New System.Windows.Forms.Label()
        Me.lblOf = New System.Windows.Forms.Label()
        Me.lblNumberItems = New System.Windows.Forms.Label()
        Me.rtbText = New System.Windows.Forms.RichTextBox()
        Me.tspOKButton = New System.Windows.Forms.ToolStripButton()
        Me.tspTop.SuspendLayout()
        CType(Me.nudItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tspTop
        '
        Me.tspTop.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tspTop.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tspOKButton, Me.tspSep1, Me.tspCopyToClipboardButton, Me.tspPrintWindowButton, Me.tspDeleteButton, Me.tspSep2, Me.tspCloseButton})
        Me.tspTop.Location = New System.Drawing.Point(0, 0)
        Me.tspTop.Name = "tspTop"
        Me.tspTop.Size = New System.Drawing.Size(292, 25)
        Me.tspTop.TabIndex = 0
        Me.tspTop.Text = "ToolStrip1"
        '
        'tspCopyToClipboardButton
        '
        Me.tspCopyToClipboardButton.AutoToolTip = False
        Me.tspCopyToClipboardButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspCopyToClipboardButton.Image = CType(resources.GetObject("tspCopyToClipboardButton.Image"), System.Drawing.Image)
        Me.tspCopyToClipboardButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tspCopyToClipboardButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspCopyToClipboardButton.Name = "tspCopyToClipboardButton"
        Me.tspCopyToClipboardButton.Size = New System.Drawing.Size(23, 22)
        Me.tspCopyToClipboardButton.ToolTipText = "Copy (F6)"
        '
        'tspSep1
        '
        Me.tspSep1.Name = "tspSep1"
        Me.tspSep1.Size = New System.Drawing.Size(6, 25)
        '
        'tspPrintWindowButton
        '
        Me.tspPrintWindowButton.AutoToolTip = False
        Me.tspPrintWindowButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspPrintWindowButton.Image = CType(resources.GetObject("tspPrintWindowButton.Image"), System.Drawing.Image)
        Me.tspPrintWindowButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspPrintWindowButton.Name = "tspPrintWindowButton"
        Me.tspPrintWindowButton.Size = New System.Drawing.Size(23, 22)
        Me.tspPrintWindowButton.ToolTipText = "Print (Ctrl+P)"
        '
        'tspDeleteButton
        '
        Me.tspDeleteButton.AutoToolTip = False
        Me.tspDeleteButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspDeleteButton.Image = CType(resources.GetObject("tspDeleteButton.Image"), System.Drawing.Image)
        Me.tspDeleteButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspDeleteButton.Name = "tspDeleteButton"
        Me.tspDeleteButton.Size = New System.Drawing.Size(23, 22)
        Me.tspDeleteButton.Text = "Delete Displayed Item (Delete)"
        Me.tspDeleteButton.ToolTipText = "Delete (Del)"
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
        'nudItem
        '
        Me.nudItem.Location = New System.Drawing.Point(38, 37)
        Me.nudItem.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudItem.Name = "nudItem"
        Me.nudItem.Size = New System.Drawing.Size(62, 20)
        Me.nudItem.TabIndex = 1
        Me.nudItem.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblItem
        '
        Me.lblItem.AutoSize = True
        Me.lblItem.Image = CType(resources.GetObject("lblItem.Image"), System.Drawing.Image)
        Me.lblItem.Location = New System.Drawing.Point(9, 39)
        Me.lblItem.Name = "lblItem"
        Me.lblItem.Size = New System.Drawing.Size(27, 13)
        Me.lblItem.TabIndex = 2
        Me.lblItem.Text = "Item"
        '
        'lblOf
        '
        Me.lblOf.AutoSize = True
        Me.lblOf.Image = CType(resources.GetObject("lblOf.Image"), System.Drawing.Image)
        Me.lblOf.Location = New System.Drawing.Point(102, 39)
        Me.lblOf.Name = "lblOf"
        Me.lblOf.Size = New System.Drawing.Size(16, 13)
        Me.lblOf.TabIndex = 4
        Me.lblOf.Text = "of"
        '
        'lblNumberItems
        '
        Me.lblNumberItems.AutoSize = True
        Me.lblNumberItems.Image = CType(resources.GetObject("lblNumberItems.Image"), System.Drawing.Image)
        Me.lblNumberItems.Location = New System.Drawing.Point(116, 39)
        Me.lblNumberItems.Name = "lblNumberItems"
        Me.lblNumberItems.Size = New System.Drawing.Size(13, 13)
        Me.lblNumberItems.TabIndex = 5
        Me.lblNumberItems.Text = "0"
        '
        'rtbText
        '
        Me.rtbText.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rtbText.BackColor = System.Drawing.SystemColors.Window
        Me.rtbText.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtbText.HideSelection = False
        Me.rtbText.Location = New System.Drawing.Point(12, 63)
        Me.rtbText.Name = "rtbText"
        Me.rtbText.ReadOnly = True
        Me.rtbText.ShowSelectionMargin = True
        Me.rtbText.Size = New System.Drawing.Size(268, 191)
        Me.rtbText.TabIndex = 0
        Me.rtbText.Text = ""
        Me.rtbText.WordWrap = False
        '
        'tspOKButton
        '
        Me.tspOKButton.AutoToolTip = False
        Me.tspOKButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspOKButton.Image = CType(resources.GetObject("tspOKButton.Image"), System.Drawing.Image)
        Me.tspOKButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspOKButton.Name = "tspOKButton"
        Me.tspOKButton.Size = New System.Drawing.Size(23, 22)
        Me.tspOKButton.ToolTipText = "OK (Enter)"
        '
        'F_QuicBoard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(292, 266)
        Me.Controls.Add(Me.rtbText)
        Me.Controls.Add(Me.lblNumberItems)
        Me.Controls.Add(Me.lblOf)
        Me.Controls.Add(Me.lblItem)
        Me.Controls.Add(Me.nudItem)
        Me.Controls.Add(Me.tspTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(300, 300)
        Me.Name = "F_QuicBoard"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "QuicBoard"
        Me.tspTop.ResumeLayout(False)
        Me.tspTop.PerformLayout()
        CType(Me.nudItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tspTop As System.Windows.Forms.ToolStrip
    Friend WithEvents tspCloseButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents nudItem As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblItem As System.Windows.Forms.Label
    Friend WithEvents tspDeleteButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspPrintWindowButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tspSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tspCopyToClipboardButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblOf As System.Windows.Forms.Label
    Friend WithEvents lblNumberItems As System.Windows.Forms.Label
    Friend WithEvents rtbText As System.Windows.Forms.RichTextBox
    Friend WithEvents tspOKButton As System.Windows.Forms.ToolStripButton
End Class
