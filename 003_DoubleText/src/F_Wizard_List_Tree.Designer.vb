<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Wizard_List_Tree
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Wizard_List_Tree))
        Me.tspTop = New System.Windows.Forms.ToolStrip()
        Me.tspOKButton = New System.Windows.Forms.ToolStripButton()
        Me.tspCancelButton = New System.Windows.Forms.ToolStripButton()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.txtFilename = New System.Windows.Forms.TextBox()
        Me.lblFilename = New System.Windows.Forms.Label()
        Me.lblSyntax = New System.Windows.Forms.Label()
        Me.lblOptional = New System.Windows.Forms.Label()
        Me.txtLibrary = New System.Windows.Forms.TextBox()
        Me.lblLibrary = New System.Windows.Forms.Label()
        Me.lblHint1 = New System.Windows.Forms.Label()
        Me.txtDisplayedName = New System.Windows.Forms.TextBox()
        Me.lblDisplayedName = New System.Windows.Forms.Label()
        Me.tspTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'tspTop
        '
        Me.tspTop.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tspTop.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tspOKButton, Me.tspCancelButton})
        Me.tspTop.Location = New System.Drawing.Point(0, 0)
        Me.tspTop.Name = "tspTop"
        Me.tspTop.Size = New System.Drawing.Size(487, 25)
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
        'btnBrowse
        '
        Me.btnBrowse.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBrowse.Image = CType(resources.GetObject("btnBrowse.Image"), System.Drawing.Image)
        Me.btnBrowse.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBrowse.Location = New System.Drawing.Point(402, 94)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(75, 24)
        Me.btnBrowse.TabIndex = 1
        Me.btnBrowse.Text = "Browse"
        Me.btnBrowse.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'txtFilename
        '
        Me.txtFilename.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFilename.Location = New System.Drawing.Point(15, 136)
        Me.txtFilename.Name = "txtFilename"
        Me.txtFilename.ReadOnly = True
        Me.txtFilename.Size = New System.Drawing.Size(381, 20)
        Me.txtFilename.TabIndex = 63
        Me.txtFilename.TabStop = False
        '
        'lblFilename
        '
        Me.lblFilename.AutoSize = True
        Me.lblFilename.Image = CType(resources.GetObject("lblFilename.Image"), System.Drawing.Image)
        Me.lblFilename.Location = New System.Drawing.Point(12, 120)
        Me.lblFilename.Name = "lblFilename"
        Me.lblFilename.Size = New System.Drawing.Size(49, 13)
        Me.lblFilename.TabIndex = 64
        Me.lblFilename.Text = "Filename"
        '
        'lblSyntax
        '
        Me.lblSyntax.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblSyntax.AutoSize = True
        Me.lblSyntax.Image = CType(resources.GetObject("lblSyntax.Image"), System.Drawing.Image)
        Me.lblSyntax.Location = New System.Drawing.Point(12, 168)
        Me.lblSyntax.Name = "lblSyntax"
        Me.lblSyntax.Size = New System.Drawing.Size(196, 13)
        Me.lblSyntax.TabIndex = 62
        Me.lblSyntax.Text = "Syntax: May appear anywhere on a line."
        '
        'lblOptional
        '
        Me.lblOptional.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblOptional.AutoSize = True
        Me.lblOptional.Image = CType(resources.GetObject("lblOptional.Image"), System.Drawing.Image)
        Me.lblOptional.Location = New System.Drawing.Point(348, 81)
        Me.lblOptional.Name = "lblOptional"
        Me.lblOptional.Size = New System.Drawing.Size(50, 13)
        Me.lblOptional.TabIndex = 61
        Me.lblOptional.Text = "(optional)"
        '
        'txtLibrary
        '
        Me.txtLibrary.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLibrary.Location = New System.Drawing.Point(15, 97)
        Me.txtLibrary.Name = "txtLibrary"
        Me.txtLibrary.ReadOnly = True
        Me.txtLibrary.Size = New System.Drawing.Size(381, 20)
        Me.txtLibrary.TabIndex = 57
        Me.txtLibrary.TabStop = False
        '
        'lblLibrary
        '
        Me.lblLibrary.AutoSize = True
        Me.lblLibrary.Image = CType(resources.GetObject("lblLibrary.Image"), System.Drawing.Image)
        Me.lblLibrary.Location = New System.Drawing.Point(12, 81)
        Me.lblLibrary.Name = "lblLibrary"
        Me.lblLibrary.Size = New System.Drawing.Size(38, 13)
        Me.lblLibrary.TabIndex = 60
        Me.lblLibrary.Text = "Library"
        '
        'lblHint1
        '
        Me.lblHint1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHint1.AutoSize = True
        Me.lblHint1.Image = CType(resources.GetObject("lblHint1.Image"), System.Drawing.Image)
        Me.lblHint1.Location = New System.Drawing.Point(429, 40)
        Me.lblHint1.Name = "lblHint1"
        Me.lblHint1.Size = New System.Drawing.Size(50, 13)
        Me.lblHint1.TabIndex = 59
        Me.lblHint1.Text = "(optional)"
        '
        'txtDisplayedName
        '
        Me.txtDisplayedName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDisplayedName.Location = New System.Drawing.Point(15, 56)
        Me.txtDisplayedName.Name = "txtDisplayedName"
        Me.txtDisplayedName.Size = New System.Drawing.Size(462, 20)
        Me.txtDisplayedName.TabIndex = 0
        '
        'lblDisplayedName
        '
        Me.lblDisplayedName.AutoSize = True
        Me.lblDisplayedName.Image = CType(resources.GetObject("lblDisplayedName.Image"), System.Drawing.Image)
        Me.lblDisplayedName.Location = New System.Drawing.Point(12, 40)
        Me.lblDisplayedName.Name = "lblDisplayedName"
        Me.lblDisplayedName.Size = New System.Drawing.Size(84, 13)
        Me.lblDisplayedName.TabIndex = 58
        Me.lblDisplayedName.Text = "Displayed Name"
        '
        'F_Wizard_List_Tree
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(487, 190)
        Me.Controls.Add(Me.btnBrowse)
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
        Me.Name = "F_Wizard_List_Tree"
        Me.ShowInTaskbar = False
        Me.Text = "Tree List Wizard"
        Me.tspTop.ResumeLayout(False)
        Me.tspTop.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tspTop As System.Windows.Forms.ToolStrip
    Friend WithEvents tspOKButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspCancelButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents txtFilename As System.Windows.Forms.TextBox
    Friend WithEvents lblFilename As System.Windows.Forms.Label
    Friend WithEvents lblSyntax As System.Windows.Forms.Label
    Friend WithEvents lblOptional As System.Windows.Forms.Label
    Friend WithEvents txtLibrary As System.Windows.Forms.TextBox
    Friend WithEvents lblLibrary As System.Windows.Forms.Label
    Friend WithEvents lblHint1 As System.Windows.Forms.Label
    Friend WithEvents txtDisplayedName As System.Windows.Forms.TextBox
    Friend WithEvents lblDisplayedName As System.Windows.Forms.Label
End Class
