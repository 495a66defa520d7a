' Event handlers for a form that edits one library file: its filename, title, options, reminder
' and body text shown in rtbText. On load it restores the window geometry from
' M_Common.AppINIValues and, when mtFilename is set, reads the file through C_Library_File into
' the controls. Menu, context-menu, toolbar and key commands are passed to the class's helper
' routines: the text commands, the Wizard_* dialogs, SimpleMarker and InsertCommentMarker. Four
' flags carry state between the handlers. mbLoadingForm and mbIgnoreChange cover loading,
' mbDataChanged tracks unsaved edits and mbOKClicked means closing should save. Every save path
' calls EditOK before SavedOK, and stops at the first failure.
Imports tgs_strings
Imports tgs_folders_and_files
Imports tgs_stringbuilder

Partial Public Class F_Edit_LibraryFile
    Inherits System.Windows.Forms.Form

#Region "Form control"

   ''' <summary>
   ''' Runs on every activation but acts only the first time, while mbLoadingForm is still set. It
   ''' discards any change flagged while the controls were being filled and the form first shown, so
   ''' a freshly opened file does not count as edited. Later activations find mbLoadingForm False
   ''' and leave mbDataChanged alone.
   ''' </summary>
   Private Sub F_Edit_Text_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
      If mbLoadingForm Then
         mbDataChanged = False
         mbLoadingForm = False
      End If
   End Sub

   ''' <summary>
   ''' Closing follows a fixed order. It asks about unsaved changes, saves the window layout, then
   ''' validates and saves when OK applies. A Cancel answer stops the close before anything is
   ''' written. A failed EditOK or SavedOK also keeps the form open, but the layout has already been
   ''' written by then.
   ''' </summary>
   Private Sub F_Edit_Text_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

      ' Save turns the close into an OK close by setting mbOKClicked. NotSave leaves the flag as
      ' it was, and Cancel aborts the close at once.
      Select Case M_Common.KeepChangedData(Me, mbDataChanged, Nothing)
         Case M_Enums.DataChanged.Save
            mbOKClicked = True
         Case M_Enums.DataChanged.NotSave
            ' Do nothing
         Case M_Enums.DataChanged.Cancel
            e.Cancel = True
            Exit Sub
      End Select

      M_Common.AppINIValues.EditTextState = Me.WindowState
      ' Position and size are stored only in the Normal state. Otherwise a maximised or minimised
      ' form would overwrite the restored bounds, and the next load would apply the wrong ones.
      ' The state itself is always stored.
      If Me.WindowState = FormWindowState.Normal Then
         M_Common.AppINIValues.EditTextTop = Me.Top
         M_Common.AppINIValues.EditTextLeft = Me.Left
         M_Common.AppINIValues.EditTextWidth = Me.Width
         M_Common.AppINIValues.EditTextHeight = Me.Height
      End If

      M_Common.AppINIValues.WriteINI()

      ' The close goes through only if both checks pass, in this order. EditOK has to accept the
      ' input before SavedOK writes it. Either failure sets e.Cancel so the user can correct the
      ' data.
      Select Case mbOKClicked
         Case True
            If Not EditOK() Then
               e.Cancel = True
               Exit Sub
            End If

            If Not SavedOK() Then
               e.Cancel = True
               Exit Sub
            End If

            Me.DialogResult = System.Windows.Forms.DialogResult.OK

            ' The main window is found by its Name among the open forms and told to refresh. The
            ' jump leaves the loop after the first match. If no form has that name, nothing is
            ' refreshed and the form still closes with OK.
            For Each Frm As Form In Application.OpenForms
               If Frm.Name = "F_MDIMain" Then
                  Dim MDIMain As F_MDIMain
                  MDIMain = CType(Frm, F_MDIMain)
                  MDIMain.RefreshAfterEdit()
                  GoTo ExitForFormClosing
               End If
            Next
