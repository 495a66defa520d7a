<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Options
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Options))
        Me.lblApplicationAtStartup = New System.Windows.Forms.Label()
        Me.rdoMaximized = New System.Windows.Forms.RadioButton()
        Me.rdoNormal = New System.Windows.Forms.RadioButton()
        Me.rdoMinimized = New System.Windows.Forms.RadioButton()
        Me.tspTop = New System.Windows.Forms.ToolStrip()
        Me.tspOKButton = New System.Windows.Forms.ToolStripButton()
        Me.tspCancelButton = New System.Windows.Forms.ToolStripButton()
        Me.lblInlineMessages = New System.Windows.Forms.Label()
        Me.chkDisplayMessages = New System.Windows.Forms.CheckBox()
        Me.lblLibViewWindow = New System.Windows.Forms.Label()
        Me.chkLibViewAlwaysOnTop = New System.Windows.Forms.CheckBox()
        Me.chkLibViewAtStartup = New System.Windows.Forms.CheckBox()
        Me.lblDuringRepeats = New System.Windows.Forms.Label()
        Me.chkHideMainWindow = New System.Windows.Forms.CheckBox()
        Me.lblReminders = New System.Windows.Forms.Label()
        Me.chkDisplayReminders = New System.Windows.Forms.CheckBox()
        Me.lblInsertTabLength = New System.Windows.Forms.Label()
        Me.nudTabLength = New System.Windows.Forms.NumericUpDown()
        Me.chkResponseHistory = New System.Windows.Forms.CheckBox()
        Me.lblApplicationUpdates = New System.Windows.Forms.Label()
        Me.chkCheckAutomatically = New System.Windows.Forms.CheckBox()
        Me.tspTop.SuspendLayout()
        CType(Me.nudTabLength, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblApplicationAtStartup
        '
        Me.lblApplicationAtStartup.AutoSize = True
        Me.lblApplicationAtStartup.Image = CType(resources.GetObject("lblApplicationAtStartup.Image"), System.Drawing.Image)
        Me.lblApplicationAtStartup.Location = New System.Drawing.Point(12, 45)
        Me.lblApplicationAtStartup.Name = "lblApplicationAtStartup"
        Me.lblApplicationAtStartup.Size = New System.Drawing.Size(109, 13)
        Me.lblApplicationAtStartup.TabIndex = 6
        Me.lblApplicationAtStartup.Text = "Application At Startup"
        '
        'rdoMaximized
        '
        Me.rdoMaximized.AutoSize = True
        Me.rdoMaximized.BackgroundImage = CType(resources.GetObject("rdoMaximized.BackgroundImage"), System.Drawing.Image)
        Me.rdoMaximized.Location = New System.Drawing.Point(127, 43)
        Me.rdoMaximized.Name = "rdoMaximized"
        Me.rdoMaximized.Size = New System.Drawing.Size(74, 17)
        Me.rdoMaximized.TabIndex = 0
        Me.rdoMaximized.TabStop = True
        Me.rdoMaximized.Text = "Maximized"
        Me.rdoMaximized.UseVisualStyleBackColor = True
        '
        'rdoNormal
        '
        Me.rdoNormal.AutoSize = True
        Me.rdoNormal.BackgroundImage = CType(resources.GetObject("rdoNormal.BackgroundImage"), System.Drawing.Image)
        Me.rdoNormal.Location = New System.Drawing.Point(207, 43)
        Me.rdoNormal.Name = "rdoNormal"
        Me.rdoNormal.Size = New System.Drawing.Size(58, 17)
        Me.rdoNormal.TabIndex = 1
        Me.rdoNormal.TabStop = True
        Me.rdoNormal.Text = "Normal"
        Me.rdoNormal.UseVisualStyleBackColor = True
        '
        'rdoMinimized
        '
        Me.rdoMinimized.AutoSize = True
        Me.rdoMinimized.BackgroundImage = CType(resources.GetObject("rdoMinimized.BackgroundImage"), System.Drawing.Image)
        Me.rdoMinimized.Location = New System.Drawing.Point(271, 43)
        Me.rdoMinimized.Name = "rdoMinimized"
        Me.rdoMinimized.Size = New System.Drawing.Size(71, 17)
        Me.rdoMinimized.TabIndex = 2
        Me.rdoMinimized.TabStop = True
        Me.rdoMinimized.Text = "Minimized"
        Me.rdoMinimized.UseVisualStyleBackColor = True
        '
        'tspTop
        '
        Me.tspTop.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tspTop.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tspOKButton, Me.tspCancelButton})
        Me.tspTop.Location = New System.Drawing.Point(0, 0)
        Me.tspTop.Name = "tspTop"
        Me.tspTop.Size = New System.Drawing.Size(353, 25)
        Me.tspTop.TabIndex = 11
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
        Me.tspCancelButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tspCancelButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspCancelButton.Name = "tspCancelButton"
        Me.tspCancelButton.Size = New System.Drawing.Size(23, 22)
        Me.tspCancelButton.ToolTipText = "Close (Esc)"
        '
        'lblInlineMessages
        '
        Me.lblInlineMessages.AutoSize = True
        Me.lblInlineMessages.Image = CType(resources.GetObject("lblInlineMessages.Image"), System.Drawing.Image)
        Me.lblInlineMessages.Location = New System.Drawing.Point(12, 113)
        Me.lblInlineMessages.Name = "lblInlineMessages"
        Me.lblInlineMessages.Size = New System.Drawing.Size(90, 13)
        Me.lblInlineMessages.TabIndex = 13
        Me.lblInlineMessages.Text = "In-Line Messages"
        '
        'chkDisplayMessages
        '
        Me.chkDisplayMessages.AutoSize = True
        Me.chkDisplayMessages.BackgroundImage = CType(resources.GetObject("chkDisplayMessages.BackgroundImage"), System.Drawing.Image)
        Me.chkDisplayMessages.Location = New System.Drawing.Point(127, 112)
        Me.chkDisplayMessages.Name = "chkDisplayMessages"
        Me.chkDisplayMessages.Size = New System.Drawing.Size(60, 17)
        Me.chkDisplayMessages.TabIndex = 6
        Me.chkDisplayMessages.Text = "Display"
        Me.chkDisplayMessages.UseVisualStyleBackColor = True
        '
        'lblLibViewWindow
        '
        Me.lblLibViewWindow.AutoSize = True
        Me.lblLibViewWindow.Image = CType(resources.GetObject("lblLibViewWindow.Image"), System.Drawing.Image)
        Me.lblLibViewWindow.Location = New System.Drawing.Point(12, 67)
        Me.lblLibViewWindow.Name = "lblLibViewWindow"
        Me.lblLibViewWindow.Size = New System.Drawing.Size(86, 13)
        Me.lblLibViewWindow.TabIndex = 15
        Me.lblLibViewWindow.Text = "LibView Window"
        '
        'chkLibViewAlwaysOnTop
        '
        Me.chkLibViewAlwaysOnTop.AutoSize = True
        Me.chkLibViewAlwaysOnTop.BackgroundImage = CType(resources.GetObject("chkLibViewAlwaysOnTop.BackgroundImage"), System.Drawing.Image)
        Me.chkLibViewAlwaysOnTop.Location = New System.Drawing.Point(127, 66)
        Me.chkLibViewAlwaysOnTop.Name = "chkLibViewAlwaysOnTop"
        Me.chkLibViewAlwaysOnTop.Size = New System.Drawing.Size(92, 17)
        Me.chkLibViewAlwaysOnTop.TabIndex = 3
        Me.chkLibViewAlwaysOnTop.Text = "Always on top"
        Me.chkLibViewAlwaysOnTop.UseVisualStyleBackColor = True
        '
        'chkLibViewAtStartup
        '
        Me.chkLibViewAtStartup.AutoSize = True
        Me.chkLibViewAtStartup.BackgroundImage = CType(resources.GetObject("chkLibViewAtStartup.BackgroundImage"), System.Drawing.Image)
        Me.chkLibViewAtStartup.Location = New System.Drawing.Point(225, 66)
        Me.chkLibViewAtStartup.Name = "chkLibViewAtStartup"
        Me.chkLibViewAtStartup.Size = New System.Drawing.Size(107, 17)
        Me.chkLibViewAtStartup.TabIndex = 4
        Me.chkLibViewAtStartup.Text = "Display at startup"
        Me.chkLibViewAtStartup.UseVisualStyleBackColor = True
        '
        'lblDuringRepeats
        '
        Me.lblDuringRepeats.AutoSize = True
        Me.lblDuringRepeats.Image = CType(resources.GetObject("lblDuringRepeats.Image"), System.Drawing.Image)
        Me.lblDuringRepeats.Location = New System.Drawing.Point(12, 159)
        Me.lblDuringRepeats.Name = "lblDuringRepeats"
        Me.lblDuringRepeats.Size = New System.Drawing.Size(81, 13)
        Me.lblDuringRepeats.TabIndex = 17
        Me.lblDuringRepeats.Text = "During Repeats"
        '
        'chkHideMainWindow
        '
        Me.chkHideMainWindow.AutoSize = True
        Me.chkHideMainWindow.BackgroundImage = CType(resources.GetObject("chkHideMainWindow.BackgroundImage"), System.Drawing.Image)
        Me.chkHideMainWindow.Location = New System.Drawing.Point(127, 158)
        Me.chkHideMainWindow.Name = "chkHideMainWindow"
        Me.chkHideMainWindow.Size = New System.Drawing.Size(112, 17)
        Me.chkHideMainWindow.TabIndex = 8
        Me.chkHideMainWindow.Text = "Hide main window"
        Me.chkHideMainWindow.UseVisualStyleBackColor = True
        '
        'lblReminders
        '
        Me.lblReminders.AutoSize = True
        Me.lblReminders.Image = CType(resources.GetObject("lblReminders.Image"), System.Drawing.Image)
        Me.lblReminders.Location = New System.Drawing.Point(12, 136)
        Me.lblReminders.Name = "lblReminders"
        Me.lblReminders.Size = New System.Drawing.Size(57, 13)
        Me.lblReminders.TabIndex = 19
        Me.lblReminders.Text = "Reminders"
        '
        'chkDisplayReminders
        '
        Me.chkDisplayReminders.AutoSize = True
        Me.chkDisplayReminders.BackgroundImage = CType(resources.GetObject("chkDisplayReminders.BackgroundImage"), System.Drawing.Image)
        Me.chkDisplayReminders.Location = New System.Drawing.Point(127, 135)
        Me.chkDisplayReminders.Name = "chkDisplayReminders"
        Me.chkDisplayReminders.Size = New System.Drawing.Size(60, 17)
        Me.chkDisplayReminders.TabIndex = 7
        Me.chkDisplayReminders.Text = "Display"
        Me.chkDisplayReminders.UseVisualStyleBackColor = True
        '
        'lblInsertTabLength
        '
        Me.lblInsertTabLength.AutoSize = True
        Me.lblInsertTabLength.Image = CType(resources.GetObject("lblInsertTabLength.Image"), System.Drawing.Image)
        Me.lblInsertTabLength.Location = New System.Drawing.Point(12, 206)
        Me.lblInsertTabLength.Name = "lblInsertTabLength"
        Me.lblInsertTabLength.Size = New System.Drawing.Size(91, 13)
        Me.lblInsertTabLength.TabIndex = 20
        Me.lblInsertTabLength.Text = "Insert Tab Length"
        '
        'nudTabLength
        '
        Me.nudTabLength.Location = New System.Drawing.Point(127, 204)
        Me.nudTabLength.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.nudTabLength.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudTabLength.Name = "nudTabLength"
        Me.nudTabLength.Size = New System.Drawing.Size(45, 20)
        Me.nudTabLength.TabIndex = 10
        Me.nudTabLength.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'chkResponseHistory
        '
        Me.chkResponseHistory.AutoSize = True
        Me.chkResponseHistory.BackgroundImage = CType(resources.GetObject("chkResponseHistory.BackgroundImage"), System.Drawing.Image)
        Me.chkResponseHistory.Location = New System.Drawing.Point(127, 181)
        Me.chkResponseHistory.Name = "chkResponseHistory"
        Me.chkResponseHistory.Size = New System.Drawing.Size(130, 17)
        Me.chkResponseHistory.TabIndex = 9
        Me.chkResponseHistory.Text = "Save response history"
        Me.chkResponseHistory.UseVisualStyleBackColor = True
        '
        'lblApplicationUpdates
        '
        Me.lblApplicationUpdates.AutoSize = True
        Me.lblApplicationUpdates.Image = CType(resources.GetObject("lblApplicationUpdates.Image"), System.Drawing.Image)
        Me.lblApplicationUpdates.Location = New System.Drawing.Point(12, 90)
        Me.lblApplicationUpdates.Name = "lblApplicationUpdates"
        Me.lblApplicationUpdates.Size = New System.Drawing.Size(102, 13)
        Me.lblApplicationUpdates.TabIndex = 22
        Me.lblApplicationUpdates.Text = "Application Updates"
        '
        'chkCheckAutomatically
        '
        Me.chkCheckAutomatically.AutoSize = True
        Me.chkCheckAutomatically.BackgroundImage = CType(resources.GetObject("chkCheckAutomatically.BackgroundImage"), System.Drawing.Image)
        Me.chkCheckAutomatically.Location = New System.Drawing.Point(127, 89)
        Me.chkCheckAutomatically.Name = "chkCheckAutomatically"
        Me.chkCheckAutomatically.Size = New System.Drawing.Size(121, 17)
        Me.chkCheckAutomatically.TabIndex = 5
        Me.chkCheckAutomatically.Text = "Check automatically"
        Me.chkCheckAutomatically.UseVisualStyleBackColor = True
        '
        'F_Options
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(353, 241)
        Me.Controls.Add(Me.lblApplicationUpdates)
        Me.Controls.Add(Me.chkCheckAutomatically)
        Me.Controls.Add(Me.chkResponseHistory)
        Me.Controls.Add(Me.nudTabLength)
        Me.Controls.Add(Me.lblInsertTabLength)
        Me.Controls.Add(Me.lblReminders)
        Me.Controls.Add(Me.chkDisplayReminders)
        Me.Controls.Add(Me.lblDuringRepeats)
        Me.Controls.Add(Me.chkHideMainWindow)
        Me.Controls.Add(Me.chkLibViewAtStartup)
        Me.Controls.Add(Me.lblLibViewWindow)
        Me.Controls.Add(Me.chkLibViewAlwaysOnTop)
        Me.Controls.Add(Me.lblInlineMessages)
        Me.Controls.Add(Me.chkDisplayMessages)
        Me.Controls.Add(Me.tspTop)
        Me.Controls.Add(Me.rdoMinimized)
        Me.Controls.Add(Me.rdoNormal)
        Me.Controls.Add(Me.rdoMaximized)
        Me.Controls.Add(Me.lblApplicationAtStartup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_Options"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Options"
        Me.tspTop.ResumeLayout(False)
        Me.tspTop.PerformLayout()
        CType(Me.nudTabLength, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblApplicationAtStartup As System.Windows.Forms.Label
    Friend WithEvents rdoMaximized As System.Windows.Forms.RadioButton
    Friend WithEvents rdoNormal As System.Windows.Forms.RadioButton
    Friend WithEvents rdoMinimized As System.Windows.Forms.RadioButton
    Friend WithEvents tspTop As System.Windows.Forms.ToolStrip
    Friend WithEvents tspOKButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspCancelButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblInlineMessages As System.Windows.Forms.Label
    Friend WithEvents chkDisplayMessages As System.Windows.Forms.CheckBox
    Friend WithEvents lblLibViewWindow As System.Windows.Forms.Label
    Friend WithEvents chkLibViewAlwaysOnTop As System.Windows.Forms.CheckBox
    Friend WithEvents chkLibViewAtStartup As System.Windows.Forms.CheckBox
    Friend WithEvents lblDuringRepeats As System.Windows.Forms.Label
    Friend WithEvents chkHideMainWindow As System.Windows.Forms.CheckBox
    Friend WithEvents lblReminders As System.Windows.Forms.Label
    Friend WithEvents chkDisplayReminders As System.Windows.Forms.CheckBox
    Friend WithEvents lblInsertTabLength As System.Windows.Forms.Label
    Friend WithEvents nudTabLength As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkResponseHistory As System.Windows.Forms.CheckBox
    Friend WithEvents lblApplicationUpdates As System.Windows.Forms.Label
    Friend WithEvents chkCheckAutomatically As System.Windows.Forms.CheckBox
End Class
