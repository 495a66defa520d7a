<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class F_Wizard_List_Local
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Wizard_List_Local))
        Me.tspTop = New System.Windows.Forms.ToolStrip()
        Me.tspOKButton = New System.Windows.Forms.ToolStripButton()
        Me.tspCancelButton = New System.Windows.Forms.ToolStripButton()
        Me.lblOptional = New System.Windows.Forms.Label()
        Me.lblLocalList = New System.Windows.Forms.Label()
        Me.lblHint1 = New System.Windows.Forms.Label()
        Me.txtDisplayedName = New System.Windows.Forms.TextBox()
        Me.lblDisplayedName = New System.Windows.Forms.Label()
        Me.lblSyntax = New System.Windows.Forms.Label()
        Me.lstLocalLists = New System.Windows.Forms.ListBox()
        Me.tspTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'tspTop
        '
        Me.tspTop.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tspTop.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tspOKButton, Me.tspCancelButton})
        Me.tspTop.Location = New System.Drawing.Point(0, 0)
        Me.tspTop.Name = "tspTop"
        Me.tspTop.Size = New System.Drawing.Size(324, 25)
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
        Me.lblOptional.Location = New System.Drawing.Point(264, 83)
        Me.lblOptional.Name = "lblOptional"
        Me.lblOptional.Size = New System.Drawing.Size(51, 13)
        Me.lblOptional.TabIndex = 47
        Me.lblOptional.Text = "(required)"
        '
        'lblLocalList
        '
        Me.lblLocalList.AutoSize = True
        Me.lblLocalList.Image = CType(resources.GetObject("lblLocalList.Image"), System.Drawing.Image)
        Me.lblLocalList.Location = New System.Drawing.Point(12, 83)
        Me.lblLocalList.Name = "lblLocalList"
        Me.lblLocalList.Size = New System.Drawing.Size(52, 13)
        Me.lblLocalList.TabIndex = 46
        Me.lblLocalList.Text = "Local List"
        '
        'lblHint1
        '
        Me.lblHint1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHint1.AutoSize = True
        Me.lblHint1.Image = CType(resources.GetObject("lblHint1.Image"), System.Drawing.Image)
        Me.lblHint1.Location = New System.Drawing.Point(264, 42)
        Me.lblHint1.Name = "lblHint1"
        Me.lblHint1.Size = New System.Drawing.Size(51, 13)
        Me.lblHint1.TabIndex = 45
        Me.lblHint1.Text = "(required)"
        '
        'txtDisplayedName
        '
        Me.txtDisplayedName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDisplayedName.Location = New System.Drawing.Point(15, 58)
        Me.txtDisplayedName.Name = "txtDisplayedName"
        Me.txtDisplayedName.Size = New System.Drawing.Size(297, 20)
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
        Me.lblSyntax.Location = New System.Drawing.Point(12, 292)
        Me.lblSyntax.Name = "lblSyntax"
        Me.lblSyntax.Size = New System.Drawing.Size(196, 13)
        Me.lblSyntax.TabIndex = 48
        Me.lblSyntax.Text = "Syntax: May appear anywhere on a line."
        '
        'lstLocalLists
        '
        Me.lstLocalLists.FormattingEnabled = True
        Me.lstLocalLists.Location = New System.Drawing.Point(15, 99)
        Me.lstLocalLists.Name = "lstLocalLists"
        Me.lstLocalLists.Size = New System.Drawing.Size(297, 186)
        Me.lstLocalLists.TabIndex = 1
        '
        'F_Wizard_List_Local
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(324, 314)
        Me.Controls.Add(Me.lstLocalLists)
        Me.Controls.Add(Me.lblSyntax)
        Me.Controls.Add(Me.lblOptional)
        Me.Controls.Add(Me.lblLocalList)
        Me.Controls.Add(Me.lblHint1)
        Me.Controls.Add(Me.txtDisplayedName)
        Me.Controls.Add(Me.lblDisplayedName)
        Me.Controls.Add(Me.tspTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_Wizard_List_Local"
        Me.ShowInTaskbar = False
        Me.Text = "Local List Wizard"
        Me.tspTop.ResumeLayout(False)
        Me.tspTop.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tspTop As System.Windows.Forms.ToolStrip
    Friend WithEvents tspOKButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspCancelButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblOptional As System.Windows.Forms.Label
    Friend WithEvents lblLocalList As System.Windows.Forms.Label
    Friend WithEvents lblHint1 As System.Windows.Forms.Label
    Friend WithEvents txtDisplayedName As System.Windows.Forms.TextBox
    Friend WithEvents lblDisplayedName As System.Windows.Forms.Label
    Friend WithEvents lblSyntax As System.Windows.Forms.Label
    Friend WithEvents lstLocalLists As System.Windows.Forms.ListBox
End Class
