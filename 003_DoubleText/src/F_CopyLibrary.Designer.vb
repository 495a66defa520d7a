<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_CopyLibrary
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
    Friend WithEvents lvwFiles As System.Windows.Forms.ListView
    Friend WithEvents tspTop As System.Windows.Forms.ToolStrip
    Friend WithEvents tspOKButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspCancelButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspUncheckAllButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspCheckAllButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents chdrFile As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrNodePad As System.Windows.Forms.ColumnHeader
    Friend WithEvents chkOverview As System.Windows.Forms.CheckBox
    Friend WithEvents chkOverwriteExistingFiles As System.Windows.Forms.CheckBox
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_CopyLibrary))
        Me.lvwFiles = New System.Windows.Forms.ListView()
        Me.chdrFile = New System.Windows.Forms.ColumnHeader()
        Me.chdrNodePad = New System.Windows.Forms.ColumnHeader()
        Me.tspTop = New System.Windows.Forms.ToolStrip()
        Me.tspOKButton = New System.Windows.Forms.ToolStripButton()
        Me.tspCancelButton = New System.Windows.Forms.ToolStripButton()
        Me.tspUncheckAllButton = New System.Windows.Forms.ToolStripButton()
        Me.tspCheckAllButton = New System.Windows.Forms.ToolStripButton()
        Me.chkOverview = New System.Windows.Forms.CheckBox()
        Me.chkOverwriteExistingFiles = New System.Windows.Forms.CheckBox()
        Me.tspTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'lvwFiles
        '
        Me.lvwFiles.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwFiles.CheckBoxes = True
        Me.lvwFiles.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chdrFile, Me.chdrNodePad})
        Me.lvwFiles.FullRowSelect = True
        Me.lvwFiles.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwFiles.HideSelection = False
        Me.lvwFiles.Location = New System.Drawing.Point(12, 60)
        Me.lvwFiles.MultiSelect = False
        Me.lvwFiles.Name = "lvwFiles"
        Me.lvwFiles.Size = New System.Drawing.Size(349, 340)
        Me.lvwFiles.TabIndex = 0
        Me.lvwFiles.UseCompatibleStateImageBehavior = False
        Me.lvwFiles.View = System.Windows.Forms.View.Details
        '
        'chdrFile
        '
        Me.chdrFile.Text = "File"
        Me.chdrFile.Width = 263
        '
        'chdrNodePad
        '
        Me.chdrNodePad.Text = "Note Pad"
        Me.chdrNodePad.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tspTop
        '
        Me.tspTop.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tspTop.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tspOKButton, Me.tspCancelButton, Me.tspUncheckAllButton, Me.tspCheckAllButton})
        Me.tspTop.Location = New System.Drawing.Point(0, 0)
        Me.tspTop.Name = "tspTop"
        Me.tspTop.Size = New System.Drawing.Size(373, 25)
        Me.tspTop.TabIndex = 6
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
        Me.tspCancelButton.Text = "Cancel (Esc)"
        '
        'tspUncheckAllButton
        '
        Me.tspUncheckAllButton.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tspUncheckAllButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspUncheckAllButton.Image = CType(resources.GetObject("tspUncheckAllButton.Image"), System.Drawing.Image)
        Me.tspUncheckAllButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tspUncheckAllButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspUncheckAllButton.Name = "tspUncheckAllButton"
        Me.tspUncheckAllButton.Size = New System.Drawing.Size(23, 22)
        Me.tspUncheckAllButton.Text = "Unselect All"
        '
        'tspCheckAllButton
        '
        Me.tspCheckAllButton.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tspCheckAllButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspCheckAllButton.Image = CType(resources.GetObject("tspCheckAllButton.Image"), System.Drawing.Image)
        Me.tspCheckAllButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspCheckAllButton.Name = "tspCheckAllButton"
        Me.tspCheckAllButton.Size = New System.Drawing.Size(23, 22)
        Me.tspCheckAllButton.Text = "Select All"
        '
        'chkOverview
        '
        Me.chkOverview.AutoSize = True
        Me.chkOverview.BackgroundImage = CType(resources.GetObject("chkOverview.BackgroundImage"), System.Drawing.Image)
        Me.chkOverview.Location = New System.Drawing.Point(13, 37)
        Me.chkOverview.Name = "chkOverview"
        Me.chkOverview.Size = New System.Drawing.Size(109, 17)
        Me.chkOverview.TabIndex = 1
        Me.chkOverview.Text = "Include Overview"
        Me.chkOverview.UseVisualStyleBackColor = True
        '
        'chkOverwriteExistingFiles
        '
        Me.chkOverwriteExistingFiles.AutoSize = True
        Me.chkOverwriteExistingFiles.BackgroundImage = CType(resources.GetObject("chkOverwriteExistingFiles.BackgroundImage"), System.Drawing.Image)
        Me.chkOverwriteExistingFiles.Location = New System.Drawing.Point(231, 37)
        Me.chkOverwriteExistingFiles.Name = "chkOverwriteExistingFiles"
        Me.chkOverwriteExistingFiles.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkOverwriteExistingFiles.Size = New System.Drawing.Size(130, 17)
        Me.chkOverwriteExistingFiles.TabIndex = 2
        Me.chkOverwriteExistingFiles.Text = "Overwrite existing files"
        Me.chkOverwriteExistingFiles.UseVisualStyleBackColor = True
        '
        'F_CopyLibrary
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(373, 412)
        Me.Controls.Add(Me.chkOverwriteExistingFiles)
        Me.Controls.Add(Me.chkOverview)
        Me.Controls.Add(Me.tspTop)
        Me.Controls.Add(Me.lvwFiles)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_CopyLibrary"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Copy Library"
        Me.tspTop.ResumeLayout(False)
        Me.tspTop.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
