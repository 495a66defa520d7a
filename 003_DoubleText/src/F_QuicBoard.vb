Public Class F_QuicBoard

#Region "Class-level declarations"

  Private mbOKClicked As Boolean = False

#End Region 'Class-level declarations

#Region "Event Handlers"

  ''' <summary>
  ''' This runs before the focused control sees the key, because KeyPreview is on.
  ''' </summary>
  Private Sub F_QuicBoard_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

    Dim controlPressed As Boolean = True

    With e
      If Not .Control Then
        Select Case .KeyCode
          Case Keys.Delete
            .Handled = True
            DeleteItem()
          Case Keys.Enter
            tspCopyToClipboardButton.PerformClick()
            Me.Close()
          Case Keys.Escape
            tspCloseButton.PerformClick()
          Case Keys.F1
            DisplayHelp("quicboard")
          Case Keys.F6
            .Handled = True
            tspCopyToClipboardButton.PerformClick()
        End Select
      ElseIf .Control = controlPressed Then
        Select Case .KeyCode
          Case Keys.P
            .Handled = True
            DisplayQuicBoardItem(Convert.ToInt32(nudItem.Value) - 1)
        End Select
      End If
    End With

  End Sub

  Private Sub F_QuicBoard_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
    ' Save the window state and dimensions
    AppINIValues.QuicBoardState = Me.WindowState
    ' Bounds are saved only in Normal state, so a maximized or minimized size never replaces the
    ' restore size.
    If Me.WindowState = FormWindowState.Normal Then
      AppINIValues.QuicBoardTop = Me.Top
      AppINIValues.QuicBoardLeft = Me.Left
      AppINIValues.QuicBoardWidth = Me.Width
      AppINIValues.QuicBoardHeight = Me.Height
    End If
    AppINIValues.WriteINI()
  End Sub

  Private Sub F_QuicBoard_Load(sender As Object, e As EventArgs) Handles Me.Load
    ' Load the window state and dimensions
    Me.Top = AppINIValues.QuicBoardTop
    Me.Left = AppINIValues.QuicBoardLeft
    Me.Width = AppINIValues.QuicBoardWidth
    Me.Height = AppINIValues.QuicBoardHeight
    ' WindowState is applied after the bounds, so those bounds become the restore bounds.
    Me.WindowState = AppINIValues.QuicBoardState
  
    SetNUDMaximum()
    ' The text may have originally been changed in the main window
    '   so it gets re-displayed:
    DisplaySelectedItem()

  End Sub

  Private Sub tspCloseButton_Click(sender As Object, e As EventArgs) Handles tspCloseButton.Click
    Me.Close()
  End Sub
  Private Sub tspCopyToClipboardButton_Click(sender As Object, e As EventArgs) Handles tspCopyToClipboardButton.Click
    ' Place the displayed text on the system Clipboard, 
    '   set the "OK Clicked" flag so it won't be restored to the clipboard:
    CopyToClipboard(Me.rtbText.Text)
    mbOKClicked = True
    Me.Close()
  End Sub
  Private Sub tspOKButton_Click(sender As Object, e As EventArgs) Handles tspOKButton.Click
    ' The callers read the displayed item through SelectedIndex when the dialog returns OK.
    Me.DialogResult = DialogResult.OK
  End Sub
  Private Sub tspDeleteButton_Click(sender As Object, e As EventArgs) Handles tspDeleteButton.Click
    DeleteItem()
  End Sub
  Private Sub tspPrintWindowButton_Click(sender As Object, e As EventArgs) Handles tspPrintWindowButton.Click
    ' The displayed text must be getting printed from 
    '   the main window TextBox, 
    '   because it might be large, the number of characters 
    '   might exceed 32767
    DisplayQuicBoardItem(Convert.ToInt32(nudItem.Value) - 1)
  End Sub
  Private Sub nudItem_ValueChanged(sender As Object, e As EventArgs) Handles nudItem.ValueChanged
    DisplaySelectedItem()
  End Sub

#End Region 'Event handlers

#Region "Public properties"

  ''' <summary>
  ''' Zero-based, so "Item 3" gives 2, and an emptied board gives -1.
  ''' </summary>
  Public ReadOnly Property SelectedIndex() As Integer
    Get
      ' Return the ordinal number minus 1
      Return Convert.ToInt32(Me.nudItem.Value) - 1
    End Get
  End Property

  Public ReadOnly Property SelectedText() As String
    Get
      Return Me.rtbText.Text
    End Get
  End Property

#End Region 'Public properties

#Region "Private methods"

  Private Sub DeleteItem()
    If quicBoard.Count <= 0 Then Exit Sub
    ' The default is No, so pressing Enter in the prompt keeps the item.
    If MessageBox.Show("Delete the displayed item from the QuicBoard?",
                       "QuicBoard",
                       MessageBoxButtons.YesNo,
                       MessageBoxIcon.Question,
                       MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub

    ' Remove the item from the QuicBoard
    quicBoard.RemoveAt(Convert.ToInt32(Me.nudItem.Value) - 1)

    ' Get the number of items in the board
    Dim QuicBoardCount As Integer = quicBoard.Count

    ' If that was the last item, set everything to nothing
    '   and disable buttons
    If QuicBoardCount <= 0 Then
      ' Minimum must drop to 0 before Value is set to 0, because a Value below Minimum throws. The
      ' ValueChanged that follows reads index -1, and DisplaySelectedItem swallows that.
      Me.nudItem.Minimum = 0
      Me.nudItem.Value = 0
      Me.nudItem.Enabled = False
      Me.lblOf.Visible = False
      Me.lblNumberItems.Visible = False
      rtbText.Text = ""
      Me.tspCopyToClipboardButton.Enabled = False
      Me.tspPrintWindowButton.Enabled = False
      Me.tspDeleteButton.Enabled = False
    Else
      ' Value goes back to 1 before the Maximum shrinks, so it is never above the new count.
      nudItem.Value = 1
      SetNUDMaximum()
      ' If Value was already 1, no ValueChanged fires, so the next item is shown explicitly.
      DisplaySelectedItem()
    End If

  End Sub
  Private Sub DisplaySelectedItem()
    Try
      ' Index is Value - 1, so Value 0 on an empty board gives -1, which throws here and leaves
      ' the text unchanged.
      Me.rtbText.Text = quicBoard.Item(Convert.ToInt32(Me.nudItem.Value) - 1)
    Catch ex As Exception
      ' Yes, get rid of possible exceptions here
    End Try
  End Sub
  Private Sub SetNUDMaximum()
    nudItem.Maximum = quicBoard.Count
    Me.lblNumberItems.Text = CStr(quicBoard.Count)
  End Sub

#End Region 'Private methods

End Class
