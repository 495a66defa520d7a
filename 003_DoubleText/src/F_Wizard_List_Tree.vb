Imports tgs_folders_and_files
Imports tgs_stringbuilder
Imports tgs_strings

Public Class F_Wizard_List_Tree

  'Flags
  Private mbLoadingForm As Boolean = True         'Used to avoid going through the Form_Activated code every time the form is made active.
  Private mbDataChanged As Boolean = False
  Private mbOKClicked As Boolean = False


  'Form variables
  Private mtHomeLibraryPath As String = ""
  WriteOnly Property HomeLibraryPath As String
    Set(value As String)
      mtHomeLibraryPath = value
    End Set
  End Property


  'Form events
  Private Sub F_Wizard_List_Tree_Activated(sender As Object, e As EventArgs) Handles Me.Activated
    If mbLoadingForm Then               'Form initializations go here (this if statement decides whether the code inside has not yet been run)
      ' Load writes txtLibrary.Text, which fires TurnOnDataChanged, so the flag is cleared here or
      ' closing unchanged would still prompt.
      mbDataChanged = False
      mbLoadingForm = False           'Form fully loaded (all initializations have been done) - see "If" statement above
    End If
  End Sub

  Private Sub F_Wizard_List_Tree_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
    Select Case KeepChangedData(Me, mbDataChanged, Nothing)
      Case DataChanged.Save                       'Yes clicked
        If EditOK() Then
          BuildMarker()
          mbOKClicked = True
        Else
          e.Cancel = True
          Exit Sub
        End If
      Case DataChanged.NotSave                    'No clicked
      Case DataChanged.Cancel                     'Cancel clicked
        e.Cancel = True
        Exit Sub
    End Select

    'If we get to here, the form is closing

    If Me.WindowState = FormWindowState.Normal Then        'Save the form's position for next time
      AppINIValues.TreeListWizardTop = Me.Top
      AppINIValues.TreeListWizardLeft = Me.Left
    End If
    ' Runs on every close that gets this far, including Cancel.
    AppINIValues.WriteINI()

    ' Set here, not in OKButton, so a Yes answer to the save prompt also returns OK.
    Select Case mbOKClicked
      Case False
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
      Case True
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Select
  End Sub

  Private Sub F_Wizard_List_Tree_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    'One-time initialization of the form
    Me.Top = AppINIValues.TreeListWizardTop
    Me.Left = AppINIValues.TreeListWizardLeft

    txtLibrary.Text = mtHomeLibraryPath
  End Sub

  Private Sub F_Wizard_List_Tree_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
    Select Case e.KeyCode
      Case Keys.F1
        DisplayHelp("embeddingtreelistmarkers")
      ' Reaches the form first only because KeyPreview is True in the designer.
      Case Keys.Return
        If EditOK() Then
          BuildMarker()
          OKButton()
        End If
      Case Keys.Escape
        Me.Close()
    End Select
  End Sub


  'Control events
  Private Sub btnBrowse_Click(sender As Object, e As EventArgs) Handles btnBrowse.Click
    Dim oFolder_And_File As New C_Folders_And_Files
    Dim tSelectedFilename As String = ""

    ' A cancelled browse leaves the library and filename as they were.
    If Not oFolder_And_File.BrowseForFile(".DbT", "Treelist Files (*.DbT)|*.DbT", "Tree List", tSelectedFilename) Then
      txtDisplayedName.Focus()
      Exit Sub
    End If

    txtLibrary.Text = oFolder_And_File.FolderFromPath(tSelectedFilename, "\")
    ' Stored without extension; BuildMarker appends ".DbT" again.
    txtFilename.Text = oFolder_And_File.FilenameSansExtension(oFolder_And_File.FilenameFromPath(tSelectedFilename, False))

    txtDisplayedName.Focus()
  End Sub

  Private Sub tspOKButton_Click(sender As Object, e As EventArgs) Handles tspOKButton.Click
    If EditOK() Then
      BuildMarker()
      OKButton()
    End If
  End Sub

  Private Sub tspCancelButton_Click(sender As Object, e As EventArgs) Handles tspCancelButton.Click
    Me.Close()
  End Sub


  'Form functions
  Private Sub BuildMarker()
    Dim oMarker_List_Tree As New C_Marker_List_Tree
    Dim oStringBuilder As C_StringBuilder
    Dim oStrings As New C_Strings
    oStringBuilder = New C_StringBuilder        'Create the objects used

    With oMarker_List_Tree
      .DisplayedName = txtDisplayedName.Text
      ' With no file chosen nothing is appended, so the library alone never becomes the path.
      If txtFilename.TextLength > 0 Then
        With oStringBuilder
          .AppendString(oStrings.AddChar(txtLibrary.Text, "\"))
          .AppendString(txtFilename.Text)
          .AppendString(".DbT")
        End With
      End If

      .FilePath = oStringBuilder.FullText
      gtNewMarker = .Marker
    End With

    ' Cleared so the Close that follows does not treat the built marker as unsaved changes.
    mbDataChanged = False
  End Sub

  Private Function EditOK() As Boolean
    EditOK = False

    ' Trimmed text is written back, so a whitespace-only name becomes empty and counts as no name.
    txtDisplayedName.Text = txtDisplayedName.Text.Trim          'Remove leading and trailing whitespaces to ensure it is not pure whitespace
    ' An empty name is allowed and skips the character check.
    If txtDisplayedName.TextLength > 0 Then
      If InvalidMarkerCharacter(txtDisplayedName.Text, False, "_") Then
        MayNotContainMessage("Displayed Name")
        txtDisplayedName.Focus()
        Exit Function
      End If
    End If

    Return True
  End Function

  Private Sub OKButton()
    mbOKClicked = True
    Me.Close()
  End Sub


  'Convenience functions
  Private Sub TurnOnDataChanged() Handles txtDisplayedName.TextChanged, txtFilename.TextChanged, txtLibrary.TextChanged
    mbDataChanged = True
  End Sub
End Class
