<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_List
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_List))
        Me.tspTop = New System.Windows.Forms.ToolStrip()
        Me.tspOKButton = New System.Windows.Forms.ToolStripButton()
        Me.tspNoneButton = New System.Windows.Forms.ToolStripButton()
        Me.tspCancelButton = New System.Windows.Forms.ToolStripButton()
        Me.lstList = New System.Windows.Forms.ListBox()
        Me.lblPromptName = New System.Windows.Forms.Label()
        Me.tspTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'tspTop
        '
        Me.tspTop.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tspTop.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tspOKButton, Me.tspNoneButton, Me.tspCancelButton})
        Me.tspTop.Location = New System.Drawing.Point(0, 0)
        Me.tspTop.Name = "tspTop"
        Me.tspTop.Size = New System.Drawing.Size(333, 25)
        Me.tspTop.TabIndex = 1
        Me.tspTop.Text = "ToolStrip1"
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
        'tspNoneButton
        '
        Me.tspNoneButton.AutoToolTip = False
        Me.tspNoneButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspNoneButton.Image = CType(resources.GetObject("tspNoneButton.Image"), System.Drawing.Image)
        Me.tspNoneButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tspNoneButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspNoneButton.Name = "tspNoneButton"
        Me.tspNoneButton.Size = New System.Drawing.Size(23, 22)
        Me.tspNoneButton.ToolTipText = "Select None"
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
        'lstList
        '
        Me.lstList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstList.FormattingEnabled = True
        Me.lstList.Location = New System.Drawing.Point(12, 55)
        Me.lstList.Name = "lstList"
        Me.lstList.Size = New System.Drawing.Size(309, 277)
        Me.lstList.TabIndex = 0
        '
        'lblPromptName
        '
        Me.lblPromptName.AutoSize = True
        Me.lblPromptName.Image = CType(resources.GetObject("lblPromptName.Image"), System.Drawing.Image)
        Me.lblPromptName.Location = New System.Drawing.Point(12, 38)
        Me.lblPromptName.Name = "lblPromptName"
        Me.lblPromptName.Size = New System.Drawing.Size(71, 13)
        Me.lblPromptName.TabIndex = 7
        Me.lblPromptName.Text = "Prompt Name"
        '
        'F_List
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(333, 344)
        Me.Controls.Add(Me.lblPromptName)
        Me.Controls.Add(Me.lstList)
        Me.Controls.Add(Me.tspTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(341, 378)
        Me.Name = "F_List"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "List"
        Me.tspTop.ResumeLayout(False)
        Me.tspTop.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents tspTop As System.Windows.Forms.ToolStrip
    Friend WithEvents tspCancelButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspOKButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents lstList As System.Windows.Forms.ListBox
    Friend WithEvents lblPromptName As System.Windows.Forms.Label
    Friend WithEvents tspNoneButton As System.Windows.Forms.ToolStripButton
End Class
