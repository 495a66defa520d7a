<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_DeleteLibraryFile
    Inherits System.Windows.Forms.Form
    Friend WithEvents tspTop As System.Windows.Forms.ToolStrip
    Friend WithEvents tspOKButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspCancelButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents lvwFiles As System.Windows.Forms.ListView
    Friend WithEvents chdrFile As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrOK As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrInUse As System.Windows.Forms.ColumnHeader
    Friend WithEvents tspSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tspRefresh As System.Windows.Forms.ToolStripButton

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_DeleteLibraryFile))
        Me.tspTop = New System.Windows.Forms.ToolStrip()
        Me.tspOKButton = New System.Windows.Forms.ToolStripButton()
        Me.tspCancelButton = New System.Windows.Forms.ToolStripButton()
        Me.lvwFiles = New System.Windows.Forms.ListView()
        Me.chdrFile = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrOK = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chdrInUse = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.tspSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tspRefresh = New System.Windows.Forms.ToolStripButton()
        Me.tspTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'tspTop
        '
        Me.tspTop.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tspTop.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tspOKButton, Me.tspCancelButton, Me.tspSep1, Me.tspRefresh})
        Me.tspTop.Location = New System.Drawing.Point(0, 0)
        Me.tspTop.Name = "tspTop"
        Me.tspTop.Size = New System.Drawing.Size(388, 25)
        Me.tspTop.TabIndex = 7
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
        'lvwFiles
        '
        Me.lvwFiles.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwFiles.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chdrFile, Me.chdrOK, Me.chdrInUse})
        Me.lvwFiles.FullRowSelect = True
        Me.lvwFiles.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwFiles.HideSelection = False
        Me.lvwFiles.Location = New System.Drawing.Point(12, 40)
        Me.lvwFiles.Name = "lvwFiles"
        Me.lvwFiles.Size = New System.Drawing.Size(364, 130)
        Me.lvwFiles.TabIndex = 0
        Me.lvwFiles.TabStop = False
        Me.lvwFiles.UseCompatibleStateImageBehavior = False
        Me.lvwFiles.View = System.Windows.Forms.View.Details
        '
        'chdrFile
        '
        Me.chdrFile.Text = "File"
        Me.chdrFile.Width = 221
        '
        'chdrOK
        '
        Me.chdrOK.Text = "OK"
        Me.chdrOK.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chdrInUse
        '
        Me.chdrInUse.Text = "In Use"
        Me.chdrInUse.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tspSep1
        '
        Me.tspSep1.Name = "tspSep1"
        Me.tspSep1.Size = New System.Drawing.Size(6, 25)
        '
        'tspRefresh
        '
        Me.tspRefresh.AutoToolTip = False
        Me.tspRefresh.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspRefresh.Image = CType(resources.GetObject("tspRefresh.Image"), System.Drawing.Image)
        Me.tspRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspRefresh.Name = "tspRefresh"
        Me.tspRefresh.Size = New System.Drawing.Size(23, 22)
        Me.tspRefresh.ToolTipText = "Refresh"
        '
        'F_DeleteLibraryFile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(388, 182)
        Me.Controls.Add(Me.lvwFiles)
        Me.Controls.Add(Me.tspTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(396, 216)
        Me.Name = "F_DeleteLibraryFile"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Delete Library File"
        Me.tspTop.ResumeLayout(False)
        Me.tspTop.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
