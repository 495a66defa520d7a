<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Wizard_PPCL_Section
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Wizard_PPCL_Section))
        Me.tspTop = New System.Windows.Forms.ToolStrip()
        Me.tspOKButton = New System.Windows.Forms.ToolStripButton()
        Me.tspCancelButton = New System.Windows.Forms.ToolStripButton()
        Me.lblHint1 = New System.Windows.Forms.Label()
        Me.txtSectionName = New System.Windows.Forms.TextBox()
        Me.lblSectionName = New System.Windows.Forms.Label()
        Me.lblSyntax = New System.Windows.Forms.Label()
        Me.lblFirstLineNumber = New System.Windows.Forms.Label()
        Me.lblIncrement = New System.Windows.Forms.Label()
        Me.rdoSpecificValue = New System.Windows.Forms.RadioButton()
        Me.nudIncrement = New System.Windows.Forms.NumericUpDown()
        Me.rdoNextIncrement = New System.Windows.Forms.RadioButton()
        Me.pnlNextIncrement = New System.Windows.Forms.Panel()
        Me.rdo10000 = New System.Windows.Forms.RadioButton()
        Me.rdo1000 = New System.Windows.Forms.RadioButton()
        Me.rdo100 = New System.Windows.Forms.RadioButton()
        Me.txtSpecificValue = New System.Windows.Forms.TextBox()
        Me.tspTop.SuspendLayout()
        CType(Me.nudIncrement, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlNextIncrement.SuspendLayout()
        Me.SuspendLayout()
        '
        'tspTop
        '
        Me.tspTop.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tspTop.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tspOKButton, Me.tspCancelButton})
        Me.tspTop.Location = New System.Drawing.Point(0, 0)
        Me.tspTop.Name = "tspTop"
        Me.tspTop.Size = New System.Drawing.Size(361, 25)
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
        'lblHint1
        '
        Me.lblHint1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHint1.AutoSize = True
        Me.lblHint1.Image = CType(resources.GetObject("lblHint1.Image"), System.Drawing.Image)
        Me.lblHint1.Location = New System.Drawing.Point(303, 40)
        Me.lblHint1.Name = "lblHint1"
        Me.lblHint1.Size = New System.Drawing.Size(50, 13)
        Me.lblHint1.TabIndex = 45
        Me.lblHint1.Text = "(optional)"
        '
        'txtSectionName
        '
        Me.txtSectionName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSectionName.Location = New System.Drawing.Point(15, 56)
        Me.txtSectionName.Name = "txtSectionName"
        Me.txtSectionName.Size = New System.Drawing.Size(336, 20)
        Me.txtSectionName.TabIndex = 0
        '
        'lblSectionName
        '
        Me.lblSectionName.AutoSize = True
        Me.lblSectionName.Image = CType(resources.GetObject("lblSectionName.Image"), System.Drawing.Image)
        Me.lblSectionName.Location = New System.Drawing.Point(12, 40)
        Me.lblSectionName.Name = "lblSectionName"
        Me.lblSectionName.Size = New System.Drawing.Size(74, 13)
        Me.lblSectionName.TabIndex = 44
        Me.lblSectionName.Text = "Section Name"
        '
        'lblSyntax
        '
        Me.lblSyntax.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblSyntax.AutoSize = True
        Me.lblSyntax.Image = CType(resources.GetObject("lblSyntax.Image"), System.Drawing.Image)
        Me.lblSyntax.Location = New System.Drawing.Point(12, 173)
        Me.lblSyntax.Name = "lblSyntax"
        Me.lblSyntax.Size = New System.Drawing.Size(342, 13)
        Me.lblSyntax.TabIndex = 49
        Me.lblSyntax.Text = "Syntax: Only marker on the line just before start of section. Left justified."
        '
        'lblFirstLineNumber
        '
        Me.lblFirstLineNumber.AutoSize = True
        Me.lblFirstLineNumber.Image = CType(resources.GetObject("lblFirstLineNumber.Image"), System.Drawing.Image)
        Me.lblFirstLineNumber.Location = New System.Drawing.Point(12, 81)
        Me.lblFirstLineNumber.Name = "lblFirstLineNumber"
        Me.lblFirstLineNumber.Size = New System.Drawing.Size(89, 13)
        Me.lblFirstLineNumber.TabIndex = 50
        Me.lblFirstLineNumber.Text = "First Line Number"
        '
        'lblIncrement
        '
        Me.lblIncrement.AutoSize = True
        Me.lblIncrement.Image = CType(resources.GetObject("lblIncrement.Image"), System.Drawing.Image)
        Me.lblIncrement.Location = New System.Drawing.Point(12, 148)
        Me.lblIncrement.Name = "lblIncrement"
        Me.lblIncrement.Size = New System.Drawing.Size(106, 13)
        Me.lblIncrement.TabIndex = 51
        Me.lblIncrement.Text = "Increment Thereafter"
        '
        'rdoSpecificValue
        '
        Me.rdoSpecificValue.AutoSize = True
        Me.rdoSpecificValue.BackgroundImage = CType(resources.GetObject("rdoSpecificValue.BackgroundImage"), System.Drawing.Image)
        Me.rdoSpecificValue.Checked = True
        Me.rdoSpecificValue.Location = New System.Drawing.Point(28, 100)
        Me.rdoSpecificValue.Name = "rdoSpecificValue"
        Me.rdoSpecificValue.Size = New System.Drawing.Size(93, 17)
        Me.rdoSpecificValue.TabIndex = 1
        Me.rdoSpecificValue.TabStop = True
        Me.rdoSpecificValue.Text = "Specific Value"
        Me.rdoSpecificValue.UseVisualStyleBackColor = True
        '
        'nudIncrement
        '
        Me.nudIncrement.Location = New System.Drawing.Point(143, 146)
        Me.nudIncrement.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nudIncrement.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudIncrement.Name = "nudIncrement"
        Me.nudIncrement.Size = New System.Drawing.Size(47, 20)
        Me.nudIncrement.TabIndex = 5
        Me.nudIncrement.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'rdoNextIncrement
        '
        Me.rdoNextIncrement.AutoSize = True
        Me.rdoNextIncrement.BackgroundImage = CType(resources.GetObject("rdoNextIncrement.BackgroundImage"), System.Drawing.Image)
        Me.rdoNextIncrement.Location = New System.Drawing.Point(28, 123)
        Me.rdoNextIncrement.Name = "rdoNextIncrement"
        Me.rdoNextIncrement.Size = New System.Drawing.Size(97, 17)
        Me.rdoNextIncrement.TabIndex = 2
        Me.rdoNextIncrement.Text = "Next Increment"
        Me.rdoNextIncrement.UseVisualStyleBackColor = True
        '
        'pnlNextIncrement
        '
        Me.pnlNextIncrement.BackgroundImage = CType(resources.GetObject("pnlNextIncrement.BackgroundImage"), System.Drawing.Image)
        Me.pnlNextIncrement.Controls.Add(Me.rdo10000)
        Me.pnlNextIncrement.Controls.Add(Me.rdo1000)
        Me.pnlNextIncrement.Controls.Add(Me.rdo100)
        Me.pnlNextIncrement.Location = New System.Drawing.Point(140, 121)
        Me.pnlNextIncrement.Name = "pnlNextIncrement"
        Me.pnlNextIncrement.Size = New System.Drawing.Size(177, 22)
        Me.pnlNextIncrement.TabIndex = 4
        '
        'rdo10000
        '
        Me.rdo10000.AutoSize = True
        Me.rdo10000.BackgroundImage = CType(resources.GetObject("rdo10000.BackgroundImage"), System.Drawing.Image)
        Me.rdo10000.Location = New System.Drawing.Point(107, 2)
        Me.rdo10000.Name = "rdo10000"
        Me.rdo10000.Size = New System.Drawing.Size(55, 17)
        Me.rdo10000.TabIndex = 2
        Me.rdo10000.Text = "10000"
        Me.rdo10000.UseVisualStyleBackColor = True
        '
        'rdo1000
        '
        Me.rdo1000.AutoSize = True
        Me.rdo1000.BackgroundImage = CType(resources.GetObject("rdo1000.BackgroundImage"), System.Drawing.Image)
        Me.rdo1000.Location = New System.Drawing.Point(52, 2)
        Me.rdo1000.Name = "rdo1000"
        Me.rdo1000.Size = New System.Drawing.Size(49, 17)
        Me.rdo1000.TabIndex = 1
        Me.rdo1000.Text = "1000"
        Me.rdo1000.UseVisualStyleBackColor = True
        '
        'rdo100
        '
        Me.rdo100.AutoSize = True
        Me.rdo100.BackgroundImage = CType(resources.GetObject("rdo100.BackgroundImage"), System.Drawing.Image)
        Me.rdo100.Checked = True
        Me.rdo100.Location = New System.Drawing.Point(3, 2)
        Me.rdo100.Name = "rdo100"
        Me.rdo100.Size = New System.Drawing.Size(43, 17)
        Me.rdo100.TabIndex = 0
        Me.rdo100.TabStop = True
        Me.rdo100.Text = "100"
        Me.rdo100.UseVisualStyleBackColor = True
        '
        'txtSpecificValue
        '
        Me.txtSpecificValue.Location = New System.Drawing.Point(143, 99)
        Me.txtSpecificValue.MaxLength = 5
        Me.txtSpecificValue.Name = "txtSpecificValue"
        Me.txtSpecificValue.Size = New System.Drawing.Size(47, 20)
        Me.txtSpecificValue.TabIndex = 3
        '
        'F_Wizard_PPCL_Section
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(361, 195)
        Me.Controls.Add(Me.pnlNextIncrement)
        Me.Controls.Add(Me.txtSpecificValue)
        Me.Controls.Add(Me.rdoNextIncrement)
        Me.Controls.Add(Me.nudIncrement)
        Me.Controls.Add(Me.rdoSpecificValue)
        Me.Controls.Add(Me.lblIncrement)
        Me.Controls.Add(Me.lblFirstLineNumber)
        Me.Controls.Add(Me.lblSyntax)
        Me.Controls.Add(Me.lblHint1)
        Me.Controls.Add(Me.txtSectionName)
        Me.Controls.Add(Me.lblSectionName)
        Me.Controls.Add(Me.tspTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_Wizard_PPCL_Section"
        Me.ShowInTaskbar = False
        Me.Text = "PPCL Section Wizard"
        Me.tspTop.ResumeLayout(False)
        Me.tspTop.PerformLayout()
        CType(Me.nudIncrement, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlNextIncrement.ResumeLayout(False)
        Me.pnlNextIncrement.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tspTop As System.Windows.Forms.ToolStrip
    Friend WithEvents tspOKButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspCancelButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblHint1 As System.Windows.Forms.Label
    Friend WithEvents txtSectionName As System.Windows.Forms.TextBox
    Friend WithEvents lblSectionName As System.Windows.Forms.Label
    Friend WithEvents lblSyntax As System.Windows.Forms.Label
    Friend WithEvents lblFirstLineNumber As System.Windows.Forms.Label
    Friend WithEvents lblIncrement As System.Windows.Forms.Label
    Friend WithEvents rdoSpecificValue As System.Windows.Forms.RadioButton
    Friend WithEvents nudIncrement As System.Windows.Forms.NumericUpDown
    Friend WithEvents rdoNextIncrement As System.Windows.Forms.RadioButton
    Friend WithEvents pnlNextIncrement As System.Windows.Forms.Panel
    Friend WithEvents rdo10000 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo1000 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo100 As System.Windows.Forms.RadioButton
    Friend WithEvents txtSpecificValue As System.Windows.Forms.TextBox
End Class
