<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_DeleteHistory
    Inherits System.Windows.Forms.Form
    Friend WithEvents tspTop As System.Windows.Forms.ToolStrip
    Friend WithEvents tspOKButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspCancelButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents rdoAll As System.Windows.Forms.RadioButton
    Friend WithEvents rdoSelected As System.Windows.Forms.RadioButton
    Friend WithEvents rdoSelectedPlus As System.Windows.Forms.RadioButton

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_DeleteHistory))
        Me.tspTop = New System.Windows.Forms.ToolStrip()
        Me.tspOKButton = New System.Windows.Forms.ToolStripButton()
        Me.tspCancelButton = New System.Windows.Forms.ToolStripButton()
        Me.rdoAll = New System.Windows.Forms.RadioButton()
        Me.rdoSelected = New System.Windows.Forms.RadioButton()
        Me.rdoSelectedPlus = New System.Windows.Forms.RadioButton()
        Me.tspTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'tspTop
        '
        Me.tspTop.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tspTop.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tspOKButton, Me.tspCancelButton})
        Me.tspTop.Location = New System.Drawing.Point(0, 0)
        Me.tspTop.Name = "tspTop"
        Me.tspTop.Size = New System.Drawing.Size(317, 25)
        Me.tspTop.TabIndex = 2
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
        'tspCancelButton
        '
        Me.tspCancelButton.AutoToolTip = False
        Me.tspCancelButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspCancelButton.Image = CType(resources.GetObject("tspCancelButton.Image"), System.Drawing.Image)
        Me.tspCancelButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspCancelButton.Name = "tspCancelButton"
        Me.tspCancelButton.Size = New System.Drawing.Size(23, 22)
        Me.tspCancelButton.ToolTipText = "Cancel (Esc)"
        '
        'rdoAll
        '
        Me.rdoAll.AutoSize = True
        Me.rdoAll.BackgroundImage = CType(resources.GetObject("rdoAll.BackgroundImage"), System.Drawing.Image)
        Me.rdoAll.Location = New System.Drawing.Point(25, 45)
        Me.rdoAll.Name = "rdoAll"
        Me.rdoAll.Size = New System.Drawing.Size(196, 17)
        Me.rdoAll.TabIndex = 2
        Me.rdoAll.Text = "All Repetitions for selected library file"
        Me.rdoAll.UseVisualStyleBackColor = True
        '
        'rdoSelected
        '
        Me.rdoSelected.AutoSize = True
        Me.rdoSelected.BackgroundImage = CType(resources.GetObject("rdoSelected.BackgroundImage"), System.Drawing.Image)
        Me.rdoSelected.Checked = True
        Me.rdoSelected.Location = New System.Drawing.Point(25, 68)
        Me.rdoSelected.Name = "rdoSelected"
        Me.rdoSelected.Size = New System.Drawing.Size(156, 17)
        Me.rdoSelected.TabIndex = 0
        Me.rdoSelected.TabStop = True
        Me.rdoSelected.Text = "Just the selected Repetition"
        Me.rdoSelected.UseVisualStyleBackColor = True
        '
        'rdoSelectedPlus
        '
        Me.rdoSelectedPlus.AutoSize = True
        Me.rdoSelectedPlus.BackgroundImage = CType(resources.GetObject("rdoSelectedPlus.BackgroundImage"), System.Drawing.Image)
        Me.rdoSelectedPlus.Location = New System.Drawing.Point(25, 91)
        Me.rdoSelectedPlus.Name = "rdoSelectedPlus"
        Me.rdoSelectedPlus.Size = New System.Drawing.Size(272, 17)
        Me.rdoSelectedPlus.TabIndex = 1
        Me.rdoSelectedPlus.Text = "The selected Repetition plus all previous Repetitions"
        Me.rdoSelectedPlus.UseVisualStyleBackColor = True
        '
        'F_DeleteHistory
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(317, 132)
        Me.Controls.Add(Me.rdoSelectedPlus)
        Me.Controls.Add(Me.rdoSelected)
        Me.Controls.Add(Me.rdoAll)
        Me.Controls.Add(Me.tspTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_DeleteHistory"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Delete History"
        Me.tspTop.ResumeLayout(False)
        Me.tspTop.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
