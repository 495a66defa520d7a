<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Wizard_List_Public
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Wizard_List_Public))
        Me.tspTop = New System.Windows.Forms.ToolStrip()
        Me.tspOKButton = New System.Windows.Forms.ToolStripButton()
        Me.tspCancelButton = New System.Windows.Forms.ToolStripButton()
        Me.lblOptional = New System.Windows.Forms.Label()
        Me.txtLibrary = New System.Windows.Forms.TextBox()
        Me.lblLibrary = New System.Windows.Forms.Label()
        Me.lblHint1 = New System.Windows.Forms.Label()
        Me.txtDisplayedName = New System.Windows.Forms.TextBox()
        Me.lblDisplayedName = New System.Windows.Forms.Label()
        Me.lblSyntax = New System.Windows.Forms.Label()
        Me.txtFilename = New System.Windows.Forms.TextBox()
        Me.lblFilename = New System.Windows.Forms.Label()
        Me.txtTitle = New System.Windows.Forms.TextBox()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.tspTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'tspTop
        '
        Me.tspTop.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tspTop.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tspOKButton, Me.tspCancelButton})
        Me.tspTop.Location = New System.Drawing.Point(0, 0)
        Me.tspTop.Name = "tspTop"
        Me.tspTop.Size = New System.Drawing.Size(489, 25)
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
        'lblOptional
        '
        Me.lblOptional.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblOptional.AutoSize = True
        Me.lblOptional.Image = CType(resources.GetObject("lblOptional.Image"), System.Drawing.Image)
        Me.lblOptional.Location = New System.Drawing.Point(348, 83)
        Me.lblOptional.Name = "lblOptional"
        Me.lblOptional.Size = New System.Drawing.Size(50, 13)
        Me.lblOptional.TabIndex = 47
        Me.lblOptional.Text = "(optional)"
        '
        'txtLibrary
        '
        Me.txtLibrary.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLibrary.Location = New System.Drawing.Point(15, 99)
        Me.txtLibrary.Name = "txtLibrary"
        Me.txtLibrary.ReadOnly = True
        Me.txtLibrary.Size = New System.Drawing.Size(381, 20)
        Me.txtLibrary.TabIndex = 43
        Me.txtLibrary.TabStop = False
        '
        'lblLibrary
        '
        Me.lblLibrary.AutoSize = True
        Me.lblLibrary.Image = CType(resources.GetObject("lblLibrary.Image"), System.Drawing.Image)
        Me.lblLibrary.Location = New System.Drawing.Point(12, 83)
        Me.lblLibrary.Name = "lblLibrary"
        Me.lblLibrary.Size = New System.Drawing.Size(38, 13)
        Me.lblLibrary.TabIndex = 46
        Me.lblLibrary.Text = "Library"
        '
        'lblHint1
        '
        Me.lblHint1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHint1.AutoSize = True
        Me.lblHint1.Image = CType(resources.GetObject("lblHint1.Image"), System.Drawing.Image)
        Me.lblHint1.Location = New System.Drawing.Point(429, 42)
        Me.lblHint1.Name = "lblHint1"
        Me.lblHint1.Size = New System.Drawing.Size(50, 13)
        Me.lblHint1.TabIndex = 45
        Me.lblHint1.Text = "(optional)"
        '
        'txtDisplayedName
        '
        Me.txtDisplayedName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDisplayedName.Location = New System.Drawing.Point(15, 58)
        Me.txtDisplayedName.Name = "txtDisplayedName"
        Me.txtDisplayedName.Size = New System.Drawing.Size(462, 20)
        Me.txtDisplayedName.TabIndex = 0
        '
        'lblDisplayedName
        '
        Me.lblDisplayedName.AutoSize = True
        Me.lblDisplayedName.Image = CType(resources.GetObject("lblDisplayedName.Image"), System.Drawing.Image)
        Me.lblDisplayedName.Location = New System.Drawing.Point(12, 42)
        Me.lblDisplayedName.Name = "lblDisplayedName"
        Me.lblDisplayedName.Size = New System.Drawing.Size(84, 13)
        Me.lblDisplayedName.TabIndex = 44
        Me.lblDisplayedName.Text = "Displayed Name"
        '
        'lblSyntax
        '
        Me.lblSyntax.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblSyntax.AutoSize = True
        Me.lblSyntax.Image = CType(resources.GetObject("lblSyntax.Image"), System.Drawing.Image)
        Me.lblSyntax.Location = New System.Drawing.Point(12, 206)
        Me.lblSyntax.Name = "lblSyntax"
        Me.lblSyntax.Size = New System.Drawing.Size(196, 13)
        Me.lblSyntax.TabIndex = 49
        Me.lblSyntax.Text = "Syntax: May appear anywhere on a line."
        '
        'txtFilename
        '
        Me.txtFilename.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFilename.Location = New System.Drawing.Point(15, 138)
        Me.txtFilename.Name = "txtFilename"
        Me.txtFilename.ReadOnly = True
        Me.txtFilename.Size = New System.Drawing.Size(381, 20)
        Me.txtFilename.TabIndex = 50
        Me.txtFilename.TabStop = False
        '
        'lblFilename
        '
        Me.lblFilename.AutoSize = True
        Me.lblFilename.Image = CType(resources.GetObject("lblFilename.Image"), System.Drawing.Image)
        Me.lblFilename.Location = New System.Drawing.Point(12, 122)
        Me.lblFilename.Name = "lblFilename"
        Me.lblFilename.Size = New System.Drawing.Size(49, 13)
        Me.lblFilename.TabIndex = 51
        Me.lblFilename.Text = "Filename"
        '
        'txtTitle
        '
        Me.txtTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTitle.Location = New System.Drawing.Point(15, 177)
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.ReadOnly = True
        Me.txtTitle.Size = New System.Drawing.Size(381, 20)
        Me.txtTitle.TabIndex = 53
        Me.txtTitle.TabStop = False
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Image = CType(resources.GetObject("lblTitle.Image"), System.Drawing.Image)
        Me.lblTitle.Location = New System.Drawing.Point(12, 161)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(27, 13)
        Me.lblTitle.TabIndex = 54
        Me.lblTitle.Text = "Title"
        '
        'btnBrowse
        '
        Me.btnBrowse.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBrowse.Image = CType(resources.GetObject("btnBrowse.Image"), System.Drawing.Image)
        Me.btnBrowse.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBrowse.Location = New System.Drawing.Point(402, 96)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(75, 24)
        Me.btnBrowse.TabIndex = 1
        Me.btnBrowse.Text = "Browse"
        Me.btnBrowse.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'F_Wizard_List_Public
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(489, 228)
        Me.Controls.Add(Me.btnBrowse)
        Me.Controls.Add(Me.txtTitle)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.txtFilename)
        Me.Controls.Add(Me.lblFilename)
        Me.Controls.Add(Me.lblSyntax)
        Me.Controls.Add(Me.lblOptional)
        Me.Controls.Add(Me.txtLibrary)
        Me.Controls.Add(Me.lblLibrary)
        Me.Controls.Add(Me.lblHint1)
        Me.Controls.Add(Me.txtDisplayedName)
        Me.Controls.Add(Me.lblDisplayedName)
        Me.Controls.Add(Me.tspTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_Wizard_List_Public"
        Me.ShowInTaskbar = False
        Me.Text = "Public List Wizard"
        Me.tspTop.ResumeLayout(False)
        Me.tspTop.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tspTop As System.Windows.Forms.ToolStrip
    Friend WithEvents tspOKButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspCancelButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblOptional As System.Windows.Forms.Label
    Friend WithEvents txtLibrary As System.Windows.Forms.TextBox
    Friend WithEvents lblLibrary As System.Windows.Forms.Label
    Friend WithEvents lblHint1 As System.Windows.Forms.Label
    Friend WithEvents txtDisplayedName As System.Windows.Forms.TextBox
    Friend WithEvents lblDisplayedName As System.Windows.Forms.Label
    Friend WithEvents lblSyntax As System.Windows.Forms.Label
    Friend WithEvents txtFilename As System.Windows.Forms.TextBox
    Friend WithEvents lblFilename As System.Windows.Forms.Label
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
End Class
