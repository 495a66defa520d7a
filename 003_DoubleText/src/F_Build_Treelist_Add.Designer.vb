<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Build_Treelist_Add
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Build_Treelist_Add))
        Me.tspTop = New System.Windows.Forms.ToolStrip
        Me.tspOKButton = New System.Windows.Forms.ToolStripButton
        Me.tspCancelButton = New System.Windows.Forms.ToolStripButton
        Me.txtChildNodes = New System.Windows.Forms.TextBox
        Me.lblParentNodeCaption = New System.Windows.Forms.Label
        Me.lblParentNode = New System.Windows.Forms.Label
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
        Me.tspTop.TabIndex = 16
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
        'txtChildNodes
        '
        Me.txtChildNodes.AcceptsReturn = True
        Me.txtChildNodes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtChildNodes.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtChildNodes.HideSelection = False
        Me.txtChildNodes.Location = New System.Drawing.Point(13, 55)
        Me.txtChildNodes.Multiline = True
        Me.txtChildNodes.Name = "txtChildNodes"
        Me.txtChildNodes.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtChildNodes.Size = New System.Drawing.Size(429, 238)
        Me.txtChildNodes.TabIndex = 0
        Me.txtChildNodes.WordWrap = False
        '
        'lblParentNodeCaption
        '
        Me.lblParentNodeCaption.AutoSize = True
        Me.lblParentNodeCaption.Image = CType(resources.GetObject("lblParentNodeCaption.Image"), System.Drawing.Image)
        Me.lblParentNodeCaption.Location = New System.Drawing.Point(12, 39)
        Me.lblParentNodeCaption.Name = "lblParentNodeCaption"
        Me.lblParentNodeCaption.Size = New System.Drawing.Size(70, 13)
        Me.lblParentNodeCaption.TabIndex = 18
        Me.lblParentNodeCaption.Text = "Parent Node:"
        '
        'lblParentNode
        '
        Me.lblParentNode.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblParentNode.Image = CType(resources.GetObject("lblParentNode.Image"), System.Drawing.Image)
        Me.lblParentNode.Location = New System.Drawing.Point(88, 39)
        Me.lblParentNode.Name = "lblParentNode"
        Me.lblParentNode.Size = New System.Drawing.Size(354, 13)
        Me.lblParentNode.TabIndex = 19
        '
        'lblSyntax
        '
        Me.lblSyntax.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblSyntax.AutoSize = True
        Me.lblSyntax.Image = CType(resources.GetObject("lblSyntax.Image"), System.Drawing.Image)
        Me.lblSyntax.Location = New System.Drawing.Point(12, 298)
        Me.lblSyntax.Name = "lblSyntax"
        Me.lblSyntax.Size = New System.Drawing.Size(116, 13)
        Me.lblSyntax.TabIndex = 53
        Me.lblSyntax.Text = "One line per child node"
        '
        'F_Report_Build_Treelist_Add
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(456, 320)
        Me.Controls.Add(Me.lblSyntax)
        Me.Controls.Add(Me.lblParentNode)
        Me.Controls.Add(Me.lblParentNodeCaption)
        Me.Controls.Add(Me.txtChildNodes)
        Me.Controls.Add(Me.tspTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_Report_Build_Treelist_Add"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Add Child Nodes"
        Me.tspTop.ResumeLayout(False)
        Me.tspTop.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tspTop As System.Windows.Forms.ToolStrip
    Friend WithEvents tspOKButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspCancelButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtChildNodes As System.Windows.Forms.TextBox
    Friend WithEvents lblParentNodeCaption As System.Windows.Forms.Label
    Friend WithEvents lblParentNode As System.Windows.Forms.Label
    Friend WithEvents lblSyntax As System.Windows.Forms.Label
End Class
