' Provides a dialog that builds a prompt marker from a displayed name and a default value, and
' stores it in the global gtNewMarker for the calling form. PopulateListview lists existing "P/"
' and "PO/" markers, either from the text of the form passed through EditForm or from every
' library file in LibraryFolder as well, so the user can copy their values by double-clicking. The
' OK button, the Enter key and the Save answer in FormClosing all run EditOK and then BuildMarker.
' FormClosing then saves the window geometry to the INI values and sets DialogResult from
' mbOKClicked. EditForm should be set before the form loads, because Load fills the list from that
' form's text.
Imports tgs_listview

Public Class F_Wizard_Prompt

#Region " Class Level Declarations "

    'Control level variables
  Private mbLoadingForm As Boolean = True   'Indicates if an activate event is part of first activation
  Private mbDataChanged As Boolean = False  'Indicates if the form data has been modified by user
  Private mbOKClicked As Boolean = False     'Tracks whether user clicked OK button

    'Enumerations
  Private meResponseType As ResponseType = ResponseType.Required    'Default value; there must always be a response

   'Reference to parent form
  Private moEditForm As New F_Edit_LibraryFile


#End Region

#Region " Form Events "

  ''' <summary>
  ''' Activated fires every time the form regains focus, so the flag limits the reset to the first
  ''' activation.
  ''' </summary>
  Private Sub F_PromptWizard_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated

    If mbLoadingForm = True Then

      mbDataChanged = False
      mbLoadingForm = False

    End If

  End Sub


  ''' <summary>
  ''' Every close path passes through here, including Cancel, Escape, the title bar and OKButton. A
  ''' Save answer that fails validation, or a Cancel answer, cancels the close and skips the INI
  ''' update.
  ''' </summary>
  Private Sub F_PromptWizard_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    Dim eConfirmResponse As DataChanged

    'Assume the user is closing form without saving changes
    eConfirmResponse = KeepChangedData(Me, mbDataChanged, Nothing)

    Select Case eConfirmResponse

      Case DataChanged.Save  'Save changes; but do not close form if EditOK fails

        If EditOK Then   'Build a marker if edits were correct

          BuildMarker()
          ' Setting this makes the DialogResult assignment at the end report OK, just as a close
          ' from the OK button does.
          mbOKClicked = True

        Else

          e.Cancel = True

          Exit Sub

        End If


      Case DataChanged.NotSave

      Case DataChanged.Cancel

        e.Cancel = True

        Exit Sub

    End Select    'KeepChangedData


    'Update INI file
    AppINIValues.PromptWizardState = Me.WindowState

    ' Bounds are saved only in the Normal state, so maximized or minimized bounds never replace
    ' the restored size and position.
    if Me.WindowState = FormWindowState.Normal
      AppINIValues.PromptWizardTop = me.Top
      AppINIValues.PromptWizardLeft = me.left
      AppINIValues.PromptWizardWidth = me.Width
      AppINIValues.PromptWizardHeight = me.Height

    end if

    appinivalues.WriteINI()

    ' Runs last so that DialogResult reflects every branch above, whichever way the form was
    ' closed.
    select case mbOKClicked    'reset dialog result
      case True
        me.DialogResult = System.Windows.Forms.DialogResult.OK
      case False
        me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    end select

  End Sub


  ''' <summary>
  ''' Window geometry is restored before the list is filled. PopulateListview reads moEditForm and
  ''' the radio button state, so both must be ready by now.
  ''' </summary>
  Private Sub F_PromptWizard_Load(sender As Object, e As System.EventArgs) Handles Me.Load

    Me.Top = AppINIValues.PromptWizardTop
    Me.Left = AppINIValues.PromptWizardLeft
    Me.Width = AppINIValues.PromptWizardWidth
    Me.Height = AppINIValues.PromptWizardHeight
    Me.WindowState = AppINIValues.PromptWizardState

    PopulateListview()

  End Sub 'F_PromptWizard_Load


  Private Sub F_PromptWizard_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

    Select Case e.KeyCode
      Case Keys.F1
     'online help
        DisplayHelp("embeddingprompts")
      ' Enter follows the same validate-build-close path as the OK button.
      Case Keys.Enter
        If EditOK() Then
          BuildMarker()
          OKButton()
        End If
      Case Keys.Escape
        Me.Close()
    End Select

  End Sub


  Private Sub tspOKButton_Click(sender As System.Object, e As System.EventArgs) Handles tspOKButton.Click

    If EditOK() Then

      BuildMarker()
      OKButton()

    End If

  End Sub


  Private Sub tspCancelButton_Click(sender As System.Object, e As System.EventArgs) Handles tspCancelButton.Click

    Me.Close()

  End Sub


  ''' <summary>
  ''' Copies column 1 (displayed name) and column 2 (default value) of the first selected row. When
  ''' nothing is selected, Item(0) throws and the empty Catch ignores it. The copy fires
  ''' TextChanged, which marks the data as changed.
  ''' </summary>
  Private Sub lvwExistingMarkers_DoubleClick(sender As Object, e As System.EventArgs) Handles lvwExistingMarkers.DoubleClick

    Try
      With lvwExistingMarkers.SelectedItems.Item(0)    'Copy found marker values to new prompt display controls
        Me.txtDisplayedName.Text = .SubItems(1).Text
        Me.txtDefaultValue.Text = .SubItems(2).Text
      End With

    Catch ex As Exception

    End Try

  End Sub    'lvwExistingMarkers_DoubleClick


  Private Sub lvwExistingMarkers_Resize(sender As Object, e As System.EventArgs) Handles lvwExistingMarkers.Resize

    ' Column width handling is delegated to C_Listview, applied to column index 1 on every resize.
    Dim oResizeListViewColumn As New C_Listview()

    oResizeListViewColumn.ResizeColumn(lvwExistingMarkers, 1)   'resize default value column

  End Sub    'lvwExistingMarkers_Resize


  Private Sub rdoAllLibraryFiles_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rdoAllLibraryFiles.CheckedChanged

    ' PopulateListview reads rdoAllLibraryFiles.Checked to decide whether to scan only the edit
    ' text or the library files too.
    PopulateListview()
    lvwExistingMarkers.Focus()

  End Sub


  Private Sub rdoEditText_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rdoEditText.CheckedChanged

    PopulateListview()
    lvwExistingMarkers.Focus()

  End Sub


  Private Sub txtDefaultValue_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDefaultValue.TextChanged

    mbDataChanged = True

  End Sub


  Private Sub txtDisplayedName_TextChanged(sender As Object, e As System.EventArgs) Handles txtDisplayedName.TextChanged

    mbDataChanged = True

  End Sub

