''' <summary>
''' Dialog that asks which history entries to delete and reports whether the user confirmed. The OK
''' button and Enter both go through OKButton, which sets a flag before closing; FormClosing turns
''' that flag into DialogResult OK, so any other close (Cancel, Escape or the window's close box)
''' yields Cancel. Callers may call AllOnly or OneOnly before showing the form to disable options,
''' then read DeleteOption afterwards. DeleteOption returns All or SelectedOnly when that radio
''' button is checked, and otherwise falls back to SelectedPlusAllPrevious, even if nothing is
''' checked. F1 shows help.
''' </summary>
Public Class F_DeleteHistory
    Private mbOKClicked As Boolean = False

    Private Sub F_DeleteHistory_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Select Case mbOKClicked
            Case False
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Case True
                Me.DialogResult = Windows.Forms.DialogResult.OK
        End Select
    End Sub

    Private Sub F_DeleteHistory_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.F1
                DisplayHelp("deletinghistory")
            Case Keys.Enter
                OKButton()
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

    Public Sub AllOnly()
        Me.rdoSelectedPlus.Enabled = False
    End Sub

    Public Sub OneOnly()
        Me.rdoAll.Enabled = False
        Me.rdoSelectedPlus.Enabled = False
    End Sub

    Public ReadOnly Property DeleteOption() As M_Enums.HistoryDelete
        Get
            Select Case True
                Case Me.rdoAll.Checked
                    Return M_Enums.HistoryDelete.All
                Case Me.rdoSelected.Checked
                    Return M_Enums.HistoryDelete.SelectedOnly
                Case Else
                    Return M_Enums.HistoryDelete.SelectedPlusAllPrevious
            End Select
        End Get
    End Property

    Private Sub OKButton()
        mbOKClicked = True
        Me.Close()
    End Sub
End Class
