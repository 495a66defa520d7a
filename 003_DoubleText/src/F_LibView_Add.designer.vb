<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_LibView_Add
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then components.Dispose()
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_LibView_Add))
        Me.tspTop = New System.Windows.Forms.ToolStrip()
        Me.tspOKButton = New System.Windows.Forms.ToolStripButton()
        Me.tspCancelButton = New System.Windows.Forms.ToolStripButton()
        Me.tspUnselectAllButton = New System.Windows.Forms.ToolStripButton()
        Me.tspSelectAllButton = New System.Windows.Forms.ToolStripButton()
        Me.lstFiles = New System.Windows.Forms.CheckedListBox()
        Me.tspTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'tspTop
        '
        Me.tspTop.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tspTop.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tspOKButton, Me.tspCancelButton, Me.tspUnselectAllButton, Me.tspSelectAllButton})
        Me.tspTop.Location = New System.Drawing.Point(0, 0)
        Me.tspTop.Name = "tspTop"
        Me.tspTop.Size = New System.Drawing.Size(292, 25)
        Me.tspTop.TabIndex = 0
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
        Me.tspCancelButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspCancelButton.Name = "tspCancelButton"
        Me.tspCancelButton.Size = New System.Drawing.Size(23, 22)
        Me.tspCancelButton.Text = "Cancel (Esc)"
        '
        'tspUnselectAllButton
        '
        Me.tspUnselectAllButton.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tspUnselectAllButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspUnselectAllButton.Image = CType(resources.GetObject("tspUnselectAllButton.Image"), System.Drawing.Image)
        Me.tspUnselectAllButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tspUnselectAllButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspUnselectAllButton.Name = "tspUnselectAllButton"
        Me.tspUnselectAllButton.Size = New System.Drawing.Size(23, 22)
        Me.tspUnselectAllButton.Text = "Unselect All"
        '
        'tspSelectAllButton
        '
        Me.tspSelectAllButton.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tspSelectAllButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspSelectAllButton.Image = CType(resources.GetObject("tspSelectAllButton.Image"), System.Drawing.Image)
        Me.tspSelectAllButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspSelectAllButton.Name = "tspSelectAllButton"
        Me.tspSelectAllButton.Size = New System.Drawing.Size(23, 22)
        Me.tspSelectAllButton.Text = "Select All"
        '
        'lstFiles
        '
        Me.lstFiles.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lstFiles.CheckOnClick = True
        Me.lstFiles.FormattingEnabled = True
        Me.lstFiles.Location = New System.Drawing.Point(12, 39)
        Me.lstFiles.Name = "lstFiles"
        Me.lstFiles.Size = New System.Drawing.Size(268, 214)
        Me.lstFiles.Sorted = True
        Me.lstFiles.TabIndex = 0
        Me.lstFiles.TabStop = False
        Me.lstFiles.ThreeDCheckBoxes = True
        '
        'F_LibView_Add
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(292, 266)
        Me.Controls.Add(Me.lstFiles)
        Me.Controls.Add(Me.tspTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_LibView_Add"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "LibView Add"
        Me.tspTop.ResumeLayout(False)
        Me.tspTop.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tspTop As System.Windows.Forms.ToolStrip
    Friend WithEvents lstFiles As System.Windows.Forms.CheckedListBox
    Friend WithEvents tspOKButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspCancelButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspUnselectAllButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspSelectAllButton As System.Windows.Forms.ToolStripButton
End Class