#End Region

#Region "Properties"

  Public WriteOnly Property EditForm() As Form
    Set(ByVal value As Form)
      ' DirectCast throws InvalidCastException unless the form passed in is an F_Edit_LibraryFile.
      moEditForm = DirectCast(value,F_Edit_LibraryFile)
    End Set
  End Property

  Dim mtLibraryFolder As String = ""   'Library folder
  Public WriteOnly Property LibraryFolder() As String
    Set(ByVal value As String)

      mtLibraryFolder = value

    End Set
  End Property

  ''' <summary>
  ''' Only shown in lblMarker; BuildMarker does not use it.
  ''' </summary>
  Public WriteOnly Property MarkerName() As String
    Set(ByVal Value As String)

      lblMarker.Text = Value

    End Set
  End Property


  Public WriteOnly Property PromptType() As ResponseType
    Set(ByVal Value As ResponseType)

      meResponseType = Value

    End Set
  End Property

#End Region

#Region "Methods"

  ''' <summary>
  ''' C_Marker_Prompt composes the marker text from the three fields, and the result is published
  ''' through gtNewMarker. Clearing mbDataChanged means a close after OK finds no unsaved edits
  ''' pending.
  ''' </summary>
  Private Sub BuildMarker()

    Dim oNewPromptMarker As New C_Marker_Prompt()

    With oNewPromptMarker

      .DisplayedName = txtDisplayedName.Text
      .DefaultValue = txtDefaultValue.Text
      .ResponseType = meResponseType

        gtNewMarker = .Marker   'make prompt available to calling forms

    End With    'oNewPromptMarker

    mbDataChanged = False

  End Sub


  ''' <summary>
  ''' Trims both text boxes in place, so "  City " becomes "City". It stops at the first failure,
  ''' shows a message and focuses that box. The displayed name is required, while the default value
  ''' may be empty but must pass the same character check when present.
  ''' </summary>
  Private Function EditOK() As Boolean

    Dim bResult As Boolean = False

    ' Writing the trimmed text back fires TextChanged whenever trimming changes the text, which
    ' sets mbDataChanged.
    txtDisplayedName.Text = txtDisplayedName.Text.Trim()

    If txtDisplayedName.TextLength <= 0 Then
      DisplayError("A Displayed Name is required", "Error", False)
      txtDisplayedName.Focus()
    ElseIf InvalidMarkerCharacter(txtDisplayedName.Text, False, "_") Then        'ValidDisplayName
      MayNotContainMessage("Displayed Name")
      txtDisplayedName.Focus()
    Else
      txtDefaultValue.Text = txtDefaultValue.Text.Trim()
      If txtDefaultValue.Text.Trim().Length() > 0 AndAlso InvalidMarkerCharacter(txtDefaultValue.Text, False, "_") Then
        MayNotContainMessage("Default Name")
        txtDefaultValue.Focus()
      Else
        Return True
      End If
    End If

    Return bResult

  End Function


  Private Sub OKButton()

    ' The flag is set before Close so that FormClosing assigns DialogResult OK.
    mbOKClicked = True

    Me.Close()

  End Sub    'OKButton


  ''' <summary>
  ''' Group "0" holds the markers from the edit text. Library file F goes in group F+1, so the first
  ''' file gets key "1" and never collides with the edit group. Each row is scanned by calling
  ''' FindMarker, then feeding TrailingText back in until MarkerFound is False.
  ''' </summary>
  Private Sub PopulateListview()

    TurnOnHourglass()

    lvwExistingMarkers.Items.Clear()    'Delete existing items


    Dim oFindMarker As New BLL_FindMarker(), tKey As String, tIndex As String

    Dim tTitle As String

    Dim oLibraryFiles As C_Library_Files
    Dim oLibraryFile As C_Library_File
    Dim oMarker As New C_Marker()


    'First add markers in edit file
    tKey = "0"
    tTitle = ""

    With lvwExistingMarkers

      ' BeginUpdate suspends redrawing while rows are added; every exit path below calls
      ' EndUpdate.
      .BeginUpdate()

      .Groups.Add(tKey, "Edit Text")

      ' Empty edit text has no lines, so the loop body never runs.
      For I As Integer = 0 To moEditForm.rtbText.Lines.Count() - 1

        oFindMarker.LibraryFileRow = moEditForm.rtbText.Lines(I) 'find markers in edit file

        oFindMarker.FindMarker()

        oMarker = oFindMarker.Marker

        Do While oFindMarker.MarkerFound

          If oMarker.Key = "P/" OrElse oMarker.Key = "PO/" Then 'only search for matching prompts

            Dim oNewItem As New ListViewItem()   'add match

            With oNewItem

              .SubItems(0).Text = oMarker.KeyName
              .SubItems.Add(oMarker.mtMarkerFields(0))

              ' When the marker has no second field, indexing it throws, and a blank subitem keeps
              ' every row at three columns.
              Try

                .SubItems.Add(oMarker.mtMarkerFields(1))

              Catch et As System.Exception

                .SubItems.Add(" ")

              End Try

              .Group = lvwExistingMarkers.Groups(tKey)

            End With

            lvwExistingMarkers.Items.Add(oNewItem)
            oNewItem = Nothing

          End If    ' end if matching prompt

          ' Rescanning only the text after the current marker moves forward through the row;
          ' without this the loop would keep finding the same marker.
          oFindMarker.LibraryFileRow = oFindMarker.TrailingText    'find next marker

          oFindMarker.FindMarker()
          oMarker = oFindMarker.Marker

        Loop

      Next I

      'Then add prompts in library files
      If rdoAllLibraryFiles.Checked = False Then   'if searching only the current edit file

        ' This early exit must end the update and restore the cursor itself, because it skips the
        ' calls at the end of the method.
        .EndUpdate()

        TurnOnArrow()

        Exit Sub

      End If


      oLibraryFiles = New C_Library_Files(mtLibraryFolder, False)  'add only prompts from .dtl files

      For F As Integer = 0 To oLibraryFiles.Count - 1

        tKey = (F + 1).ToString
        oLibraryFile = New C_Library_File(oLibraryFiles.FilePath(F), True, False)

        ' The group header is the file's title or its file name, depending on the
        ' ShowFilenamesOnNavPanel setting.
        If AppINIValues.ShowFilenamesOnNavPanel = False Then
          .Groups.Add(tKey, oLibraryFile.Title)
        ElseIf AppINIValues.ShowFilenamesOnNavPanel = True Then
          .Groups.Add(tKey, oLibraryFiles.FileNameLessExtension(F))
        End If

        For I As Integer = 0 To oLibraryFile.RowCount - 1

          oFindMarker.LibraryFileRow = oLibraryFile.FileRow(I) 'find markers in library file'
          oFindMarker.FindMarker()
          oMarker = oFindMarker.Marker

          Do While oFindMarker.MarkerFound

            If oMarker.Key = "P/" OrElse oMarker.Key = "PO/" Then  'only search for matching prompts

              Dim oNewItem As New ListViewItem()     'add match

              With oNewItem

                .SubItems(0).Text = oMarker.KeyName
                .SubItems.Add(oMarker.mtMarkerFields(0))
                .SubItems.Add(oMarker.MarkerField(1))
                .Group = lvwExistingMarkers.Groups(tKey)

              End With

              lvwExistingMarkers.Items.Add(oNewItem)
              oNewItem = Nothing

            End If


            oFindMarker.LibraryFileRow = oFindMarker.TrailingText    'find next marker

            oFindMarker.FindMarker()
            oMarker = oFindMarker.Marker


          Loop

        Next I

      Next F

      .EndUpdate()

    End With    'end with listview

    ' Restores the normal cursor after the hourglass set at the start.
    TurnOnArrow()


  End Sub

#End Region

End Class    'Class F_PromptWizard
