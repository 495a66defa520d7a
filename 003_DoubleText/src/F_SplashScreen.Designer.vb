Partial Class F_SplashScreen
  Inherits System.Windows.Forms.Form

  'Form overrides dispose to clean up the component list.
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    If disposing AndAlso components IsNot Nothing Then
      components.Dispose()
    End If
    MyBase.Dispose(disposing)
  End Sub
  Friend WithEvents picLogo As System.Windows.Forms.PictureBox

  'Required by the Windows Form Designer
  Private components As System.ComponentModel.IContainer

  Friend WithEvents lblCopyright As System.Windows.Forms.Label
  Friend WithEvents picIcon As System.Windows.Forms.PictureBox
  Friend WithEvents tmrTimer As System.Windows.Forms.Timer
  Friend WithEvents lblProduct As System.Windows.Forms.Label

  'NOTE: The following procedure is required by the Windows Form Designer
  'It can be modified using the Windows Form Designer.  
  'Do not modify it using the code editor.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_SplashScreen))
    Me.picLogo = New System.Windows.Forms.PictureBox
    Me.lblCopyright = New System.Windows.Forms.Label
    Me.lblProduct = New System.Windows.Forms.Label
    Me.picIcon = New System.Windows.Forms.PictureBox
    Me.tmrTimer = New System.Windows.Forms.Timer(Me.components)
    CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'picLogo
    '
    Me.picLogo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.picLogo.Image = CType(resources.GetObject("picLogo.Image"), System.Drawing.Image)
    Me.picLogo.Location = New System.Drawing.Point(12, 12)
    Me.picLogo.Name = "picLogo"
    Me.picLogo.Size = New System.Drawing.Size(142, 29)
    Me.picLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
    Me.picLogo.TabIndex = 9
    Me.picLogo.TabStop = False
    '
    'lblCopyright
    '
    Me.lblCopyright.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.lblCopyright.Location = New System.Drawing.Point(12, 207)
    Me.lblCopyright.Name = "lblCopyright"
    Me.lblCopyright.Size = New System.Drawing.Size(434, 20)
    Me.lblCopyright.TabIndex = 20
    Me.lblCopyright.Text = "Copyright from assembly info"
    Me.lblCopyright.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'lblProduct
    '
    Me.lblProduct.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.lblProduct.Location = New System.Drawing.Point(12, 187)
    Me.lblProduct.Name = "lblProduct"
    Me.lblProduct.Size = New System.Drawing.Size(434, 20)
    Me.lblProduct.TabIndex = 19
    Me.lblProduct.Text = "Product from assembly info"
    Me.lblProduct.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'picIcon
    '
    Me.picIcon.Image = CType(resources.GetObject("picIcon.Image"), System.Drawing.Image)
    Me.picIcon.Location = New System.Drawing.Point(149, 57)
    Me.picIcon.Name = "picIcon"
    Me.picIcon.Size = New System.Drawing.Size(262, 116)
    Me.picIcon.TabIndex = 17
    Me.picIcon.TabStop = False
    '
    'tmrTimer
    '
    Me.tmrTimer.Enabled = True
    Me.tmrTimer.Interval = 5000
    '
    'F_SplashScreen
    '
    Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
    Me.BackColor = System.Drawing.SystemColors.Window
    Me.ClientSize = New System.Drawing.Size(458, 236)
    Me.ControlBox = False
    Me.Controls.Add(Me.lblCopyright)
    Me.Controls.Add(Me.lblProduct)
    Me.Controls.Add(Me.picIcon)
    Me.Controls.Add(Me.picLogo)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "F_SplashScreen"
    Me.ShowInTaskbar = False
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub

End Class
