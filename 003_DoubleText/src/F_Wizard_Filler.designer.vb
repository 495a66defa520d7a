<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Wizard_Filler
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Wizard_Filler))
        Me.tspTop = New System.Windows.Forms.ToolStrip
        Me.tspOKButton = New System.Windows.Forms.ToolStripButton
        Me.tspCancelButton = New System.Windows.Forms.ToolStripButton
        Me.lblSyntax = New System.Windows.Forms.Label
        Me.lblFinalLength = New System.Windows.Forms.Label
        Me.nudFinalLength = New System.Windows.Forms.NumericUpDown
        Me.lblPadCharacter = New System.Windows.Forms.Label
        Me.txtPadCharacter = New System.Windows.Forms.TextBox
        Me.lblLeaveBlank = New System.Windows.Forms.Label
        Me.lblPadSide = New System.Windows.Forms.Label
        Me.rdoLeft = New System.Windows.Forms.RadioButton
        Me.rdoRight = New System.Windows.Forms.RadioButton
        Me.tspTop.SuspendLayout()
        CType(Me.nudFinalLength, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tspTop
        '
        Me.tspTop.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tspTop.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tspOKButton, Me.tspCancelButton})
        Me.tspTop.Location = New System.Drawing.Point(0, 0)
        Me.tspTop.Name = "tspTop"
        Me.tspTop.Size = New System.Drawing.Size(375, 25)
        Me.tspTop.TabIndex = 14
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
        'lblSyntax
        '
        Me.lblSyntax.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblSyntax.AutoSize = True
        Me.lblSyntax.Image = CType(resources.GetObject("lblSyntax.Image"), System.Drawing.Image)
        Me.lblSyntax.Location = New System.Drawing.Point(12, 130)
        Me.lblSyntax.Name = "lblSyntax"
        Me.lblSyntax.Size = New System.Drawing.Size(320, 13)
        Me.lblSyntax.TabIndex = 42
        Me.lblSyntax.Text = "Syntax: Anywhere before first prompt to which filler is to be applied."
        '
        'lblFinalLength
        '
        Me.lblFinalLength.AutoSize = True
        Me.lblFinalLength.Image = CType(resources.GetObject("lblFinalLength.Image"), System.Drawing.Image)
        Me.lblFinalLength.Location = New System.Drawing.Point(12, 42)
        Me.lblFinalLength.Name = "lblFinalLength"
        Me.lblFinalLength.Size = New System.Drawing.Size(154, 13)
        Me.lblFinalLength.TabIndex = 43
        Me.lblFinalLength.Text = "Final length of prompt response"
        '
        'nudFinalLength
        '
        Me.nudFinalLength.Location = New System.Drawing.Point(172, 40)
        Me.nudFinalLength.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudFinalLength.Name = "nudFinalLength"
        Me.nudFinalLength.Size = New System.Drawing.Size(45, 20)
        Me.nudFinalLength.TabIndex = 0
        Me.nudFinalLength.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblPadCharacter
        '
        Me.lblPadCharacter.AutoSize = True
        Me.lblPadCharacter.Image = CType(resources.GetObject("lblPadCharacter.Image"), System.Drawing.Image)
        Me.lblPadCharacter.Location = New System.Drawing.Point(12, 69)
        Me.lblPadCharacter.Name = "lblPadCharacter"
        Me.lblPadCharacter.Size = New System.Drawing.Size(74, 13)
        Me.lblPadCharacter.TabIndex = 44
        Me.lblPadCharacter.Text = "Pad character"
        '
        'txtPadCharacter
        '
        Me.txtPadCharacter.Location = New System.Drawing.Point(172, 66)
        Me.txtPadCharacter.MaxLength = 1
        Me.txtPadCharacter.Name = "txtPadCharacter"
        Me.txtPadCharacter.Size = New System.Drawing.Size(45, 20)
        Me.txtPadCharacter.TabIndex = 1
        '
        'lblLeaveBlank
        '
        Me.lblLeaveBlank.AutoSize = True
        Me.lblLeaveBlank.Image = CType(resources.GetObject("lblLeaveBlank.Image"), System.Drawing.Image)
        Me.lblLeaveBlank.Location = New System.Drawing.Point(223, 69)
        Me.lblLeaveBlank.Name = "lblLeaveBlank"
        Me.lblLeaveBlank.Size = New System.Drawing.Size(119, 13)
        Me.lblLeaveBlank.TabIndex = 46
        Me.lblLeaveBlank.Text = "(Leave blank for space)"
        '
        'lblPadSide
        '
        Me.lblPadSide.AutoSize = True
        Me.lblPadSide.Image = CType(resources.GetObject("lblPadSide.Image"), System.Drawing.Image)
        Me.lblPadSide.Location = New System.Drawing.Point(12, 94)
        Me.lblPadSide.Name = "lblPadSide"
        Me.lblPadSide.Size = New System.Drawing.Size(48, 13)
        Me.lblPadSide.TabIndex = 47
        Me.lblPadSide.Text = "Pad side"
        '
        'rdoLeft
        '
        Me.rdoLeft.AutoSize = True
        Me.rdoLeft.BackgroundImage = CType(resources.GetObject("rdoLeft.BackgroundImage"), System.Drawing.Image)
        Me.rdoLeft.Location = New System.Drawing.Point(172, 92)
        Me.rdoLeft.Name = "rdoLeft"
        Me.rdoLeft.Size = New System.Drawing.Size(43, 17)
        Me.rdoLeft.TabIndex = 2
        Me.rdoLeft.Text = "Left"
        Me.rdoLeft.UseVisualStyleBackColor = True
        '
        'rdoRight
        '
        Me.rdoRight.AutoSize = True
        Me.rdoRight.BackgroundImage = CType(resources.GetObject("rdoRight.BackgroundImage"), System.Drawing.Image)
        Me.rdoRight.Checked = True
        Me.rdoRight.Location = New System.Drawing.Point(221, 92)
        Me.rdoRight.Name = "rdoRight"
        Me.rdoRight.Size = New System.Drawing.Size(50, 17)
        Me.rdoRight.TabIndex = 3
        Me.rdoRight.TabStop = True
        Me.rdoRight.Text = "Right"
        Me.rdoRight.UseVisualStyleBackColor = True
        '
        'F_Wizard_Filler
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(375, 152)
        Me.Controls.Add(Me.rdoRight)
        Me.Controls.Add(Me.rdoLeft)
        Me.Controls.Add(Me.lblPadSide)
        Me.Controls.Add(Me.lblLeaveBlank)
        Me.Controls.Add(Me.txtPadCharacter)
        Me.Controls.Add(Me.lblPadCharacter)
        Me.Controls.Add(Me.nudFinalLength)
        Me.Controls.Add(Me.lblFinalLength)
        Me.Controls.Add(Me.lblSyntax)
        Me.Controls.Add(Me.tspTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_Wizard_Filler"
        Me.ShowInTaskbar = False
        Me.Text = "Filler Wizard"
        Me.tspTop.ResumeLayout(False)
        Me.tspTop.PerformLayout()
        CType(Me.nudFinalLength, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tspTop As System.Windows.Forms.ToolStrip
    Friend WithEvents tspOKButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspCancelButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblSyntax As System.Windows.Forms.Label
    Friend WithEvents lblFinalLength As System.Windows.Forms.Label
    Friend WithEvents nudFinalLength As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblPadCharacter As System.Windows.Forms.Label
    Friend WithEvents txtPadCharacter As System.Windows.Forms.TextBox
    Friend WithEvents lblLeaveBlank As System.Windows.Forms.Label
    Friend WithEvents lblPadSide As System.Windows.Forms.Label
    Friend WithEvents rdoLeft As System.Windows.Forms.RadioButton
    Friend WithEvents rdoRight As System.Windows.Forms.RadioButton
End Class
