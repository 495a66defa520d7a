Partial Public Class Print_Window
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents tspTop As System.Windows.Forms.ToolStrip
    Friend WithEvents tspSetupButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspPreviewButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspCloseButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspSaveButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspWaitLabel As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tspSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tspSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tspSep3 As System.Windows.Forms.ToolStripSeparator

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Print_Window))
        Me.prtPreviewControl = New System.Windows.Forms.PrintPreviewControl()
        Me.rtbText = New ExtendedRichTextBox.RichTextBoxPrintCtrl()
        Me.tspTop = New System.Windows.Forms.ToolStrip()
        Me.tspSetupButton = New System.Windows.Forms.ToolStripButton()
        Me.tspSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tspPreviewButton = New System.Windows.Forms.ToolStripButton()
        Me.tspPrint = New System.Windows.Forms.ToolStripButton()
        Me.tspSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tspSaveButton = New System.Windows.Forms.ToolStripButton()
        Me.tspSep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tspCloseButton = New System.Windows.Forms.ToolStripButton()
        Me.tspWaitLabel = New System.Windows.Forms.ToolStripLabel()
        Me.tspTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'prtPreviewControl
        '
        Me.prtPreviewControl.AutoZoom = False
        Me.prtPreviewControl.Location = New System.Drawing.Point(18, 444)
        Me.prtPreviewControl.Name = "prtPreviewControl"
        Me.prtPreviewControl.Size = New System.Drawing.Size(100, 100)
        Me.prtPreviewControl.TabIndex = 5
        Me.prtPreviewControl.TabStop = False
        Me.prtPreviewControl.Visible = False
        Me.prtPreviewControl.Zoom = 1.0R
        '
        'rtbText
        '
        Me.rtbText.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.rtbText.DetectUrls = False
        Me.rtbText.Location = New System.Drawing.Point(12, 39)
        Me.rtbText.Name = "rtbText"
        Me.rtbText.Size = New System.Drawing.Size(620, 335)
        Me.rtbText.TabIndex = 0
        Me.rtbText.Text = ""
        Me.rtbText.WordWrap = False
        '
        'tspTop
        '
        Me.tspTop.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tspTop.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tspSetupButton, Me.tspSep1, Me.tspPreviewButton, Me.tspPrint, Me.tspSep2, Me.tspSaveButton, Me.tspSep3, Me.tspCloseButton, Me.tspWaitLabel})
        Me.tspTop.Location = New System.Drawing.Point(0, 0)
        Me.tspTop.Name = "tspTop"
        Me.tspTop.Size = New System.Drawing.Size(644, 25)
        Me.tspTop.TabIndex = 7
        '
        'tspSetupButton
        '
        Me.tspSetupButton.AutoToolTip = False
        Me.tspSetupButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspSetupButton.Image = CType(resources.GetObject("tspSetupButton.Image"), System.Drawing.Image)
        Me.tspSetupButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tspSetupButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspSetupButton.Name = "tspSetupButton"
        Me.tspSetupButton.Size = New System.Drawing.Size(23, 22)
        Me.tspSetupButton.ToolTipText = "Print Setup"
        '
        'tspSep1
        '
        Me.tspSep1.Name = "tspSep1"
        Me.tspSep1.Size = New System.Drawing.Size(6, 25)
        '
        'tspPreviewButton
        '
        Me.tspPreviewButton.AutoToolTip = False
        Me.tspPreviewButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspPreviewButton.Image = CType(resources.GetObject("tspPreviewButton.Image"), System.Drawing.Image)
        Me.tspPreviewButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tspPreviewButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspPreviewButton.Name = "tspPreviewButton"
        Me.tspPreviewButton.Size = New System.Drawing.Size(23, 22)
        Me.tspPreviewButton.ToolTipText = "Print Preview"
        '
        'tspPrint
        '
        Me.tspPrint.AutoToolTip = False
        Me.tspPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspPrint.Image = CType(resources.GetObject("tspPrint.Image"), System.Drawing.Image)
        Me.tspPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspPrint.Name = "tspPrint"
        Me.tspPrint.Size = New System.Drawing.Size(23, 22)
        Me.tspPrint.ToolTipText = "Print (Ctrl+P)"
        '
        'tspSep2
        '
        Me.tspSep2.Name = "tspSep2"
        Me.tspSep2.Size = New System.Drawing.Size(6, 25)
        '
        'tspSaveButton
        '
        Me.tspSaveButton.AutoToolTip = False
        Me.tspSaveButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspSaveButton.Image = CType(resources.GetObject("tspSaveButton.Image"), System.Drawing.Image)
        Me.tspSaveButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tspSaveButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspSaveButton.Name = "tspSaveButton"
        Me.tspSaveButton.Size = New System.Drawing.Size(23, 22)
        Me.tspSaveButton.ToolTipText = "Save (Ctrl+S)"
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
        'tspWaitLabel
        '
        Me.tspWaitLabel.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tspWaitLabel.ForeColor = System.Drawing.Color.Red
        Me.tspWaitLabel.Name = "tspWaitLabel"
        Me.tspWaitLabel.Size = New System.Drawing.Size(193, 22)
        Me.tspWaitLabel.Text = "Please wait ... populating print window"
        Me.tspWaitLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Print_Window
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(644, 386)
        Me.Controls.Add(Me.tspTop)
        Me.Controls.Add(Me.rtbText)
        Me.Controls.Add(Me.prtPreviewControl)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(652, 420)
        Me.Name = "Print_Window"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Print Window"
        Me.tspTop.ResumeLayout(False)
        Me.tspTop.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents prtPreviewControl As System.Windows.Forms.PrintPreviewControl
    Friend WithEvents rtbText As ExtendedRichTextBox.RichTextBoxPrintCtrl

#End Region

End Class
