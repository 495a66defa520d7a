<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Wizard_RepeatingPrompt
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Wizard_RepeatingPrompt))
        Me.tspTop = New System.Windows.Forms.ToolStrip()
        Me.tspOKButton = New System.Windows.Forms.ToolStripButton()
        Me.tspCancelButton = New System.Windows.Forms.ToolStripButton()
        Me.lblHint1 = New System.Windows.Forms.Label()
        Me.lblSyntax = New System.Windows.Forms.Label()
        Me.lblDefaultValue = New System.Windows.Forms.Label()
        Me.txtDisplayedName = New System.Windows.Forms.TextBox()
        Me.lblDisplayedName = New System.Windows.Forms.Label()
        Me.cmbCharacters = New System.Windows.Forms.ComboBox()
        Me.lblWith = New System.Windows.Forms.Label()
        Me.nudSpaces = New System.Windows.Forms.NumericUpDown()
        Me.rdoLeading = New System.Windows.Forms.RadioButton()
        Me.rdoTrailing = New System.Windows.Forms.RadioButton()
        Me.txtOtherCharacter = New System.Windows.Forms.TextBox()
        Me.tspTop.SuspendLayout()
        CType(Me.nudSpaces, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tspTop
        '
        Me.tspTop.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tspTop.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tspOKButton, Me.tspCancelButton})
        Me.tspTop.Location = New System.Drawing.Point(0, 0)
        Me.tspTop.Name = "tspTop"
        Me.tspTop.Size = New System.Drawing.Size(420, 25)
        Me.tspTop.TabIndex = 13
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
        Me.tspCancelButton.Text = "Close (Esc)"
        '
        'lblHint1
        '
        Me.lblHint1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHint1.AutoSize = True
        Me.lblHint1.Image = CType(resources.GetObject("lblHint1.Image"), System.Drawing.Image)
        Me.lblHint1.Location = New System.Drawing.Point(360, 42)
        Me.lblHint1.Name = "lblHint1"
        Me.lblHint1.Size = New System.Drawing.Size(51, 13)
        Me.lblHint1.TabIndex = 34
        Me.lblHint1.Text = "(required)"
        '
        'lblSyntax
        '
        Me.lblSyntax.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblSyntax.AutoSize = True
        Me.lblSyntax.Image = CType(resources.GetObject("lblSyntax.Image"), System.Drawing.Image)
        Me.lblSyntax.Location = New System.Drawing.Point(12, 157)
        Me.lblSyntax.Name = "lblSyntax"
        Me.lblSyntax.Size = New System.Drawing.Size(196, 13)
        Me.lblSyntax.TabIndex = 32
        Me.lblSyntax.Text = "Syntax: May appear anywhere on a line."
        '
        'lblDefaultValue
        '
        Me.lblDefaultValue.AutoSize = True
        Me.lblDefaultValue.Image = CType(resources.GetObject("lblDefaultValue.Image"), System.Drawing.Image)
        Me.lblDefaultValue.Location = New System.Drawing.Point(12, 87)
        Me.lblDefaultValue.Name = "lblDefaultValue"
        Me.lblDefaultValue.Size = New System.Drawing.Size(107, 13)
        Me.lblDefaultValue.TabIndex = 30
        Me.lblDefaultValue.Text = "Separation Character"
        '
        'txtDisplayedName
        '
        Me.txtDisplayedName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDisplayedName.Location = New System.Drawing.Point(15, 58)
        Me.txtDisplayedName.Name = "txtDisplayedName"
        Me.txtDisplayedName.Size = New System.Drawing.Size(393, 20)
        Me.txtDisplayedName.TabIndex = 0
        '
        'lblDisplayedName
        '
        Me.lblDisplayedName.AutoSize = True
        Me.lblDisplayedName.Image = CType(resources.GetObject("lblDisplayedName.Image"), System.Drawing.Image)
        Me.lblDisplayedName.Location = New System.Drawing.Point(12, 42)
        Me.lblDisplayedName.Name = "lblDisplayedName"
        Me.lblDisplayedName.Size = New System.Drawing.Size(84, 13)
        Me.lblDisplayedName.TabIndex = 29
        Me.lblDisplayedName.Text = "Displayed Name"
        '
        'cmbCharacters
        '
        Me.cmbCharacters.FormattingEnabled = True
        Me.cmbCharacters.Location = New System.Drawing.Point(125, 84)
        Me.cmbCharacters.Name = "cmbCharacters"
        Me.cmbCharacters.Size = New System.Drawing.Size(97, 21)
        Me.cmbCharacters.TabIndex = 1
        '
        'lblWith
        '
        Me.lblWith.AutoSize = True
        Me.lblWith.Image = CType(resources.GetObject("lblWith.Image"), System.Drawing.Image)
        Me.lblWith.Location = New System.Drawing.Point(90, 113)
        Me.lblWith.Name = "lblWith"
        Me.lblWith.Size = New System.Drawing.Size(29, 13)
        Me.lblWith.TabIndex = 36
        Me.lblWith.Text = "With"
        '
        'nudSpaces
        '
        Me.nudSpaces.Location = New System.Drawing.Point(125, 111)
        Me.nudSpaces.Name = "nudSpaces"
        Me.nudSpaces.Size = New System.Drawing.Size(45, 20)
        Me.nudSpaces.TabIndex = 3
        '
        'rdoLeading
        '
        Me.rdoLeading.AutoSize = True
        Me.rdoLeading.BackgroundImage = CType(resources.GetObject("rdoLeading.BackgroundImage"), System.Drawing.Image)
        Me.rdoLeading.Location = New System.Drawing.Point(176, 111)
        Me.rdoLeading.Name = "rdoLeading"
        Me.rdoLeading.Size = New System.Drawing.Size(59, 17)
        Me.rdoLeading.TabIndex = 4
        Me.rdoLeading.Text = "leading"
        Me.rdoLeading.UseVisualStyleBackColor = True
        '
        'rdoTrailing
        '
        Me.rdoTrailing.AutoSize = True
        Me.rdoTrailing.BackgroundImage = CType(resources.GetObject("rdoTrailing.BackgroundImage"), System.Drawing.Image)
        Me.rdoTrailing.Checked = True
        Me.rdoTrailing.Location = New System.Drawing.Point(235, 111)
        Me.rdoTrailing.Name = "rdoTrailing"
        Me.rdoTrailing.Size = New System.Drawing.Size(87, 17)
        Me.rdoTrailing.TabIndex = 5
        Me.rdoTrailing.TabStop = True
        Me.rdoTrailing.Text = "trailing space"
        Me.rdoTrailing.UseVisualStyleBackColor = True
        '
        'txtOtherCharacter
        '
        Me.txtOtherCharacter.Location = New System.Drawing.Point(228, 84)
        Me.txtOtherCharacter.MaxLength = 1
        Me.txtOtherCharacter.Name = "txtOtherCharacter"
        Me.txtOtherCharacter.Size = New System.Drawing.Size(21, 20)
        Me.txtOtherCharacter.TabIndex = 2
        '
        'F_Wizard_RepeatingPrompt
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(420, 177)
        Me.Controls.Add(Me.txtOtherCharacter)
        Me.Controls.Add(Me.rdoTrailing)
        Me.Controls.Add(Me.rdoLeading)
        Me.Controls.Add(Me.nudSpaces)
        Me.Controls.Add(Me.lblWith)
        Me.Controls.Add(Me.cmbCharacters)
        Me.Controls.Add(Me.lblHint1)
        Me.Controls.Add(Me.lblSyntax)
        Me.Controls.Add(Me.lblDefaultValue)
        Me.Controls.Add(Me.txtDisplayedName)
        Me.Controls.Add(Me.lblDisplayedName)
        Me.Controls.Add(Me.tspTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_Wizard_RepeatingPrompt"
        Me.ShowInTaskbar = False
        Me.Text = "Repeating Prompt Wizard"
        Me.tspTop.ResumeLayout(False)
        Me.tspTop.PerformLayout()
        CType(Me.nudSpaces, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tspTop As System.Windows.Forms.ToolStrip
    Friend WithEvents tspOKButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspCancelButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblHint1 As System.Windows.Forms.Label
    Friend WithEvents lblSyntax As System.Windows.Forms.Label
    Friend WithEvents lblDefaultValue As System.Windows.Forms.Label
    Friend WithEvents txtDisplayedName As System.Windows.Forms.TextBox
    Friend WithEvents lblDisplayedName As System.Windows.Forms.Label
    Friend WithEvents cmbCharacters As System.Windows.Forms.ComboBox
    Friend WithEvents lblWith As System.Windows.Forms.Label
    Friend WithEvents nudSpaces As System.Windows.Forms.NumericUpDown
    Friend WithEvents rdoLeading As System.Windows.Forms.RadioButton
    Friend WithEvents rdoTrailing As System.Windows.Forms.RadioButton
    Friend WithEvents txtOtherCharacter As System.Windows.Forms.TextBox

End Class
