''' <summary>
''' Shows the system clipboard's text in an editable rich text box and writes edits back to the
''' clipboard on request. The update button's Enabled flag doubles as the unsaved-changes marker:
''' every text change sets it, while reloading from the clipboard or writing back clears it, and
''' closing checks it to offer a save. Window bounds and state are restored from AppINIValues on
''' load and written back on close. Keyboard shortcuts reach the toolbar actions, and the quicBoard
''' collection can take the current text or supply an entry to copy onto the clipboard.
''' </summary>
Public Class F_Clipboard

    Private Sub F_Clipboard_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        Dim BREAK As Boolean = True

        ' BREAK is simply True, so this reads as "Control is held": with Ctrl only F, H, P and S
        ' act, and without it only the function keys and Escape, so Ctrl+F1 shows no help.
        If e.Control = BREAK Then
            Select Case e.KeyCode

                Case Keys.F
                    e.Handled = True
                    Call FindReplace(FindReplaceMode.Find)

                Case Keys.H
                    e.Handled = True
                    Call FindReplace(FindReplaceMode.Replace)

                Case Keys.P
                    e.Handled = True
                    tspPrintWindowButton.PerformClick()

                Case Keys.S
                    e.Handled = True
                    tspUpdateClipboardButton.PerformClick()
            End Select

        Else
            Select Case e.KeyCode

                Case Keys.Escape
                    e.Handled = True
                    Call tspCloseButton.PerformClick()

                Case Keys.F1
                    ' Unlike the other keys, F1 leaves Handled unset.
                    Call DisplayHelp("clipboard")

                Case Keys.F3
                    e.Handled = True
                    ' F3 does the clear work directly rather than clicking the clear button, so no
                    ' Refresh happens first.
                    Call ClearClipboard()
                    Call DisplayClipboard()

                Case Keys.F5
                    e.Handled = True
                    Call tspPasteToQuicBoardButton.PerformClick()

                Case Keys.F6
                    e.Handled = True
                    Call CopyFromQuicBoard()


            End Select
        End If

    End Sub

    Private Sub F_Clipboard_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        ' The enabled update button means the text differs from the clipboard; Yes writes it back,
        ' No falls through, Cancel keeps the form open and skips saving the layout.
        If tspUpdateClipboardButton.Enabled Then
            Select Case MessageBox.Show("Save changes?", "Closing", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

                Case Windows.Forms.DialogResult.Yes
                    tspUpdateClipboardButton.PerformClick()

                Case Windows.Forms.DialogResult.Cancel
                    e.Cancel = True
                    Exit Sub
            End Select
        End If

        AppINIValues.ClipboardState = Me.WindowState
        ' Bounds are stored only in Normal state so a maximized or minimized size never replaces
        ' the restored bounds, while the state itself is always stored.
        If Me.WindowState = FormWindowState.Normal Then
            AppINIValues.ClipboardTop = Me.Top
            AppINIValues.ClipboardLeft = Me.Left
            AppINIValues.ClipboardWidth = Me.Width
            AppINIValues.ClipboardHeight = Me.Height
        End If
        AppINIValues.WriteINI()

    End Sub

    Private Sub F_Clipboard_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Bounds are applied before WindowState, so a window reopened maximized still restores to
        ' its saved normal size.
        Me.Top = AppINIValues.ClipboardTop
        Me.Left = AppINIValues.ClipboardLeft
        Me.Width = AppINIValues.ClipboardWidth
        Me.Height = AppINIValues.ClipboardHeight
        Me.WindowState = AppINIValues.ClipboardState

        Call DisplayClipboard()
        Call SetPasteAndClearButtons()

    End Sub

    Private Sub rtbClipboard_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rtbClipboard.TextChanged

        ' Fires for programmatic loads too, which is why DisplayClipboard clears the flag again
        ' after assigning the text.
        tspUpdateClipboardButton.Enabled = True
        Call SetPasteAndClearButtons()

    End Sub

    Private Sub tspClearButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tspClearButton.Click

        Me.Refresh()
        Call ClearClipboard()
        Call DisplayClipboard()

    End Sub

    Private Sub tspCloseButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tspCloseButton.Click
        Me.Close()
    End Sub

    Private Sub tspCopyFromQuicBoardButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tspCopyFromQuicBoardButton.Click

        Me.Refresh()
        Call CopyFromQuicBoard()

    End Sub

    Private Sub tspFindButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tspFindButton.Click
        Call FindReplace(FindReplaceMode.Find)
    End Sub

    Private Sub tspFindReplaceButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tspFindReplaceButton.Click
        Call FindReplace(FindReplaceMode.Replace)
    End Sub

    Private Sub tspPasteToQuicBoardButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tspPasteToQuicBoardButton.Click
        ' The button is enabled only when there is text, but F5 reaches this through PerformClick
        ' as well.
        quicBoard.Add(rtbClipboard.Text)
    End Sub

    Private Sub tspPrintWindowButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tspPrintWindowButton.Click

        Dim HeaderLine As String = ""
        ' InputBox gives an empty string on Cancel, which just prints without the extra header
        ' line.
        HeaderLine = InputBox("(Optional) 2nd Line For Header", "Print Clipboard")


        ' Doc and Tab name include Double Text
        Dim strDocAndTabName As String = "" ' individual page header/footer
        Dim strHeader As String = ""
        Dim dt As DateTime = DateTime.Now
        Dim sb As New tgs_stringbuilder.C_StringBuilder
        With sb
            .AppendString("Double Text")
            .AppendString(" ")
            .AppendString("Clipboard")
            ' Captured before anything else is appended, so the document and window title are just
            ' "Double Text Clipboard" while the header goes on to add the optional line and a
            ' timestamp.
            strDocAndTabName = .FullText

            If HeaderLine.Length > 0 Then
                .AppendString(Constants.vbNewLine)
                .AppendString(HeaderLine)
            End If

            .AppendString(Constants.vbNewLine)
            ' The date uses a fixed M/d/yyyy pattern, while the time uses the current culture's
            ' short time format.
            .AppendString(dt.ToString("M/d/yyyy", Globalization.DateTimeFormatInfo.CurrentInfo))
            .AppendString(" ")
            .AppendString(dt.ToString("t", Globalization.DateTimeFormatInfo.CurrentInfo))
            .AppendString(Constants.vbNewLine)
            strHeader = .FullText
        End With

        Dim cps As C_Print_Source = New C_Print_Source(rtbClipboard)
        With cps
            .CenterHeaderText = True ' must be already true unless changed. use before headertext.
            .HeaderText = strHeader
        End With

        With New Print_Window
            .DocumentName = strDocAndTabName
            .TitleText = strDocAndTabName
            .Go(cps)
        End With

    End Sub

    Private Sub tspUpdateClipboardButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tspUpdateClipboardButton.Click

        ' The clipboard is always cleared; an empty editor leaves it empty, since SetText rejects
        ' empty text.
        Clipboard.Clear()
        If rtbClipboard.Text.Length > 0 Then
            Clipboard.SetText(rtbClipboard.Text)
        End If
        tspUpdateClipboardButton.Enabled = False

    End Sub

    Private Sub CopyFromQuicBoard()

        ' No entries shows a message and stops; one entry is copied without asking; more opens a
        ' picker dialog.
        Select Case quicBoard.Count

            Case 0
                Call DisplayOops("The QuicBoard is empty", True, Nothing)
                Exit Sub

            Case 1

                Call CopyToClipboard(quicBoard(0))


            Case Else

                Dim intIndex As Integer = -1

                With New F_QuicBoard
                    If .ShowDialog = Windows.Forms.DialogResult.OK Then

                        intIndex = .SelectedIndex

                    End If
                    ' Disposed explicitly because a form shown with ShowDialog is not disposed
                    ' when it closes; SelectedIndex is read first.
                    .Dispose()

                End With

                ' An index of -1 means the dialog was not confirmed, so the editor is left
                ' untouched.
                If intIndex > -1 Then
                    CopyToClipboard(quicBoard(intIndex))
                Else
                    Exit Sub
                End If

        End Select

        ' Reloads the editor from the clipboard after the copy and clears the unsaved flag.
        Call DisplayClipboard()

    End Sub

    Private Sub DisplayClipboard()

        ' Assigning Text raises TextChanged, which enables the update button, so the next line
        ' must follow to mark the text as matching the clipboard.
        rtbClipboard.Text = Clipboard.GetText()
        tspUpdateClipboardButton.Enabled = False

    End Sub

    Private Sub FindReplace(ByVal Mode As FindReplaceMode)

        With New F_FindReplace
            ' Each call opens a new modeless find dialog bound to this text box.
            .TargetRTB = rtbClipboard
            .Mode = Mode
            .Show()
        End With

    End Sub

    Private Sub SetPasteAndClearButtons()

        ' Length is never negative, so the test is really for empty text; print, clear and
        ' add-to-quicBoard are enabled or disabled together, on load and after every text change.
        Dim intLen As Integer = rtbClipboard.Text.Length

        If intLen <= 0 Then
            tspPrintWindowButton.Enabled = False
            tspClearButton.Enabled = False
            tspPasteToQuicBoardButton.Enabled = False
        Else
            tspPrintWindowButton.Enabled = True
            tspClearButton.Enabled = True
            tspPasteToQuicBoardButton.Enabled = True
        End If


    End Sub

End Class
