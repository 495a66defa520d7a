''' <summary>
''' Collects a list name and its items, validates them and turns them into marker strings in
''' gtNewMarkers for the caller to use. The OK button, or choosing to save while closing, runs
''' EditOK and then BuildMarker; only when both succeed is mbOKClicked set, and FormClosing turns
''' that flag into DialogResult.OK, otherwise Cancel. A caller can preload items through AddListItem
''' and can supply an edit form through EditForm so the name is checked against lists already in
''' that form's text. Window position, size and state are restored on Load and written back to the
''' INI settings on every close that is not cancelled.
''' </summary>
Friend Class F_Wizard_List_Create
  Private mbLoadingForm As Boolean = True
  Private mbDataChanged As Boolean = False
  Private mbOKClicked As Boolean = False
  Private moEditForm As F_Edit_LibraryFile

  ''' <summary>
  ''' Text set before the first activation, such as items added through AddListItem, fires
  ''' TextChanged; clearing mbDataChanged here keeps that preloaded text from counting as a user
  ''' edit.
  ''' </summary>
  Private Sub F_Wizard_List_Create_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
    If mbLoadingForm = True Then
      mbDataChanged = False
      mbLoadingForm = False
    End If
  End Sub
  Private Sub F_Wizard_List_Create_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    Dim bContinueClosing As Boolean = True
    Dim bFailed As Boolean

    ' Save runs the same validation and marker building as the OK button, and any failure cancels
    ' the close so the user can correct the input; NotSave falls through and closes with
    ' DialogResult.Cancel.
    Select Case M_Common.KeepChangedData(Me, mbDataChanged, Nothing)
      Case M_Enums.DataChanged.Save
        'User wants to save
        If EditOK() Then
          BuildMarker(bFailed)
          If bFailed Then
            e.Cancel = True
            Exit Sub
          Else
            mbOKClicked = True
          End If
        Else
          e.Cancel = True
          Exit Sub
        End If
      Case M_Enums.DataChanged.NotSave
        'User Does not want to save
      Case M_Enums.DataChanged.Cancel
        'User canceled closing
        e.Cancel = True
        Exit Sub
    End Select

    'Save window size and state for next time
    M_Common.AppINIValues.CreateListWizardState = Me.WindowState
    ' Bounds are stored only in Normal state so a maximized or minimized window does not overwrite
    ' the size to restore next time.
    If Me.WindowState = FormWindowState.Normal Then
      M_Common.AppINIValues.CreateListWizardTop = Me.Top
      M_Common.AppINIValues.CreateListWizardLeft = Me.Left
      M_Common.AppINIValues.CreateListWizardWidth = Me.Width
      M_Common.AppINIValues.CreateListWizardHeight = Me.Height
    End If
    M_Common.AppINIValues.WriteINI()

    ' mbOKClicked is set only by OKButton or by the Save branch above, after markers were built
    ' successfully.
    Select Case mbOKClicked
      Case False
        Me.DialogResult = DialogResult.Cancel
      Case True
        Me.DialogResult = DialogResult.OK
    End Select
  End Sub
  Private Sub F_Wizard_List_Create_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
    Me.Top = M_Common.AppINIValues.CreateListWizardTop
    Me.Left = M_Common.AppINIValues.CreateListWizardLeft
    Me.Width = M_Common.AppINIValues.CreateListWizardWidth
    Me.Height = M_Common.AppINIValues.CreateListWizardHeight
    ' WindowState is applied after the bounds so a window restored from maximized returns to the
    ' saved normal size.
    Me.WindowState = M_Common.AppINIValues.CreateListWizardState
  End Sub
  Private Sub F_Wizard_List_Create_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
    Select Case e.KeyCode
      Case Keys.F1
        M_Common.DisplayHelp("createlocalandpubliclist")
      Case Keys.Escape
        Me.Close()
    End Select
  End Sub

  Private Sub tspOKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspOKButton.Click
    Dim bFailed As Boolean

    ' Markers are only rebuilt after validation passes, and the form closes only if the user did
    ' not cancel during BuildMarker.
    If EditOK() Then
      Call BuildMarker(bFailed)
      If bFailed = False Then
        Call OKButton()
      End If
    End If
  End Sub
  Private Sub tspCancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspCancelButton.Click
    Me.Close()
  End Sub

  Private Sub txtListName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtListName.TextChanged
    mbDataChanged = True
  End Sub
  Private Sub txtListItems_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtListItems.TextChanged
    mbDataChanged = True
  End Sub

  '**************************** External Subroutines Called By Caller ****************************
  Public Sub AddListItem(ByVal ListItem As String)
    ' The separator goes only between items, so adding "a" then "b" gives "a" CRLF "b" with no
    ' leading blank line.
    If Me.txtListItems.TextLength > 0 Then
      Me.txtListItems.AppendText(vbCrLf)
    End If
    Me.txtListItems.AppendText(ListItem)
  End Sub
  Public WriteOnly Property EditForm() As Form
    Set(ByVal value As Form)
      moEditForm = value
    End Set
  End Property
  '**************************** Private Subroutines ****************************
  Private Sub BuildMarker(ByRef Failed As Boolean)
    'Assumptions: 
    '   * txtListName has been validated to be OK
    '   * txtListItems has been validated to be OK

    gtNewMarkers = New String() {}

    ' Fills gtNewMarkers with the list marker, one marker per kept item and the end marker;
    ' because nothing is added until the loop finishes, an early cancel leaves gtNewMarkers empty.
    Dim oArray As New tgs_arrays.C_Arrays
    Dim itmList As New C_List
    Dim tItems() As String = New String() {}
    Dim i As Integer
    Dim j As Integer
    Dim s As String = ""
    Dim oStringBuilder As New tgs_stringbuilder.C_StringBuilder
    Dim oStrings As New tgs_strings.C_Strings

    Failed = False

    With itmList
      .Name = txtListName.Text
      ' The text box's own lines; blank and whitespace-only lines are dropped below.
      tItems = txtListItems.Lines
      ' Each line is highlighted while it is checked so the user can see which item a warning
      ' refers to; IndexOf finds the first occurrence, so a repeated line highlights its earlier
      ' copy.
      txtListItems.Focus()  'Force textbox to set selectionstart properly
      For i = 0 To tItems.GetUpperBound(0)
        txtListItems.SelectionStart = txtListItems.Text.IndexOf(tItems(i))
        txtListItems.SelectionLength = tItems(i).Length
        txtListItems.ScrollToCaret()

        s = tItems(i).Trim
        If s.Length > 0 Then
          ' The message shows the raw line as Before and s as After, and answering No stops the
          ' whole build.
          If InvalidMarkerCharacter(s, True, strUNDERSCORE) Then
            With oStringBuilder
              .Clear()
              .AppendString("This list item contained one or more illegal characters ... ~@^<>/ ...")
              .AppendString(vbCrLf)
              .AppendString("which have been replaced with underscores")
              .AppendString(vbCrLf)
              .AppendString(vbCrLf)
              .AppendString("Before: ")
              .AppendString(tItems(i))
              .AppendString(vbCrLf)
              .AppendString("After: ")
              .AppendString(s)
              .AppendString(vbCrLf)
              .AppendString(vbCrLf)
              .AppendString("Continue with save?")
              If MessageBox.Show(.FullText, "Save Public List", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                'User Cancelled
                Failed = True
                Exit Sub
              End If
            End With
          End If

          ' Example: lines "a", "   " and " b " give items "a" and "b", so gtNewMarkers ends with
          ' four entries.
          .AddItem(s)
        End If
      Next
    End With

    oArray.AddStringToArray(gtNewMarkers, itmList.ListMarker)
    For j = 0 To itmList.ItemCount - 1
      oArray.AddStringToArray(gtNewMarkers, itmList.ListItemMarker(j))
    Next j
    oArray.AddStringToArray(gtNewMarkers, itmList.ListEndMarker)

    ' Clearing the flag means the close that follows OK does not see pending changes.
    mbDataChanged = False
  End Sub
  ''' <summary>
  ''' Checks run in order (name present, name characters, items present, name unused), and the first
  ''' failure shows an error, focuses the field and returns False.
  ''' </summary>
  Private Function EditOK() As Boolean
    EditOK = False

    ' Writing the trimmed name back fires TextChanged, which marks the data as changed.
    txtListName.Text = txtListName.Text.Trim
    If Me.txtListName.TextLength <= 0 Then
      DisplayError("A List Name is required", "Error", False)
      Me.txtListName.Focus()
      Exit Function
    End If
    If InvalidMarkerCharacter(Me.txtListName.Text, False, strUNDERSCORE) Then
      MayNotContainMessage("List Name")
      Me.txtListName.Focus()
      Exit Function
    End If

    ' TextLength counts whitespace, so an items box holding only spaces passes here and
    ' BuildMarker then keeps no items, giving just the list and end markers.
    If Me.txtListItems.TextLength <= 0 Then
      DisplayError("At least one List Item is required", "Error", False)
      Me.txtListItems.Focus()
      Exit Function
    End If

    If Not moEditForm Is Nothing Then
      Dim oBLL_FindMarker As BLL_FindMarker
      Dim oMarker As C_Marker
      Dim j As Integer

      oBLL_FindMarker = New BLL_FindMarker
      oMarker = New C_Marker
      ' Every marker on each line is visited by feeding TrailingText back into FindMarker until
      ' none is found; an "LB/" marker whose first field matches the name, ignoring case, rejects
      ' it.
      For j = 0 To moEditForm.rtbText.Lines.Length - 1
        oBLL_FindMarker.LibraryFileRow = moEditForm.rtbText.Lines(j)
        oBLL_FindMarker.FindMarker()
        oMarker = oBLL_FindMarker.Marker
        Do While oBLL_FindMarker.MarkerFound
          If oMarker.Key = "LB/" Then
            If oMarker.mtMarkerFields(0).ToLower = Me.txtListName.Text.ToLower Then
              DisplayError("The List Name is already in use for another list", "Error", False)
              Exit Function
            End If
          End If
          oBLL_FindMarker.LibraryFileRow = oBLL_FindMarker.TrailingText
          oBLL_FindMarker.FindMarker()
          oMarker = oBLL_FindMarker.Marker
        Loop
      Next
    End If

    EditOK = True
  End Function
  ''' <summary>
  ''' Setting mbOKClicked before Close makes FormClosing report DialogResult.OK.
  ''' </summary>
  Private Sub OKButton()
    'Assumes that all tests then EditOK has returned true

    mbOKClicked = True

    Me.Close()
  End Sub
End Class
