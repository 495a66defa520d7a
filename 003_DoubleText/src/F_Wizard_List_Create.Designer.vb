<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Wizard_List_Create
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Wizard_List_Create))
    Me.tspTop = New System.Windows.Forms.ToolStrip
    Me.tspOKButton = New System.Windows.Forms.ToolStripButton
    Me.tspCancelButton = New System.Windows.Forms.ToolStripButton
    Me.lblHint1 = New System.Windows.Forms.Label
    Me.txtListName = New System.Windows.Forms.TextBox
    Me.lblListName = New System.Windows.Forms.Label
    Me.lblListItems = New System.Windows.Forms.Label
    Me.txtListItems = New System.Windows.Forms.TextBox
    Me.lblHint2 = New System.Windows.Forms.Label
    Me.lblSyntax = New System.Windows.Forms.Label
    Me.tspTop.SuspendLayout()
    Me.SuspendLayout()
    '
    'tspTop
    '
    Me.tspTop.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
    Me.tspTop.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tspOKButton, Me.tspCancelButton})
    Me.tspTop.Location = New System.Drawing.Point(0, 0)
    Me.tspTop.Name = "tspTop"
    Me.tspTop.Size = New System.Drawing.Size(456, 25)
    Me.tspTop.TabIndex = 15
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
    Me.tspCancelButton.Text = "Close (Esc)"
    '
    'lblHint1
    '
    Me.lblHint1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.lblHint1.AutoSize = True
    Me.lblHint1.Image = CType(resources.GetObject("lblHint1.Image"), System.Drawing.Image)
    Me.lblHint1.Location = New System.Drawing.Point(396, 42)
    Me.lblHint1.Name = "lblHint1"
    Me.lblHint1.Size = New System.Drawing.Size(51, 13)
    Me.lblHint1.TabIndex = 45
    Me.lblHint1.Text = "(required)"
    '
    'txtListName
    '
    Me.txtListName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.txtListName.Location = New System.Drawing.Point(15, 58)
    Me.txtListName.Name = "txtListName"
    Me.txtListName.Size = New System.Drawing.Size(429, 20)
    Me.txtListName.TabIndex = 0
    '
    'lblListName
    '
    Me.lblListName.AutoSize = True
    Me.lblListName.Image = CType(resources.GetObject("lblListName.Image"), System.Drawing.Image)
    Me.lblListName.Location = New System.Drawing.Point(12, 42)
    Me.lblListName.Name = "lblListName"
    Me.lblListName.Size = New System.Drawing.Size(54, 13)
    Me.lblListName.TabIndex = 44
    Me.lblListName.Text = "List Name"
    '
    'lblListItems
    '
    Me.lblListItems.AutoSize = True
    Me.lblListItems.Image = CType(resources.GetObject("lblListItems.Image"), System.Drawing.Image)
    Me.lblListItems.Location = New System.Drawing.Point(12, 81)
    Me.lblListItems.Name = "lblListItems"
    Me.lblListItems.Size = New System.Drawing.Size(51, 13)
    Me.lblListItems.TabIndex = 49
    Me.lblListItems.Text = "List Items"
    '
    'txtListItems
    '
    Me.txtListItems.AcceptsReturn = True
    Me.txtListItems.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
    Me.txtListItems.Location = New System.Drawing.Point(15, 97)
    Me.txtListItems.Multiline = True
    Me.txtListItems.Name = "txtListItems"
    Me.txtListItems.ScrollBars = System.Windows.Forms.ScrollBars.Both
    Me.txtListItems.Size = New System.Drawing.Size(429, 198)
    Me.txtListItems.TabIndex = 1
    '
    'lblHint2
    '
    Me.lblHint2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.lblHint2.AutoSize = True
    Me.lblHint2.Image = CType(resources.GetObject("lblHint2.Image"), System.Drawing.Image)
    Me.lblHint2.Location = New System.Drawing.Point(304, 81)
    Me.lblHint2.Name = "lblHint2"
    Me.lblHint2.Size = New System.Drawing.Size(143, 13)
    Me.lblHint2.TabIndex = 51
    Me.lblHint2.Text = "(required ... one item per line)"
    '
    'lblSyntax
    '
    Me.lblSyntax.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.lblSyntax.AutoSize = True
    Me.lblSyntax.Image = CType(resources.GetObject("lblSyntax.Image"), System.Drawing.Image)
    Me.lblSyntax.Location = New System.Drawing.Point(12, 298)
    Me.lblSyntax.Name = "lblSyntax"
    Me.lblSyntax.Size = New System.Drawing.Size(416, 13)
    Me.lblSyntax.TabIndex = 52
    Me.lblSyntax.Text = "Syntax: Each list marker on a line. Left justified. Duplicate List Names are not " & _
        "permitted."
    '
    'F_Wizard_List_Create
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
    Me.ClientSize = New System.Drawing.Size(456, 320)
    Me.Controls.Add(Me.lblSyntax)
    Me.Controls.Add(Me.lblHint2)
    Me.Controls.Add(Me.txtListItems)
    Me.Controls.Add(Me.lblListItems)
    Me.Controls.Add(Me.lblHint1)
    Me.Controls.Add(Me.txtListName)
    Me.Controls.Add(Me.lblListName)
    Me.Controls.Add(Me.tspTop)
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.KeyPreview = True
    Me.MinimizeBox = False
    Me.MinimumSize = New System.Drawing.Size(464, 354)
    Me.Name = "F_Wizard_List_Create"
    Me.ShowInTaskbar = False
    Me.Text = "Create List Wizard"
    Me.tspTop.ResumeLayout(False)
    Me.tspTop.PerformLayout()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents tspTop As System.Windows.Forms.ToolStrip
  Friend WithEvents tspOKButton As System.Windows.Forms.ToolStripButton
  Friend WithEvents tspCancelButton As System.Windows.Forms.ToolStripButton
  Friend WithEvents lblHint1 As System.Windows.Forms.Label
  Friend WithEvents txtListName As System.Windows.Forms.TextBox
  Friend WithEvents lblListName As System.Windows.Forms.Label
  Friend WithEvents lblListItems As System.Windows.Forms.Label
  Friend WithEvents txtListItems As System.Windows.Forms.TextBox
  Friend WithEvents lblHint2 As System.Windows.Forms.Label
  Friend WithEvents lblSyntax As System.Windows.Forms.Label
End Class