ExitForFormClosing:

         Case False
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
      End Select

   End Sub

   ''' <summary>
   ''' Ctrl is a constant True, so "Case Not Ctrl" matches when the Control key is not held and
   ''' "Case Ctrl" when it is. Without Control, Escape closes the form (through FormClosing) and F1
   ''' opens help. Control+S saves in place.
   ''' </summary>
   Private Sub F_Edit_Text_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
      Dim Ctrl As Boolean

      Ctrl = True

      Select Case e.Control
         Case Not Ctrl
            Select Case e.KeyCode
               Case Keys.Escape
                  Me.Close()
               Case Keys.F1
                  M_Common.DisplayHelp("editalibraryfile")
            End Select

         Case Ctrl
            Select Case e.KeyCode
               Case Keys.S
                  ' Control+S saves only after EditOK accepts the input. The SavedOK result is not
                  ' used, and the form stays open either way.
                  Select Case EditOK()
                     Case True
                        SavedOK()
                  End Select
            End Select
      End Select
   End Sub

   ''' <summary>
   ''' The layout saved by FormClosing is applied before any content. The library path is always
   ''' shown. An empty mtFilename means a new file, and only in that case is mbNewLibraryFile set.
   ''' </summary>
   Private Sub F_Edit_Text_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

      Me.Top = M_Common.AppINIValues.EditTextTop
      Me.Left = M_Common.AppINIValues.EditTextLeft
      Me.Width = M_Common.AppINIValues.EditTextWidth
      Me.Height = M_Common.AppINIValues.EditTextHeight
      Me.WindowState = M_Common.AppINIValues.EditTextState

      txtLibrary.Text = mtLibraryPath

      If mtFilename.Length > 0 Then
Get_Library_File:
         Dim SC As C_Strings = New C_Strings
         Dim FFID As C_Folders_And_Files = New C_Folders_And_Files
         Dim tFullPath As String = SC.AddChar(mtLibraryPath, "\") & mtFilename

         ' When the named file is not on disk, this block is skipped. The controls keep their
         ' designer values and mbNewLibraryFile is not set.
         If System.IO.File.Exists(tFullPath) Then
            ' mbIgnoreChange stays set while the controls are filled, and is cleared only after
            ' mbDataChanged has been reset. Assignments made during loading therefore should not
            ' count as edits.
            mbIgnoreChange = True
            M_Common.TurnOnHourglass()
            Me.Refresh()

            ' When ValidFile is False, no fields are filled. The markers are still highlighted,
            ' the library button is disabled and the flags are reset.
            Dim PLF As C_Library_File = New C_Library_File(tFullPath, True, True)

            Select Case PLF.ValidFile
               Case True
                  With PLF
                     txtFilename.Text = FFID.FilenameSansExtension(mtFilename)
                     txtTitle.Text = .Title
                     chkResponseHistory.Checked = .ResponseHistory
                     chkPPCLFile.Checked = .PPCLFile
                     txtReminder.Text = .Reminder
                     ' The rows are joined in a scratch RichTextBox with CRLF between them and
                     ' none after the last. Any row that starts with "%^&" contributes an empty
                     ' line. Example: rows "A", "%^&x", "B" become "A" CRLF "" CRLF "B", three
                     ' lines with the middle one blank.
                     Dim tiLastRow As Integer = .RowCount - 1
                     Dim rtb As System.Windows.Forms.RichTextBox
                     rtb = New System.Windows.Forms.RichTextBox
                     Dim tir As Integer
                     For tir = 0 To tiLastRow
                        If .FileRow(tir).StartsWith("%^&") Then
                           rtb.AppendText("")
                        Else
                           rtb.AppendText(.FileRow(tir))
                        End If
                        If tir < tiLastRow Then
                           rtb.AppendText(vbCrLf)
                        End If
                     Next

                     ' The finished text is copied into rtbText in a single assignment, inside the
                     ' begin/end update pair, so the visible box is redrawn once rather than once
                     ' per row.
                     RichtextboxBeginUpdate()
                     rtbText.Text = rtb.Text
                     RichtextboxEndUpdate()

                     rtb = Nothing

                     ' Puts the caret at the start with nothing selected, so the file opens at its
                     ' top.
                     rtbText.SelectionStart = 0
                     rtbText.SelectionLength = 0
                  End With
            End Select

            HiliteMarkers()

            ' An existing file keeps its library. Only a new file leaves this button enabled.
            btnChangeLibrary.Enabled = False

            mbDataChanged = False
            mbIgnoreChange = False

            M_Common.TurnOnArrow()
         End If
      Else
         mbNewLibraryFile = True
      End If

   End Sub

   Private Sub F_Edit_LibraryFile_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
      Me.Focus()
   End Sub
#End Region

#Region "Edit Menu"
   Private Sub mnuMarkers_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMarkers.Click
      rtbText.Focus()
   End Sub
#End Region

#Region "Text Functions"

   ''' <summary>
   ''' Refreshes the Edit menu items each time the menu opens. Tr is True, so "Case Tr" is the same
   ''' as "Case True". Cut and Copy need a selection, Paste needs text on the clipboard, Undo and
   ''' Redo follow the box's history, and Clear, Find and Replace need at least one character.
   ''' </summary>
   Private Sub mnuEdit_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMarkers_Edit.DropDownOpening
      Dim Tr As Boolean
      Tr = True

      Select Case rtbText.SelectionLength
         Case Is <= 0
            mnuMarkers_Edit_Copy.Enabled = False
            mnuMarkers_Edit_Cut.Enabled = False
         Case Is > 0
            mnuMarkers_Edit_Copy.Enabled = Tr
            mnuMarkers_Edit_Cut.Enabled = Tr
      End Select

      Select Case Clipboard.ContainsText
         Case False
            mnuMarkers_Edit_Paste.Enabled = False
         Case Tr
            mnuMarkers_Edit_Paste.Enabled = Tr
      End Select

      Select Case rtbText.CanUndo
         Case False
            mnuMarkers_Edit_Undo.Enabled = False
         Case Tr
            mnuMarkers_Edit_Undo.Enabled = Tr
      End Select

      Select Case rtbText.CanRedo
         Case False
            mnuMarkers_Edit_Redo.Enabled = False
         Case Tr
            mnuMarkers_Edit_Redo.Enabled = Tr
      End Select

      Select Case rtbText.TextLength
         Case Is <= 0
            mnuMarkers_Edit_Clear.Enabled = False
         Case Is > 0
            mnuMarkers_Edit_Clear.Enabled = Tr
      End Select

      Select Case rtbText.TextLength
         Case Is <= 0
            mnuMarkers_Edit_Find.Enabled = False
            mnuMarkers_Edit_Replace.Enabled = False
         Case Else
            mnuMarkers_Edit_Find.Enabled = Tr
            mnuMarkers_Edit_Replace.Enabled = Tr
      End Select

   End Sub

   Private Sub mnuEdit_Cut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMarkers_Edit_Cut.Click
      Text_Cut()
   End Sub

   Private Sub mnuEdit_Copy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMarkers_Edit_Copy.Click
      Text_Copy()
   End Sub

   Private Sub mnuEdit_Paste_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMarkers_Edit_Paste.Click
      Text_Paste()
   End Sub

   Private Sub mnuMarkers_Edit_Undo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMarkers_Edit_Undo.Click
      TextUndo()
   End Sub

   Private Sub mnuMarkers_Edit_Redo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMarkers_Edit_Redo.Click
      TextRedo()
   End Sub

   Private Sub mnuMarkers_Edit_Clear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMarkers_Edit_Clear.Click
      ClearEditText()
   End Sub

   Private Sub mnuEdit_Find_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMarkers_Edit_Find.Click
      FindReplace(M_Enums.FindReplaceMode.Find)
   End Sub

   Private Sub mnuEdit_Replace_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMarkers_Edit_Replace.Click
      FindReplace(M_Enums.FindReplaceMode.Replace)
   End Sub

