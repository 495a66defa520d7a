<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Edit_RTB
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Edit_RTB))
        Me.tspTop = New System.Windows.Forms.ToolStrip
        Me.tspOKButton = New System.Windows.Forms.ToolStripButton
        Me.tspCancelButton = New System.Windows.Forms.ToolStripButton
        Me.tspSep1 = New System.Windows.Forms.ToolStripSeparator
        Me.tspSaveButton = New System.Windows.Forms.ToolStripButton
        Me.tspSep2 = New System.Windows.Forms.ToolStripSeparator
        Me.tspCutButton = New System.Windows.Forms.ToolStripButton
        Me.tspCopyButton = New System.Windows.Forms.ToolStripButton
        Me.tspPasteButton = New System.Windows.Forms.ToolStripButton
        Me.tspSep3 = New System.Windows.Forms.ToolStripSeparator
        Me.tspUndoButton = New System.Windows.Forms.ToolStripButton
        Me.tspRedoButton = New System.Windows.Forms.ToolStripButton
        Me.tspSep4 = New System.Windows.Forms.ToolStripSeparator
        Me.tspFontButton = New System.Windows.Forms.ToolStripButton
        Me.tspFontColorButton = New System.Windows.Forms.ToolStripButton
        Me.tspSep5 = New System.Windows.Forms.ToolStripSeparator
        Me.tspBoldButton = New System.Windows.Forms.ToolStripButton
        Me.tspItalicButton = New System.Windows.Forms.ToolStripButton
        Me.tspUnderlineButton = New System.Windows.Forms.ToolStripButton
        Me.tspSep6 = New System.Windows.Forms.ToolStripSeparator
        Me.tspAlignLeftButton = New System.Windows.Forms.ToolStripButton
        Me.tspAlignCenterButton = New System.Windows.Forms.ToolStripButton
        Me.tspAlignRightButton = New System.Windows.Forms.ToolStripButton
        Me.tspSep7 = New System.Windows.Forms.ToolStripSeparator
        Me.tspIncreaseIndentButton = New System.Windows.Forms.ToolStripButton
        Me.tspRemoveIndentButton = New System.Windows.Forms.ToolStripButton
        Me.tspHangingIndentButton = New System.Windows.Forms.ToolStripButton
        Me.tspSep8 = New System.Windows.Forms.ToolStripSeparator
        Me.tspBulletsButton = New System.Windows.Forms.ToolStripButton
        Me.tspSep9 = New System.Windows.Forms.ToolStripSeparator
        Me.tspFindButton = New System.Windows.Forms.ToolStripButton
        Me.tspFindReplace = New System.Windows.Forms.ToolStripButton
        Me.rtbText = New System.Windows.Forms.RichTextBox
        Me.cmnuText = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmnuText_Cut = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuText_Copy = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuText_Paste = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuText_Sep1 = New System.Windows.Forms.ToolStripSeparator
        Me.cmnuText_Undo = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuText_Redo = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuText_Sep2 = New System.Windows.Forms.ToolStripSeparator
        Me.cmnuText_Font = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuText_FontColor = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuText_Sep3 = New System.Windows.Forms.ToolStripSeparator
        Me.cmnuText_Bold = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuText_Italic = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuText_Underline = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuText_Sep4 = New System.Windows.Forms.ToolStripSeparator
        Me.cmnuText_AlignLeft = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuText_AlignCenter = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuText_AlignRight = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuText_Sep5 = New System.Windows.Forms.ToolStripSeparator
        Me.cmnuText_Cancel = New System.Windows.Forms.ToolStripMenuItem
        Me.tspTop.SuspendLayout()
        Me.cmnuText.SuspendLayout()
        Me.SuspendLayout()
        '
        'tspTop
        '
        Me.tspTop.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tspTop.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tspOKButton, Me.tspCancelButton, Me.tspSep1, Me.tspSaveButton, Me.tspSep2, Me.tspCutButton, Me.tspCopyButton, Me.tspPasteButton, Me.tspSep3, Me.tspUndoButton, Me.tspRedoButton, Me.tspSep4, Me.tspFontButton, Me.tspFontColorButton, Me.tspSep5, Me.tspBoldButton, Me.tspItalicButton, Me.tspUnderlineButton, Me.tspSep6, Me.tspAlignLeftButton, Me.tspAlignCenterButton, Me.tspAlignRightButton, Me.tspSep7, Me.tspIncreaseIndentButton, Me.tspRemoveIndentButton, Me.tspHangingIndentButton, Me.tspSep8, Me.tspBulletsButton, Me.tspSep9, Me.tspFindButton, Me.tspFindReplace})
        Me.tspTop.Location = New System.Drawing.Point(0, 0)
        Me.tspTop.Name = "tspTop"
        Me.tspTop.Size = New System.Drawing.Size(598, 25)
        Me.tspTop.TabIndex = 12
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
        'tspSep1
        '
        Me.tspSep1.Name = "tspSep1"
        Me.tspSep1.Size = New System.Drawing.Size(6, 25)
        '
        'tspSaveButton
        '
        Me.tspSaveButton.AutoToolTip = False
        Me.tspSaveButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspSaveButton.Image = CType(resources.GetObject("tspSaveButton.Image"), System.Drawing.Image)
        Me.tspSaveButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspSaveButton.Name = "tspSaveButton"
        Me.tspSaveButton.Size = New System.Drawing.Size(23, 22)
        Me.tspSaveButton.ToolTipText = "Save (Ctrl+S)"
        '
        'tspSep2
        '
        Me.tspSep2.Name = "tspSep2"
        Me.tspSep2.Size = New System.Drawing.Size(6, 25)
        '
        'tspCutButton
        '
        Me.tspCutButton.AutoToolTip = False
        Me.tspCutButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspCutButton.Image = CType(resources.GetObject("tspCutButton.Image"), System.Drawing.Image)
        Me.tspCutButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspCutButton.Name = "tspCutButton"
        Me.tspCutButton.Size = New System.Drawing.Size(23, 22)
        Me.tspCutButton.ToolTipText = "Cut (Ctrl+X)"
        '
        'tspCopyButton
        '
        Me.tspCopyButton.AutoToolTip = False
        Me.tspCopyButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspCopyButton.Image = CType(resources.GetObject("tspCopyButton.Image"), System.Drawing.Image)
        Me.tspCopyButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspCopyButton.Name = "tspCopyButton"
        Me.tspCopyButton.Size = New System.Drawing.Size(23, 22)
        Me.tspCopyButton.ToolTipText = "Copy (Ctrl+C)"
        '
        'tspPasteButton
        '
        Me.tspPasteButton.AutoToolTip = False
        Me.tspPasteButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspPasteButton.Image = CType(resources.GetObject("tspPasteButton.Image"), System.Drawing.Image)
        Me.tspPasteButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspPasteButton.Name = "tspPasteButton"
        Me.tspPasteButton.Size = New System.Drawing.Size(23, 22)
        Me.tspPasteButton.ToolTipText = "Paste (Ctrl+V)"
        '
        'tspSep3
        '
        Me.tspSep3.Name = "tspSep3"
        Me.tspSep3.Size = New System.Drawing.Size(6, 25)
        '
        'tspUndoButton
        '
        Me.tspUndoButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspUndoButton.Image = CType(resources.GetObject("tspUndoButton.Image"), System.Drawing.Image)
        Me.tspUndoButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspUndoButton.Name = "tspUndoButton"
        Me.tspUndoButton.Size = New System.Drawing.Size(23, 22)
        Me.tspUndoButton.ToolTipText = "Undo (Ctrl+Z)"
        '
        'tspRedoButton
        '
        Me.tspRedoButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspRedoButton.Image = CType(resources.GetObject("tspRedoButton.Image"), System.Drawing.Image)
        Me.tspRedoButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspRedoButton.Name = "tspRedoButton"
        Me.tspRedoButton.Size = New System.Drawing.Size(23, 22)
        Me.tspRedoButton.ToolTipText = "Redo (Ctrl+Y)"
        '
        'tspSep4
        '
        Me.tspSep4.Name = "tspSep4"
        Me.tspSep4.Size = New System.Drawing.Size(6, 25)
        '
        'tspFontButton
        '
        Me.tspFontButton.AutoToolTip = False
        Me.tspFontButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspFontButton.Image = CType(resources.GetObject("tspFontButton.Image"), System.Drawing.Image)
        Me.tspFontButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspFontButton.Name = "tspFontButton"
        Me.tspFontButton.Size = New System.Drawing.Size(23, 22)
        Me.tspFontButton.ToolTipText = "Font"
        '
        'tspFontColorButton
        '
        Me.tspFontColorButton.AutoToolTip = False
        Me.tspFontColorButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspFontColorButton.Image = CType(resources.GetObject("tspFontColorButton.Image"), System.Drawing.Image)
        Me.tspFontColorButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspFontColorButton.Name = "tspFontColorButton"
        Me.tspFontColorButton.Size = New System.Drawing.Size(23, 22)
        Me.tspFontColorButton.ToolTipText = "Font Color"
        '
        'tspSep5
        '
        Me.tspSep5.Name = "tspSep5"
        Me.tspSep5.Size = New System.Drawing.Size(6, 25)
        '
        'tspBoldButton
        '
        Me.tspBoldButton.AutoToolTip = False
        Me.tspBoldButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspBoldButton.Image = CType(resources.GetObject("tspBoldButton.Image"), System.Drawing.Image)
        Me.tspBoldButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspBoldButton.Name = "tspBoldButton"
        Me.tspBoldButton.Size = New System.Drawing.Size(23, 22)
        Me.tspBoldButton.ToolTipText = "Bold (Ctrl+B)"
        '
        'tspItalicButton
        '
        Me.tspItalicButton.AutoToolTip = False
        Me.tspItalicButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspItalicButton.Image = CType(resources.GetObject("tspItalicButton.Image"), System.Drawing.Image)
        Me.tspItalicButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspItalicButton.Name = "tspItalicButton"
        Me.tspItalicButton.Size = New System.Drawing.Size(23, 22)
        Me.tspItalicButton.ToolTipText = "Italic (Ctrl+I)"
        '
        'tspUnderlineButton
        '
        Me.tspUnderlineButton.AutoToolTip = False
        Me.tspUnderlineButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspUnderlineButton.Image = CType(resources.GetObject("tspUnderlineButton.Image"), System.Drawing.Image)
        Me.tspUnderlineButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspUnderlineButton.Name = "tspUnderlineButton"
        Me.tspUnderlineButton.Size = New System.Drawing.Size(23, 22)
        Me.tspUnderlineButton.ToolTipText = "Underline (Ctrl+U)"
        '
        'tspSep6
        '
        Me.tspSep6.Name = "tspSep6"
        Me.tspSep6.Size = New System.Drawing.Size(6, 25)
        '
        'tspAlignLeftButton
        '
        Me.tspAlignLeftButton.AutoToolTip = False
        Me.tspAlignLeftButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspAlignLeftButton.Image = CType(resources.GetObject("tspAlignLeftButton.Image"), System.Drawing.Image)
        Me.tspAlignLeftButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspAlignLeftButton.Name = "tspAlignLeftButton"
        Me.tspAlignLeftButton.Size = New System.Drawing.Size(23, 22)
        Me.tspAlignLeftButton.ToolTipText = "Align Left"
        '
        'tspAlignCenterButton
        '
        Me.tspAlignCenterButton.AutoToolTip = False
        Me.tspAlignCenterButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspAlignCenterButton.Image = CType(resources.GetObject("tspAlignCenterButton.Image"), System.Drawing.Image)
        Me.tspAlignCenterButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspAlignCenterButton.Name = "tspAlignCenterButton"
        Me.tspAlignCenterButton.Size = New System.Drawing.Size(23, 22)
        Me.tspAlignCenterButton.ToolTipText = "Align Center"
        '
        'tspAlignRightButton
        '
        Me.tspAlignRightButton.AutoToolTip = False
        Me.tspAlignRightButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspAlignRightButton.Image = CType(resources.GetObject("tspAlignRightButton.Image"), System.Drawing.Image)
        Me.tspAlignRightButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspAlignRightButton.Name = "tspAlignRightButton"
        Me.tspAlignRightButton.Size = New System.Drawing.Size(23, 22)
        Me.tspAlignRightButton.ToolTipText = "Align Right"
        '
        'tspSep7
        '
        Me.tspSep7.Name = "tspSep7"
        Me.tspSep7.Size = New System.Drawing.Size(6, 25)
        '
        'tspIncreaseIndentButton
        '
        Me.tspIncreaseIndentButton.AutoToolTip = False
        Me.tspIncreaseIndentButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspIncreaseIndentButton.Image = CType(resources.GetObject("tspIncreaseIndentButton.Image"), System.Drawing.Image)
        Me.tspIncreaseIndentButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspIncreaseIndentButton.Name = "tspIncreaseIndentButton"
        Me.tspIncreaseIndentButton.Size = New System.Drawing.Size(23, 22)
        Me.tspIncreaseIndentButton.ToolTipText = "Indent"
        '
        'tspRemoveIndentButton
        '
        Me.tspRemoveIndentButton.AutoToolTip = False
        Me.tspRemoveIndentButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspRemoveIndentButton.Image = CType(resources.GetObject("tspRemoveIndentButton.Image"), System.Drawing.Image)
        Me.tspRemoveIndentButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspRemoveIndentButton.Name = "tspRemoveIndentButton"
        Me.tspRemoveIndentButton.Size = New System.Drawing.Size(23, 22)
        Me.tspRemoveIndentButton.ToolTipText = "Outdent"
        '
        'tspHangingIndentButton
        '
        Me.tspHangingIndentButton.AutoToolTip = False
        Me.tspHangingIndentButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspHangingIndentButton.Image = CType(resources.GetObject("tspHangingIndentButton.Image"), System.Drawing.Image)
        Me.tspHangingIndentButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspHangingIndentButton.Name = "tspHangingIndentButton"
        Me.tspHangingIndentButton.Size = New System.Drawing.Size(23, 22)
        Me.tspHangingIndentButton.ToolTipText = "Hanging Indent"
        '
        'tspSep8
        '
        Me.tspSep8.Name = "tspSep8"
        Me.tspSep8.Size = New System.Drawing.Size(6, 25)
        '
        'tspBulletsButton
        '
        Me.tspBulletsButton.AutoToolTip = False
        Me.tspBulletsButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspBulletsButton.Image = CType(resources.GetObject("tspBulletsButton.Image"), System.Drawing.Image)
        Me.tspBulletsButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspBulletsButton.Name = "tspBulletsButton"
        Me.tspBulletsButton.Size = New System.Drawing.Size(23, 22)
        Me.tspBulletsButton.ToolTipText = "List Bullets"
        '
        'tspSep9
        '
        Me.tspSep9.Name = "tspSep9"
        Me.tspSep9.Size = New System.Drawing.Size(6, 25)
        '
        'tspFindButton
        '
        Me.tspFindButton.AutoToolTip = False
        Me.tspFindButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspFindButton.Image = CType(resources.GetObject("tspFindButton.Image"), System.Drawing.Image)
        Me.tspFindButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspFindButton.Name = "tspFindButton"
        Me.tspFindButton.Size = New System.Drawing.Size(23, 22)
        Me.tspFindButton.ToolTipText = "Find (Ctrl+F)"
        '
        'tspFindReplace
        '
        Me.tspFindReplace.AutoToolTip = False
        Me.tspFindReplace.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspFindReplace.Image = CType(resources.GetObject("tspFindReplace.Image"), System.Drawing.Image)
        Me.tspFindReplace.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspFindReplace.Name = "tspFindReplace"
        Me.tspFindReplace.Size = New System.Drawing.Size(23, 22)
        Me.tspFindReplace.ToolTipText = "Find And Replace (Ctrl+H)"
        '
        'rtbText
        '
        Me.rtbText.AcceptsTab = True
        Me.rtbText.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rtbText.AutoWordSelection = True
        Me.rtbText.ContextMenuStrip = Me.cmnuText
        Me.rtbText.DetectUrls = False
        Me.rtbText.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtbText.HideSelection = False
        Me.rtbText.Location = New System.Drawing.Point(12, 39)
        Me.rtbText.Name = "rtbText"
        Me.rtbText.Size = New System.Drawing.Size(574, 225)
        Me.rtbText.TabIndex = 0
        Me.rtbText.Text = ""
        '
        'cmnuText
        '
        Me.cmnuText.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnuText_Cut, Me.cmnuText_Copy, Me.cmnuText_Paste, Me.cmnuText_Sep1, Me.cmnuText_Undo, Me.cmnuText_Redo, Me.cmnuText_Sep2, Me.cmnuText_Font, Me.cmnuText_FontColor, Me.cmnuText_Sep3, Me.cmnuText_Bold, Me.cmnuText_Italic, Me.cmnuText_Underline, Me.cmnuText_Sep4, Me.cmnuText_AlignLeft, Me.cmnuText_AlignCenter, Me.cmnuText_AlignRight, Me.cmnuText_Sep5, Me.cmnuText_Cancel})
        Me.cmnuText.Name = "cmnuText"
        Me.cmnuText.Size = New System.Drawing.Size(201, 342)
        '
        'cmnuText_Cut
        '
        Me.cmnuText_Cut.Image = CType(resources.GetObject("cmnuText_Cut.Image"), System.Drawing.Image)
        Me.cmnuText_Cut.Name = "cmnuText_Cut"
        Me.cmnuText_Cut.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.cmnuText_Cut.Size = New System.Drawing.Size(200, 22)
        Me.cmnuText_Cut.Text = "Cut"
        '
        'cmnuText_Copy
        '
        Me.cmnuText_Copy.Image = CType(resources.GetObject("cmnuText_Copy.Image"), System.Drawing.Image)
        Me.cmnuText_Copy.Name = "cmnuText_Copy"
        Me.cmnuText_Copy.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.cmnuText_Copy.Size = New System.Drawing.Size(200, 22)
        Me.cmnuText_Copy.Text = "Copy"
        '
        'cmnuText_Paste
        '
        Me.cmnuText_Paste.Image = CType(resources.GetObject("cmnuText_Paste.Image"), System.Drawing.Image)
        Me.cmnuText_Paste.Name = "cmnuText_Paste"
        Me.cmnuText_Paste.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.cmnuText_Paste.Size = New System.Drawing.Size(200, 22)
        Me.cmnuText_Paste.Text = "Paste"
        '
        'cmnuText_Sep1
        '
        Me.cmnuText_Sep1.Name = "cmnuText_Sep1"
        Me.cmnuText_Sep1.Size = New System.Drawing.Size(197, 6)
        '
        'cmnuText_Undo
        '
        Me.cmnuText_Undo.Image = CType(resources.GetObject("cmnuText_Undo.Image"), System.Drawing.Image)
        Me.cmnuText_Undo.Name = "cmnuText_Undo"
        Me.cmnuText_Undo.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.cmnuText_Undo.Size = New System.Drawing.Size(200, 22)
        Me.cmnuText_Undo.Text = "Undo"
        '
        'cmnuText_Redo
        '
        Me.cmnuText_Redo.Image = CType(resources.GetObject("cmnuText_Redo.Image"), System.Drawing.Image)
        Me.cmnuText_Redo.Name = "cmnuText_Redo"
        Me.cmnuText_Redo.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Y), System.Windows.Forms.Keys)
        Me.cmnuText_Redo.Size = New System.Drawing.Size(200, 22)
        Me.cmnuText_Redo.Text = "Redo"
        '
        'cmnuText_Sep2
        '
        Me.cmnuText_Sep2.Name = "cmnuText_Sep2"
        Me.cmnuText_Sep2.Size = New System.Drawing.Size(197, 6)
        '
        'cmnuText_Font
        '
        Me.cmnuText_Font.Image = CType(resources.GetObject("cmnuText_Font.Image"), System.Drawing.Image)
        Me.cmnuText_Font.Name = "cmnuText_Font"
        Me.cmnuText_Font.ShortcutKeys = CType(((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.cmnuText_Font.Size = New System.Drawing.Size(200, 22)
        Me.cmnuText_Font.Text = "Font"
        '
        'cmnuText_FontColor
        '
        Me.cmnuText_FontColor.Image = CType(resources.GetObject("cmnuText_FontColor.Image"), System.Drawing.Image)
        Me.cmnuText_FontColor.Name = "cmnuText_FontColor"
        Me.cmnuText_FontColor.ShortcutKeys = CType(((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.cmnuText_FontColor.Size = New System.Drawing.Size(200, 22)
        Me.cmnuText_FontColor.Text = "Font Color"
        '
        'cmnuText_Sep3
        '
        Me.cmnuText_Sep3.Name = "cmnuText_Sep3"
        Me.cmnuText_Sep3.Size = New System.Drawing.Size(197, 6)
        '
        'cmnuText_Bold
        '
        Me.cmnuText_Bold.Image = CType(resources.GetObject("cmnuText_Bold.Image"), System.Drawing.Image)
        Me.cmnuText_Bold.Name = "cmnuText_Bold"
        Me.cmnuText_Bold.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.B), System.Windows.Forms.Keys)
        Me.cmnuText_Bold.Size = New System.Drawing.Size(200, 22)
        Me.cmnuText_Bold.Text = "Bold"
        '
        'cmnuText_Italic
        '
        Me.cmnuText_Italic.Image = CType(resources.GetObject("cmnuText_Italic.Image"), System.Drawing.Image)
        Me.cmnuText_Italic.Name = "cmnuText_Italic"
        Me.cmnuText_Italic.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.cmnuText_Italic.Size = New System.Drawing.Size(200, 22)
        Me.cmnuText_Italic.Text = "Italic"
        '
        'cmnuText_Underline
        '
        Me.cmnuText_Underline.Image = CType(resources.GetObject("cmnuText_Underline.Image"), System.Drawing.Image)
        Me.cmnuText_Underline.Name = "cmnuText_Underline"
        Me.cmnuText_Underline.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.U), System.Windows.Forms.Keys)
        Me.cmnuText_Underline.Size = New System.Drawing.Size(200, 22)
        Me.cmnuText_Underline.Text = "Underline"
        '
        'cmnuText_Sep4
        '
        Me.cmnuText_Sep4.Name = "cmnuText_Sep4"
        Me.cmnuText_Sep4.Size = New System.Drawing.Size(197, 6)
        '
        'cmnuText_AlignLeft
        '
        Me.cmnuText_AlignLeft.Image = CType(resources.GetObject("cmnuText_AlignLeft.Image"), System.Drawing.Image)
        Me.cmnuText_AlignLeft.Name = "cmnuText_AlignLeft"
        Me.cmnuText_AlignLeft.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.cmnuText_AlignLeft.Size = New System.Drawing.Size(200, 22)
        Me.cmnuText_AlignLeft.Text = "Left"
        '
        'cmnuText_AlignCenter
        '
        Me.cmnuText_AlignCenter.Image = CType(resources.GetObject("cmnuText_AlignCenter.Image"), System.Drawing.Image)
        Me.cmnuText_AlignCenter.Name = "cmnuText_AlignCenter"
        Me.cmnuText_AlignCenter.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.cmnuText_AlignCenter.Size = New System.Drawing.Size(200, 22)
        Me.cmnuText_AlignCenter.Text = "Center"
        '
        'cmnuText_AlignRight
        '
        Me.cmnuText_AlignRight.Image = CType(resources.GetObject("cmnuText_AlignRight.Image"), System.Drawing.Image)
        Me.cmnuText_AlignRight.Name = "cmnuText_AlignRight"
        Me.cmnuText_AlignRight.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.cmnuText_AlignRight.Size = New System.Drawing.Size(200, 22)
        Me.cmnuText_AlignRight.Text = "Right"
        '
        'cmnuText_Sep5
        '
        Me.cmnuText_Sep5.Name = "cmnuText_Sep5"
        Me.cmnuText_Sep5.Size = New System.Drawing.Size(197, 6)
        '
        'cmnuText_Cancel
        '
        Me.cmnuText_Cancel.Image = CType(resources.GetObject("cmnuText_Cancel.Image"), System.Drawing.Image)
        Me.cmnuText_Cancel.Name = "cmnuText_Cancel"
        Me.cmnuText_Cancel.Size = New System.Drawing.Size(200, 22)
        Me.cmnuText_Cancel.Text = "Cancel"
        '
        'F_Edit_RTB
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(598, 276)
        Me.Controls.Add(Me.rtbText)
        Me.Controls.Add(Me.tspTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(606, 310)
        Me.Name = "F_Edit_RTB"
        Me.ShowInTaskbar = False
        Me.Text = "Edit RTB"
        Me.tspTop.ResumeLayout(False)
        Me.tspTop.PerformLayout()
        Me.cmnuText.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tspTop As System.Windows.Forms.ToolStrip
    Friend WithEvents tspOKButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspCancelButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents rtbText As System.Windows.Forms.RichTextBox
    Friend WithEvents tspSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tspCutButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspCopyButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspPasteButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmnuText As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmnuText_Cut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuText_Copy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuText_Paste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuText_Sep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmnuText_Cancel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tspSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tspUndoButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspRedoButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmnuText_Undo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuText_Redo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuText_Sep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tspSep3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tspFontButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspFontColorButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmnuText_Font As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuText_FontColor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuText_Sep3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tspSep4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tspBoldButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmnuText_Bold As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuText_Sep4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tspItalicButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmnuText_Italic As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tspUnderlineButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmnuText_Underline As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tspSep5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tspAlignLeftButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspAlignCenterButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspAlignRightButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmnuText_AlignLeft As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuText_AlignCenter As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuText_AlignRight As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuText_Sep5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tspSep6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tspIncreaseIndentButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspRemoveIndentButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspHangingIndentButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspSep7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tspBulletsButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspSep8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tspFindButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspFindReplace As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspSaveButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspSep9 As System.Windows.Forms.ToolStripSeparator

End Class
