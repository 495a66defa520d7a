<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_MaxLineLength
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_MaxLineLength))
        Me.tspTop = New System.Windows.Forms.ToolStrip
        Me.tspOKButton = New System.Windows.Forms.ToolStripButton
        Me.tspCancelButton = New System.Windows.Forms.ToolStripButton
        Me.rtbText = New System.Windows.Forms.RichTextBox
        Me.lblMax = New System.Windows.Forms.Label
        Me.lblMaxAllowed = New System.Windows.Forms.Label
        Me.lblLineLength = New System.Windows.Forms.Label
        Me.lblLength = New System.Windows.Forms.Label
        Me.lblRuler = New System.Windows.Forms.Label
        Me.tspTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'tspTop
        '
        Me.tspTop.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tspTop.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tspOKButton, Me.tspCancelButton})
        Me.tspTop.Location = New System.Drawing.Point(0, 0)
        Me.tspTop.Name = "tspTop"
        Me.tspTop.Size = New System.Drawing.Size(383, 25)
        Me.tspTop.TabIndex = 1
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
        Me.tspCancelButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspCancelButton.Name = "tspCancelButton"
        Me.tspCancelButton.Size = New System.Drawing.Size(23, 22)
        Me.tspCancelButton.ToolTipText = "Cancel (Esc)"
        '
        'rtbText
        '
        Me.rtbText.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.rtbText.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtbText.Location = New System.Drawing.Point(12, 52)
        Me.rtbText.Name = "rtbText"
        Me.rtbText.Size = New System.Drawing.Size(359, 96)
        Me.rtbText.TabIndex = 0
        Me.rtbText.Text = ""
        Me.rtbText.WordWrap = False
        '
        'lblMax
        '
        Me.lblMax.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblMax.AutoSize = True
        Me.lblMax.Image = CType(resources.GetObject("lblMax.Image"), System.Drawing.Image)
        Me.lblMax.Location = New System.Drawing.Point(9, 156)
        Me.lblMax.Name = "lblMax"
        Me.lblMax.Size = New System.Drawing.Size(125, 13)
        Me.lblMax.TabIndex = 4
        Me.lblMax.Text = "Maximum allowed length:"
        '
        'lblMaxAllowed
        '
        Me.lblMaxAllowed.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblMaxAllowed.AutoSize = True
        Me.lblMaxAllowed.Image = CType(resources.GetObject("lblMaxAllowed.Image"), System.Drawing.Image)
        Me.lblMaxAllowed.Location = New System.Drawing.Point(133, 156)
        Me.lblMaxAllowed.Name = "lblMaxAllowed"
        Me.lblMaxAllowed.Size = New System.Drawing.Size(25, 13)
        Me.lblMaxAllowed.TabIndex = 5
        Me.lblMaxAllowed.Text = "000"
        '
        'lblLineLength
        '
        Me.lblLineLength.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblLineLength.AutoSize = True
        Me.lblLineLength.Image = CType(resources.GetObject("lblLineLength.Image"), System.Drawing.Image)
        Me.lblLineLength.Location = New System.Drawing.Point(286, 156)
        Me.lblLineLength.Name = "lblLineLength"
        Me.lblLineLength.Size = New System.Drawing.Size(25, 13)
        Me.lblLineLength.TabIndex = 7
        Me.lblLineLength.Text = "000"
        '
        'lblLength
        '
        Me.lblLength.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblLength.AutoSize = True
        Me.lblLength.Image = CType(resources.GetObject("lblLength.Image"), System.Drawing.Image)
        Me.lblLength.Location = New System.Drawing.Point(188, 156)
        Me.lblLength.Name = "lblLength"
        Me.lblLength.Size = New System.Drawing.Size(99, 13)
        Me.lblLength.TabIndex = 6
        Me.lblLength.Text = "Longest line length:"
        '
        'lblRuler
        '
        Me.lblRuler.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRuler.AutoSize = True
        Me.lblRuler.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblRuler.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRuler.Location = New System.Drawing.Point(12, 37)
        Me.lblRuler.Name = "lblRuler"
        Me.lblRuler.Size = New System.Drawing.Size(77, 14)
        Me.lblRuler.TabIndex = 8
        Me.lblRuler.Text = "....|....1"
        '
        'F_MaxLineLength
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(383, 178)
        Me.Controls.Add(Me.lblRuler)
        Me.Controls.Add(Me.lblLineLength)
        Me.Controls.Add(Me.lblLength)
        Me.Controls.Add(Me.lblMaxAllowed)
        Me.Controls.Add(Me.lblMax)
        Me.Controls.Add(Me.rtbText)
        Me.Controls.Add(Me.tspTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(391, 212)
        Me.Name = "F_MaxLineLength"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Maximum Line Length"
        Me.tspTop.ResumeLayout(False)
        Me.tspTop.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tspTop As System.Windows.Forms.ToolStrip
    Friend WithEvents tspOKButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspCancelButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents rtbText As System.Windows.Forms.RichTextBox
    Friend WithEvents lblMax As System.Windows.Forms.Label
    Friend WithEvents lblMaxAllowed As System.Windows.Forms.Label
    Friend WithEvents lblLineLength As System.Windows.Forms.Label
    Friend WithEvents lblLength As System.Windows.Forms.Label
    Friend WithEvents lblRuler As System.Windows.Forms.Label
End Class
