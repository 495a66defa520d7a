<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Insert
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Insert))
        Me.tspTop = New System.Windows.Forms.ToolStrip
        Me.tspOKButton = New System.Windows.Forms.ToolStripButton
        Me.tspCancelButton = New System.Windows.Forms.ToolStripButton
        Me.tspSep1 = New System.Windows.Forms.ToolStripSeparator
        Me.tspLocalListsLabel = New System.Windows.Forms.ToolStripLabel
        Me.tspLocalListsComboBox = New System.Windows.Forms.ToolStripComboBox
        Me.tspSep2 = New System.Windows.Forms.ToolStripSeparator
        Me.tspPublicListSplitButton = New System.Windows.Forms.ToolStripSplitButton
        Me.tspPublicList_New = New System.Windows.Forms.ToolStripMenuItem
        Me.tspTreeListSplitButton = New System.Windows.Forms.ToolStripSplitButton
        Me.tspTreeList_New = New System.Windows.Forms.ToolStripMenuItem
        Me.lblPromptName = New System.Windows.Forms.Label
        Me.lblRuler = New System.Windows.Forms.Label
        Me.txtResponse = New System.Windows.Forms.TextBox
        Me.tspTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'tspTop
        '
        Me.tspTop.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tspTop.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tspOKButton, Me.tspCancelButton, Me.tspSep1, Me.tspLocalListsLabel, Me.tspLocalListsComboBox, Me.tspSep2, Me.tspPublicListSplitButton, Me.tspTreeListSplitButton})
        Me.tspTop.Location = New System.Drawing.Point(0, 0)
        Me.tspTop.Name = "tspTop"
        Me.tspTop.Size = New System.Drawing.Size(352, 25)
        Me.tspTop.TabIndex = 0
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
        Me.lblPromptName.TabIndex = 6
        Me.lblPromptName.Text = "Prompt Name"
        '
        'lblRuler
        '
        Me.lblRuler.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRuler.AutoSize = True
        Me.lblRuler.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblRuler.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRuler.Location = New System.Drawing.Point(12, 55)
        Me.lblRuler.Name = "lblRuler"
        Me.lblRuler.Size = New System.Drawing.Size(77, 14)
        Me.lblRuler.TabIndex = 7
        Me.lblRuler.Text = "....|....1"
        '
        'txtResponse
        '
        Me.txtResponse.AcceptsReturn = True
        Me.txtResponse.AcceptsTab = True
        Me.txtResponse.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtResponse.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResponse.Location = New System.Drawing.Point(12, 69)
        Me.txtResponse.Multiline = True
        Me.txtResponse.Name = "txtResponse"
        Me.txtResponse.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtResponse.Size = New System.Drawing.Size(328, 263)
        Me.txtResponse.TabIndex = 0
        '
        'F_Insert
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(352, 344)
        Me.Controls.Add(Me.txtResponse)
        Me.Controls.Add(Me.lblRuler)
        Me.Controls.Add(Me.lblPromptName)
        Me.Controls.Add(Me.tspTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(360, 378)
        Me.Name = "F_Insert"
        Me.Text = "Insert"
        Me.tspTop.ResumeLayout(False)
        Me.tspTop.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tspTop As System.Windows.Forms.ToolStrip
    Friend WithEvents tspOKButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblPromptName As System.Windows.Forms.Label
    Friend WithEvents tspSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblRuler As System.Windows.Forms.Label
    Friend WithEvents tspCancelButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspPublicListSplitButton As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents tspTreeListSplitButton As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents tspTreeList_New As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tspPublicList_New As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tspLocalListsLabel As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tspLocalListsComboBox As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents tspSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents txtResponse As System.Windows.Forms.TextBox

End Class
