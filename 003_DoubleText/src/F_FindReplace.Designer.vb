<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_FindReplace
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_FindReplace))
    Me.tspTop = New System.Windows.Forms.ToolStrip
    Me.tspOKButton = New System.Windows.Forms.ToolStripButton
    Me.tspCancelButton = New System.Windows.Forms.ToolStripButton
    Me.lblFind = New System.Windows.Forms.Label
    Me.txtFind = New System.Windows.Forms.TextBox
    Me.lblReplaceWith = New System.Windows.Forms.Label
    Me.txtReplaceWith = New System.Windows.Forms.TextBox
    Me.btnFindNext = New System.Windows.Forms.Button
    Me.btnReplace = New System.Windows.Forms.Button
    Me.tspTop.SuspendLayout()
    Me.SuspendLayout()
    '
    'tspTop
    '
    Me.tspTop.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
    Me.tspTop.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tspOKButton, Me.tspCancelButton})
    Me.tspTop.Location = New System.Drawing.Point(0, 0)
    Me.tspTop.Name = "tspTop"
    Me.tspTop.Size = New System.Drawing.Size(356, 25)
    Me.tspTop.TabIndex = 12
    '
    'tspOKButton
    '
    Me.tspOKButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    Me.tspOKButton.Image = CType(resources.GetObject("tspOKButton.Image"), System.Drawing.Image)
    Me.tspOKButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
    Me.tspOKButton.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.tspOKButton.Name = "tspOKButton"
    Me.tspOKButton.Size = New System.Drawing.Size(23, 22)
    Me.tspOKButton.Text = "OK"
    '
    'tspCancelButton
    '
    Me.tspCancelButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    Me.tspCancelButton.Image = CType(resources.GetObject("tspCancelButton.Image"), System.Drawing.Image)
    Me.tspCancelButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
    Me.tspCancelButton.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.tspCancelButton.Name = "tspCancelButton"
    Me.tspCancelButton.Size = New System.Drawing.Size(23, 22)
    Me.tspCancelButton.Text = "Close"
    '
    'lblFind
    '
    Me.lblFind.AutoSize = True
    Me.lblFind.Image = CType(resources.GetObject("lblFind.Image"), System.Drawing.Image)
    Me.lblFind.Location = New System.Drawing.Point(12, 44)
    Me.lblFind.Name = "lblFind"
    Me.lblFind.Size = New System.Drawing.Size(27, 13)
    Me.lblFind.TabIndex = 20
    Me.lblFind.Text = "Find"
    '
    'txtFind
    '
    Me.txtFind.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.txtFind.Location = New System.Drawing.Point(90, 41)
    Me.txtFind.Name = "txtFind"
    Me.txtFind.Size = New System.Drawing.Size(254, 20)
    Me.txtFind.TabIndex = 0
    '
    'lblReplaceWith
    '
    Me.lblReplaceWith.AutoSize = True
    Me.lblReplaceWith.Image = CType(resources.GetObject("lblReplaceWith.Image"), System.Drawing.Image)
    Me.lblReplaceWith.Location = New System.Drawing.Point(12, 70)
    Me.lblReplaceWith.Name = "lblReplaceWith"
    Me.lblReplaceWith.Size = New System.Drawing.Size(72, 13)
    Me.lblReplaceWith.TabIndex = 22
    Me.lblReplaceWith.Text = "Replace With"
    '
    'txtReplaceWith
    '
    Me.txtReplaceWith.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.txtReplaceWith.Location = New System.Drawing.Point(90, 67)
    Me.txtReplaceWith.Name = "txtReplaceWith"
    Me.txtReplaceWith.Size = New System.Drawing.Size(254, 20)
    Me.txtReplaceWith.TabIndex = 1
    '
    'btnFindNext
    '
    Me.btnFindNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.btnFindNext.Image = CType(resources.GetObject("btnFindNext.Image"), System.Drawing.Image)
    Me.btnFindNext.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.btnFindNext.Location = New System.Drawing.Point(188, 113)
    Me.btnFindNext.Name = "btnFindNext"
    Me.btnFindNext.Size = New System.Drawing.Size(75, 23)
    Me.btnFindNext.TabIndex = 2
    Me.btnFindNext.Text = "Find Next"
    Me.btnFindNext.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    Me.btnFindNext.UseVisualStyleBackColor = True
    '
    'btnReplace
    '
    Me.btnReplace.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.btnReplace.Image = CType(resources.GetObject("btnReplace.Image"), System.Drawing.Image)
    Me.btnReplace.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.btnReplace.Location = New System.Drawing.Point(269, 113)
    Me.btnReplace.Name = "btnReplace"
    Me.btnReplace.Size = New System.Drawing.Size(75, 23)
    Me.btnReplace.TabIndex = 3
    Me.btnReplace.Text = "Replace"
    Me.btnReplace.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    Me.btnReplace.UseVisualStyleBackColor = True
    '
    'F_FindReplace
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
    Me.ClientSize = New System.Drawing.Size(356, 150)
    Me.Controls.Add(Me.btnReplace)
    Me.Controls.Add(Me.btnFindNext)
    Me.Controls.Add(Me.txtReplaceWith)
    Me.Controls.Add(Me.lblReplaceWith)
    Me.Controls.Add(Me.txtFind)
    Me.Controls.Add(Me.lblFind)
    Me.Controls.Add(Me.tspTop)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.KeyPreview = True
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "F_FindReplace"
    Me.ShowInTaskbar = False
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Find/Replace"
    Me.tspTop.ResumeLayout(False)
    Me.tspTop.PerformLayout()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents tspTop As System.Windows.Forms.ToolStrip
  Friend WithEvents tspOKButton As System.Windows.Forms.ToolStripButton
  Friend WithEvents tspCancelButton As System.Windows.Forms.ToolStripButton
  Friend WithEvents lblFind As System.Windows.Forms.Label
  Friend WithEvents txtFind As System.Windows.Forms.TextBox
  Friend WithEvents lblReplaceWith As System.Windows.Forms.Label
  Friend WithEvents txtReplaceWith As System.Windows.Forms.TextBox
  Friend WithEvents btnFindNext As System.Windows.Forms.Button
  Friend WithEvents btnReplace As System.Windows.Forms.Button
End Class
