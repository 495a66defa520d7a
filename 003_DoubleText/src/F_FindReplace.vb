''' <summary>
''' Dialog that searches a caller-supplied RichTextBox and, in Replace mode, overwrites each match
''' with new text. Mode and TargetRTB must be set before the form loads, because Load reads both to
''' set the caption, enable or disable the replace controls, and prefill the search box. The search
''' position is kept between clicks in miStartIndex and miEndIndex, and each search begins where the
''' previous match ended. A match is shown by selecting it in the target box. On close, DialogResult
''' is OK only if the OK button was used.
''' </summary>
Public Class F_FindReplace

  Private mbOKClicked As Boolean = False
  ''' <summary>
  ''' Offset where the next search begins. It starts at 0, so the first search scans from the top of
  ''' the text, and it then moves to the end of each match.
  ''' </summary>
  Private miEndIndex As Integer = 0
  ''' <summary>
  ''' Offset of the last match, or -1 after a failed search. Replace uses it to place the next
  ''' search.
  ''' </summary>
  Private miStartIndex As Integer = 0
  Private meMode As M_Enums.FindReplaceMode = M_Enums.FindReplaceMode.Find
  Private moRTB As System.Windows.Forms.RichTextBox

  ''' <summary>
  ''' Closing by Escape, Cancel or the window frame leaves mbOKClicked False, so the result is
  ''' Cancel.
  ''' </summary>
  Private Sub F_Options_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    Select Case mbOKClicked
      Case False
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
      Case True
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Select
  End Sub

  Private Sub F_Options_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Select Case meMode
      Case M_Enums.FindReplaceMode.Find
        Me.Text = "Find"
        Me.lblReplaceWith.Enabled = False
        Me.txtReplaceWith.Enabled = False
        Me.btnReplace.Enabled = False
      Case M_Enums.FindReplaceMode.Replace
        Me.Text = "Find And Replace"
    End Select
    If moRTB.SelectionLength > 0 Then
      txtFind.Text = moRTB.SelectedText
    End If
  End Sub

  Private Sub F_Options_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
    Select Case e.KeyCode
      Case Keys.Escape
        Me.Close()
    End Select
  End Sub

  Private Sub tspOKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspOKButton.Click
    OKButton()
  End Sub

  Private Sub tspCancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspCancelButton.Click
    Me.Close()
  End Sub

  Private Sub btnFindNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindNext.Click
    FindNext()
    txtFind.Focus()
  End Sub

  Private Sub btnReplace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReplace.Click
    With moRTB
      ' Overwrites the current selection, which FindNext set to the last match.
      .SelectedText = txtReplaceWith.Text
    End With
    ' The next search starts after the replacement, so a shorter one skips no match.
    miEndIndex = miStartIndex + txtReplaceWith.Text.Length
    FindNext()
    txtFind.Focus()
  End Sub

#Region "Properties"

  Public WriteOnly Property Mode() As M_Enums.FindReplaceMode
    Set(ByVal value As M_Enums.FindReplaceMode)
      meMode = value
    End Set
  End Property
  Public WriteOnly Property TargetRTB() As System.Windows.Forms.RichTextBox
    Set(ByVal value As System.Windows.Forms.RichTextBox)
      moRTB = value
    End Set
  End Property
#End Region

#Region "Private Subs"

  Private Sub FindNext()
    Dim liResult As Integer = 0

    If txtFind.TextLength <= 0 Then
      DisplayError("A Find string is required", "Error", False)
      Me.txtFind.Focus()
      Exit Sub
    End If

    Try
      ' Searches from miEndIndex to the end of the text without highlighting. Any exception from
      ' Find, such as a start offset outside the text, is treated as not found.
      miStartIndex = moRTB.Find(txtFind.Text, miEndIndex, moRTB.TextLength, Windows.Forms.RichTextBoxFinds.NoHighlight)
    Catch ex As Exception
      miStartIndex = -1
    End Try

    Select Case miStartIndex
      Case Is < 0
        MessageBox.Show("Find string not found", "Find", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ' Disabling Replace after a miss keeps a stale selection from being overwritten.
        Me.btnReplace.Enabled = False
      Case Else
        ' Example: finding "cat" at offset 10 gives an end of 13, so characters 10 to 12 are
        ' selected and the next search starts at 13.
        miEndIndex = miStartIndex + txtFind.Text.Length
        With moRTB
          .SelectionStart = miStartIndex
          .SelectionLength = miEndIndex - miStartIndex
        End With
        ' Replace becomes available only after a successful match, and only in Replace mode.
        If meMode = M_Enums.FindReplaceMode.Replace Then Me.btnReplace.Enabled = True
      End Select
  End Sub

  Private Sub OKButton()
    mbOKClicked = True
    Me.Close()
  End Sub

#End Region

End Class
