' Hosts a rich-text editor form that loads an RTF file into rtbText, lets the user edit and format
' it through toolbar buttons, a context menu and keyboard shortcuts, and writes it back as rich
' text. The caller calls LoadTheFile first, which records the path and any load error for AnError
' and ErrorMsg, then shows the form and reads DialogResult. Every close passes through
' FormClosing, which may ask about unsaved edits, stores the window placement in AppINIValues, and
' saves when mbOKClicked is set. A failed save keeps the form open. Formatting commands go through
' SetFontStyle and SetBackcolors, which keep the bold, italic and underline indicators in step
' with the selection.
Option Explicit On
Option Infer Off

Imports System.IO

Public Class F_Edit_RTB
    ''' <summary>
    ''' Set by every rtbText TextChanged and cleared by Load and by a successful Save; FormClosing
    ''' asks about unsaved edits only while it is True.
    ''' </summary>
    Private mbDataChanged As Boolean = False
    ''' <summary>
    ''' Tells FormClosing to save and return OK; set by OKButton or by answer 0 from
    ''' KeepChangedData, and reset when Save fails so the next close attempt prompts again.
    ''' </summary>
    Private mbOKClicked As Boolean = False
    ''' <summary>
    ''' Read from the form's BackColor when the instance is built and used as the "off" look for the
    ''' style buttons.
    ''' </summary>
    Private mcColorUnselected As Color = Me.BackColor
    Private mcColorSelected As Color = Color.LightGray
    ''' <summary>
    ''' Stays empty unless LoadTheFile catches an exception; AnError is True exactly when this has
    ''' any characters.
    ''' </summary>
    Private mtErrorMsg As String = ""
    ''' <summary>
    ''' Set only by LoadTheFile, so LoadTheFile must run before Save is used.
    ''' </summary>
    Private mtFilePath As String = ""

    '------------------------------------------------------------------
    ' Form events
    '------------------------------------------------------------------
    Private Sub F_Edit_RTB_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'The form is closing, either by OK button click or other means.
        Dim tbExitNow As Boolean = True
        ' A close that did not come from OK prompts only when there are edits; an OK close or an
        ' unchanged text goes straight on.
        If mbOKClicked = False Then
            If mbDataChanged Then
                ' Answer 0 continues as if OK were clicked, so the save below runs; 1 closes and
                ' discards the edits; 2 cancels the close and returns before the placement is
                ' stored.
                Select Case KeepChangedData(Me, mbDataChanged, Nothing)
                    Case 0
                        mbOKClicked = True
                    Case 1
                        'ok
                    Case 2
                        e.Cancel = True
                        Exit Sub
                End Select
            End If
        End If

        'Update .INI info
        AppINIValues.EditRTBState = Me.WindowState
        ' Bounds are stored only in the Normal state, so a maximized or minimized window does not
        ' overwrite the size and position that Load restores.
        If Me.WindowState = FormWindowState.Normal Then
            AppINIValues.EditRTBTop = Me.Top
            AppINIValues.EditRTBLeft = Me.Left
            AppINIValues.EditRTBWidth = Me.Width
            AppINIValues.EditRTBHeight = Me.Height
        End If
        ' The INI is written before any save, so placement is kept even when the save below fails
        ' and the form stays open.
        AppINIValues.WriteINI()

        ' tbExitNow is always True, so this second case is simply the mbOKClicked = True path.
        Select Case mbOKClicked
            Case False
                Me.DialogResult = DialogResult.Cancel
            Case tbExitNow
                ' On a failed save the form stays open.
                If Not Save() Then
                    ' Clearing the flag means the next close goes through the unsaved-changes
                    ' prompt again, because mbDataChanged is still True after a failed save.
                    mbOKClicked = False
                    e.Cancel = True
                    Exit Sub
                End If
                Me.DialogResult = DialogResult.OK
        End Select
    End Sub
    Private Sub F_Edit_RTB_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Ctrl+H and Ctrl+Y set SuppressKeyPress so the keystroke goes no further than this
        ' handler; Ctrl+F and Ctrl+S do not.
        If e.Control Then
            Select Case e.KeyCode
                Case Keys.F
                    'Find...
                    FindReplace(FindReplaceMode.Find)
                Case Keys.H
                    'Find and Replace...
                    FindReplace(FindReplaceMode.Replace)
                    e.SuppressKeyPress = True
                Case Keys.S
                    Save()
                Case Keys.Y
                    TextRedo()
                    e.SuppressKeyPress = True
            End Select
        Else
            Select Case e.KeyCode
                Case Keys.Escape
                    Me.Close()
                Case Keys.F1
                    ' The help topic is chosen from the title set through FormTitle: a title
                    ' ending in "Overview" opens the overview topic, any other title opens the
                    ' notepad topic.
                    If Me.Text.EndsWith("Overview") Then
                        DisplayHelp("editanoverview")
                    Else
                        DisplayHelp("editanotepad")
                    End If
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Placement is restored from the INI values, and WindowState is applied after the bounds so
    ''' that the Normal-state size is what the window returns to.
    ''' </summary>
    Private Sub F_Edit_RTB_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = AppINIValues.EditRTBTop
        Me.Left = AppINIValues.EditRTBLeft
        Me.Width = AppINIValues.EditRTBWidth
        Me.Height = AppINIValues.EditRTBHeight
        Me.WindowState = AppINIValues.EditRTBState
        SetRTBTabs(rtbText)
        ' TextChanged fired by LoadTheFile or the RichText setter before the form loads would have
        ' set the flag; clearing it here means only later edits count as changes.
        mbDataChanged = False
    End Sub
    '------------------------------------------------------------------
    ' Menu item/Toolbar clicks
    '------------------------------------------------------------------
    Private Sub tspOKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspOKButton.Click
        ' OK is handled through OKButton so that FormClosing takes the save path.
        OKButton()
    End Sub
    Private Sub tspCancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspCancelButton.Click
        Me.Close()
    End Sub
    Private Sub tspSaveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspSaveButton.Click
        Save()
    End Sub

    Private Sub tspCopyButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspCopyButton.Click
        TextCopy()
    End Sub

    Private Sub tspCutButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspCutButton.Click
        TextCut()
    End Sub

    Private Sub tspPasteButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspPasteButton.Click
        TextPaste()
    End Sub

    Private Sub tspUndoButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspUndoButton.Click
        TextUndo()
    End Sub

    Private Sub tspRedoButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspRedoButton.Click
        TextRedo()
    End Sub

    Private Sub tspFontButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspFontButton.Click
        FontChange()
    End Sub

    Private Sub tspFontColorButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspFontColorButton.Click
        FontChangeColor()
    End Sub

    Private Sub tspBoldButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspBoldButton.Click
        TextBold()
    End Sub

    Private Sub tspItalicButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspItalicButton.Click
        TextItalic()
    End Sub

    Private Sub tspUnderlineButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspUnderlineButton.Click
        TextUnderline()
    End Sub

    Private Sub tspAlignLeftButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspAlignLeftButton.Click
        TextAlignLeft()
    End Sub

    Private Sub tspAlignCenterButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspAlignCenterButton.Click
        TextAlignCenter()
    End Sub

    Private Sub tspAlignRightButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspAlignRightButton.Click
        TextAlignRight()
    End Sub

    Private Sub tspIncreaseIndentButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspIncreaseIndentButton.Click
        TextIncreaseIndent()
    End Sub
    Private Sub tspRemoveIndentButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspRemoveIndentButton.Click
        TextRemoveIndent()
    End Sub

    Private Sub tspHangingIndentButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspHangingIndentButton.Click
        TextHangingIndent()
    End Sub

    Private Sub tspBulletsButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspBulletsButton.Click
        TextBullets()
    End Sub

    Private Sub tspFindButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspFindButton.Click
        FindReplace(FindReplaceMode.Find)
    End Sub

    Private Sub tspFindReplace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspFindReplace.Click
        FindReplace(FindReplaceMode.Replace)
    End Sub

    '------------------------------------------------------------------
    ' Context Menu Opening/Closing/Clicks
    '------------------------------------------------------------------
    Private Sub cmnuText_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmnuText.Opening
        ' Cut and Copy are enabled only for a non-empty selection, the same test TextCut and
        ' TextCopy use before beeping.
        If rtbText.SelectionLength > 0 Then
            cmnuText_Cut.Enabled = True
            cmnuText_Copy.Enabled = True
        Else
            cmnuText_Cut.Enabled = False
            cmnuText_Copy.Enabled = False
        End If
        ' Paste uses the same clipboard test as TextPaste, so the menu item is never enabled when
        ' TextPaste would only beep.
        If Clipboard.ContainsText OrElse Clipboard.ContainsImage Then
            cmnuText_Paste.Enabled = True
        Else
            cmnuText_Paste.Enabled = False
        End If
        cmnuText_Undo.Enabled = rtbText.CanUndo
        cmnuText_Redo.Enabled = rtbText.CanRedo
    End Sub
    Private Sub cmnuText_Copy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuText_Copy.Click
        TextCopy()
    End Sub
    Private Sub cmnuText_Cut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuText_Cut.Click
        TextCut()
    End Sub
    Private Sub cmnuText_Paste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuText_Paste.Click
        TextPaste()
    End Sub

    Private Sub cmnuText_Undo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuText_Undo.Click
        TextUndo()
    End Sub
    Private Sub cmnuText_Redo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuText_Redo.Click
        TextRedo()
    End Sub

    Private Sub cmnuText_Font_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuText_Font.Click
        FontChange()
    End Sub
    Private Sub cmnuText_FontColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuText_FontColor.Click
        FontChangeColor()
    End Sub

    Private Sub cmnuText_Bold_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuText_Bold.Click
        TextBold()
    End Sub
    Private Sub cmnuText_Italic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuText_Italic.Click
        TextItalic()
    End Sub
    Private Sub cmnuText_Underline_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuText_Underline.Click
        TextUnderline()
    End Sub

    Private Sub cmnuText_AlignLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuText_AlignLeft.Click
        TextAlignLeft()
    End Sub
    Private Sub cmnuText_AlignCenter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuText_AlignCenter.Click
        TextAlignCenter()
    End Sub
    Private Sub cmnuText_AlignRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuText_AlignRight.Click
        TextAlignRight()
    End Sub

    '------------------------------------------------------------------
    ' Text SelectionChanged/TextChanged
    '------------------------------------------------------------------
    ' Selection Changed
    Private Sub rtbText_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rtbText.SelectionChanged
        ' Moving the caret or selection refreshes the bold, italic and underline indicators to
        ' match the text now selected.
        SetBackcolors()
    End Sub
    Private Sub rtbText_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rtbText.TextChanged
        mbDataChanged = True
    End Sub
    '------------------------------------------------------------------
    ' Public functions
    '------------------------------------------------------------------
    Public Sub LoadTheFile(ByVal FilePath As String)
        ' The path is stored before the load is tried, so Save writes there even when the file is
        ' missing or fails to load.
        mtFilePath = FilePath
        Try
            If File.Exists(FilePath) Then
                rtbText.LoadFile(FilePath, RichTextBoxStreamType.RichText)
            Else
                ' A missing file gives an empty editor with no error recorded; the first Save then
                ' creates the file.
                rtbText.Text = ""
            End If
        Catch ex As Exception
            ' Load failures are kept rather than thrown; the caller reads AnError and ErrorMsg
            ' after this call.
            mtErrorMsg = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Returns True and clears mbDataChanged on success; on failure it shows the message and
    ''' returns False, which FormClosing uses to keep the form open. The toolbar and Ctrl+S ignore
    ''' the result.
    ''' </summary>
    Public Function Save() As Boolean
        Try
            ' Rich text, matching the RichText format used by LoadTheFile. (Mono's SaveFile with
            ' only a path writes plain text unless the name ends in ".rtf".)
            rtbText.SaveFile(mtFilePath, RichTextBoxStreamType.RichText)
            mbDataChanged = False
            Return True
        Catch ex As Exception
            DisplayError(ex.Message, "Error", False)
            Return False
        End Try
    End Function
    Public ReadOnly Property AnError() As Boolean
        Get
            AnError = mtErrorMsg.Length > 0
        End Get
    End Property
    Public ReadOnly Property ErrorMsg() As String
        Get
            ErrorMsg = mtErrorMsg
        End Get
    End Property
    Public WriteOnly Property FormTitle() As String
        Set(ByVal value As String)
            Me.Text = value
        End Set
    End Property
    ''' <summary>
    ''' Reads or replaces the whole document as RTF markup, bypassing the file path used by
    ''' LoadTheFile and Save.
    ''' </summary>
    Public Property RichText() As String
        Get
            RichText = rtbText.Rtf
        End Get
        Set(ByVal value As String)
            rtbText.Rtf = value
        End Set
    End Property
    '------------------------------------------------------------------
    ' Private functions
    '------------------------------------------------------------------
    Private Sub FindReplace(ByVal Mode As FindReplaceMode)
        ' rtbText gets focus first, then a new non-modal F_FindReplace is shown on it each time,
        ' so several can be open at once.
        rtbText.Focus()
        With New F_FindReplace
            .TargetRTB = rtbText
            .Mode = Mode
            .Show()
        End With
    End Sub
    Private Sub FontChange()
        Dim Dlg As New FontDialog
        With Dlg
            ' The dialog opens on the selection's current font, and the chosen font is applied to
            ' the selection only when the user presses OK.
            .Font = rtbText.SelectionFont
            If .ShowDialog = DialogResult.OK Then
                rtbText.SelectionFont = .Font
            End If
        End With
    End Sub
    Private Sub FontChangeColor()
        Dim Dlg As New ColorDialog
        With Dlg
            ' The picked color is applied to the selected text only on OK; cancelling leaves the
            ' selection unchanged.
            If .ShowDialog = DialogResult.OK Then
                rtbText.SelectionColor = .Color
            End If
        End With
    End Sub
    Private Sub OKButton()
        ' The flag must be set before Close, because FormClosing reads it to decide between saving
        ' and cancelling.
        mbOKClicked = True
        Me.Close()
    End Sub
    Private Sub SetBackcolors()
        ' Change button back colors and context menu checks to 
        ' reflect current state of text selection
        Try
            ' SelectionFont is Nothing when the selection mixes fonts; the resulting exception is
            ' caught below and the indicators keep their previous state.
            If rtbText.SelectionFont.Bold Then
                tspBoldButton.BackColor = mcColorSelected
                cmnuText_Bold.Checked = True
            Else
                tspBoldButton.BackColor = mcColorUnselected
                cmnuText_Bold.Checked = False
            End If
            If rtbText.SelectionFont.Italic Then
                tspItalicButton.BackColor = mcColorSelected
                cmnuText_Italic.Checked = True
            Else
                tspItalicButton.BackColor = mcColorUnselected
                cmnuText_Italic.Checked = False
            End If
            If rtbText.SelectionFont.Underline Then
                tspUnderlineButton.BackColor = mcColorSelected
                cmnuText_Underline.Checked = True
            Else
                tspUnderlineButton.BackColor = mcColorUnselected
                cmnuText_Underline.Checked = False
            End If
        Catch ex As Exception
            'Skip it
        End Try
    End Sub
    ''' <summary>
    ''' Builds a new font from ft's family and size with exactly the three requested styles, so any
    ''' other style on ft, such as strikeout, is dropped. Example: on bold underlined text
    ''' TextItalic passes True, True, True and the selection becomes Bold Or Italic Or Underline.
    ''' </summary>
    Private Sub SetFontStyle(ByVal ft As Font, ByVal BoldStyle As Boolean, ByVal ItalicStyle As Boolean, ByVal UnderlineStyle As Boolean)
        With rtbText
            If BoldStyle = False Then
                If ItalicStyle = False Then
                    If UnderlineStyle = False Then
                        .SelectionFont = New Font(ft.FontFamily, ft.Size, FontStyle.Regular)
                    ElseIf UnderlineStyle Then
                        .SelectionFont = New Font(ft.FontFamily, ft.Size, FontStyle.Underline)
                    End If
                Else
                    If UnderlineStyle = False Then
                        .SelectionFont = New Font(ft.FontFamily, ft.Size, FontStyle.Italic)
                    ElseIf UnderlineStyle Then
                        .SelectionFont = New Font(ft.FontFamily, ft.Size, FontStyle.Italic Or FontStyle.Underline)
                    End If
                End If
            Else
                If ItalicStyle = False Then
                    If UnderlineStyle = False Then
                        .SelectionFont = New Font(ft.FontFamily, ft.Size, FontStyle.Bold)
                    ElseIf UnderlineStyle Then
                        .SelectionFont = New Font(ft.FontFamily, ft.Size, FontStyle.Bold Or FontStyle.Underline)
                    End If
                Else
                    If UnderlineStyle = False Then
                        .SelectionFont = New Font(ft.FontFamily, ft.Size, FontStyle.Bold Or FontStyle.Italic)
                    ElseIf UnderlineStyle Then
                        .SelectionFont = New Font(ft.FontFamily, ft.Size, FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline)
                    End If
                End If
            End If
            ' Focus goes back to the text after a toolbar click, and the indicators are refreshed
            ' directly because changing the font may not raise SelectionChanged.
            .Focus()
        End With
        Me.SetBackcolors()
    End Sub
    Private Sub TextAlignCenter()
        rtbText.SelectionAlignment = HorizontalAlignment.Center
        SetBackcolors()
    End Sub
    Private Sub TextAlignLeft()
        rtbText.SelectionAlignment = HorizontalAlignment.Left
        SetBackcolors()
    End Sub
    Private Sub TextAlignRight()
        rtbText.SelectionAlignment = HorizontalAlignment.Right
        SetBackcolors()
    End Sub
    Private Sub TextBold()
        ' With a mixed-font selection there is no single font to toggle, so the command beeps and
        ' does nothing; TextItalic and TextUnderline use the same guard.
        If rtbText.SelectionFont Is Nothing Then
            Beep()
            Exit Sub
        End If
        ' Only the bold flag is inverted; italic and underline are passed through unchanged.
        SetFontStyle(rtbText.SelectionFont, Not rtbText.SelectionFont.Bold, rtbText.SelectionFont.Italic, rtbText.SelectionFont.Underline)
    End Sub
    Private Sub TextBullets()
        With rtbText
            ' Toggles bullets on the selected paragraphs, setting BulletIndent to 20 each time
            ' bullets are turned on.
            If .SelectionBullet = False Then
                .BulletIndent = 20
                .SelectionBullet = True
            Else
                .SelectionBullet = False
            End If
        End With
        SetBackcolors()
    End Sub
    Private Sub TextCopy()
        If rtbText.SelectionLength > 0 Then
            rtbText.Copy()
        Else
            Beep()
        End If
    End Sub
    Private Sub TextCut()
        If rtbText.SelectionLength > 0 Then
            rtbText.Cut()
        Else
            Beep()
        End If
    End Sub
    Private Sub TextHangingIndent()
        With rtbText
            ' Acts as a toggle: any positive hanging indent is removed, otherwise a 20-pixel
            ' hanging indent is applied.
            If .SelectionHangingIndent > 0 Then
                .SelectionHangingIndent = 0
            Else
                .SelectionHangingIndent = 20
            End If
        End With
        SetBackcolors()
    End Sub
    Private Sub TextIncreaseIndent()
        With rtbText
            ' Each click adds 20 pixels to the selection indent with no upper limit.
            .SelectionIndent += 20
        End With
    End Sub
    Private Sub TextItalic()
        If rtbText.SelectionFont Is Nothing Then
            Beep()
            Exit Sub
        End If
        SetFontStyle(rtbText.SelectionFont, rtbText.SelectionFont.Bold, Not rtbText.SelectionFont.Italic, rtbText.SelectionFont.Underline)
    End Sub
    Private Sub TextPaste()
        ' Both plain text and images count as pasteable; with neither on the clipboard the command
        ' only beeps.
        If Clipboard.ContainsText OrElse Clipboard.ContainsImage Then
            rtbText.Paste()
        Else
            Beep()
        End If
    End Sub
    Private Sub TextRedo()
        ' An empty redo stack is ignored silently, unlike Copy, Cut and Paste, which beep.
        If rtbText.CanRedo Then rtbText.Redo()
    End Sub
    Private Sub TextRemoveIndent()
        With rtbText
            ' Steps down by 20 until the remainder is 20 or less, then goes straight to 0 so the
            ' indent never turns negative; for example 50 becomes 30, then 10, then 0.
            If .SelectionIndent > 20 Then
                .SelectionIndent -= 20
            Else
                .SelectionIndent = 0
            End If
        End With
    End Sub
    Private Sub TextUndo()
        ' Guarded by CanUndo, the same value the context menu uses to enable its Undo item.
        If rtbText.CanUndo Then rtbText.Undo()
    End Sub
    Private Sub TextUnderline()
        If rtbText.SelectionFont Is Nothing Then
            Beep()
            Exit Sub
        End If
        ' Only the underline flag is inverted; bold and italic keep their current state from the
        ' selection's font.
        SetFontStyle(rtbText.SelectionFont, rtbText.SelectionFont.Bold, rtbText.SelectionFont.Italic, Not rtbText.SelectionFont.Underline)
    End Sub
End Class
