Imports Xunit
Imports Double_Text

''' <summary>
''' The note pad (.DbN), the overview (.DbO) and the response history (.DbHi, legacy
''' .DbH), on hand-made library folders, and BLL_History's rules.
''' </summary>
Public Class NotePadHistoryTests

    Private Const LETTER As String = "~~~DOUBLETEXT" & vbCrLf & "~~~CCTITLE: Service letter" & vbCrLf & "Dear ~@>P/Customer^^Mr Smith<@~," & vbCrLf

    ''' <summary>
    ''' A library folder holding Letter.DbC, with its own settings file; this computer is PC1.
    ''' </summary>
    Private Shared Function NewLibrary() As String
        ' The settings are pointed at the new folder and the computer name is set to PC1, so
        ' BLL_History and the main window look for Letter_PC1.DbHi, the file that WriteHistory
        ' writes.
        Dim lsFolder As String = NewFolder()
        UseSettings(lsFolder)
        gtComputerName = "PC1"
        IO.File.WriteAllText(IO.Path.Combine(lsFolder, "Letter.DbC"), LETTER)
        Return lsFolder
    End Function

    ''' <summary>
    ''' Builds the inner XML of one responses record for the Customer prompt of LETTER; Sequence
    ''' defaults to a one-entry HistoryType and HistoryIndex pair, and passing "" lets a caller put
    ''' its own longer sequence in front.
    ''' </summary>
    Private Shared Function Prompt(ByVal Answer As String, Optional ByVal Sequence As String = "<HistoryType><string>1</string></HistoryType><HistoryIndex><int>0</int></HistoryIndex>") As String
        Return Sequence & "<MarkerKey><string>P/</string></MarkerKey><MarkerPromptName><string>Customer</string></MarkerPromptName>" &
            "<MarkerUsersResponse><string>" & Answer & "</string></MarkerUsersResponse><MarkerDefaultResponse><string>Mr Smith</string></MarkerDefaultResponse>"
    End Function

    ''' <summary>
    ''' Writes Letter_PC1.DbHi: one repetition for each time stamp, with its responses.
    ''' </summary>
    Private Shared Sub WriteHistory(ByVal Folder As String, ByVal Stamps() As String, ByVal Responses() As String)
        ' Stamps and Responses pair by position: the nth stamp goes with the nth responses record,
        ' so callers pass arrays of equal length.
        IO.File.WriteAllText(IO.Path.Combine(Folder, "Letter_PC1.DbHi"), "<C_History_File><TimeStamps>" &
            String.Concat(Stamps.Select(Function(s) "<C_History_Timestamp><TimeStamp>" & s & "</TimeStamp></C_History_Timestamp>")) &
            "</TimeStamps><RepeatResponses>" &
            String.Concat(Responses.Select(Function(r) "<C_History_Responses>" & r & "</C_History_Responses>")) &
            "</RepeatResponses></C_History_File>")
    End Sub

    ''' <summary>
    ''' Reads the stored stamps through a new BLL_History, so the check is on what is on disk; two
    ''' repetitions come back as "first,second" in index order.
    ''' </summary>
    Private Shared Function Stamps(ByVal Folder As String) As String
        Dim loHistory As New BLL_History(Folder, "Letter.DbC", "PC1")
        Return String.Join(",", Enumerable.Range(0, loHistory.TimestampCount).Select(Function(i) loHistory.Timestamp(i).TimeStamp))
    End Function

    ''' <summary>
    ''' The main window on Folder with Letter.DbC displayed, its handle never created. Mono's
    ''' ListView keeps no selection until its handle exists, so the flag that a handle sets is
    ''' set here, as the user's click would find it.
    ''' </summary>
    Private Shared Function Displayed(ByVal Folder As String) As F_MDIMain
        ' Setting the folder path fills lvwFiles, so Letter.DbC is item 0; the flag has to be set
        ' before the row is selected, or the selection would be dropped and Display would find no
        ' file.
        Dim loMain As New F_MDIMain
        loMain.txtLocalPath.Text = Folder
        GetType(ListView).GetField("is_selection_available", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(loMain.lvwFiles, True)
        loMain.lvwFiles.Items(0).Selected = True
        loMain.mnuFile_Display.PerformClick()
        Return loMain
    End Function

    ''' <summary>
    ''' Arms an answer for the next F_Edit_RTB: records its caption and text, then puts NewText in
    ''' and clicks OK.
    ''' </summary>
    Private Shared Sub AnswerEditor(ByVal Seen As List(Of String), ByVal NewText As String)
        ' Each editor adds "caption|starting text", so a test can check both what the editor
        ' opened with and the order in which editors opened.
        WhenShown(Of F_Edit_RTB)(Sub(f)
                                     Seen.Add(f.Text & "|" & f.rtbText.Text.Trim)
                                     f.rtbText.Text = NewText
                                     f.tspOKButton.PerformClick()
                                 End Sub)
    End Sub

#Region "Note pad and overview"

    <Fact>
    Public Sub EditNotePadWritesRtfAndTheTabShowsIt()
        Dim lsFolder As String = NewLibrary()
        ' A hand-written RTF note pad with a bold word; the tab must show its plain text once the
        ' file is displayed.
        IO.File.WriteAllText(IO.Path.Combine(lsFolder, "Letter.DbN"), "{\rtf1\ansi Call \b Jim\b0  back\par}")
        Dim loMain As F_MDIMain = Displayed(lsFolder)
        Assert.Equal("Call Jim back", loMain.rtbNotePad.Text.Trim)
        Dim lsSeen As String = ""
        ' The editor is given new text, its first four characters ("Call") are made bold so the
        ' saved RTF carries \b, then Find/Replace swaps Jim for Ann; the message box answer is
        ' armed before Replace so that whatever box the search shows is closed.
        WhenShown(Of F_Edit_RTB)(
            Sub(f)
                lsSeen = f.Text & "|" & f.rtbText.Text.Trim
                f.rtbText.Text = "Call Jim back"
                f.rtbText.Select(0, 4)
                f.tspBoldButton.PerformClick()
                f.tspFindReplace.PerformClick()
                Dim loFind As F_FindReplace = Application.OpenForms.OfType(Of F_FindReplace).Single
                loFind.txtFind.Text = "Jim"
                loFind.txtReplaceWith.Text = "Ann"
                loFind.btnFindNext.PerformClick()
                AnswerMessageBox("OK")
                loFind.btnReplace.PerformClick()
                loFind.Close()
                f.tspOKButton.PerformClick()
            End Sub)
        ' The menu opens the editor on Letter.DbN, and the handler armed above drives it.
        loMain.mnuEdit_NotePad.PerformClick()

        ' The caption and the text are recorded before the handler changes anything, so the old
        ' file text shows here and not the new one.
        Assert.Equal("Edit Note Pad|Call Jim back", lsSeen)
        Dim lsRtf As String = IO.File.ReadAllText(IO.Path.Combine(lsFolder, "Letter.DbN"))
        Assert.StartsWith("{\rtf", lsRtf)
        Assert.Contains("\b", lsRtf)
        Assert.Equal("Call Ann back", loMain.rtbNotePad.Text.Trim)
        ' After the save the file's row is refreshed: its fifth column reads Y.
        Assert.Equal("Y", loMain.lvwFiles.Items(0).SubItems(4).Text)
        ' The main window must never get a handle, because making one starts the licence check.
        Assert.False(loMain.IsHandleCreated)

        ' A save that fails (the path is now a folder) shows the error and keeps the editor open.
        Dim lsNotePad As String = IO.Path.Combine(lsFolder, "Letter.DbN")
        Using loEditor As New F_Edit_RTB
            loEditor.LoadTheFile(lsNotePad)
            loEditor.Show()
            ' A folder with the note pad's name makes the next save fail.
            IO.File.Delete(lsNotePad)
            IO.Directory.CreateDirectory(lsNotePad)
            Dim loTexts As New List(Of String)
            AnswerMessageBox("OK", loTexts)
            loEditor.tspOKButton.PerformClick()
            ' Exactly one message is shown for the failed save, and the editor stays visible so
            ' the text is not lost.
            Assert.Single(loTexts)
            Assert.True(loEditor.Visible)
            ' Once the folder is gone the same OK saves, writes the file and closes the editor.
            IO.Directory.Delete(lsNotePad)
            loEditor.tspOKButton.PerformClick()
            Assert.False(loEditor.Visible)
            Assert.True(IO.File.Exists(lsNotePad))
        End Using
    End Sub

    <Fact>
    Public Sub FirstOverviewFloatsInPrintWindow()
        Dim lsFolder As String = NewLibrary()
        Dim loMain As New F_MDIMain
        loMain.txtLocalPath.Text = lsFolder
        ' With no .DbO in the folder the overview menu starts disabled; only the refresh after
        ' Guide.DbO is written enables both the menu item and the button.
        Assert.False(loMain.mnuView_Overview.Enabled)
        IO.File.WriteAllText(IO.Path.Combine(lsFolder, "Guide.DbO"), "{\rtf1\ansi Read the guide\par}")
        loMain.mnuFile_RefreshFilesTitles.PerformClick()
        Assert.True(loMain.mnuView_Overview.Enabled)
        Assert.True(loMain.btnOverview.Enabled)

        ' The main window would own the window (its handle starts the licence check), so another
        ' form owns it here. The window fills its text box when first activated, which a window
        ' manager does on showing it; Xvfb has none, so the test does.
        Using loOwner As New Form
            loOwner.Show()
            ' The path is joined with "\" as the application joins it.
            M_Common.FloatOverview(lsFolder & "\Guide.DbO", loOwner)
            Dim loWindow As Print_Window = Application.OpenForms.OfType(Of Print_Window).Single
            Assert.Same(loOwner, loWindow.Owner)
            Assert.True(loWindow.rtbText.WordWrap)
            Activate(loWindow)
            ' The window's caption is Overview, and its text box holds the RTF's plain text.
            Assert.Equal("Overview|Read the guide", loWindow.Text & "|" & loWindow.rtbText.Text.Trim)
            loWindow.Close()
        End Using
        Assert.False(loMain.IsHandleCreated)
    End Sub

    <Fact>
    Public Sub EditOverviewWritesLibraryOverviewThenEditsIt()
        Dim lsFolder As String = NewLibrary()
        Dim loMain As New F_MDIMain
        loMain.txtLocalPath.Text = lsFolder
        Dim loSeen As New List(Of String)

        ' No .DbO exists yet, so the first edit opens an empty editor and its save creates
        ' "Library Overview.DbO"; the second edit reopens that file with the first text and
        ' overwrites it, so the folder still has one .DbO.
        AnswerEditor(loSeen, "First overview")
        loMain.mnuEdit_Overview.PerformClick()
        Dim lsPath As String = IO.Path.Combine(lsFolder, "Library Overview.DbO")
        Assert.StartsWith("{\rtf", IO.File.ReadAllText(lsPath))
        Assert.True(loMain.mnuView_Overview.Enabled)

        AnswerEditor(loSeen, "Second overview")
        loMain.mnuEdit_Overview.PerformClick()
        Assert.Equal({"Edit Overview|", "Edit Overview|First overview"}, loSeen)
        ' The RTF is loaded back through a RichTextBox to compare its plain text.
        Dim loBack As New RichTextBox
        loBack.LoadFile(lsPath)
        Assert.Equal("Second overview", loBack.Text.Trim)
        Assert.Single(IO.Directory.GetFiles(lsFolder, "*.DbO"))
        Assert.False(loMain.IsHandleCreated)
    End Sub

#End Region

#Region "Response history"

    <Fact>
    Public Sub HistoryTabShowsEachRepetitionAndCopies()
        Dim lsFolder As String = NewLibrary()
        ' The first repetition holds one prompt answer; the second lists three entries, which the
        ' tab shows in that order as a block, a prompt and an insert. The insert's & is escaped as
        ' &amp; because the XML is written raw.
        WriteHistory(lsFolder, {"20240130090000", "20240131143000"}, {Prompt("Old Jones"),
            "<HistoryType><string>0</string><string>1</string><string>2</string></HistoryType><HistoryIndex><int>0</int><int>0</int><int>0</int></HistoryIndex>" &
            "<BlockType><string>1</string></BlockType><BlockIteration><int>2</int></BlockIteration><BlockName><string>Visit</string></BlockName><BlockGroupName><string>Visits</string></BlockGroupName>" &
            Prompt("Ms Brown", "") &
            "<InsertKey><string>I/</string></InsertKey><InsertPromptName><string>Notes</string></InsertPromptName><InsertUsersResponse><string>one%^&amp;two</string></InsertUsersResponse>"})
        Dim loMain As F_MDIMain = Displayed(lsFolder)

        ' Two stamps give two items, and item 0 is the later one, shown with a 12-hour time. The
        ' tab opens on it, which is why Ms Brown is shown before any index is chosen.
        Assert.Equal(2, loMain.cmbTimestamps.Items.Count)
        Assert.Contains(" at 2:30 PM", CStr(loMain.cmbTimestamps.Items(0)))
        ' A minute above 59 is no time, so the current time is taken instead.
        Assert.NotEqual(1275, New C_Time(1275).Time24Hour)
        ' Blank lines are filtered out. Labels are padded to 20 characters ("Block Repeating" is
        ' 15 plus 5 spaces), and the second insert line is indented 30, which is 20 plus the 10 of
        ' "Response: ", each part of the response getting its own ">" line.
        Assert.Equal({"Block Repeating     Name: Visit", "                    Iteration: 2", "                    Group: Visits",
                      "Prompt Required     Displayed Name: Customer", "                    Response: Ms Brown", "                    Default: Mr Smith",
                      "Insert              Displayed Name: Notes", "                    Response: >one", "                              >two"},
                     loMain.rtbHistory.Lines.Where(Function(l) l.Length > 0))

        ' Choosing index 1 redraws the tab with the older repetition.
        loMain.cmbTimestamps.SelectedIndex = 1
        Assert.Contains("Response: Old Jones", loMain.rtbHistory.Text)
        ' Only the selected nine characters are copied, not the whole tab.
        loMain.rtbHistory.Select(loMain.rtbHistory.Text.IndexOf("Old Jones"), 9)
        loMain.cmnuHistory_Copy.PerformClick()
        Assert.Equal("Old Jones", Clipboard.GetText)
        Assert.False(loMain.IsHandleCreated)
    End Sub

    <Theory>
    <InlineData("rdoSelected", 3, 1, "20240129080000,20240131143000", True)>
    <InlineData("rdoSelectedPlus", 3, 1, "20240131143000", True)>
    <InlineData("rdoAll", 3, 0, Nothing, False)>
    <InlineData("rdoSelected", 1, 0, Nothing, False)>
    Public Sub DeleteHistoryChoices(ByVal lsChoice As String, ByVal liStamps As Integer, ByVal liSelected As Integer,
                                        ByVal lsLeft As String, ByVal lbPlusOffered As Boolean)
        Dim lsFolder As String = NewLibrary()
        ' Skip keeps the newest liStamps stamps: 3 keeps all three, 1 keeps only the latest. Each
        ' response is "A" plus its stamp, so the final check can match responses to stamps.
        Dim lsStamps() As String = {"20240129080000", "20240130090000", "20240131143000"}.Skip(3 - liStamps).ToArray
        WriteHistory(lsFolder, lsStamps, lsStamps.Select(Function(s) Prompt("A" & s)).ToArray)
        Dim loMain As F_MDIMain = Displayed(lsFolder)
        ' Index 0 is the newest stamp. In these rows "Selected plus" is offered with the middle
        ' repetition selected and not with the newest one.
        loMain.cmbTimestamps.SelectedIndex = liSelected
        Dim lbOffered As Boolean
        Dim loTexts As New List(Of String)
        ' The handler records whether "Selected plus" is enabled before it picks the choice named
        ' by the row.
        WhenShown(Of F_DeleteHistory)(
            Sub(f)
                lbOffered = f.rdoSelectedPlus.Enabled
                f.Controls.OfType(Of RadioButton).Single(Function(r) r.Name = lsChoice).Checked = True
                f.tspOKButton.PerformClick()
            End Sub)
        ' The single message, which ends with "Continue?", is the confirmation, answered OK.
        AnswerMessageBox("OK", loTexts)
        loMain.mnuEdit_DeleteHistory.PerformClick()

        Assert.Equal(lbPlusOffered, lbOffered)
        Assert.EndsWith("Continue?", loTexts.Single)
        ' Deleting every repetition, or the only one, removes the .DbHi itself and blanks the
        ' row's sixth column.
        If lsLeft Is Nothing Then
            Assert.False(IO.File.Exists(IO.Path.Combine(lsFolder, "Letter_PC1.DbHi")))
            Assert.Equal(" ", loMain.lvwFiles.Items(0).SubItems(5).Text)
        Else
            Assert.Equal(lsLeft, Stamps(lsFolder))
            Dim loLeft As New BLL_History(lsFolder, "Letter.DbC", "PC1")
            ' The responses left match the stamps left, so records are removed together with their
            ' stamps. For example, with rdoSelected at index 1 the middle record goes and the
            ' first and last stay.
            Assert.Equal(lsLeft, String.Join(",", Enumerable.Range(0, loLeft.TimestampCount).Select(Function(i) loLeft(i).MarkerUsersResponse(0).Substring(1))))
        End If
        Assert.False(loMain.IsHandleCreated)
    End Sub

#End Region

#Region "BLL_History rules"

    <Fact>
    Public Sub History_AddSaveReadBackAndRemove()
        Dim lsFolder As String = NewLibrary()
        Dim loHistory As New BLL_History(lsFolder, "Letter.DbC", "PC1")
        Assert.False(loHistory.AnError)
        Dim loFirst As New C_History_Responses With {.MarkerKey = {"P/"}, .MarkerUsersResponse = {"Ms Brown"}}
        ' Add with a stamp keeps that stamp; Add without one gets a 14-character stamp that starts
        ' with today's yyyyMMdd.
        loHistory.Add(loFirst, "20240130090000")
        ' A response holding the %^& separator must come back unchanged after Save and a new read.
        loHistory.Add(New C_History_Responses With {.InsertUsersResponse = {"a%^&b"}})
        loHistory.Save()

        Dim loBack As New BLL_History(lsFolder, "Letter.DbC", "PC1")
        Assert.Equal(2, loBack.TimestampCount)
        Assert.Equal("20240130090000", loBack.Timestamp(0).TimeStamp)
        Assert.Equal(Now.ToString("yyyyMMdd"), loBack.Timestamp(1).TimeStamp.Substring(0, 8))
        Assert.Equal(14, loBack.Timestamp(1).TimeStamp.Length)
        Assert.Equal("Ms Brown", loBack(0).MarkerUsersResponse(0))
        Assert.Equal("a%^&b", loBack(1).InsertUsersResponse(0))

        ' Index 2 is past the end of two records, so AnError is set and nothing is removed; the
        ' next valid call clears AnError again.
        loBack.RemoveAt(2)
        Assert.True(loBack.AnError)
        Assert.Equal(2, loBack.TimestampCount)
        ' After removing index 0 the second record moves to index 0.
        loBack.RemoveAt(0)
        Assert.False(loBack.AnError)
        Assert.Equal("a%^&b", loBack(0).InsertUsersResponse(0))
        loBack.Save()
        Assert.Equal(1, New BLL_History(lsFolder, "Letter.DbC", "PC1").TimestampCount)
        ' Removing the last record deletes the .DbHi at once, without Save, and later Adds leave
        ' the count at zero.
        loBack.RemoveAt(0)
        Assert.False(IO.File.Exists(IO.Path.Combine(lsFolder, "Letter_PC1.DbHi")))
        loBack.Add(loFirst)
        Assert.Equal(0, loBack.TimestampCount)
    End Sub

    <Fact>
    Public Sub History_LegacyFileIsConvertedAndShown()
        Dim lsFolder As String = NewLibrary()
        Dim lsLegacy As String = IO.Path.Combine(lsFolder, "Letter_PC1.DbH")
        ' A legacy .DbH of two repetitions with %^&-separated fields. The last field of the insert
        ' runs onto the next line ("two"), and the conversion joins it back with %^&, as asserted
        ' below.
        IO.File.WriteAllText(lsLegacy, String.Join(vbCrLf, {"header", "P20240130090000", "4P/%^&Customer%^&Old Jones%^&Mr Smith", "2450", "4I/%^&Empty%^&",
            "R20240131143000", "31Visit%^&x%^&Visits", "1Fan section%^&00100", "2470", "4F/%^&L 010", "4I/%^&Notes%^&one", "two"}) & vbCrLf)
        ' Displaying the file converts it: afterwards the .DbH is gone, and a new BLL_History
        ' reads the converted records from the .DbHi.
        Dim loMain As F_MDIMain = Displayed(lsFolder)

        Assert.False(IO.File.Exists(lsLegacy))
        Dim loHistory As New BLL_History(lsFolder, "Letter.DbC", "PC1")
        Assert.Equal("20240130090000,20240131143000", Stamps(lsFolder))
        Assert.Equal({450}, loHistory(0).Orphans)
        Assert.Equal({""}, loHistory(0).InsertUsersResponse)
        With loHistory(1)
            Assert.Equal({"0", "3", "2"}, .HistoryType)
            Assert.Equal({470}, .Orphans)
            Assert.Equal({"one%^&two"}, .InsertUsersResponse)
            Assert.Equal({"2"}, .SectionType)
        End With
        ' The converted PPCL section entry is drawn with its type and line number, and the
        ' insert's two parts each get a ">" line.
        Dim lsText As String = loMain.rtbHistory.Text
        Assert.Contains("PPCL Section        Type: Begin", lsText)
        Assert.Contains("Line Number: 00100", lsText)
        Assert.Contains("Response: >one", lsText)

        ' With both files present the legacy one is deleted and the XML file stands.
        IO.File.WriteAllText(lsLegacy, "P20240201090000" & vbCrLf & "4P/%^&Customer%^&New%^&Mr Smith" & vbCrLf)
        Assert.Equal("20240130090000,20240131143000", Stamps(lsFolder))
        Assert.False(IO.File.Exists(lsLegacy))
    End Sub

    <Fact>
    Public Sub History_FileOfAnotherLibraryIsRejected()
        Dim lsFolder As String = NewLibrary()
        Dim lsOther As String = NewFolder()
        IO.File.WriteAllText(IO.Path.Combine(lsOther, "Other.DbC"), LETTER)
        IO.File.WriteAllText(IO.Path.Combine(lsOther, "Other_PC1.DbHi"), "<C_History_File/>")

        ' A file name that is not in this library folder sets ErrorMsg in the constructor, and Add
        ' then adds nothing.
        Dim loHistory As New BLL_History(lsFolder, "Other.DbC", "PC1")
        Assert.Equal("Double Text library file not found", loHistory.ErrorMsg)
        loHistory.Add(New C_History_Responses)
        Assert.Equal(0, loHistory.TimestampCount)

        loHistory = New BLL_History(lsFolder, "Letter.DbC", "PC1")
        ' Assigning a file name from another library is refused: AnError is set and the old name
        ' kept.
        loHistory.DbCFilename = "Other.DbC"
        Assert.True(loHistory.AnError)
        Assert.Equal("Letter.DbC", loHistory.DbCFilename)
        ' A missing folder gives its own message, separate from the missing-file message.
        Assert.Equal("Double Text library folder not found", New BLL_History(lsFolder & "/gone", "Letter.DbC", "PC1").ErrorMsg)
    End Sub

#End Region

End Class
