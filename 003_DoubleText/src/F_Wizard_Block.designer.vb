<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Wizard_Block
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Wizard_Block))
        Me.tspTop = New System.Windows.Forms.ToolStrip
        Me.tspOKButton = New System.Windows.Forms.ToolStripButton
        Me.tspCancelButton = New System.Windows.Forms.ToolStripButton
        Me.lblOptional = New System.Windows.Forms.Label
        Me.lblHint1 = New System.Windows.Forms.Label
        Me.lblHint3 = New System.Windows.Forms.Label
        Me.lblSyntax = New System.Windows.Forms.Label
        Me.rdoAllLibraryFiles = New System.Windows.Forms.RadioButton
        Me.rdoEditText = New System.Windows.Forms.RadioButton
        Me.lvwExistingMarkers = New System.Windows.Forms.ListView
        Me.chdrType = New System.Windows.Forms.ColumnHeader
        Me.chdrDisplayedName = New System.Windows.Forms.ColumnHeader
        Me.chdrGroup = New System.Windows.Forms.ColumnHeader
        Me.lblExistingMarkers = New System.Windows.Forms.Label
        Me.txtGroup = New System.Windows.Forms.TextBox
        Me.lblGroup = New System.Windows.Forms.Label
        Me.txtDisplayedName = New System.Windows.Forms.TextBox
        Me.lblDisplayedName = New System.Windows.Forms.Label
        Me.lblMarker = New System.Windows.Forms.Label
        Me.tspTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'tspTop
        '
        Me.tspTop.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tspTop.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tspOKButton, Me.tspCancelButton})
        Me.tspTop.Location = New System.Drawing.Point(0, 0)
        Me.tspTop.Name = "tspTop"
        Me.tspTop.Size = New System.Drawing.Size(492, 25)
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
        'lblOptional
        '
        Me.lblOptional.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblOptional.AutoSize = True
        Me.lblOptional.Image = CType(resources.GetObject("lblOptional.Image"), System.Drawing.Image)
        Me.lblOptional.Location = New System.Drawing.Point(433, 105)
        Me.lblOptional.Name = "lblOptional"
        Me.lblOptional.Size = New System.Drawing.Size(50, 13)
        Me.lblOptional.TabIndex = 35
        Me.lblOptional.Text = "(optional)"
        '
        'lblHint1
        '
        Me.lblHint1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHint1.AutoSize = True
        Me.lblHint1.Image = CType(resources.GetObject("lblHint1.Image"), System.Drawing.Image)
        Me.lblHint1.Location = New System.Drawing.Point(432, 66)
        Me.lblHint1.Name = "lblHint1"
        Me.lblHint1.Size = New System.Drawing.Size(51, 13)
        Me.lblHint1.TabIndex = 34
        Me.lblHint1.Text = "(required)"
        '
        'lblHint3
        '
        Me.lblHint3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHint3.AutoSize = True
        Me.lblHint3.Image = CType(resources.GetObject("lblHint3.Image"), System.Drawing.Image)
        Me.lblHint3.Location = New System.Drawing.Point(372, 153)
        Me.lblHint3.Name = "lblHint3"
        Me.lblHint3.Size = New System.Drawing.Size(111, 13)
        Me.lblHint3.TabIndex = 33
        Me.lblHint3.Text = "(double click to reuse)"
        '
        'lblSyntax
        '
        Me.lblSyntax.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblSyntax.AutoSize = True
        Me.lblSyntax.Image = CType(resources.GetObject("lblSyntax.Image"), System.Drawing.Image)
        Me.lblSyntax.Location = New System.Drawing.Point(12, 315)
        Me.lblSyntax.Name = "lblSyntax"
        Me.lblSyntax.Size = New System.Drawing.Size(415, 13)
        Me.lblSyntax.TabIndex = 32
        Me.lblSyntax.Text = "Syntax: Only marker on a line. Left justified. Duplicate Display Names are not pe" & _
            "rmitted."
        '
        'rdoAllLibraryFiles
        '
        Me.rdoAllLibraryFiles.AutoSize = True
        Me.rdoAllLibraryFiles.BackgroundImage = CType(resources.GetObject("rdoAllLibraryFiles.BackgroundImage"), System.Drawing.Image)
        Me.rdoAllLibraryFiles.Location = New System.Drawing.Point(175, 151)
        Me.rdoAllLibraryFiles.Name = "rdoAllLibraryFiles"
        Me.rdoAllLibraryFiles.Size = New System.Drawing.Size(108, 17)
        Me.rdoAllLibraryFiles.TabIndex = 26
        Me.rdoAllLibraryFiles.Text = "plus all library files"
        Me.rdoAllLibraryFiles.UseVisualStyleBackColor = True
        '
        'rdoEditText
        '
        Me.rdoEditText.AutoSize = True
        Me.rdoEditText.BackgroundImage = CType(resources.GetObject("rdoEditText.BackgroundImage"), System.Drawing.Image)
        Me.rdoEditText.Checked = True
        Me.rdoEditText.Location = New System.Drawing.Point(107, 151)
        Me.rdoEditText.Name = "rdoEditText"
        Me.rdoEditText.Size = New System.Drawing.Size(62, 17)
        Me.rdoEditText.TabIndex = 25
        Me.rdoEditText.TabStop = True
        Me.rdoEditText.Text = "edit text"
        Me.rdoEditText.UseVisualStyleBackColor = True
        '
        'lvwExistingMarkers
        '
        Me.lvwExistingMarkers.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwExistingMarkers.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chdrType, Me.chdrDisplayedName, Me.chdrGroup})
        Me.lvwExistingMarkers.FullRowSelect = True
        Me.lvwExistingMarkers.Location = New System.Drawing.Point(15, 169)
        Me.lvwExistingMarkers.MultiSelect = False
        Me.lvwExistingMarkers.Name = "lvwExistingMarkers"
        Me.lvwExistingMarkers.Size = New System.Drawing.Size(465, 143)
        Me.lvwExistingMarkers.TabIndex = 27
        Me.lvwExistingMarkers.UseCompatibleStateImageBehavior = False
        Me.lvwExistingMarkers.View = System.Windows.Forms.View.Details
        '
        'chdrType
        '
        Me.chdrType.Text = "Type"
        Me.chdrType.Width = 106
        '
        'chdrDisplayedName
        '
        Me.chdrDisplayedName.Text = "Displayed Name"
        Me.chdrDisplayedName.Width = 140
        '
        'chdrGroup
        '
        Me.chdrGroup.Text = "Group"
        Me.chdrGroup.Width = 195
        '
        'lblExistingMarkers
        '
        Me.lblExistingMarkers.AutoSize = True
        Me.lblExistingMarkers.Image = CType(resources.GetObject("lblExistingMarkers.Image"), System.Drawing.Image)
        Me.lblExistingMarkers.Location = New System.Drawing.Point(12, 153)
        Me.lblExistingMarkers.Name = "lblExistingMarkers"
        Me.lblExistingMarkers.Size = New System.Drawing.Size(89, 13)
        Me.lblExistingMarkers.TabIndex = 31
        Me.lblExistingMarkers.Text = "Existing Blocks in"
        '
        'txtGroup
        '
        Me.txtGroup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtGroup.Location = New System.Drawing.Point(15, 121)
        Me.txtGroup.Name = "txtGroup"
        Me.txtGroup.Size = New System.Drawing.Size(465, 20)
        Me.txtGroup.TabIndex = 24
        '
        'lblGroup
        '
        Me.lblGroup.AutoSize = True
        Me.lblGroup.Image = CType(resources.GetObject("lblGroup.Image"), System.Drawing.Image)
        Me.lblGroup.Location = New System.Drawing.Point(12, 105)
        Me.lblGroup.Name = "lblGroup"
        Me.lblGroup.Size = New System.Drawing.Size(36, 13)
        Me.lblGroup.TabIndex = 30
        Me.lblGroup.Text = "Group"
        '
        'txtDisplayedName
        '
        Me.txtDisplayedName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDisplayedName.Location = New System.Drawing.Point(15, 82)
        Me.txtDisplayedName.Name = "txtDisplayedName"
        Me.txtDisplayedName.Size = New System.Drawing.Size(465, 20)
        Me.txtDisplayedName.TabIndex = 23
        '
        'lblDisplayedName
        '
        Me.lblDisplayedName.AutoSize = True
        Me.lblDisplayedName.Image = CType(resources.GetObject("lblDisplayedName.Image"), System.Drawing.Image)
        Me.lblDisplayedName.Location = New System.Drawing.Point(12, 66)
        Me.lblDisplayedName.Name = "lblDisplayedName"
        Me.lblDisplayedName.Size = New System.Drawing.Size(84, 13)
        Me.lblDisplayedName.TabIndex = 29
        Me.lblDisplayedName.Text = "Displayed Name"
        '
        'lblMarker
        '
        Me.lblMarker.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMarker.Image = CType(resources.GetObject("lblMarker.Image"), System.Drawing.Image)
        Me.lblMarker.Location = New System.Drawing.Point(15, 43)
        Me.lblMarker.Name = "lblMarker"
        Me.lblMarker.Size = New System.Drawing.Size(465, 13)
        Me.lblMarker.TabIndex = 28
        Me.lblMarker.Text = "Single Block"
        Me.lblMarker.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'F_Wizard_Block
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(492, 337)
        Me.Controls.Add(Me.lblOptional)
        Me.Controls.Add(Me.lblHint1)
        Me.Controls.Add(Me.lblHint3)
        Me.Controls.Add(Me.lblSyntax)
        Me.Controls.Add(Me.rdoAllLibraryFiles)
        Me.Controls.Add(Me.rdoEditText)
        Me.Controls.Add(Me.lvwExistingMarkers)
        Me.Controls.Add(Me.lblExistingMarkers)
        Me.Controls.Add(Me.txtGroup)
        Me.Controls.Add(Me.lblGroup)
        Me.Controls.Add(Me.txtDisplayedName)
        Me.Controls.Add(Me.lblDisplayedName)
        Me.Controls.Add(Me.lblMarker)
        Me.Controls.Add(Me.tspTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(500, 371)
        Me.Name = "F_Wizard_Block"
        Me.ShowInTaskbar = False
        Me.Text = "Block Wizard"
        Me.tspTop.ResumeLayout(False)
        Me.tspTop.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tspTop As System.Windows.Forms.ToolStrip
    Friend WithEvents tspOKButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspCancelButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblOptional As System.Windows.Forms.Label
    Friend WithEvents lblHint1 As System.Windows.Forms.Label
    Friend WithEvents lblHint3 As System.Windows.Forms.Label
    Friend WithEvents lblSyntax As System.Windows.Forms.Label
    Friend WithEvents rdoAllLibraryFiles As System.Windows.Forms.RadioButton
    Friend WithEvents rdoEditText As System.Windows.Forms.RadioButton
    Friend WithEvents lvwExistingMarkers As System.Windows.Forms.ListView
    Friend WithEvents chdrType As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrDisplayedName As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrGroup As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblExistingMarkers As System.Windows.Forms.Label
    Friend WithEvents txtGroup As System.Windows.Forms.TextBox
    Friend WithEvents lblGroup As System.Windows.Forms.Label
    Friend WithEvents txtDisplayedName As System.Windows.Forms.TextBox
    Friend WithEvents lblDisplayedName As System.Windows.Forms.Label
    Friend WithEvents lblMarker As System.Windows.Forms.Label
End Class
