Imports Xunit
Imports Double_Text

''' <summary>
''' The library file editor, its marker wizards, import, marker properties and find/replace
''' (jobs 8 to 16), and the rules they rest on.
''' </summary>
Public Class EditorTests

    ''' <summary>
    ''' Rows are joined with CRLF and a final CRLF ends the last one, so ReadAllLines gives back
    ''' exactly the given rows with no extra empty line.
    ''' </summary>
    Private Shared Sub WriteLibrary(ByVal Folder As String, ByVal Name As String, ParamArray Rows() As String)
        IO.File.WriteAllText(IO.Path.Combine(Folder, Name), String.Join(vbCrLf, Rows) & vbCrLf)
    End Sub

    ''' <summary>
    ''' Opens the editor as F_MDIMain.EditText does: an existing file by name and folder, a new one
    ''' with an empty name.
    ''' </summary>
    Private Shared Function OpenEditor(ByVal Folder As String, Optional ByVal Filename As String = "") As F_Edit_LibraryFile
        ' Filename and LibraryPath are set in the initializer, before Show, so they are already in
        ' place when Show raises the form's Load.
        Dim loEdit As New F_Edit_LibraryFile With {.Filename = Filename, .LibraryPath = Folder}
        loEdit.Show()
        Return loEdit
    End Function

    ''' <summary>
    ''' Opens the menu, so its DropDownOpening sets what is enabled, and clicks the item.
    ''' </summary>
    Private Shared Sub Pick(ByVal Menu As ToolStripMenuItem, ByVal Item As ToolStripMenuItem)
        ' Without opening the drop-down first, an item keeps whatever Enabled state it last had,
        ' and PerformClick on a disabled item does nothing.
        Menu.ShowDropDown()
        Item.PerformClick()
        ' Closing the drop-down again means each later Pick starts from a closed menu.
        Menu.HideDropDown()
    End Sub

    ''' <summary>
    ''' The file's lines up to the last text line: this Mono build's RichTextBox adds an empty line
    ''' at the end each time the editor rewrites its RTF, and that line is saved as %^&amp;.
    ''' </summary>
    Private Shared Function Saved(ByVal Path As String) As String()
        ' Only trailing "%^&" rows are stripped. A "%^&" between text rows stays, as the tests
        ' below expect for a saved empty line: {"a","%^&","b","%^&","%^&"} becomes
        ' {"a","%^&","b"}.
        Dim ltLines As New List(Of String)(IO.File.ReadAllLines(Path))
        While ltLines.Count > 0 AndAlso ltLines(ltLines.Count - 1) = "%^&"
            ltLines.RemoveAt(ltLines.Count - 1)
        End While
        Return ltLines.ToArray
    End Function

    ''' <summary>
    ''' Gives Nothing when the row holds no valid marker, so tests can assert NotNull or read the
    ''' marker's fields directly.
    ''' </summary>
    Private Shared Function Found(ByVal Row As String) As C_Marker
        Dim loFind As New BLL_FindMarker(Row)
        Return If(loFind.MarkerFound, loFind.Marker, Nothing)
    End Function

#Region "Jobs"

    <Fact>
    Public Sub NewLibraryFile_FromFileMenu_SavesTheFile()
        Dim lsFolder As String = NewFolder()
        UseSettings(lsFolder)
        Dim loMain As New F_MDIMain
        ' The new-file command is expected to pass this folder to the editor, which shows it in
        ' txtLibrary and carries it as LibraryPath.
        loMain.txtLocalPath.Text = lsFolder
        loMain.mnuFile_NewLibraryFile.PerformClick()
        ' Single with the LibraryPath filter fails the test if the click opened no editor, or more
        ' than one, for this folder. Editors opened by other tests use other folders and are
        ' ignored.
        Dim loEdit As F_Edit_LibraryFile = Application.OpenForms.OfType(Of F_Edit_LibraryFile).Single(Function(f) f.LibraryPath = lsFolder)
        Assert.Equal(lsFolder, loEdit.txtLibrary.Text)

        loEdit.txtFilename.Text = "Letter"
        loEdit.txtTitle.Text = "Service letter"
        loEdit.txtReminder.Text = "Sign it"
        loEdit.chkResponseHistory.Checked = True
        ' The expected rows show the save format: the empty line between the vbLf pair is written
        ' as "%^&", and the tab after "ab" becomes six spaces, padding the text to column 8.
        loEdit.rtbText.Text = "Dear ~@>P/Customer^^Mr Smith<@~," & vbLf & vbLf & "ab" & vbTab & "Regards"
        ' OK saves and closes, hence the IsDisposed check. The title goes on the CCTITLE row, the
        ' reminder between CCHEADERSTART and CCHEADEREND, and the ticked response history adds the
        ' RESHST row.
        loEdit.tspOKButton.PerformClick()

        Assert.True(loEdit.IsDisposed)
        Assert.Equal({"~~~DOUBLETEXT", "~~~CCTITLE: Service letter", "~~~CCHEADERSTART", "Sign it", "~~~CCHEADEREND",
                      "~@>RESHST<@~", "Dear ~@>P/Customer^^Mr Smith<@~,", "%^&", "ab      Regards"},
                     Saved(IO.Path.Combine(lsFolder, "Letter.DbC")))
        ' The main list is refreshed explicitly, and its third column is expected to hold the file
        ' name without ".DbC".
        loMain.RefreshAfterEdit()
        Assert.Equal("Letter", loMain.lvwFiles.Items.Cast(Of ListViewItem).Single.SubItems(2).Text)
    End Sub

    <Fact>
    Public Sub NewLibraryFile_FileNameRulesAndOverwriteQuestion()
        Dim lsFolder As String = NewFolder()
        UseSettings(lsFolder)
        ' An existing a_b.DbC means that the later save, under the cleansed name "a_b", meets the
        ' overwrite question.
        WriteLibrary(lsFolder, "a_b.DbC", "~~~DOUBLETEXT", "~~~CCTITLE: Old", "old")
        Dim loMain As New F_MDIMain
        loMain.txtLocalPath.Text = lsFolder
        ' With no file picked, the editor opens with an empty filename, as the first expected
        ' message, "A Filename is required", shows.
        loMain.mnuEdit_LibraryFile.PerformClick()
        Dim loEdit As F_Edit_LibraryFile = Application.OpenForms.OfType(Of F_Edit_LibraryFile).Single(Function(f) f.LibraryPath = lsFolder)
        Dim loTexts As New List(Of String)

        ' An answer is queued before every save, because each save below is expected to raise one
        ' box. The five texts collected are checked in order at the end.
        AnswerMessageBox("OK", loTexts)
        loEdit.tspSaveButton.PerformClick()
        ' The '/' is rewritten to '_' in the text box itself, together with the illegal-characters
        ' message.
        loEdit.txtFilename.Text = "a/b"
        AnswerMessageBox("OK", loTexts)
        loEdit.tspSaveButton.PerformClick()
        Assert.Equal("a_b", loEdit.txtFilename.Text)
        ' The name is now valid but rtbText is still empty, which gives "Text is required".
        AnswerMessageBox("OK", loTexts)
        loEdit.tspSaveButton.PerformClick()
        loEdit.rtbText.Text = "new"
        ' Answering No to the overwrite question must leave the old file untouched, so its last
        ' row is still "old".
        AnswerMessageBox("No", loTexts)
        loEdit.tspSaveButton.PerformClick()
        Assert.Equal("old", Saved(IO.Path.Combine(lsFolder, "a_b.DbC")).Last)
        ' Yes overwrites the file. Because txtTitle was left empty, the saved title is the file
        ' name "a_b", and with no reminder or response history no header or RESHST rows are
        ' written.
        AnswerMessageBox("Yes", loTexts)
        loEdit.tspSaveButton.PerformClick()
        loEdit.Dispose()

        Assert.Equal(5, loTexts.Count)
        Assert.Equal("A Filename is required", loTexts(0))
        Assert.StartsWith("The Filename contained illegal characters", loTexts(1))
        Assert.Equal("Text is required", loTexts(2))
        Assert.StartsWith("The Filename already exists in the Library", loTexts(3))
        Assert.Equal({"~~~DOUBLETEXT", "~~~CCTITLE: a_b", "new"}, Saved(IO.Path.Combine(lsFolder, "a_b.DbC")))
    End Sub

    <Fact>
    Public Sub EditLibraryFile_LoadsHighlightsEditsAndAsksToSaveOnClose()
        Dim lsFolder As String = NewFolder()
        UseSettings(lsFolder)
        ' The file holds ACTRVW and RESHST rows and an empty row stored as "%^&". The loaded text
        ' shows that row as an empty line (vbLf vbLf) and keeps the marker rows out of the text.
        WriteLibrary(lsFolder, "Letter.DbC", "~~~DOUBLETEXT", "~~~CCTITLE: Service", "~@>ACTRVW<@~", "~@>RESHST<@~",
                     "Dear ~@>P/Customer<@~ ~@>X/bad<@~", "%^&", "Regards")
        Dim loEdit As F_Edit_LibraryFile = OpenEditor(lsFolder, "Letter.DbC")
        Dim loText As RichTextBox = loEdit.rtbText
        Assert.StartsWith("Dear ~@>P/Customer<@~ ~@>X/bad<@~" & vbLf & vbLf & "Regards", loText.Text)
        Assert.Equal("Letter", loEdit.txtFilename.Text)
        Assert.Equal("Service", loEdit.txtTitle.Text)
        ' The RESHST row ticks chkResponseHistory. For a file that already exists, the library
        ' cannot be changed.
        Assert.True(loEdit.chkResponseHistory.Checked)
        Assert.False(loEdit.btnChangeLibrary.Enabled)
        ' Offset 8 is the "P" of the first marker ("Dear " takes 0-4 and "~@>" takes 5-7). A valid
        ' marker is coloured blue, while the unknown X marker stays black like plain text.
        loText.Select(8, 1)
        Assert.Equal(Color.Blue.ToArgb, loText.SelectionColor.ToArgb)
        loText.Select(loText.Text.IndexOf("X/bad"), 1)
        Assert.Equal(Color.Black.ToArgb, loText.SelectionColor.ToArgb)

        ' Clearing the clipboard first makes sure the text checked after Cut comes from Cut.
        Clipboard.Clear()
        loText.Select(0, 5)
        Pick(loEdit.mnuMarkers_Edit, loEdit.mnuMarkers_Edit_Cut)
        Assert.Equal("Dear ", Clipboard.GetText)
        ' "Regards" is 7 characters long, so the caret lands just after it and the paste appends
        ' "Dear " there.
        loText.Select(loText.Text.IndexOf("Regards") + 7, 0)
        Pick(loEdit.mnuMarkers_Edit, loEdit.mnuMarkers_Edit_Paste)
        Assert.StartsWith("~@>P/Customer<@~ ~@>X/bad<@~" & vbLf & vbLf & "RegardsDear ", loText.Text)

        Dim loTexts As New List(Of String)
        ' Closing with unsaved edits asks "Save changes?". Yes saves before the form is disposed,
        ' and the saved rows keep RESHST but not ACTRVW.
        AnswerMessageBox("Yes", loTexts)
        loEdit.Close()
        Assert.Equal({"Save changes?"}, loTexts)
        Assert.True(loEdit.IsDisposed)
        Assert.Equal({"~~~DOUBLETEXT", "~~~CCTITLE: Service", "~@>RESHST<@~", "~@>P/Customer<@~ ~@>X/bad<@~", "%^&", "RegardsDear "},
                     Saved(IO.Path.Combine(lsFolder, "Letter.DbC")))
    End Sub

    <Fact>
    Public Sub PromptAndFillerWizards_ReuseMarkersFromAllLibraryFilesAndInsertAtCaret()
        Dim lsFolder As String = NewFolder()
        UseSettings(lsFolder)
        ' Other.DbC supplies P/Name and PO/Town^^Leeds, so with all library files chosen the list
        ' merges them with the open text's P/Customer. The expected row order makes item 2 the
        ' Town marker.
        WriteLibrary(lsFolder, "Other.DbC", "~~~DOUBLETEXT", "~~~CCTITLE: Other", "Hi ~@>P/Name<@~ ~@>PO/Town^^Leeds<@~")
        Dim loEdit As F_Edit_LibraryFile = OpenEditor(lsFolder)
        loEdit.rtbText.Text = "Dear ~@>P/Customer^^Mr Smith<@~"
        ' The caret sits right after "Dear ", where the chosen marker is expected to be inserted.
        loEdit.rtbText.Select(5, 0)
        Dim lsListed As String = ""
        WhenShown(Of F_Wizard_Prompt)(
            Sub(f)
                f.rdoAllLibraryFiles.Checked = True
                lsListed = String.Join(",", f.lvwExistingMarkers.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text & "=" & i.SubItems(2).Text))
                f.lvwExistingMarkers.Items(2).Selected = True
                ' OnDoubleClick is Protected, so reflection calls it to raise DoubleClick as a
                ' user's double-click would. The result below shows the picked Town marker with
                ' its "Leeds" default being inserted.
                f.lvwExistingMarkers.GetType.GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.lvwExistingMarkers, {EventArgs.Empty})
                f.tspOKButton.PerformClick()
            End Sub)
        loEdit.mnuMarkers_Prompt_Optional.PerformClick()
        Assert.Equal("Customer=Mr Smith,Name=,Town=Leeds", lsListed)

        WhenShown(Of F_Wizard_Filler)(
            Sub(f)
                f.rdoLeft.Checked = True
                f.txtPadCharacter.Text = "0"
                f.nudFinalLength.Value = 12
                f.tspOKButton.PerformClick()
            End Sub)
        ' Left side, pad "0" and length 12 give "FP/L0012": side letter, pad character, then the
        ' length as three digits. It lands right after the first insert, so the caret follows
        ' inserted text.
        loEdit.mnuMarkers_Prompt_Filler_Persistent.PerformClick()
        Assert.StartsWith("Dear ~@>PO/Town^^Leeds<@~~@>FP/L0012<@~~@>P/Customer", loEdit.rtbText.Text)
        loEdit.Dispose()
    End Sub

    <Fact>
    Public Sub BlockWizard_OffersBlocksOfAllLibraryFiles()
        Dim lsFolder As String = NewFolder()
        UseSettings(lsFolder)
        ' Other.DbC supplies the repeating block Visit in group Visits. The open text supplies the
        ' single block Intro in group Start, and the list shows type/name=group for each.
        WriteLibrary(lsFolder, "Other.DbC", "~~~DOUBLETEXT", "~~~CCTITLE: Other", "~@>RB/Visit^^Visits<@~", "x", "~@>BE/<@~")
        Dim loEdit As F_Edit_LibraryFile = OpenEditor(lsFolder)
        loEdit.rtbText.Text = "~@>BB/Intro^^Start<@~"
        loEdit.rtbText.Select(0, 0)
        Dim lsListed As String = ""
        WhenShown(Of F_Wizard_Block)(
            Sub(f)
                f.rdoAllLibraryFiles.Checked = True
                lsListed = f.lblMarker.Text & ":" & String.Join(",", f.lvwExistingMarkers.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(0).Text & "/" & i.SubItems(1).Text & "=" & i.SubItems(2).Text))
                f.txtDisplayedName.Text = "Parts"
                f.tspOKButton.PerformClick()
            End Sub)
        loEdit.mnuMarkers_Block_Repeating.PerformClick()
        Assert.Equal("Block Repeating:Block Single/Intro=Start,Block Repeating/Visit=Visits", lsListed)
        ' Only a displayed name was entered, so the new marker's group after "^^" is empty, and it
        ' is inserted at caret 0 before the existing block.
        Assert.StartsWith("~@>RB/Parts^^<@~~@>BB/Intro", loEdit.rtbText.Text)
        loEdit.Dispose()
    End Sub

    <Fact>
    Public Sub ListWizards_CreateALocalListAndMarkIt()
        Dim lsFolder As String = NewFolder()
        UseSettings(lsFolder)
        Dim loEdit As F_Edit_LibraryFile = OpenEditor(lsFolder)
        loEdit.rtbText.Text = "~@>LB/Techs<@~"
        loEdit.rtbText.Select(loEdit.rtbText.TextLength, 0)
        Dim loTexts As New List(Of String)
        WhenShown(Of F_Wizard_List_Create)(
            Sub(f)
                ' "techs" differs from the existing list "Techs" only in case and is still refused
                ' with the "already in use" message. The second OK, with "Crew", goes through.
                f.txtListName.Text = "techs"
                ' The blank middle line yields no LI marker: "Anna", "" and "Bob" become LI/Anna
                ' and LI/Bob.
                f.txtListItems.Text = "Anna" & vbLf & vbLf & "Bob"
                AnswerMessageBox("OK", loTexts)
                f.tspOKButton.PerformClick()
                f.txtListName.Text = "Crew"
                f.tspOKButton.PerformClick()
            End Sub)
        Pick(loEdit.mnuMarkers_List, loEdit.mnuMarkers_List_Create_NewList)
        Assert.Equal({"The List Name is already in use for another list"}, loTexts)
        ' Empty lines are filtered out, so only the marker rows are compared. The new list is
        ' appended after the existing LB/Techs line, where the caret was.
        Assert.Equal({"~@>LB/Techs<@~", "~@>LB/Crew<@~", "~@>LI/Anna<@~", "~@>LI/Bob<@~", "~@>LE/<@~"},
                     loEdit.rtbText.Lines.Where(Function(l) l.Length > 0))

        loEdit.rtbText.Select(0, 0)
        Dim lsLists As String = ""
        WhenShown(Of F_Wizard_List_Local)(
            Sub(f)
                ' Local lists are offered in the order their LB markers appear in the text, so
                ' index 1 picks Crew.
                lsLists = String.Join(",", f.lstLocalLists.Items.Cast(Of String))
                f.lstLocalLists.SelectedIndex = 1
                f.txtDisplayedName.Text = "Person"
                f.tspOKButton.PerformClick()
            End Sub)
        Pick(loEdit.mnuMarkers_List, loEdit.mnuMarkers_List_Marker_Local)
        Assert.Equal("Techs,Crew", lsLists)
        Assert.StartsWith("~@>LL/Crew^^Person<@~~@>LB/Techs<@~", loEdit.rtbText.Text)
        loEdit.Dispose()
    End Sub

    <Fact>
    Public Sub CalendarInLineAndPPCLMarkers()
        Dim lsFolder As String = NewFolder()
        UseSettings(lsFolder)
        Dim loEdit As F_Edit_LibraryFile = OpenEditor(lsFolder)
        ' With chkPPCLFile unticked, opening the menu leaves the Section item disabled. Ticking it
        ' below lets Pick reach the wizard.
        loEdit.mnuMarkers_PPCL.ShowDropDown()
        Assert.False(loEdit.mnuMarkers_PPCL_Section.Enabled)
        loEdit.mnuMarkers_PPCL.HideDropDown()
        loEdit.chkPPCLFile.Checked = True
        WhenShown(Of F_Wizard_PPCL_Section)(
            Sub(f)
                ' Next increment with base 1000, step 5 and name Fans gives "CI/010000005Fans":
                ' the next value in five digits (01000), the step in four (0005), then the name.
                f.rdoNextIncrement.Checked = True
                f.rdo1000.Checked = True
                f.nudIncrement.Value = 5
                f.txtSectionName.Text = "Fans"
                f.tspOKButton.PerformClick()
            End Sub)
        Pick(loEdit.mnuMarkers_PPCL, loEdit.mnuMarkers_PPCL_Section)
        loEdit.mnuMarkers_Calendar_FixedDate_mmddyyyy.PerformClick()
        loEdit.mnuMarkers_InLine_Message_End.PerformClick()
        Dim lsAsked As String = ""
        ' This dialog is matched by its title rather than by form type. The value 72 becomes
        ' "G/072", three digits.
        WhenShown(Function(f) f.Text = "Maximum Line Length",
            Sub(f)
                lsAsked = f.Controls.OfType(Of Label).Single.Text
                f.Controls.OfType(Of TextBox).Single.Text = "72"
                f.Controls.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()
            End Sub)
        loEdit.mnuMarkers_InLine_MaximumLineLength_Set.PerformClick()
        Assert.StartsWith("Enter the maximum line length in the range 8-999", lsAsked)
        ' Each marker follows the one before it, because the caret moves past the text each
        ' command inserts.
        Assert.StartsWith("~@>CI/010000005Fans<@~~@>LONGDATE<@~~@>ME/<@~~@>G/072<@~", loEdit.rtbText.Text)
        loEdit.Dispose()
    End Sub

    <Fact>
    Public Sub Import_TextFileAndPPCLCodeFromTheClipboard()
        Dim lsFolder As String = NewFolder()
        UseSettings(lsFolder)
        Dim lsFile As String = IO.Path.Combine(lsFolder, "in.txt")
        ' Importing the text file replaces the earlier "old" text instead of adding to it.
        IO.File.WriteAllText(lsFile, "line one" & vbLf & "line two")
        Dim loEdit As F_Edit_LibraryFile = OpenEditor(lsFolder)
        loEdit.rtbText.Text = "old"
        AnswerFileDialog("Text File", lsFile)
        loEdit.mnuMarkers_Import_TextFile.PerformClick()
        Assert.StartsWith("line one" & vbLf & "line two", loEdit.rtbText.Text)

        Clipboard.SetText("00010" & vbTab & "C  START" & vbCrLf & "00020" & vbTab & "GOTO 40" & vbCrLf & "00040" & vbTab & "C  END")
        loEdit.mnuMarkers_Import_PPCLCode_FromClipboard.PerformClick()
        Assert.StartsWith("00010 C  START" & vbLf & "00010 GOTO 32700" & vbLf & "32700 C  END", loEdit.rtbText.Text)
        ' Importing PPCL code also marks the file as a PPCL file.
        Assert.True(loEdit.chkPPCLFile.Checked)
        loEdit.Dispose()
    End Sub

    <Fact>
    Public Sub MarkerProperties_ShowTheFieldsOfTheMarkerAtTheCaret()
        Dim lsFolder As String = NewFolder()
        UseSettings(lsFolder)
        Dim loEdit As F_Edit_LibraryFile = OpenEditor(lsFolder)
        loEdit.rtbText.Text = "Dear ~@>P/Customer^^Mr Smith<@~ and ~@>LP/x.DbC<@~ ~@>X/bad<@~"
        loEdit.rtbText.Select(loEdit.rtbText.Text.IndexOf("X/bad"), 0)
        ' Showing and closing the context menu runs its opening code, which enables Properties
        ' only when the caret is in a valid marker. Inside the unknown X marker, it stays
        ' disabled.
        loEdit.cmnuEdit.Show(loEdit.rtbText, New Point(1, 1))
        loEdit.cmnuEdit.Close()
        Assert.False(loEdit.cmnuEdit_Properties.Enabled)

        Dim loTexts As New List(Of String)
        For Each lsAt As String In {"Customer", "x.DbC"}
            loEdit.rtbText.Select(loEdit.rtbText.Text.IndexOf(lsAt), 0)
            loEdit.cmnuEdit.Show(loEdit.rtbText, New Point(1, 1))
            loEdit.cmnuEdit.Close()
            AnswerMessageBox("OK", loTexts)
            loEdit.cmnuEdit_Properties.PerformClick()
        Next
        ' Each message names the marker kind, then one labelled line per field: the prompt's name
        ' and default both appear under "Prompt Required", and the public list its library file.
        Assert.Equal({"Marker: Prompt Required" & vbCrLf & "Prompt Required: Customer" & vbCrLf & "Prompt Required: Mr Smith" & vbCrLf,
                      "Marker: List Public" & vbCrLf & "Library File: x.DbC" & vbCrLf}, loTexts)
        loEdit.Dispose()
    End Sub

    <Fact>
    Public Sub FindReplace_ReplacesAndFindsTheNextMatch()
        Dim lsFolder As String = NewFolder()
        UseSettings(lsFolder)
        Dim loEdit As F_Edit_LibraryFile = OpenEditor(lsFolder)
        loEdit.rtbText.Text = "abc abc"
        Pick(loEdit.mnuMarkers_Edit, loEdit.mnuMarkers_Edit_Replace)
        Dim loFind As F_FindReplace = Application.OpenForms.OfType(Of F_FindReplace).Single
        Assert.Equal("Find And Replace", loFind.Text)
        loFind.txtFind.Text = "abc"
        loFind.txtReplaceWith.Text = "x"
        ' Find Next selects the first "abc" at offset 0, length 3.
        loFind.btnFindNext.PerformClick()
        Assert.Equal({0, 3}, {loEdit.rtbText.SelectionStart, loEdit.rtbText.SelectionLength})

        Dim loTexts As New List(Of String)
        Dim loAnswer As Timer = AnswerMessageBox("OK", loTexts)
        ' Replace swaps the selected match and then selects the next one. "x abc" has its
        ' remaining "abc" at offset 2.
        loFind.btnReplace.PerformClick()
        Assert.StartsWith("x abc", loEdit.rtbText.Text)
        Assert.Equal({2, 3}, {loEdit.rtbText.SelectionStart, loEdit.rtbText.SelectionLength})
        loFind.btnReplace.PerformClick()
        ' Stopping the returned timer keeps it from answering boxes after this test. The second
        ' Replace finds nothing further and reports "Find string not found" once.
        loAnswer.Stop()
        Assert.StartsWith("x x", loEdit.rtbText.Text)
        Assert.Equal({"Find string not found"}, loTexts)
        loFind.Close()
        loEdit.Dispose()
    End Sub

#End Region

#Region "Rules"

    <Fact>
    Public Sub MarkerBuilders_WriteMarkersThatReadBackValid()
        ' PadCharacter is not set and is written as a space, giving "F/L 007". The persistent
        ' filler at the next entry leaves PadSide unset and is written with "R".
        Dim loFiller As New C_Marker_Filler With {.Type = FillerType.Single, .PadSide = FillerSide.Left, .FinalLength = 7}
        Dim loSection As New C_Marker_PPCL_Section With {.SectionType = PPCLSectionType.Begin, .NextValue = 100, .Increment = 10, .SectionName = "Fans"}
        Dim loList As New C_List With {.Name = "Techs"}
        loList.AddItem("Anna")
        ' Each key is the text a builder must produce and each value is what it produced. The loop
        ' checks both that they match and that BLL_FindMarker accepts the result.
        Dim loBuilt As New Dictionary(Of String, String) From {
            {"~@>P/Customer^^Mr Smith<@~", New C_Marker_Prompt With {.DisplayedName = "Customer", .DefaultValue = "Mr Smith"}.Marker},
            {"~@>PO/Town^^<@~", New C_Marker_Prompt With {.ResponseType = ResponseType.Optional, .DisplayedName = "Town"}.Marker},
            {"~@>PR/Rooms^^, <@~", New C_Marker_Repeating_Prompt With {.DisplayedName = "Rooms", .SeparationString = ", "}.Marker},
            {"~@>I/Notes^^none<@~", New C_Marker_Insert With {.DisplayedName = "Notes", .DefaultValue = "none"}.Marker},
            {"~@>F/L 007<@~", loFiller.Marker},
            {"~@>FP/R*100<@~", New C_Marker_Filler With {.Type = FillerType.Persistent, .PadCharacter = "*", .FinalLength = 100}.Marker},
            {"~@>BB/Intro^^<@~", New C_Marker_Block With {.DisplayedName = "Intro"}.Marker},
            {"~@>RB/Visit^^Visits<@~", New C_Marker_Block With {.Type = BlockType.BlockRepeating, .DisplayedName = "Visit", .Group = "Visits"}.Marker},
            {"~@>LL/Techs^^Person<@~", New C_Marker_List_Local With {.LocalListName = "Techs", .DisplayedName = "Person"}.Marker},
            {"~@>LP/C:\L\Colours.DbC^^Colour<@~", New C_Marker_List_Public With {.FilePath = "C:\L\Colours.DbC", .DisplayedName = "Colour"}.Marker},
            {"~@>LT/^^Room<@~", New C_Marker_List_Tree With {.DisplayedName = "Room"}.Marker},
            {"~@>CB/001000010Fans<@~", loSection.Marker},
            {"~@>CI/100000001<@~", New C_Marker_PPCL_Section With {.SectionType = PPCLSectionType.Incremental, .NextValue = 10000, .Increment = 1}.Marker},
            {"~@>LB/Techs<@~", loList.ListMarker},
            {"~@>LI/Anna<@~", loList.ListItemMarker(0)},
            {"~@>LE/<@~", loList.ListEndMarker}}
        For Each loPair As KeyValuePair(Of String, String) In loBuilt
            Assert.Equal(loPair.Key, loPair.Value)
            Assert.NotNull(Found(loPair.Value))
        Next
        ' Asking for an item index past the end of a one-item list gives an empty string.
        Assert.Equal("", loList.ListItemMarker(1))
        Assert.Equal({"L", " ", "007"}, Found(loFiller.Marker).mtMarkerFields)
        ' A section marker splits into the next value (5 digits), the step (4 digits) and the
        ' name, so "001000010Fans" gives 00100, 0010 and Fans.
        Assert.Equal({"00100", "0010", "Fans"}, Found(loSection.Marker).mtMarkerFields)
    End Sub

    <Fact>
    Public Sub FindMarker_FirstMarkerOfTheRow_BrokenOrUnknownMarkersAreText()
        Dim loFind As New BLL_FindMarker("a ~@>P/x^^y<@~ b ~@>DATE<@~")
        Assert.True(loFind.MarkerFound)
        ' StartIndex and EndIndex both count the delimiters: "a " puts the marker at index 2, and
        ' its 12 characters end at index 13 inclusive.
        Assert.Equal({"a ", "P/x^^y", " b ~@>DATE<@~", "2", "13"},
                     {loFind.LeadingText, loFind.MarkerText, loFind.TrailingText, CStr(loFind.StartIndex), CStr(loFind.EndIndex)})
        ' Feeding the trailing text back and calling FindMarker again moves on to the row's next
        ' marker. This is how a whole row is scanned one marker at a time.
        loFind.LibraryFileRow = loFind.TrailingText
        loFind.FindMarker()
        Assert.Equal({"DATE", "Fixed Date (m/d/yyyy)", ""}, {loFind.Marker.Key, loFind.Marker.KeyName, loFind.TrailingText})

        ' A marker inside a marker ends at the first closing delimiter.
        Assert.Equal({"~@>DATE"}, Found("~@>P/~@>DATE<@~ x<@~").mtMarkerFields)
        ' Each of these rows is rejected and returned whole as LeadingText: an empty marker,
        ' reversed or missing delimiters, the unknown type Q, a prompt with no name, a five-digit
        ' filler length, LL without a displayed name, BE with content, and a lowercase type.
        For Each lsRow As String In {"~@><@~", "<@~P/x~@>", "~@>P/x", "~@>Q/x<@~", "~@>P/^^d<@~",
                                     "~@>F/L00012<@~", "~@>LL/Techs<@~", "~@>BE/x<@~", "~@>p/x<@~"}
            loFind = New BLL_FindMarker(lsRow)
            Assert.False(loFind.MarkerFound, lsRow)
            Assert.Equal(lsRow, loFind.LeadingText)
        Next
    End Sub

    <Fact>
    Public Sub LibraryFileNew_SavedLayoutReadsBackAndRefusesBadInput()
        Dim lsFolder As String = NewFolder()
        ' The RTBText ends in a line continuation (" _") followed by two empty lines. The saved
        ' rows keep the continuation but drop the trailing empty lines, and the title defaults to
        ' the file name.
        Dim loNew As New C_Library_File_New With {.Filename = "Fan", .PPCLFile = True, .RepetitionReview = True, .ResponseHistory = True,
            .Reminder = "Check" & vbCrLf & "twice", .RTBText = "00010 C  FAN ~@>P/Fan^^SF1<@~ _" & vbCrLf & "  X" & vbCrLf & vbCrLf}
        loNew.Save(lsFolder)
        Assert.False(loNew.AnError)
        ' A PPCL file gets the "/PPCL" header, each reminder line its own row, repetition review
        ' the ACTRVW row and response history the RESHST row.
        Assert.Equal({"~~~DOUBLETEXT/PPCL", "~~~CCTITLE: Fan", "~~~CCHEADERSTART", "Check", "twice", "~~~CCHEADEREND",
                      "~@>ACTRVW<@~", "~@>RESHST<@~", "00010 C  FAN ~@>P/Fan^^SF1<@~ _", "  X"},
                     IO.File.ReadAllLines(IO.Path.Combine(lsFolder, "Fan.DbC")))

        Dim loRead As New C_Library_File(lsFolder & "\Fan.DbC", True, False)
        ' On reading, the " _" and the next row's leading spaces are joined away, so the two text
        ' rows become one row ending "SF1<@~X". The reminder comes back with a CRLF after each
        ' line.
        Assert.Equal({"Fan", "Check" & vbCrLf & "twice" & vbCrLf, "True", "True", "1", "00010 C  FAN ~@>P/Fan^^SF1<@~X"},
                     {loRead.Title, loRead.Reminder, CStr(loRead.PPCLFile), CStr(loRead.ResponseHistory), CStr(loRead.RowCount), loRead.FileRow(0)})

        ' Whitespace-only text counts as no text.
        Dim loBad As New C_Library_File_New With {.Filename = "x", .RTBText = " " & vbCrLf}
        loBad.Save(lsFolder)
        Assert.Equal("Text is required", loBad.ErrorMsg)
        loBad = New C_Library_File_New With {.RTBText = "t"}
        loBad.Save(lsFolder)
        Assert.Equal("A filename is required", loBad.ErrorMsg)
        loBad = New C_Library_File_New With {.Filename = "x", .RTBText = "t"}
        loBad.Save(lsFolder & "/gone")
        Assert.StartsWith("Library folder not found", loBad.ErrorMsg)
        ' None of the three refused saves wrote a file; Fan.DbC is still the only file in the
        ' folder.
        Assert.Equal({"Fan.DbC"}, IO.Directory.GetFiles(lsFolder).Select(Function(p) IO.Path.GetFileName(p)))

        Dim lbHadIllegal As Boolean
        ' Each of \ / : * ? " < > | becomes "_" and sets the flag. Dots are kept and leave the
        ' flag False.
        Assert.Equal("a_b_c_d_e_f_g_h_i_j", CleanseName("a\b/c:d*e?f""g<h>i|j", lbHadIllegal))
        Assert.True(lbHadIllegal)
        Assert.Equal("Plan.v2", CleanseName("Plan.v2", lbHadIllegal))
        Assert.False(lbHadIllegal)
    End Sub

    <Fact>
    Public Sub PPCLSourceCode_RenumbersGotoTargetsOrRefusesOtherText()
        Dim lsFolder As String = NewFolder()
        Dim lsFile As String = IO.Path.Combine(lsFolder, "fan.pcl")
        IO.File.WriteAllText(lsFile, "00010" & vbTab & "C  FAN" & vbLf & "short" & vbLf & "00020" & vbTab & "IF(A) GOTO 40" & vbLf &
                             "00030" & vbTab & "GOTO 50" & vbLf & "00040" & vbTab & "ON(A)" & vbLf & "00050" & vbTab & "GOTO 40")
        Dim loCode As New C_PPCL_SourceCode(lsFile)
        Assert.True(loCode.ValidCode)
        ' Jump targets are renumbered downward from 32700 in the order their GOTOs appear: 40
        ' becomes 32700 and 50 becomes 32690. All other lines become 00010, and the row "short" is
        ' left out.
        Assert.Equal({"00010 C  FAN", "00010 IF(A) GOTO 32700", "00010 GOTO 32690", "32700 ON(A)", "32690 GOTO 32700"},
                     loCode.RTBText.Split(ControlChars.Lf).Where(Function(l) l.Length > 0))

        ' A second line with no line number makes the whole file refused. RTBText is then empty
        ' and one message names the file.
        IO.File.WriteAllText(lsFile, "00010" & vbTab & "C  FAN" & vbLf & "C  no number here")
        Dim loTexts As New List(Of String)
        AnswerMessageBox("OK", loTexts)
        loCode = New C_PPCL_SourceCode(lsFile)
        Assert.False(loCode.ValidCode)
        Assert.Equal("", loCode.RTBText)
        Assert.Equal({"The contents of " & lsFile & " is not PPCL code"}, loTexts)
        Assert.False(New C_PPCL_SourceCode(lsFile & ".gone").ValidCode)
    End Sub

#End Region

End Class
