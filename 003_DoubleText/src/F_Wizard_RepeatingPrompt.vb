Imports tgs_stringbuilder

Public Class F_Wizard_RepeatingPrompt

    Private mbLoadingForm As Boolean = True
    Private mbDataChanged As Boolean = False
    Private mbOKClicked As Boolean = False
    ''' <summary>
    ''' Holds five separators (indices 0 to 4) in the same order as the first five combo items.
    ''' "Other" has no entry, so adding a combo item before it needs a matching entry here.
    ''' </summary>
    Private mtDelimitChar(4) As String

    Private Sub F_RepeatingPromptWizard_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        'remember: if any changes have been done up to this point, DataChanged is true, otherwise it's false

        If mbLoadingForm = True Then
            ' Clears the flag on first activation only, so events raised while the form was
            ' loading don't count as user edits.
            mbDataChanged = False
            mbLoadingForm = False
        End If

    End Sub

    Private Sub F_RepeatingPromptWizard_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        'has the data changed?
        Select Case KeepChangedData(Me, mbDataChanged, Nothing)
            Case 0
                'ok ... add corrected data to table
                'have the other edits been done?
                If EditOK() Then

                    ' On this path the marker is built during closing, and the result is OK even
                    ' though no OK button was pressed.
                    BuildMarker()
                    mbOKClicked = True

                Else
                    'don't allow the form to close
                    e.Cancel = True
                    ' Exit here so a cancelled close does not save the position or set
                    ' DialogResult.
                    Exit Sub
                End If

            Case 1
                'let the user leave and don't save/keep any changes
            Case 2
                'don't allow the form to close
                e.Cancel = True
                Exit Sub
        End Select


        'save the last used position
        AppINIValues.RepeatingPromptWizardTop = Me.Top
        AppINIValues.RepeatingPromptWizardLeft = Me.Left
        'write the new INI file settings defaults to disk
        AppINIValues.WriteINI()

        'set the dialog result
        Select Case mbOKClicked
            Case True
                ' DialogResult is set here, on every close that is not cancelled.
                Me.DialogResult = Windows.Forms.DialogResult.OK
            Case False
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End Select
    End Sub

    Private Sub F_RepeatingPromptWizard_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Me.Top = AppINIValues.RepeatingPromptWizardTop
        Me.Left = AppINIValues.RepeatingPromptWizardLeft

        With cmbCharacters.Items
            .Add("Comma")
            .Add("Space")
            .Add("Tab")
            .Add("Semi-Colon")
            .Add("Colon")
            .Add("Other")
        End With

        ' Setting the index raises SelectedIndexChanged, which disables txtOtherCharacter and sets
        ' mbDataChanged. The flag is cleared again at the end of Load.
        cmbCharacters.SelectedIndex = 0
        'other supporting entries
        mtDelimitChar(0) = ","
        mtDelimitChar(1) = " "
        mtDelimitChar(2) = vbTab
        mtDelimitChar(3) = ";"
        mtDelimitChar(4) = ":"

        ' Raises ValueChanged, which relabels rdoTrailing and sets mbDataChanged.
        nudSpaces.Value = 1

        mbDataChanged = False
    End Sub

    Private Sub F_RepeatingPromptWizard_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Select Case e.KeyCode
            Case Keys.F1
                DisplayHelp("embeddingrepeatingprompts")
            ' KeyPreview is on, so Enter reaches the form even while a control has focus.
            Case Keys.Enter
                'ok
                If EditOK() Then
                    BuildMarker()
                    OKButton()
                End If
            Case Keys.Escape
                Me.Close()
        End Select

    End Sub

    Private Sub tspOKButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tspOKButton.Click
        If EditOK() Then
            BuildMarker()
            OKButton()
        End If
    End Sub

    Private Sub tspCancelButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tspCancelButton.Click
        Me.Close()
    End Sub

    Private Sub cmbCharacters_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCharacters.SelectedIndexChanged
        If cmbCharacters.SelectedIndex = cmbCharacters.Items.Count - 1 Then
            'the last entry was selected, enable the Other txt window
            txtOtherCharacter.Enabled = True
            txtOtherCharacter.Focus()
        Else
            txtOtherCharacter.Enabled = False
        End If
        Call TurnOnDataChanged()
    End Sub
  
    Private Sub nudSpaces_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudSpaces.ValueChanged
        Select Case nudSpaces.Value
            ' 0 and 1 both use the singular label.
            Case 0, 1
                rdoTrailing.Text = "trailing space"
            Case Else
                rdoTrailing.Text = "trailing spaces"
        End Select
        'data changed routine
        TurnOnDataChanged()
    End Sub

    Private Sub BuildMarker()
        'build the marker syntax and return value in gtNewMarker

        Dim oNewMarker As New C_Marker_Repeating_Prompt
        Dim sSep As String
        Dim o_sb As C_StringBuilder
        '------------------

        With oNewMarker
            .DisplayedName = txtDisplayedName.Text
            'merge the separation string if the user selected to merge a character(s)
            sSep = ""
            Select Case cmbCharacters.SelectedIndex

                ' "Other" must stay the last item. Its index is one past the end of mtDelimitChar,
                ' so it has to be caught here before the array lookup.
                Case cmbCharacters.Items.Count - 1
                    sSep = txtOtherCharacter.Text
                Case Else
                    'save user's character
                    sSep = mtDelimitChar(cmbCharacters.SelectedIndex)
            End Select
            'merge additional characters
            If nudSpaces.Value > 0 Then

                o_sb = New C_StringBuilder
                If rdoLeading.Checked = True Then
                    'add to left of separator character
                    With o_sb
                        ' Example: 2 spaces with Comma gives "  ," when leading and ",  " when
                        ' trailing. With 0 spaces this block is skipped and the bare separator is
                        ' used.
                        .AppendChars(" ", Convert.ToInt32(nudSpaces.Value))
                        .AppendString(sSep)
                    End With
                Else
                    'rdoTrailing.checked = true
                    'add to right of separator character
                    With o_sb
                        .AppendString(sSep)
                        .AppendChars(" ", Convert.ToInt32(nudSpaces.Value))
                    End With
                End If
                sSep = o_sb.FullText
            End If
            'finalize dataload
            .SeparationString = sSep
            ' The built marker is handed back through gtNewMarker.
            gtNewMarker = .Marker
        End With
        ' Cleared so the close that follows OK sees no pending changes.
        mbDataChanged = False
    End Sub

    Private Function EditOK() As Boolean
        'are we okay to okay?
        txtDisplayedName.Text = txtDisplayedName.Text.Trim
        ' Runs after trimming, so a name of only whitespace is rejected.
        If txtDisplayedName.TextLength <= 0 Then
            DisplayError("A Displayed Name is required", "Error", False)
            txtDisplayedName.Focus()
            Exit Function
        End If
        If InvalidMarkerCharacter(txtDisplayedName.Text, False, "_") Then
            MayNotContainMessage("Displayed Name")
            txtDisplayedName.Focus()
            Exit Function
        End If

        If cmbCharacters.SelectedIndex = cmbCharacters.Items.Count - 1 Then
            'verify other character has something in it!
            If txtOtherCharacter.Text.Trim.Length <= 0 Then
                DisplayError("An Other character is required", "Error", False)
                txtOtherCharacter.Focus()
                Exit Function
            ElseIf InvalidMarkerCharacter(txtOtherCharacter.Text, False, "_") Then
                MayNotContainMessage("Other character")
                txtOtherCharacter.Focus()
                Exit Function
            End If
        End If

        Return True
    End Function

    Private Sub OKButton()
        mbOKClicked = True
        Me.Close()
    End Sub

    Private Sub TurnOnDataChanged() Handles txtDisplayedName.TextChanged, rdoLeading.CheckedChanged, rdoTrailing.CheckedChanged, txtOtherCharacter.TextChanged
        mbDataChanged = True
    End Sub

End Class
