' Edits one library text file in a rich text box, colouring each "~@>…<@~" marker that is valid
' and, for PPCL files, each GOTO, then validates the entries and saves them through
' C_Library_File_New. Highlighting is done on an off-screen copy, and the result is copied back
' while redraw is off; the caret and first visible line are saved in fields before this and
' restored after it. mbIgnoreChange keeps the form's own text changes from re-entering
' TextChanged, and mbDataChanged records unsaved edits. Wizard dialogs hand their marker text back
' through gtNewMarker or gtNewMarkers, which InsertText places at the caret.
Imports tgs_dateroutines
Imports tgs_stringbuilder
Imports tgs_strings
Imports tgs_folders_and_files
Imports tgs_enums

Partial Public Class F_Edit_LibraryFile
  Inherits System.Windows.Forms.Form

#Region " Variables "

#End Region


#Region " Events "

#Region " Buttons "

#End Region


#Region " Checkboxes "

#End Region


#Region " RichtextBox "

  ''' <summary>
  ''' Saves the caret and top line, then restores them. Reshowing the line must come before
  ''' restoring the selection, because reshowing moves the caret to the start of that line.
  ''' </summary>
  Private Sub rtbText_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rtbText.Click
    Call RTB_GetCurrentCursor()
    Call RTB_GetFirstLineNumber()
    Call RTB_ReshowFirstLine(rtbText)
    Call RTB_ResetCurrentCursor(rtbText)
  End Sub


  ''' <summary>
  ''' HiliteMarkers sets mbIgnoreChange before it replaces the Rtf, so its own change does not loop
  ''' back through this handler or mark the file dirty.
  ''' </summary>
  Private Sub rtbText_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rtbText.TextChanged
    If mbIgnoreChange = False Then
      Call HiliteMarkers()
      Call TurnOnDataChanged()
    End If
  End Sub

#End Region

#End Region


