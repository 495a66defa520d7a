<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Clipboard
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Clipboard))
        Me.tspTop = New System.Windows.Forms.ToolStrip
        Me.tspUpdateClipboardButton = New System.Windows.Forms.ToolStripButton
        Me.tspPrintWindowButton = New System.Windows.Forms.ToolStripButton
        Me.tspSep1 = New System.Windows.Forms.ToolStripSeparator
        Me.tspClearButton = New System.Windows.Forms.ToolStripButton
        Me.tspSep2 = New System.Windows.Forms.ToolStripSeparator
        Me.tspPasteToQuicBoardButton = New System.Windows.Forms.ToolStripButton
        Me.tspCopyFromQuicBoardButton = New System.Windows.Forms.ToolStripButton
        Me.tspSep3 = New System.Windows.Forms.ToolStripSeparator
        Me.tspFindButton = New System.Windows.Forms.ToolStripButton
        Me.tspFindReplaceButton = New System.Windows.Forms.ToolStripButton
        Me.tspSep4 = New System.Windows.Forms.ToolStripSeparator
        Me.tspCloseButton = New System.Windows.Forms.ToolStripButton
        Me.rtbClipboard = New System.Windows.Forms.RichTextBox
        Me.tspTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'tspTop
        '
        Me.tspTop.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tspTop.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tspUpdateClipboardButton, Me.tspPrintWindowButton, Me.tspSep1, Me.tspClearButton, Me.tspSep2, Me.tspPasteToQuicBoardButton, Me.tspCopyFromQuicBoardButton, Me.tspSep3, Me.tspFindButton, Me.tspFindReplaceButton, Me.tspSep4, Me.tspCloseButton})
        Me.tspTop.Location = New System.Drawing.Point(0, 0)
        Me.tspTop.Name = "tspTop"
        Me.tspTop.Size = New System.Drawing.Size(292, 25)
        Me.tspTop.TabIndex = 0
        '
        'tspUpdateClipboardButton
        '
        Me.tspUpdateClipboardButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspUpdateClipboardButton.Image = CType(resources.GetObject("tspUpdateClipboardButton.Image"), System.Drawing.Image)
        Me.tspUpdateClipboardButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspUpdateClipboardButton.Name = "tspUpdateClipboardButton"
        Me.tspUpdateClipboardButton.Size = New System.Drawing.Size(23, 22)
        Me.tspUpdateClipboardButton.Text = "Save (Ctrl+S)"
        '
        'tspPrintWindowButton
        '
        Me.tspPrintWindowButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspPrintWindowButton.Image = CType(resources.GetObject("tspPrintWindowButton.Image"), System.Drawing.Image)
        Me.tspPrintWindowButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspPrintWindowButton.Name = "tspPrintWindowButton"
        Me.tspPrintWindowButton.Size = New System.Drawing.Size(23, 22)
        Me.tspPrintWindowButton.Text = "Print (Ctrl+P)"
        '
        'tspSep1
        '
        Me.tspSep1.Name = "tspSep1"
        Me.tspSep1.Size = New System.Drawing.Size(6, 25)
        '
        'tspClearButton
        '
        Me.tspClearButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspClearButton.Image = CType(resources.GetObject("tspClearButton.Image"), System.Drawing.Image)
        Me.tspClearButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tspClearButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspClearButton.Name = "tspClearButton"
        Me.tspClearButton.Size = New System.Drawing.Size(23, 22)
        Me.tspClearButton.Text = "Clear (F3)"
        '
        'tspSep2
        '
        Me.tspSep2.Name = "tspSep2"
        Me.tspSep2.Size = New System.Drawing.Size(6, 25)
        '
        'tspPasteToQuicBoardButton
        '
        Me.tspPasteToQuicBoardButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspPasteToQuicBoardButton.Image = CType(resources.GetObject("tspPasteToQuicBoardButton.Image"), System.Drawing.Image)
        Me.tspPasteToQuicBoardButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tspPasteToQuicBoardButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspPasteToQuicBoardButton.Name = "tspPasteToQuicBoardButton"
        Me.tspPasteToQuicBoardButton.Size = New System.Drawing.Size(23, 22)
        Me.tspPasteToQuicBoardButton.Text = "Paste (F5)"
        '
        'tspCopyFromQuicBoardButton
        '
        Me.tspCopyFromQuicBoardButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspCopyFromQuicBoardButton.Image = CType(resources.GetObject("tspCopyFromQuicBoardButton.Image"), System.Drawing.Image)
        Me.tspCopyFromQuicBoardButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tspCopyFromQuicBoardButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspCopyFromQuicBoardButton.Name = "tspCopyFromQuicBoardButton"
        Me.tspCopyFromQuicBoardButton.Size = New System.Drawing.Size(23, 22)
        Me.tspCopyFromQuicBoardButton.Text = "Copy (F6)"
        '
        'tspSep3
        '
        Me.tspSep3.Name = "tspSep3"
        Me.tspSep3.Size = New System.Drawing.Size(6, 25)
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
        'tspFindReplaceButton
        '
        Me.tspFindReplaceButton.AutoToolTip = False
        Me.tspFindReplaceButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspFindReplaceButton.Image = CType(resources.GetObject("tspFindReplaceButton.Image"), System.Drawing.Image)
        Me.tspFindReplaceButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspFindReplaceButton.Name = "tspFindReplaceButton"
        Me.tspFindReplaceButton.Size = New System.Drawing.Size(23, 22)
        Me.tspFindReplaceButton.ToolTipText = "Find And Replace (Ctrl+H)"
        '
        'tspSep4
        '
        Me.tspSep4.Name = "tspSep4"
        Me.tspSep4.Size = New System.Drawing.Size(6, 25)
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
        'rtbClipboard
        '
        Me.rtbClipboard.AcceptsTab = True
        Me.rtbClipboard.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rtbClipboard.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(CByte(0), Byte))
        Me.rtbClipboard.HideSelection = False
        Me.rtbClipboard.Location = New System.Drawing.Point(12, 40)
        Me.rtbClipboard.Name = "rtbClipboard"
        Me.rtbClipboard.ShowSelectionMargin = True
        Me.rtbClipboard.Size = New System.Drawing.Size(268, 214)
        Me.rtbClipboard.TabIndex = 0
        Me.rtbClipboard.Text = ""
        Me.rtbClipboard.WordWrap = False
        '
        'F_Clipboard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(292, 266)
        Me.Controls.Add(Me.rtbClipboard)
        Me.Controls.Add(Me.tspTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(300, 300)
        Me.Name = "F_Clipboard"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Clipboard"
        Me.tspTop.ResumeLayout(False)
        Me.tspTop.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tspTop As System.Windows.Forms.ToolStrip
    Friend WithEvents tspCloseButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspUpdateClipboardButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspPrintWindowButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tspClearButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tspPasteToQuicBoardButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspCopyFromQuicBoardButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspSep3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents rtbClipboard As System.Windows.Forms.RichTextBox
    Friend WithEvents tspFindButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspFindReplaceButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspSep4 As System.Windows.Forms.ToolStripSeparator
End Class