#End Region

#Region "Insert Menu"

   ''' <summary>
   ''' LoadFile in PlainText mode replaces the whole content of rtbText with the chosen file. Any
   ''' exception is shown as an error message instead of being raised. Dismissing the browse dialog
   ''' leaves the text untouched.
   ''' </summary>
   Private Sub mnuMarkers_Import_TextFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMarkers_Import_TextFile.Click
      Me.Refresh()

      Dim FFIO As C_Folders_And_Files
      FFIO = New C_Folders_And_Files

      Dim tFilename As String = ""
      If Not FFIO.BrowseForFile(".txt", "Text Files (*.txt)|*.txt|All Files (*.*)|*.*", "Text File", tFilename) Then
         Exit Sub
      End If

      Try
         Me.rtbText.LoadFile(tFilename, System.Windows.Forms.RichTextBoxStreamType.PlainText)

      Catch ex As Exception
         M_Common.DisplayError(ex.Message, "Error", False)
      End Try

   End Sub

   ''' <summary>
   ''' Acts only when the new C_PPCL_SourceCode reports ValidCode. In that case the whole text is
   ''' replaced by its RTBText and the caret goes to the start. Checking the PPCL box then raises
   ''' CheckedChanged, which rehighlights the markers if the box was not already checked.
   ''' </summary>
   Private Sub mnuMarkers_Import_PPCLCode_FromClipboard_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMarkers_Import_PPCLCode_FromClipboard.Click
      Me.Refresh()

      Dim PPCLC As C_PPCL_SourceCode
      PPCLC = New C_PPCL_SourceCode

      Select Case PPCLC.ValidCode
         Case True
            rtbText.SelectionLength = 0
            rtbText.Text = PPCLC.RTBText
            rtbText.SelectionStart = 0
            chkPPCLFile.Checked = True
      End Select
   End Sub

   ''' <summary>
   ''' Works like the clipboard import but reads the chosen file. The whole text is replaced only
   ''' when ValidCode is True, and cancelling the browse dialog changes nothing.
   ''' </summary>
   Private Sub mnuMarkers_Import_PPCLCode_SourceFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMarkers_Import_PPCLCode_SourceFile.Click
      Me.Refresh()

      Dim tFilename As String = ""
      Dim FFIO As C_Folders_And_Files
      FFIO = New C_Folders_And_Files

      If Not FFIO.BrowseForFile(".pcl", "PPCL Source Files (*.pcl)|*.pcl|Text Files (*.txt)|*.txt|All Files (*.*)|*.*", "PPCL Source File", tFilename) Then
         Exit Sub
      End If

      Me.Refresh()

      Dim PPCLC As C_PPCL_SourceCode
      PPCLC = New C_PPCL_SourceCode(tFilename)

      Select Case PPCLC.ValidCode
         Case True
            rtbText.SelectionLength = 0
            rtbText.Text = PPCLC.RTBText
            rtbText.SelectionStart = 0
            chkPPCLFile.Checked = True
      End Select

   End Sub

   Private Sub mnuMarkers_Prompt_Required_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMarkers_Prompt_Required.Click
      Wizard_Prompt(M_Enums.ResponseType.Required)
   End Sub

   Private Sub mnuMarkers_Prompt_Optional_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMarkers_Prompt_Optional.Click
      Wizard_Prompt(M_Enums.ResponseType.Optional)
   End Sub

   Private Sub mnuMarkers_Prompt_Repeating_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMarkers_Prompt_Repeating.Click
      Wizard_RepeatingPrompt()
   End Sub

   Private Sub mnuMarker_Prompt_Insert_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMarkers_Prompt_Insert.Click
      Wizard_Insert()
   End Sub

   Private Sub mnuMarkers_Prompt_Filler_Single_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMarkers_Prompt_Filler_Single.Click
      Wizard_Filler(M_Enums.FillerType.Single)
   End Sub

   Private Sub mnuMarkers_Prompt_Filler_Persistent_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMarkers_Prompt_Filler_Persistent.Click
      Wizard_Filler(M_Enums.FillerType.Persistent)
   End Sub

   ''' <summary>
   ''' Marker items that need no dialog pass their code to SimpleMarker with an empty second
   ''' argument. Filler end is one of these.
   ''' </summary>
   Private Sub mnuMarkers_Prompt_Filler_End_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMarkers_Prompt_Filler_End.Click
      SimpleMarker("FE/", "")
   End Sub

   Private Sub mnuMarkers_Block_Single_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMarkers_Block_Single.Click
      Wizard_Block(M_Enums.BlockType.BlockSingle)

   End Sub

   Private Sub mnuMarkers_Block_Repeating_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMarkers_Block_Repeating.Click
      Wizard_Block(M_Enums.BlockType.BlockRepeating)

   End Sub

   Private Sub mnuMarkers_Block_End_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMarkers_Block_End.Click
      SimpleMarker("BE/", "")
   End Sub

   Private Sub mnuMarkers_Block_AutoInsert_On_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMarkers_Block_AutoInsert_On.Click
      SimpleMarker("AN/", "")
   End Sub

   Private Sub mnuMarkers_Block_AutoInsert_Off_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMarkers_Block_AutoInsert_Off.Click
      SimpleMarker("AF/", "")
   End Sub

   ''' <summary>
   ''' Local list markers are offered only when "LB/" occurs somewhere in the text. RichTextBox.Find
   ''' selects the text it matches, so the caret and selection are saved beforehand and restored
   ''' afterwards. Otherwise merely opening this menu would move the user's selection.
   ''' </summary>
   Private Sub mnuMarkers_List_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMarkers_List.DropDownOpening
      RTB_GetCurrentCursor()

      Dim iLB As Integer = rtbText.Find("LB/")

      If iLB < 0 Then
         mnuMarkers_List_Marker_Local.Enabled = False
      Else
         mnuMarkers_List_Marker_Local.Enabled = True
      End If

      RTB_ResetCurrentCursor(rtbText)
   End Sub

   Private Sub mnuMarker_List_Create_NewList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMarkers_List_Create_NewList.Click
      Wizard_List_Create()
   End Sub

   ''' <summary>
   ''' The reply is stored in mtNewListItem before it is validated. It becomes the default the next
   ''' time this command is used, so a rejected entry can be corrected rather than retyped. An empty
   ''' reply, which is also what Cancel returns, leaves both the text and the stored default
   ''' unchanged.
   ''' </summary>
   Private Sub mnuMarker_List_Create_AddItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMarkers_List_Create_AddItem.Click
      Dim tReply As String = ""
      tReply = InputBox("Enter new List Item", "Add List Item", mtNewListItem)

      If tReply.Length <= 0 Then
         Exit Sub
      End If

      mtNewListItem = tReply

      If InvalidMarkerCharacter(tReply, False, "_") Then
         MayNotContainMessage("new list item")
         Exit Sub
      End If

      Dim tList As C_List
      tList = New C_List

      ' A fresh C_List holds only this item, so index 0 is the item just added. The marker text it
      ' builds is inserted at the caret.
      With tList
         .AddItem(tReply)
         InsertText(.ListItemMarker(0))
      End With
   End Sub

   Private Sub mnuMarkers_List_Marker_Local_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMarkers_List_Marker_Local.Click
      Wizard_List_Local()
   End Sub

   Private Sub mnuMarkers_List_Marker_Public_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMarkers_List_Marker_Public.Click
      Wizard_List_Public()
   End Sub

   Private Sub mnuMarkers_List_Marker_Tree_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMarkers_List_Marker_Tree.Click
      Wizard_List_Tree()
   End Sub

   ''' <summary>
   ''' Section and section-end markers are enabled only while the file is marked as PPCL, and
   ''' disabled otherwise.
   ''' </summary>
   Private Sub mnuMarkers_PPCL_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMarkers_PPCL.DropDownOpening
      Select Case chkPPCLFile.Checked
         Case True
            mnuMarkers_PPCL_Section.Enabled = True
            mnuMarkers_PPCL_SectionEnd.Enabled = True
         Case Else
            mnuMarkers_PPCL_Section.Enabled = False
            mnuMarkers_PPCL_SectionEnd.Enabled = False
      End Select
   End Sub

   Private Sub mnuMarkers_PPCL_Section_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMarkers_PPCL_Section.Click
      Wizard_PPCL_Section()
   End Sub

   Private Sub mnuMarkers_PPCL_SectionEnd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMarkers_PPCL_SectionEnd.Click
      SimpleMarker("CE/", "")
   End Sub

   ''' <summary>
   ''' Each calendar item inserts one fixed keyword through SimpleMarker, with no argument. In this
   ''' file only the maximum line length command passes a value as the second argument.
   ''' </summary>
   Private Sub mnuMarkers_Calendar_FixedDate_mdyyyy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMarkers_Calendar_FixedDate_mdyyyy.Click
      SimpleMarker("DATE", "")
   End Sub

   Private Sub mnuMarkers_Calendar_FixedDate_mmddyyyy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMarkers_Calendar_FixedDate_mmddyyyy.Click
      SimpleMarker("LONGDATE", "")
   End Sub

   Private Sub mnuMarkers_Calendar_FixedDate_mmmmdyyyy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMarkers_Calendar_FixedDate_mmmmdyyyy.Click
      SimpleMarker("FRMLDATE", "")
   End Sub

   Private Sub mnuMarkers_Calendar_Weekday_FullName_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMarkers_Calendar_Weekday_FullName.Click
      SimpleMarker("WEEKDAY", "")
   End Sub

   Private Sub mnuMarkers_Calendar_Weekday_Abbreviated_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMarkers_Calendar_Weekday_Abbreviated.Click
      SimpleMarker("WDAY", "")
   End Sub

   Private Sub mnuMarkers_Calendar_FixedTime_hhmm_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMarkers_Calendar_FixedTime_hhmm.Click
      SimpleMarker("HH:MM", "")
   End Sub

   Private Sub mnuMarkers_Calendar_FixedTime_hhmmss_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMarkers_Calendar_FixedTime_hhmmss.Click
      SimpleMarker("HH:MM:SS", "")
   End Sub

   Private Sub mnuMarkers_Calendar_LocaleAware_Date_Short_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMarkers_Calendar_LocaleAware_Date_Short.Click
      SimpleMarker("LASD", "")
   End Sub

   Private Sub mnuMarkers_Calendar_LocaleAware_Date_Medium_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMarkers_Calendar_LocaleAware_Date_Medium.Click
      SimpleMarker("LAMD", "")
   End Sub

   Private Sub mnuMarkers_Calendar_LocaleAware_Date_Long_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMarkers_Calendar_LocaleAware_Date_Long.Click
      SimpleMarker("LALD", "")
   End Sub

   Private Sub mnuMarkers_Calendar_LocaleAware_Time_Short_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMarkers_Calendar_LocaleAware_Time_Short.Click
      SimpleMarker("LAST", "")
   End Sub

   Private Sub mnuMarkers_Calendar_LocaleAware_Time_Medium_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMarkers_Calendar_LocaleAware_Time_Medium.Click
      SimpleMarker("LAMT", "")
   End Sub

   Private Sub mnuMarkers_Calendar_LocaleAware_Time_Long_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMarkers_Calendar_LocaleAware_Time_Long.Click
      SimpleMarker("LALT", "")
   End Sub

   Private Sub mnuMarkers_Calendar_LocaleAware_DateandTime_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMarkers_Calendar_LocaleAware_DateandTime.Click
      SimpleMarker("LAGD", "")
   End Sub

   Private Sub mnuMarkers_InLine_Message_Begin_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMarkers_InLine_Message_Begin.Click
      SimpleMarker("MM/", "")
   End Sub

   Private Sub mnuMarkers_InLine_Message_End_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMarkers_InLine_Message_End.Click
      SimpleMarker("ME/", "")
   End Sub

   ''' <summary>
   ''' The lower bound is 1, or 8 when the file is marked as PPCL, and the upper bound is always
   ''' 999. The accepted number is padded to three digits. Example: with PPCL checked, 7 is rejected
   ''' and 8 gives "008". Without PPCL, 5 gives "005" and 80 gives "080".
   ''' </summary>
   Private Sub mnuMarkers_InLine_MaximumLineLength_Set_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMarkers_InLine_MaximumLineLength_Set.Click
      Dim tiLow As Integer = 1

      If chkPPCLFile.Checked Then
         tiLow = 8
      End If

      Dim tReply As String = "80"

      tReply = InputBox("Enter the maximum line length in the range " & tiLow.ToString & "-999" & vbCrLf & _
                         vbCrLf & _
                         vbCrLf & _
                         vbCrLf & _
                            "Syntax: Only marker on a line. Left justified.", _
                            "Maximum Line Length", tReply)

      ' Surrounding spaces are removed first. An entry that is blank after trimming, or a
      ' cancelled box, exits silently with nothing inserted.
      tReply = tReply.Trim

      If tReply.Length <= 0 Then Exit Sub

      If Not IsNumeric(tReply) Then
         DisplayError("The entered length is not numeric", "Error", False)
         Exit Sub
      End If

      Dim tiLength As Integer
      ' IsNumeric also accepts decimals, which CInt rounds. For example "79.6" becomes 80, and the
      ' range check then applies to that rounded value.
      tiLength = CInt(tReply)

      If tiLength < tiLow OrElse tiLength > 999 Then
         DisplayError("The maximum length must be in the range " & tiLow.ToString & "-999", "Error", False)
         Exit Sub
      End If

      SimpleMarker("G/", tiLength.ToString.PadLeft(3, "0"c))
   End Sub

   Private Sub mnuMarkers_InLine_MaximumLineLength_End_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMarkers_InLine_MaximumLineLength_End.Click
      SimpleMarker("GE/", "")
   End Sub

   Private Sub mnuMarkers_InLine_Comment_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMarkers_InLine_Comment.Click
      InsertCommentMarker()
   End Sub