#Region " Properties "

  ''' <summary>
  ''' Plain accessor over mtFilename.
  ''' </summary>
  Public Property Filename() As String
    Get
      Return mtFilename
    End Get
    Set(ByVal Value As String)
      mtFilename = Value
    End Set
  End Property


  ''' <summary>
  ''' mtLibraryPath is passed to the block and prompt wizards as LibraryFolder, while the save,
  ''' validation and list wizards read txtLibrary.Text instead.
  ''' </summary>
  Public Property LibraryPath() As String
    Get
      Return mtLibraryPath
    End Get
    Set(ByVal Value As String)
      mtLibraryPath = Value
    End Set
  End Property

#End Region


#Region " Methods "

#Region " Custom "

  ''' <summary>
  ''' No is the default button. Clearing the text raises TextChanged, which rehighlights and marks
  ''' the data as changed.
  ''' </summary>
  Private Sub ClearEditText()
    If MessageBox.Show("Erase the edit text?" _
                       , "Clear" _
                       , MessageBoxButtons.YesNo _
                       , MessageBoxIcon.Question _
                       , MessageBoxDefaultButton.Button2) = DialogResult.No Then
      Exit Sub
    End If

    rtbText.Text = ""
    chkPPCLFile.Checked = False
  End Sub


  ''' <summary>
  ''' The folder browser opens at the current library text, and txtLibrary is replaced only when
  ''' BrowseForFolder reports success.
  ''' </summary>
  Private Sub EditLibrary()
    Call TurnOnHourglass()
    Dim ttNewLibrary As String = ""
    Dim tclsFolders As New C_Folders_And_Files
    Dim tblnOK As Boolean = tclsFolders.BrowseForFolder(txtLibrary.Text, "Library", ttNewLibrary, True, False)

    If tblnOK Then
      txtLibrary.Text = ttNewLibrary
    End If
    Call TurnOnArrow()
  End Sub

  '''<summary>Check that all the data is present and in the correct format</summary>
  Private Function EditOK() As Boolean
    ' Every failure path falls through to return this False, so True comes only from the branch
    ' where the name is present and unchanged by cleansing, overwriting is accepted or not needed,
    ' and the text is non-blank.
    Dim tblnOK As Boolean = False
    Dim ttFilename As String = txtFilename.Text.Trim

    If ttFilename.Length <= 0 Then
      Call DisplayError("A Filename is required", "Error", False)
      txtFilename.Focus()
    Else
      Dim tblnCharsRemoved As Boolean

      ' CleanseName reports through tblnCharsRemoved. When characters were replaced, the cleaned
      ' name is shown and False is returned, so the user must confirm the corrected name.
      ttFilename = CleanseName(ttFilename, tblnCharsRemoved, "_")

      If tblnCharsRemoved Then
        txtFilename.Text = ttFilename
        Call TurnOnDataChanged()
        Dim tclsSB As New C_StringBuilder

        With tclsSB
          .AppendString("The Filename contained illegal characters")
          .AppendString(vbCrLf)
          .AppendString("which have been replaced with underscores")
          Call DisplayError(.FullText, "Error", False)
        End With

        txtFilename.Focus()
      Else
        Dim ttPathFilename As String = ""
        Dim tclsStrings As New C_Strings

        ttPathFilename = tclsStrings.AddChar(txtLibrary.Text, "\") & ttFilename
        tclsStrings = Nothing

        If System.IO.File.Exists(ttPathFilename) Then
          If MessageBox.Show("File exists. OK to overwrite?" _
                             , "Duplicate Filename" _
                             , MessageBoxButtons.YesNo _
                             , MessageBoxIcon.Warning _
                             , MessageBoxDefaultButton.Button2) = DialogResult.No Then
            ' Declining the overwrite leaves the function with its default False.
            Exit Function
          End If
        End If

        If rtbText.Text.Trim.Length <= 0 Then
          Call DisplayError("Text is required", "Error", False)
          rtbText.Focus()
        Else
          Return True
        End If
      End If
    End If

    Return tblnOK
  End Function

  ''' <summary>
  ''' The dialog is modeless and works directly on rtbText through TargetRTB.
  ''' </summary>
  Private Sub FindReplace(ByVal Mode As FindReplaceMode)
    Dim tForm As New F_FindReplace

    With tForm
      .TargetRTB = rtbText
      .Mode      = Mode
      .Show()
    End With
  End Sub

  ''' <summary>
  ''' Word wrap is off on the copy, so GetLineFromCharIndex counts real lines; the same-line test
  ''' below depends on that.
  ''' </summary>
  Private Sub HiliteMarkers()
    Call TurnOnHourglass()
    mbIgnoreChange = True
    Call RichtextboxBeginUpdate()
    Call RTB_GetCurrentCursor()
    Call RTB_GetFirstLineNumber()

    Dim tiStartLine As Integer
    Dim tiEndLine As Integer
    Dim tlngStartLine As Long
    Dim tlngEndLine As Long
    Dim tclsMarker As New C_Marker
    Dim ttRTBText As New RichTextBox
    Dim tFont As New Font("Courier New", 8.25)

    With ttRTBText
      .Font = tFont
      .WordWrap = False
      .Text = rtbText.Text
      ' Everything is reset to black first, so text that is no longer a valid marker loses its old
      ' colour.
      .Select(0, .TextLength)
      .SelectionColor = Color.Black

      tiStartLine = .Find("~@>")
      tiEndLine = 0
      tlngStartLine = 0
      tlngEndLine = 0

      ' Find returns -1 when nothing matches, which ends the loop. A missing closing tag also
      ' gives -1, which is below the start, so the exit below stops the scan.
      Do Until tiStartLine < 0
        tiEndLine = .Find("<@~", tiStartLine, RichTextBoxFinds.None)

        If tiEndLine < tiStartLine Then
          Exit Do
        End If

        tlngStartLine = .GetLineFromCharIndex(tiStartLine)
        tlngEndLine   = .GetLineFromCharIndex(tiEndLine)

        ' Check that start and end tags are on the same line
        If tlngStartLine = tlngEndLine Then
          ' tiEndLine moves to the last character of the closing tag. For "ab~@>X<@~", the start
          ' is 2 and the closing tag is at 6, so the end is 6+3-1=8 and the selection length is
          ' 8-2+1=7, covering "~@>X<@~".
          tiEndLine = tiEndLine + "<@~".Length - 1
          .SelectionStart = tiStartLine
          .SelectionLength = tiEndLine - tiStartLine + 1

          ' The full tagged text is parsed, and only a marker that is both found and valid is
          ' coloured.
          Dim tclsFindMarker As New BLL_FindMarker(.SelectedText)

          If tclsFindMarker.MarkerFound Then
            tclsMarker = tclsFindMarker.Marker

            If tclsMarker.MarkerValid Then
              .SelectionColor = clrMarkerHilite
            End If
          End If

          tclsFindMarker = Nothing
        Else
          ' The tags span lines, so the scan skips only the opening tag; an opening tag on the
          ' later line can still be paired.
          tiEndLine = tiStartLine + "~@>".Length - 1
        End If

        tiStartLine = .Find("~@>", tiEndLine, RichTextBoxFinds.None)
      Loop
    End With

    ' Highlight the PPCL "GOTO" commands
    If chkPPCLFile.Checked Then
      ' WholeWord without MatchCase makes the search ignore case, so "goto" is coloured as well.
      tiStartLine = ttRTBText.Find("GOTO", _
                                 0, _
                                 RichTextBoxFinds.WholeWord)

      Do Until tiStartLine < 0
        With ttRTBText
          .SelectionStart = tiStartLine
          .SelectionLength = "GOTO".Length
          .SelectionColor = clrGOTOHilite
        End With

        tiStartLine = ttRTBText.Find("GOTO", _
                                   tiStartLine + "GOTO".Length, _
                                   RichTextBoxFinds.WholeWord)
      Loop
    End If

    ' One Rtf assignment replaces the visible text. The TextChanged it raises is ignored because
    ' mbIgnoreChange is still True.
    rtbText.Rtf = ttRTBText.Rtf
    ttRTBText.Dispose()
    tFont.Dispose()
    ttRTBText = Nothing

    Call RTB_ReshowFirstLine(rtbText)
    Call RTB_ResetCurrentCursor(rtbText)

    ' Drawing resumes only after the scroll and selection are restored, so the user sees a single
    ' repaint. The guard is cleared last.
    Call RichtextboxEndUpdate()
    mbIgnoreChange = False
    Call TurnOnArrow()
  End Sub


  Private Sub InsertCommentMarker()
    mbIgnoreChange = True
    SendKeys.Send("|")
    mbIgnoreChange = False
  End Sub


  ''' <summary>
  ''' The inserted text takes the marker colour, and the colour is set back to black so later typing
  ''' is black. TextChanged is suppressed here, so the dirty flag is set directly.
  ''' </summary>
  Private Sub InsertText(ByVal NewText As String)
    mbIgnoreChange = True

    With rtbText
      .SelectionColor = clrMarkerHilite
      .SelectedText = NewText
      .SelectionColor = Color.Black
    End With

    mbIgnoreChange = False
    mbDataChanged = True
  End Sub

  Private Sub OKButton()
    ' The flag is set before Close, so code that runs during closing can tell an OK from any other
    ' close.
    mbOKClicked = True
    Me.Close()
  End Sub


#Region " RTF "

    Private Sub RichtextboxBeginUpdate()
      ' WM_SETREDRAW with wParam 0 stops the control painting; drawing is suppressed until
      ' RichtextboxEndUpdate.
      Call SendMessage(rtbText.Handle, WM_SETREDRAW, New IntPtr(0), IntPtr.Zero)
    End Sub

    Private Sub RichtextboxEndUpdate()
      ' A non-zero wParam re-enables drawing. Refresh is needed because the changes made while
      ' drawing was off were never painted.
      Call SendMessage(rtbText.Handle, WM_SETREDRAW, New IntPtr(-1), IntPtr.Zero)
      rtbText.Refresh()
    End Sub

    Private Sub RTB_GetCurrentCursor()
      miRTBCurStart = rtbText.SelectionStart
      miRTBCurLength = rtbText.SelectionLength
    End Sub

    Private Sub RTB_GetFirstLineNumber()
      ' The character nearest (4,4), just inside the top-left corner, lies on the first visible
      ' line.
      Dim ttPoint As Point = New Point(4, 4)
      Dim tiCharIndex As Integer = rtbText.GetCharIndexFromPosition(ttPoint)
      miRTBFirstVisibleLine = rtbText.GetLineFromCharIndex(tiCharIndex)
    End Sub

    Private Sub RTB_ResetCurrentCursor(ByRef RTB As RichTextBox)
      RTB.SelectionStart = miRTBCurStart
      RTB.SelectionLength = miRTBCurLength
    End Sub

    Private Sub RTB_ReshowFirstLine(ByRef RTB As RichTextBox)
      ' The length is zeroed first, so moving the start leaves only a caret, placed on the saved
      ' line, which scrolls it back into view.
      RTB.SelectionLength = 0
      RTB.SelectionStart = RTB.GetFirstCharIndexFromLine(miRTBFirstVisibleLine)
    End Sub
#End Region


  ' Save the current Library File
  Private Function SavedOK() As Boolean
    Dim tblnOK As Boolean = False
    Dim tiMaxLineNbr As Integer
    ' Get the filename
    Dim ttFilename As String = txtFilename.Text.Trim

    ' The extension test ignores case: "notes" becomes "notes.DbC", while "a.dbc" is kept as it
    ' is.
    If Not ttFilename.ToLower.EndsWith(".DbC".ToLower) Then
      ttFilename = ttFilename & ".DbC"
    End If

    If mbNewLibraryFile Then
      Dim tclsSB As New C_StringBuilder
      Dim tclsStrings As New C_Strings
      Dim ttPathFilename As String = tclsStrings.AddChar(txtLibrary.Text, "\") & ttFilename

      If System.IO.File.Exists(ttPathFilename) Then
        With tclsSB
          .AppendString("The Filename already exists in the Library")
          .AppendString(vbCrLf)
          .AppendString(vbCrLf)
          .AppendString("OK to overwrite?")

          If MessageBox.Show(tclsSB.FullText _
                           , "Duplicate Filename" _
                           , MessageBoxButtons.YesNo _
                           , MessageBoxIcon.Question _
                           , MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Exit Function
          End If
        End With
      End If

      ' Clear out any popup windows before showing the hourglass
      Me.Refresh()

      tclsStrings = Nothing
      tclsSB = Nothing

      ' Once cleared, later saves in this session skip the overwrite prompt.
      mbNewLibraryFile = False
    End If


    Call TurnOnHourglass()

    Dim tclsLibrary As New C_Library_File_New
    ' Folders and Files class needed to get the Filename Sans Extension 
    Dim tclsFolder As New C_Folders_And_Files
    Dim ttSBLine As String = ""

    ' Get the number of lines in the RTB
    tiMaxLineNbr = rtbText.Lines.Count - 1

    ' Declare the variables needed to protect the tabs
    Dim tiTabPos As Integer = 0
    Dim tcTAB As Char = vbTab
    Dim tiModulo As Integer = 0
    Dim ttLine1 As String = ""
    Dim ttLine2 As String = ""

    ' Load the data to the Library file class
    With tclsLibrary
      .Filename = ttFilename

      If txtTitle.Text.Trim.Length <= 0 Then
        ' A blank title defaults to the filename without its extension.
        .Title = tclsFolder.FilenameSansExtension(ttFilename)
      Else
        .Title = txtTitle.Text.Trim
      End If

      .Reminder         = txtReminder.Text.Trim
      .ResponseHistory  = chkResponseHistory.Checked
      .PPCLFile         = chkPPCLFile.Checked


      ' Create a temporary RTB to hold the Marker Line data
      ' so that tabs can be adjusted
      Dim ttSBText As New RichTextBox
      rtbText.WordWrap = False

      ' Load the text in the rich text box to the Library File
      For tiIndex As Integer = 0 To rtbText.Lines.Count - 1
        If rtbText.Lines(tiIndex).Length <= 0 Then
          ' An empty line is stored as the literal "%^&" rather than as nothing.
          ttSBText.AppendText("%^&")
        Else
          ttSBLine = rtbText.Lines(tiIndex)
          ' Replace any Tabs with spaces
          tiTabPos = ttSBLine.IndexOf(tcTAB)

          ' Note: Because the text is in a rich text box,
          ' and this format works with character positions
          ' rather than actual characters,
          ' need to deal with the situation in which the Tab
          ' is not in the first column.

          Do Until tiTabPos < 0
            ' Tab Modulo = (Tab length) - MOD(current position / Tab length)
            tiModulo = 8 - tiTabPos Mod 8

            ' Mod binds tighter than minus, so the pad is 8-(pos Mod 8). For "ab<Tab>c" the tab is
            ' at 2, so 6 spaces follow "ab" and "c" lands at column 8; a tab at column 8 gets 8
            ' spaces. Each pass removes one tab, so the loop ends.
            ttLine1 = ttSBLine.Substring(0, tiTabPos)
            ttLine2 = ttSBLine.Substring(tiTabPos + 1)

            ttSBLine = ttLine1.PadRight(ttLine1.Length + tiModulo, " "c) & _
              ttLine2

            tiTabPos = ttSBLine.IndexOf(tcTAB)
          Loop

          ttSBText.AppendText(ttSBLine)
        End If

        ' Breaks go only between lines, so the stored text has exactly as many lines as the
        ' editor.
        If tiIndex < rtbText.Lines.Count - 1 Then
          ttSBText.AppendText(vbCrLf)
        End If
      Next


      ' Only plain text is stored; colours from highlighting are not saved.
      .RTBText = ttSBText.Text

    End With


    ' Save reports failure through AnError and ErrorMsg, and only a clean save clears the dirty
    ' flag and returns True.
    Call tclsLibrary.Save(txtLibrary.Text)


    If tclsLibrary.AnError Then
      Call DisplayError(tclsLibrary.ErrorMsg, "Error", False)
    Else
      mbDataChanged = False
      Call TurnOnArrow()
      Return True
    End If

    Return tblnOK
  End Function


  ''' <summary>
  ''' The marker is the key followed by the optional value, wrapped in the tags: Key "K" and Value
  ''' "1" give "~@&gt;K1&lt;@~"; with an empty Value it is "~@&gt;K&lt;@~".
  ''' </summary>
  Private Sub SimpleMarker(ByVal Key As String, Optional ByVal Value As String = "")
    Dim tclsSB As New C_StringBuilder

    With tclsSB
      .AppendString("~@>")
      .AppendString(Key)

      If Value.Length > 0 Then
        .AppendString(Value)
      End If

      .AppendString("<@~")

      Call InsertText(.FullText)
    End With
  End Sub

#End Region


#Region "Event Handlers"


#Region " Text Box Event Handlers "

#End Region


#End Region


#Region "Text_ Methods"

  'These methods add functionality to the standard Microsoft Textbox.

  Private Sub Text_Copy()
    rtbText.Copy()
  End Sub


  Private Sub Text_Cut()
    rtbText.Cut()
  End Sub


  Private Sub Text_Paste()
    ' The clipboard is pasted into a throwaway box and only its plain Text is used, so the source
    ' formatting is dropped. Rehighlighting is called explicitly because InsertText suppresses
    ' TextChanged.
    Dim ttText As New RichTextBox
    ttText.Paste()
    ttText.Font = rtbText.Font
    Call InsertText(ttText.Text)
    Call HiliteMarkers()
  End Sub

#End Region


#Region "Text_ Methods"

  'Test for the Undo property before executing the
  'Undo method. If Undo property returns False, 
  'then undo has no effect. Otherwise, reverses the most 
  'recent edit operation and removes the tested edit 
  'operation from the undo queue. You can undo multiple edits. 
  Private Sub TextUndo()
    If rtbText.CanUndo Then
      rtbText.Undo()
    End If
  End Sub


  'Test for the CanRedo property before executing the Redo method. 
  'If the CanRedo property returns False, undo has no effect. 
  'Otherwise, reverses the most recent undo operation and 
  'removes the tested undo operation from the undo queue. 
  'You can redo multiple undone edits.
  Private Sub TextRedo()
    If rtbText.CanRedo Then
      rtbText.Redo()
    End If
  End Sub

#End Region


#End Region


#Region " Utility "

  ''' <summary>
  ''' Shared handler for the title, reminder and response-history controls, so an edit to any of
  ''' them marks the form dirty.
  ''' </summary>
  Private Sub TurnOnDataChanged() Handles txtReminder.TextChanged, txtTitle.TextChanged, chkResponseHistory.CheckedChanged
    mbDataChanged = True
  End Sub


#Region " Wizard "

  Private Sub Wizard_Block(ByVal Type As BlockType)
    Dim tclsEnums As C_Enums
    Dim tForm As New F_Wizard_Block

    With tForm
      .EditForm     = Me
      .LibraryFolder = mtLibraryPath
      .Type         = Type
    End With

    tclsEnums = New C_Enums

    With tForm
      Dim tBlockType As BlockType
      tBlockType = Nothing
      ' MarkerName is obtained from EnumNameFromValue using the Type value, with an unset
      ' BlockType variable passed as the first argument.
      .MarkerName   = tclsEnums.EnumNameFromValue(tBlockType, Type, True)
    End With

    ' On OK, the wizard's result is in gtNewMarker and is inserted at the caret in marker colour.
    If tForm.ShowDialog() = DialogResult.OK Then
      Call InsertText(gtNewMarker)
    End If
  End Sub


  Private Sub Wizard_Filler(ByVal Type As FillerType)
    Dim tForm As New F_Wizard_Filler
    tForm.Type = Type

    If tForm.ShowDialog() = DialogResult.OK Then
      Call InsertText(gtNewMarker)
    End If
  End Sub


  Private Sub Wizard_Insert()
    Dim tForm As New F_Wizard_Insert

    If tForm.ShowDialog() = DialogResult.OK Then
      Call InsertText(gtNewMarker)
    End If
  End Sub

  Private Sub Wizard_List_Create()
    Dim tForm As New F_Wizard_List_Create
    tForm.EditForm = Me

    If tForm.ShowDialog() = DialogResult.OK Then
      ' Each marker is inserted at the selection, then AppendText adds a break at the end of the
      ' text, where the caret then sits, so the next marker starts on a new line. The appended
      ' break is not suppressed, so it also triggers rehighlighting and marks the data changed.
      For tiIndex As Integer = 0 To gtNewMarkers.GetUpperBound(0)
        Call InsertText(gtNewMarkers(tiIndex))
        rtbText.AppendText(vbCrLf)
      Next
    End If
  End Sub


  Private Sub Wizard_List_Local()
    Dim tForm As New F_Wizard_List_Local
    tForm.EditForm = Me

    If tForm.ShowDialog() = DialogResult.OK Then
      Call InsertText(gtNewMarker)
    End If
  End Sub


  Private Sub Wizard_List_Public()
    Dim tForm As New F_Wizard_List_Public
    ' The list wizards get the library path from the text box, so an unsaved folder change in
    ' txtLibrary applies to them.
    tForm.HomeLibraryPath = txtLibrary.Text

    If tForm.ShowDialog() = DialogResult.OK Then
      Call InsertText(gtNewMarker)
    End If
  End Sub


  Private Sub Wizard_List_Tree()
    Dim tForm As New F_Wizard_List_Tree
    tForm.HomeLibraryPath = txtLibrary.Text

    If tForm.ShowDialog() = DialogResult.OK Then
      Call InsertText(gtNewMarker)
    End If
  End Sub


  Private Sub Wizard_PPCL_Section()
    Dim tForm As New F_Wizard_PPCL_Section

    If tForm.ShowDialog() = DialogResult.OK Then
      Call InsertText(gtNewMarker)
    End If
  End Sub

  Private Sub Wizard_Prompt(ByVal PromptType As ResponseType)
    Dim tForm As New F_Wizard_Prompt

    With tForm
      .EditForm     = Me
      .LibraryFolder = mtLibraryPath
      .PromptType   = PromptType

      Dim tclsMarker As New C_Marker

      ' Required maps to key "P/" and Optional to "PO/"; any other value leaves the key unset
      ' before KeyName is read.
      Select Case PromptType
        Case ResponseType.Required
          tclsMarker.Key = "P/"
        Case ResponseType.Optional
          tclsMarker.Key = "PO/"
      End Select

      .MarkerName   = tclsMarker.KeyName

      tclsMarker    = Nothing
    End With

    If tForm.ShowDialog() = DialogResult.OK Then
      Call InsertText(gtNewMarker)
    End If
  End Sub


  Private Sub Wizard_RepeatingPrompt()
    Dim tForm As New F_Wizard_RepeatingPrompt

    If tForm.ShowDialog() = DialogResult.OK Then
      Call InsertText(gtNewMarker)
    End If
  End Sub

#End Region


#End Region


End Class
