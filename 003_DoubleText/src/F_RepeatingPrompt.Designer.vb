<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_RepeatingPrompt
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_RepeatingPrompt))
        Me.tspTop = New System.Windows.Forms.ToolStrip()
        Me.tspOKButton = New System.Windows.Forms.ToolStripButton()
        Me.tspCancelButton = New System.Windows.Forms.ToolStripButton()
        Me.tspSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tspLocalListsLabel = New System.Windows.Forms.ToolStripLabel()
        Me.tspLocalListsComboBox = New System.Windows.Forms.ToolStripComboBox()
        Me.tspSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tspSeparatorLabel = New System.Windows.Forms.ToolStripLabel()
        Me.tspPublicListSplitButton = New System.Windows.Forms.ToolStripSplitButton()
        Me.tspPublicList_New = New System.Windows.Forms.ToolStripMenuItem()
        Me.tspTreeListSplitButton = New System.Windows.Forms.ToolStripSplitButton()
        Me.tspTreeList_New = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblPromptName = New System.Windows.Forms.Label()
        Me.lblInstructions = New System.Windows.Forms.Label()
        Me.txtResponse = New System.Windows.Forms.TextBox()
        Me.tspTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'tspTop
        '
        Me.tspTop.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tspTop.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tspOKButton, Me.tspCancelButton, Me.tspSep1, Me.tspLocalListsLabel, Me.tspLocalListsComboBox, Me.tspSep2, Me.tspSeparatorLabel, Me.tspPublicListSplitButton, Me.tspTreeListSplitButton})
        Me.tspTop.Location = New System.Drawing.Point(0, 0)
        Me.tspTop.Name = "tspTop"
        Me.tspTop.Size = New System.Drawing.Size(480, 25)
        Me.tspTop.TabIndex = 0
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
        Me.tspOKButton.ToolTipText = "OK"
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
        'tspLocalListsLabel
        '
        Me.tspLocalListsLabel.Name = "tspLocalListsLabel"
        Me.tspLocalListsLabel.Size = New System.Drawing.Size(55, 22)
        Me.tspLocalListsLabel.Text = "Local Lists"
        '
        'tspLocalListsComboBox
        '
        Me.tspLocalListsComboBox.Name = "tspLocalListsComboBox"
        Me.tspLocalListsComboBox.Size = New System.Drawing.Size(150, 25)
        '
        'tspSep2
        '
        Me.tspSep2.Name = "tspSep2"
        Me.tspSep2.Size = New System.Drawing.Size(6, 25)
        '
        'tspSeparatorLabel
        '
        Me.tspSeparatorLabel.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tspSeparatorLabel.Name = "tspSeparatorLabel"
        Me.tspSeparatorLabel.Size = New System.Drawing.Size(62, 22)
        Me.tspSeparatorLabel.Text = "Separator: "
        '
        'tspPublicListSplitButton
        '
        Me.tspPublicListSplitButton.AutoToolTip = False
        Me.tspPublicListSplitButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspPublicListSplitButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tspPublicList_New})
        Me.tspPublicListSplitButton.Image = CType(resources.GetObject("tspPublicListSplitButton.Image"), System.Drawing.Image)
        Me.tspPublicListSplitButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspPublicListSplitButton.Name = "tspPublicListSplitButton"
        Me.tspPublicListSplitButton.Size = New System.Drawing.Size(32, 22)
        Me.tspPublicListSplitButton.ToolTipText = "Public List (Ctrl+Shift+J)"
        '
        'tspPublicList_New
        '
        Me.tspPublicList_New.Image = CType(resources.GetObject("tspPublicList_New.Image"), System.Drawing.Image)
        Me.tspPublicList_New.Name = "tspPublicList_New"
        Me.tspPublicList_New.Size = New System.Drawing.Size(155, 22)
        Me.tspPublicList_New.Text = "New Public List"
        '
        'tspTreeListSplitButton
        '
        Me.tspTreeListSplitButton.AutoToolTip = False
        Me.tspTreeListSplitButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspTreeListSplitButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tspTreeList_New})
        Me.tspTreeListSplitButton.Image = CType(resources.GetObject("tspTreeListSplitButton.Image"), System.Drawing.Image)
        Me.tspTreeListSplitButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspTreeListSplitButton.Name = "tspTreeListSplitButton"
        Me.tspTreeListSplitButton.Size = New System.Drawing.Size(32, 22)
        Me.tspTreeListSplitButton.ToolTipText = "Tree List (Ctrl+Shift+K)"
        '
        'tspTreeList_New
        '
        Me.tspTreeList_New.Image = CType(resources.GetObject("tspTreeList_New.Image"), System.Drawing.Image)
        Me.tspTreeList_New.Name = "tspTreeList_New"
        Me.tspTreeList_New.Size = New System.Drawing.Size(150, 22)
        Me.tspTreeList_New.Text = "New Tree List"
        '
        'lblPromptName
        '
        Me.lblPromptName.AutoSize = True
        Me.lblPromptName.Image = CType(resources.GetObject("lblPromptName.Image"), System.Drawing.Image)
        Me.lblPromptName.Location = New System.Drawing.Point(12, 38)
        Me.lblPromptName.Name = "lblPromptName"
        Me.lblPromptName.Size = New System.Drawing.Size(71, 13)
        Me.lblPromptName.TabIndex = 4
        Me.lblPromptName.Text = "Prompt Name"
        '
        'lblInstructions
        '
        Me.lblInstructions.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblInstructions.AutoSize = True
        Me.lblInstructions.Image = CType(resources.GetObject("lblInstructions.Image"), System.Drawing.Image)
        Me.lblInstructions.Location = New System.Drawing.Point(12, 315)
        Me.lblInstructions.Name = "lblInstructions"
        Me.lblInstructions.Size = New System.Drawing.Size(366, 13)
        Me.lblInstructions.TabIndex = 5
        Me.lblInstructions.Text = "Type one or more responses pressing Enter after all except the last response"
        '
        'txtResponse
        '
        Me.txtResponse.AcceptsReturn = True
        Me.txtResponse.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtResponse.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResponse.Location = New System.Drawing.Point(12, 54)
        Me.txtResponse.Multiline = True
        Me.txtResponse.Name = "txtResponse"
        Me.txtResponse.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtResponse.Size = New System.Drawing.Size(456, 258)
        Me.txtResponse.TabIndex = 0
        Me.txtResponse.WordWrap = False
        '
        'F_RepeatingPrompt
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(480, 337)
        Me.Controls.Add(Me.txtResponse)
        Me.Controls.Add(Me.lblInstructions)
        Me.Controls.Add(Me.lblPromptName)
        Me.Controls.Add(Me.tspTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(397, 369)
        Me.Name = "F_RepeatingPrompt"
        Me.Text = "Repeating Prompt"
        Me.tspTop.ResumeLayout(False)
        Me.tspTop.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tspTop As System.Windows.Forms.ToolStrip
    Friend WithEvents tspOKButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblPromptName As System.Windows.Forms.Label
    Friend WithEvents lblInstructions As System.Windows.Forms.Label
    Friend WithEvents tspSeparatorLabel As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tspSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tspCancelButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspLocalListsComboBox As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents tspSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents txtResponse As System.Windows.Forms.TextBox
    Friend WithEvents tspLocalListsLabel As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tspPublicListSplitButton As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents tspPublicList_New As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tspTreeListSplitButton As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents tspTreeList_New As System.Windows.Forms.ToolStripMenuItem
End Class