#End Region

#Region "Context menu (right click)"
   ''' <summary>
   ''' Uses the same enabling rules as the Edit menu for the shared items. Clear is not adjusted
   ''' here.
   ''' </summary>
   Private Sub cmnuEdit_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmnuEdit.Opening
      Dim Tr As Boolean
      Tr = True

      Select Case rtbText.SelectionLength
         Case Is <= 0
            cmnuEdit_Copy.Enabled = False
            cmnuEdit_Cut.Enabled = False
         Case Is > 0
            cmnuEdit_Copy.Enabled = Tr
            cmnuEdit_Cut.Enabled = Tr
      End Select

      Select Case Clipboard.ContainsText
         Case False
            cmnuEdit_Paste.Enabled = False
         Case Tr
            cmnuEdit_Paste.Enabled = Tr
      End Select

      Select Case rtbText.CanUndo
         Case False
            cmnuEdit_Undo.Enabled = False
         Case Tr
            cmnuEdit_Undo.Enabled = Tr
      End Select

      Select Case rtbText.CanRedo
         Case False
            cmnuEdit_Redo.Enabled = False
         Case Tr
            cmnuEdit_Redo.Enabled = Tr
      End Select

      Select Case rtbText.TextLength
         Case Is <= 0
            cmnuEdit_Find.Enabled = False
            cmnuEdit_Replace.Enabled = False
         Case Else
            cmnuEdit_Find.Enabled = Tr
            cmnuEdit_Replace.Enabled = Tr
      End Select

      ' Properties is offered only when the selection has the marker highlight colour, compared by
      ' value, since the box may return it unnamed. This depends on HiliteMarkers having coloured
      ' the text.
      Select Case rtbText.SelectionColor.ToArgb
         Case M_Common.clrMarkerHilite.ToArgb
            cmnuEdit_Properties.Enabled = True
         Case Else
            cmnuEdit_Properties.Enabled = False
      End Select
   End Sub

   Private Sub cmnuEdit_Cut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnuEdit_Cut.Click
      Text_Cut()
   End Sub

   Private Sub cmnuEdit_Copy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnuEdit_Copy.Click
      Text_Copy()
   End Sub

   Private Sub cmnuEdit_Paste_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnuEdit_Paste.Click
      Text_Paste()
   End Sub

   Private Sub cmnuEdit_Undo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnuEdit_Undo.Click
      TextUndo()
   End Sub

   Private Sub cmnuEdit_Redo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnuEdit_Redo.Click
      TextRedo()
   End Sub

   Private Sub cmnuEdit_Clear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnuEdit_Clear.Click
      ClearEditText()
   End Sub

   Private Sub cmnuEdit_Find_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnuEdit_Find.Click
      FindReplace(M_Enums.FindReplaceMode.Find)
   End Sub

   Private Sub cmnuEdit_Replace_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnuEdit_Replace.Click
      FindReplace(M_Enums.FindReplaceMode.Replace)
   End Sub

   ''' <summary>
   ''' Selects the whole marker around the caret, parses it and shows its key name and fields.
   ''' Updates are suspended during the search, and the caret is restored on every exit path before
   ''' the message box appears.
   ''' </summary>
   Private Sub cmnuEdit_Properties_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
           Handles cmnuEdit_Properties.Click

      ' Select the entire marker
      ' Create a instance of C_Marker class 
      ' Display the values in the latter

      Me.RichtextboxBeginUpdate()
      Me.RTB_GetCurrentCursor()

      ' The selection is kept three characters wide, the length of each delimiter. Moving
      ' SelectionStart then exposes a three-character window at every position the scans test.
      rtbText.SelectionLength = "~@>".Length

      Dim iStart As Integer
      Dim iEnd As Integer

      ' Scans backwards from miRTBCurStart for the opening "~@>". If it is never found, the loop
      ' leaves iStart at -1, which the next step clamps to the start of the text.
      For iStart = miRTBCurStart To 0 Step -1
         rtbText.SelectionStart = iStart
         ' Check for delimiter
         If rtbText.SelectedText = "~@>" Then
            Exit For
         End If
      Next

      If iStart < 0 Then
         iStart = 0
      End If

      ' Scans forwards for the closing "<@~". On a match, 2 is added so iEnd points at the last
      ' character of the delimiter. Example: in "ab~@>X<@~" with the caret at 5, iStart is 2 and
      ' iEnd is 6+2=8. The selection starts at 2 and is 8-2+1=7 characters long, which gives
      ' exactly "~@>X<@~".
      For iEnd = miRTBCurStart To rtbText.TextLength
         rtbText.SelectionStart = iEnd
         ' Check for delimiter
         If rtbText.SelectedText = "<@~" Then
            iEnd += 2
            Exit For
         End If
      Next

      rtbText.SelectionStart = iStart
      rtbText.SelectionLength = (iEnd - iStart) + 1

      ' BLL_FindMarker parses the selected text. A marker that is missing or invalid produces an
      ' error message, and the method returns before any properties are shown.
      Dim BLLFM As BLL_FindMarker
      BLLFM = New BLL_FindMarker(rtbText.SelectedText)

      Dim PM As C_Marker
      PM = New C_Marker

      If BLLFM.MarkerFound Then
         PM = BLLFM.Marker
         If Not PM.MarkerValid Then
            Me.RTB_ResetCurrentCursor(rtbText)
            Me.RichtextboxEndUpdate()
            DisplayError("Marker invalid", "Error", False)
            Exit Sub
         End If
      Else
         Me.RTB_ResetCurrentCursor(rtbText)
         Me.RichtextboxEndUpdate()
         DisplayError("Marker not found", "Error", False)
         Exit Sub
      End If
      BLLFM = Nothing

      Me.RTB_ResetCurrentCursor(rtbText)

      Me.RichtextboxEndUpdate()

      ' The report shows one line for the key name and then one "name: value" line per field, for
      ' indexes 0 to FieldCount-1. With no fields, only the key name line is shown.
      Dim SB As C_StringBuilder
      SB = New C_StringBuilder

      With SB
         .AppendString("Marker: " & PM.KeyName)
         .AppendString(vbCrLf)

         Dim iFld As Integer
         For iFld = 0 To PM.FieldCount - 1
            .AppendString(PM.MarkerFieldName(iFld))
            .AppendString(":")
            .AppendString(" ")
            .AppendString(PM.mtMarkerFields(iFld))
            .AppendString(vbCrLf)
         Next

         MessageBox.Show(.FullText, "Marker Properties", MessageBoxButtons.OK, MessageBoxIcon.Information)
      End With

   End Sub
#End Region

#Region "Buttons"
   ''' <summary>
   ''' OK runs the same two checks as Save, in the same order, and calls OKButton only after both
   ''' succeed. A failure keeps the form open with the edits in place.
   ''' </summary>
   Private Sub tspOKButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tspOKButton.Click
      If Not EditOK() Then
         Exit Sub
      End If

      If Not SavedOK() Then
         Exit Sub
      End If

      OKButton()
   End Sub

   ''' <summary>
   ''' Cancel simply closes the form. FormClosing still asks about unsaved changes and may save or
   ''' keep the form open.
   ''' </summary>
   Private Sub tspCancelButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tspCancelButton.Click
      Me.Close()
   End Sub

   ''' <summary>
   ''' Save validates and writes the file but leaves the form open. The failure exits carry no
   ''' further action.
   ''' </summary>
   Private Sub tspSaveButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tspSaveButton.Click
      If Not EditOK() Then
         Exit Sub
      End If

      If Not SavedOK() Then
         Exit Sub
      End If
   End Sub

   ''' <summary>
   ''' Lets the user choose a different library, which is possible only while the button is enabled.
   ''' Load leaves it enabled for a new file, then focus moves to the library field.
   ''' </summary>
   Private Sub btnChangeLibrary_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnChangeLibrary.Click
      EditLibrary()
      txtLibrary.Focus()
   End Sub
#End Region

#Region "Other events"

   ''' <summary>
   ''' Changing the PPCL setting reruns HiliteMarkers so the colouring matches the new setting, and
   ''' focus returns to the text. Checking the box from the PPCL imports also passes through here.
   ''' </summary>
   Private Sub chkPPCLFile_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkPPCLFile.CheckedChanged
      rtbText.Focus()
      HiliteMarkers()
   End Sub

#End Region

End Class
