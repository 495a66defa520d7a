Imports Xunit
Imports Double_Text

Public Class RepeatTests

    ''' <summary>
    ''' The lines are joined with CRLF plus a final CRLF, and the full path is returned so tests can
    ''' hand it to a file dialog.
    ''' </summary>
    Private Shared Function Library(ByVal Folder As String, ByVal Name As String, ParamArray Lines() As String) As String
        Dim lsPath As String = IO.Path.Combine(Folder, Name)
        IO.File.WriteAllText(lsPath, String.Join(vbCrLf, Lines) & vbCrLf)
        Return lsPath
    End Function

    Private Shared Sub Settings(ByVal Folder As String, ParamArray Lines() As String)
        ' The main window is kept showing, with reminders and the update check off, before any
        ' extra keys. The computer name comes from the OS, so .DbV and history names match this
        ' machine.
        IO.File.WriteAllText(IO.Path.Combine(Folder, "dt_ini.txt"), "HideMain=False" & vbCrLf & "ShowRmds=False" & vbCrLf & "AutUpdCk=False" & vbCrLf & String.Join(vbCrLf, Lines) & vbCrLf)
        UseSettings(Folder)
        M_Common.gtComputerName = New tgs_osinfo.C_OS_Info().ComputerName
    End Sub

    ''' <summary>
    ''' Mono keeps no list-view selection before the list has a window handle, and the main window's
    ''' handle runs the licence check: the file list is lent to a form of its own to select the row.
    ''' </summary>
    Private Shared Sub SelectFile(ByVal Main As F_MDIMain, ByVal Index As Integer)
        ' Adding lvwFiles to loHost takes it out of the main window, since a control has one
        ' parent; reading Handle makes the list's own handle, so the selection sticks while Main
        ' still refers to the list.
        Dim loHost As New Form
        loHost.Controls.Add(Main.lvwFiles)
        Dim loHandle As IntPtr = Main.lvwFiles.Handle
        Main.lvwFiles.Items(Index).Selected = True
    End Sub

    ''' <summary>
    ''' The text with each line end (CRLF or LF) as "|"; a bare CR stays.
    ''' </summary>
    Private Shared Function Lines(ByVal Text As String) As String
        ' CRLF is replaced first; done the other way round, each CRLF would leave a CR before its
        ' "|".
        Return Text.Replace(vbCrLf, "|").Replace(vbLf, "|")
    End Function

    ''' <summary>
    ''' Repeats the library file as the main window does (the path joined with "\") and returns the
    ''' clipboard, which is "unchanged" when the run copies nothing.
    ''' </summary>
    Private Shared Function Repeat(ByVal Folder As String, ByVal Name As String) As String
        ' The clipboard is preset so that a run which copies nothing is seen as "unchanged".
        Clipboard.SetText("unchanged")
        ' The third argument is False only for names that start with PPCL.
        Dim loFile As New C_Library_File(Folder & "\" & Name, True, Not Name.StartsWith("PPCL"))
        Dim loRepeater As New BLL_Repeater(loFile)
        loRepeater.LibraryFolder = Folder
        loRepeater.Repeat()
        Return Lines(Clipboard.GetText)
    End Function

    ''' <summary>
    ''' Answers the modal windows in the order they open, one step each; its timer is returned.
    ''' </summary>
    Private Shared Function Answers(ParamArray Steps() As Action(Of Form)) As Timer
        Dim loDone As New List(Of Form)
        Dim liNext As Integer = 0
        Dim loTimer As New Timer With {.Interval = 50}
        AddHandler loTimer.Tick,
            Sub()
                ' Every 50 ms the last visible modal form not yet handled is taken, so a window
                ' still open at the next tick is not answered twice.
                Dim loForm As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Visible AndAlso f.Modal AndAlso Not loDone.Contains(f))
                If loForm Is Nothing Then Exit Sub
                loDone.Add(loForm)
                ' The step index moves on and the timer stops before the step runs: a step's click
                ' can open the next modal window inside this tick, and nested ticks must then take
                ' the following step. With three steps, the third window sets liNext to 3, stops
                ' the timer, then runs Steps(2).
                liNext += 1
                If liNext >= Steps.Length Then loTimer.Stop()
                Steps(liNext - 1)(loForm)
            End Sub
        loTimer.Start()
        Return loTimer
    End Function

    Private Shared Function Prompt(ByVal Text As String) As Action(Of Form)
        Return Sub(f)
                   CType(f, F_Prompt).txtResponse.Text = Text
                   CType(f, F_Prompt).tspOKButton.PerformClick()
               End Sub
    End Function

    Private Shared Function Pick(ByVal Index As Integer) As Action(Of Form)
        Return Sub(f)
                   CType(f, F_List).lstList.SelectedIndex = Index
                   CType(f, F_List).tspOKButton.PerformClick()
               End Sub
    End Function

    ''' <summary>
    ''' The button is found by its caption; if Texts is given, the message is first read from the
    ''' form's private msgbox_text field.
    ''' </summary>
    Private Shared Function Button(ByVal Text As String, Optional ByVal Texts As List(Of String) = Nothing) As Action(Of Form)
        Return Sub(f)
                   If Texts IsNot Nothing Then Texts.Add(CStr(f.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)))
                   f.Controls.OfType(Of Windows.Forms.Button).First(Function(b) b.Text = Text).PerformClick()
               End Sub
    End Function

    <Fact>
    Public Sub Repeat_MenuAsksThePromptAndCopiesTheText()
        Dim lsFolder As String = NewFolder()
        Settings(lsFolder, "RespHist=True")
        ' One answer fills both uses of Customer, and the %^& line gives an empty line, so the
        ' text becomes "Dear Ann,", "" and "Bye Ann".
        Library(lsFolder, "Letter.DbC", "~~~DOUBLETEXT", "~~~CCTITLE: Letter", "Dear ~@>P/Customer^^Mr Smith<@~,", "%^&", "Bye ~@>P/Customer<@~")
        Clipboard.SetText("before")
        Dim loMain As New F_MDIMain
        loMain.txtLocalPath.Text = lsFolder
        SelectFile(loMain, 0)
        WhenShown(Of F_Prompt)(Sub(f)
                                   f.txtResponse.Text = "Ann"
                                   f.tspOKButton.PerformClick()
                               End Sub)
        loMain.mnuFile_Repeat.PerformClick()
        Assert.Equal("Dear Ann,||Bye Ann|", Lines(Clipboard.GetText))
        ' With RespHist=True the run adds one stamp to the history tab, and the tab shows the
        ' answer.
        Assert.Equal(1, loMain.cmbTimestamps.Items.Count)
        Assert.Contains("Ann", loMain.rtbHistory.Text)
    End Sub

    <Fact>
    Public Sub RepeatToFile_SavesTheTextAndPutsTheClipboardBack()
        Dim lsFolder As String = NewFolder()
        Settings(lsFolder)
        Library(lsFolder, "Note.DbC", "~~~DOUBLETEXT", "Note for ~@>PO/Name<@~", "End")
        Dim loMain As New F_MDIMain
        loMain.txtLocalPath.Text = lsFolder
        SelectFile(loMain, 0)
        ' A clipboard that held no text is left empty.
        For Each lsBefore As String In {"before", ""}
            If lsBefore.Length > 0 Then Clipboard.SetText(lsBefore) Else Clipboard.Clear()
            WhenShown(Of F_Prompt)(Sub(f)
                                       f.txtResponse.Text = "Bob"
                                       f.tspOKButton.PerformClick()
                                       AnswerFileDialog("Repeat To File", IO.Path.Combine(lsFolder, "out" & lsBefore & ".txt"))
                                   End Sub)
            loMain.mnuFile_RepeatToFile.PerformClick()
            Assert.Equal("Note for Bob|End|", Lines(IO.File.ReadAllText(IO.Path.Combine(lsFolder, "out" & lsBefore & ".txt"))))
            Assert.Equal(lsBefore, Clipboard.GetText)
        Next
    End Sub

    <Fact>
    Public Sub Prompt_TakesItsAnswerFromLocalPublicAndTreeListsAndKeepsTheRecentLists()
        Dim lsFolder As String = NewFolder()
        Settings(lsFolder)
        ' Ask.DbC has a local list Techs, Colours.DbC is a public list, and Rooms.DbT a tree list
        ' with Room 101 under North.
        Library(lsFolder, "Ask.DbC", "~~~DOUBLETEXT", "Room: ~@>P/Room<@~", "~@>LB/Techs<@~", "~@>LI/Anna<@~", "~@>LE/<@~")
        Dim lsColours As String = Library(lsFolder, "Colours.DbC", "~~~DOUBLETEXT", "~@>LB/Colours<@~", "~@>LI/Red<@~", "~@>LI/Green<@~", "~@>LE/<@~")
        Dim lsTree As String = Library(lsFolder, "Rooms.DbT", " %^& %^&1_North%^&North", "1_North%^&4%^&2_Room 101%^&Room 101")
        WhenShown(Of F_Prompt)(
            Sub(f)
                ' Each pick adds to the response: local list index 1 gives Anna, the public list
                ' gives Green and the tree gives Room 101, so the answer is "AnnaGreenRoom 101".
                f.tspLocalListsComboBox.SelectedIndex = 1
                AnswerFileDialog("Public List", lsColours)
                WhenShown(Of F_List)(Sub(l)
                                         l.lstList.SelectedIndex = 1
                                         l.tspOKButton.PerformClick()
                                     End Sub)
                f.tspPublicList_New.PerformClick()
                AnswerFileDialog("Treelist", lsTree)
                WhenShown(Of F_TreeList)(Sub(t)
                              Activate(t)
                              With t
                                  .tvwList.SelectedNode = .tvwList.Nodes(0).Nodes(0)
                                  .tspOKButton.PerformClick()
                              End With
                          End Sub)
                f.tspTreeList_New.PerformClick()
                f.tspOKButton.PerformClick()
            End Sub)
        Assert.Equal("Room: AnnaGreenRoom 101|", Repeat(lsFolder, "Ask.DbC"))
        ' Reloading from dt_ini.txt shows that the recent public list, the tree list and the
        ' chosen texts were written to disk.
        UseSettings(lsFolder)
        Assert.Equal({lsColours}, AppINIValues.PreviousPublicLists)
        Assert.Equal({"Green"}, AppINIValues.PreviousPublicListTexts)
        Assert.Equal({lsTree}, AppINIValues.PreviousTreeLists)
        Assert.Equal({"Room 101"}, AppINIValues.PreviousTreelistTexts)
    End Sub

    Private Shared Function DbV(ByVal Folder As String) As String
        Return IO.Path.Combine(Folder, "LibView_" & M_Common.gtComputerName & ".DbV")
    End Function

    Private Shared Function Listed(ByVal View As F_LibView) As String
        Return String.Join(",", View.lstLibraryFiles.Items.Cast(Of Object).Select(Function(i) View.lstLibraryFiles.GetItemText(i)))
    End Function

    <Fact>
    Public Sub LibView_ListsTheLibraryInItsOrderAndRepeatsTheFileClicked()
        Dim lsFolder As String = NewFolder()
        ' Titles are shown (LibVwSFi=False), and the saved Left and Top become the Location: x
        ' 130, y 120.
        Settings(lsFolder, "LibVwTop=120", "LibVwLft=130", "LibVwSFi=False")
        Library(lsFolder, "A.DbC", "~~~DOUBLETEXT", "~~~CCTITLE: Alpha", "Alpha text")
        Library(lsFolder, "B.DbC", "~~~DOUBLETEXT", "~~~CCTITLE: Beta", "Beta ~@>P/Who<@~")
        ' The list follows the .DbV order, B before A, not the order of the folder.
        IO.File.WriteAllLines(DbV(lsFolder), {"B.DbC", "A.DbC"})
        Using loView As New F_LibView
            loView.LibraryPath = lsFolder
            loView.Show()
            Assert.Equal("Beta,Alpha", Listed(loView))
            Assert.Equal(New Drawing.Point(130, 120), loView.Location)
            Clipboard.SetText("unchanged")
            WhenShown(Of F_Prompt)(Sub(f)
                                       f.txtResponse.Text = "Ann"
                                       f.tspOKButton.PerformClick()
                                   End Sub)
            loView.lstLibraryFiles.SelectedIndex = 0
            ' A click on a listed file repeats it at once, and the view stays open.
            GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(loView.lstLibraryFiles, {EventArgs.Empty})
            Assert.Equal("Beta Ann|", Lines(Clipboard.GetText))
            Assert.True(loView.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub LibView_CustomisedOrderIsSavedAndReadBack()
        Dim lsFolder As String = NewFolder()
        ' File names are shown. C.DbC is made after the .DbV, so it is listed only once it is
        ' added.
        Settings(lsFolder, "LibVwSFi=True")
        Library(lsFolder, "B.DbC", "~~~DOUBLETEXT", "b")
        Library(lsFolder, "A.DbC", "~~~DOUBLETEXT", "a")
        IO.File.WriteAllLines(DbV(lsFolder), {"B.DbC", "A.DbC"})
        Library(lsFolder, "C.DbC", "~~~DOUBLETEXT", "c")
        Using loView As New F_LibView
            loView.LibraryPath = lsFolder
            loView.Show()
            Assert.Equal("B,A", Listed(loView))
            loView.tspArrowButton.PerformClick()
            WhenShown(Of F_LibView_Add)(Sub(f)
                                            f.lstFiles.SetItemChecked(0, True)
                                            f.tspOKButton.PerformClick()
                                        End Sub)
            ' The add dialog offers only unlisted files; checking C appends it, and the .DbV is
            ' rewritten straight away.
            loView.btnAdd.PerformClick()
            Assert.Equal("B,A,C", Listed(loView))
            Assert.Equal({"B.DbC", "A.DbC", "C.DbC"}, IO.File.ReadAllLines(DbV(lsFolder)))
            loView.lstLibraryFiles.SelectedIndex = 2
            ' Up moves C above A; Down puts it back, and the .DbV follows each move.
            loView.btnUp.PerformClick()
            Assert.Equal("B,C,A", Listed(loView))
            loView.btnDown.PerformClick()
            Assert.Equal({"B.DbC", "A.DbC", "C.DbC"}, IO.File.ReadAllLines(DbV(lsFolder)))
            loView.btnSort.PerformClick()
            Assert.Equal("A,B,C", Listed(loView))
            loView.lstLibraryFiles.SelectedIndex = 1
            loView.btnRemove.PerformClick()
            Assert.Equal("A,C", Listed(loView))
        End Using
        ' After the view closes the .DbV holds the list as left, and a new view reads it back.
        Assert.Equal({"A.DbC", "C.DbC"}, IO.File.ReadAllLines(DbV(lsFolder)))
        Using loView As New F_LibView
            loView.LibraryPath = lsFolder
            loView.Show()
            Assert.Equal("A,C", Listed(loView))
        End Using
    End Sub

    <Fact>
    Public Sub LibView_TitleModeAddsOnlyUnlistedFilesAndSortsAsTheDbV()
        Dim lsFolder As String = NewFolder()
        Settings(lsFolder, "LibVwSFi=False")
        Library(lsFolder, "A.DbC", "~~~DOUBLETEXT", "~~~CCTITLE: Zulu report", "a")
        Library(lsFolder, "C.DbC", "~~~DOUBLETEXT", "~~~CCTITLE: Mike note", "c")
        Library(lsFolder, "D.DbC", "~~~DOUBLETEXT", "~~~CCTITLE: Echo list", "d")
        IO.File.WriteAllLines(DbV(lsFolder), {"C.DbC", "A.DbC"})
        Dim lsOffered As String = ""
        Using loView As New F_LibView
            loView.LibraryPath = lsFolder
            loView.Show()
            loView.tspArrowButton.PerformClick()
            WhenShown(Of F_LibView_Add)(Sub(f)
                                            ' Only D is offered, and by file name even though
                                            ' titles are shown.
                                            lsOffered = String.Join(",", f.lstFiles.Items.Cast(Of String))
                                            f.lstFiles.SetItemChecked(0, True)
                                            f.tspOKButton.PerformClick()
                                        End Sub)
            loView.btnAdd.PerformClick()
            Assert.Equal("D", lsOffered)
            Assert.Equal("Mike note,Zulu report,Echo list", Listed(loView))
            loView.btnSort.PerformClick()
            ' Sort orders by file name (A, C, D), not by title, which would put Echo list first.
            Assert.Equal("Zulu report,Mike note,Echo list", Listed(loView))
            loView.lstLibraryFiles.SelectedIndex = 1
            loView.btnRemove.PerformClick()
            Assert.Equal("Zulu report,Echo list", Listed(loView))
        End Using
        ' Removing index 1 removed Mike note, so C.DbC, and the .DbV keeps A and D.
        Assert.Equal({"A.DbC", "D.DbC"}, IO.File.ReadAllLines(DbV(lsFolder)))
    End Sub

    <Fact>
    Public Sub Repeat_EachMarkerKindGivesItsOutput()
        Dim lsFolder As String = NewFolder()
        Settings(lsFolder)
        Library(lsFolder, "Colours.DbC", "~~~DOUBLETEXT", "~@>LB/Colours<@~", "~@>LI/Red<@~", "~@>LI/Green<@~", "~@>LE/<@~")
        Library(lsFolder, "Rooms.DbT", " %^& %^&1_North%^&North", "1_North%^&4%^&2_Room 101%^&Room 101")
        ' The MM…ME lines become a message box and the "|" line a comment, neither of them output.
        ' After them come an optional prompt, a repeating prompt, padded and trimmed fields,
        ' local, public and tree lists, an insert, the date and the weekday, and a list block that
        ' outputs nothing.
        Library(lsFolder, "All.DbC", "~~~DOUBLETEXT", "~@>MM/<@~", "Check the", "%^&", "valves", "~@>ME/<@~", "| a comment",
                "Name: ~@>PO/Name<@~.", "Pins: ~@>PR/Pins^^,<@~", "~@>F/L0005<@~~@>P/Num<@~ and ~@>P/Num<@~",
                "~@>FP/R*004<@~~@>PO/Code<@~ ~@>P/Num<@~~@>FE/<@~ ~@>P/Num<@~", "Tech: ~@>LL/Techs^^Technician<@~",
                "Colour: ~@>LP/..\Colours.DbC^^Colour<@~", "Room: ~@>LT/..\Rooms.DbT<@~", "Note: ~@>I/Note<@~ dropped",
                "On ~@>DATE<@~ ~@>WEEKDAY<@~", "~@>LB/Techs<@~", "~@>LI/Anna<@~", "~@>LI/Bob<@~", "~@>LE/<@~")
        Dim loTexts As New List(Of String)
        ' The steps answer the windows in marker order: the message, the cancelled optional Name
        ' (empty output), the Pins lines joined with ",", Num 42, Code, Bob, Green, Room 101, then
        ' the insert.
        Answers(Button("OK", loTexts),
                Sub(f) CType(f, F_Prompt).tspCancelButton.PerformClick(),
                Sub(f)
                    CType(f, F_RepeatingPrompt).txtResponse.Text = "1" & vbCrLf & "2"
                    CType(f, F_RepeatingPrompt).tspOKButton.PerformClick()
                End Sub,
                Prompt("42"), Prompt("abcdef"), Pick(1), Pick(1),
                Sub(f)
                    Activate(f)
                    CType(f, F_TreeList).tvwList.SelectedNode = CType(f, F_TreeList).tvwList.Nodes(0).Nodes(0)
                    CType(f, F_TreeList).tspOKButton.PerformClick()
                End Sub,
                Sub(f)
                    CType(f, F_Insert).txtResponse.Text = "one" & vbCrLf & "two"
                    CType(f, F_Insert).tspOKButton.PerformClick()
                End Sub)
        Dim ldNow As Date = Now
        ' Num is asked once: F/L0005 pads it with zeros to "00042". Inside FP…FE, Code "abcdef" is
        ' cut to "abcd" and Num padded with * to "42**", and after FE it is plain. Each insert
        ' line repeats "Note: " and drops the text after the marker.
        Assert.Equal("Name: .|Pins: 1,2|00042 and 42|abcd 42** 42|Tech: Bob|Colour: Green|Room: Room 101|Note: one|Note: two|On " &
                     ldNow.ToString("M/d/yyyy ", Globalization.CultureInfo.InvariantCulture) & ldNow.ToString("dddd", Globalization.CultureInfo.InvariantCulture) & "|",
                     Repeat(lsFolder, "All.DbC"))
        Assert.Equal({"Check the" & vbCrLf & "valves"}, loTexts)
    End Sub

    <Fact>
    Public Sub Repeat_OnlyChosenBlocksAreOutputAndARepeatingBlockAsksAgain()
        Dim lsFolder As String = NewFolder()
        Settings(lsFolder, "RespHist=True")
        Library(lsFolder, "Blocks.DbC", "~~~DOUBLETEXT", "Start", "~@>BB/Intro^^Opening<@~", "Intro text", "~@>BE/<@~",
                "~@>BB/Extra^^Opening<@~", "Extra text", "~@>BE/<@~", "~@>RB/Visit^^Visits<@~", "Visit ~@>P/Day<@~", "~@>BE/<@~", "End")
        Answers(Sub(f)
                    ' Every block but Extra is kept, read from each row's second column.
                    For Each loItem As ListViewItem In CType(f, F_BlocksToInclude).lvwBlocks.Items
                        loItem.Checked = loItem.SubItems(1).Text <> "Extra"
                    Next
                    CType(f, F_BlocksToInclude).tspOKButton.PerformClick()
                End Sub,
                Prompt("Mon"), Button("Yes"), Prompt("Tue"), Button("No"))
        Assert.Equal("Start|Intro text|Visit Mon|Visit Tue|End|", Repeat(lsFolder, "Blocks.DbC"))
        Dim loHistory As New BLL_History(lsFolder, "Blocks.DbC", M_Common.gtComputerName)
        ' The history lists one block entry per iteration, Visit twice, and the two answers in
        ' order.
        Assert.Equal({"Intro", "Visit", "Visit"}, loHistory(0).BlockName)
        Assert.Equal({"Opening", "Visits", "Visits"}, loHistory(0).BlockGroupName)
        Assert.Equal({"Mon", "Tue"}, loHistory(0).MarkerUsersResponse)
    End Sub

    <Fact>
    Public Sub Repeat_PPCLLinesAreRenumberedAndGotosFollow()
        Dim lsFolder As String = NewFolder()
        Settings(lsFolder)
        Library(lsFolder, "PPCL Fan.DbC", "~~~DOUBLETEXT/PPCL", "~~~CCTITLE: Fan control", "~@>CB/001000010Fan section<@~",
                "00010 C  FAN ~@>P/Fan^^SF1<@~ START/STOP", "00450 IF(~@>P/Fan<@~.EQ.ON) THEN GOTO 00470", "00460 ON(~@>P/Fan<@~)",
                "00470 C  END", "~@>P/Fan<@~", "~@>CE/<@~", "00500 GOTO 00450")
        Answers(Prompt("SF1"))
        ' Inside the section the lines are numbered 00100, 00110, 00120 and so on, with a tab
        ' after the number, and GOTO 00470 follows its line to 130. After the section, 00500
        ' becomes 00010 and its GOTO 00450 becomes 110.
        Assert.Equal("00100" & vbTab & "C  FAN SF1 START/STOP|00110" & vbTab & "IF(SF1.EQ.ON) THEN GOTO 130|00120" & vbTab & "ON(SF1)|" &
                     "00130" & vbTab & "C  END|00140" & vbTab & "|00010" & vbTab & "GOTO 110||", Repeat(lsFolder, "PPCL Fan.DbC"))
    End Sub

    <Fact>
    Public Sub Repeat_LongLinesAreSplitInTheMaximumLineLengthDialog()
        Dim lsFolder As String = NewFolder()
        Settings(lsFolder)
        ' Between G/010 and GE the limit is 10: "short" fits, "a longer line" (13) opens the
        ' dialog, and after GE a line of any length passes.
        Library(lsFolder, "Long.DbC", "~~~DOUBLETEXT", "~@>G/010<@~", "short", "a longer line", "~@>GE/<@~", "no limit after the end")
        Answers(Sub(f)
                    Assert.Equal("a longer line", CType(f, F_MaxLineLength).rtbText.Text)
                    CType(f, F_MaxLineLength).rtbText.Text = "a longer" & vbLf & "line"
                    CType(f, F_MaxLineLength).tspOKButton.PerformClick()
                End Sub)
        Assert.Equal("short|a longer|line|no limit after the end|", Repeat(lsFolder, "Long.DbC"))
    End Sub

    <Fact>
    Public Sub Repeat_CancelledRequiredPromptOrLineLengthCopiesNothing()
        Dim lsFolder As String = NewFolder()
        Settings(lsFolder)
        ' "First" fits the limit of 5 and "too long" does not, so each cancel in turn leaves the
        ' clipboard unchanged.
        Library(lsFolder, "Ask.DbC", "~~~DOUBLETEXT", "First", "Dear ~@>P/Customer<@~", "~@>G/005<@~", "too long")
        Answers(Sub(f) CType(f, F_Prompt).tspCancelButton.PerformClick())
        Assert.Equal("unchanged", Repeat(lsFolder, "Ask.DbC"))
        Answers(Prompt("Ann"), Sub(f) CType(f, F_MaxLineLength).tspCancelButton.PerformClick())
        Assert.Equal("unchanged", Repeat(lsFolder, "Ask.DbC"))
        ' Cancelling the dialog for an insert's line ends the run: the prompt after it is not asked.
        Library(lsFolder, "Insert.DbC", "~~~DOUBLETEXT", "~@>G/005<@~", "~@>I/Note<@~", "~@>P/After<@~")
        Dim loAsked As New List(Of String)
        Dim loTimer As Timer = Answers(Sub(f)
                                           CType(f, F_Insert).txtResponse.Text = "too long"
                                           CType(f, F_Insert).tspOKButton.PerformClick()
                                       End Sub,
                                       Sub(f) CType(f, F_MaxLineLength).tspCancelButton.PerformClick(),
                                       Sub(f)
                                           loAsked.Add(f.Text)
                                           CType(f, F_Prompt).tspCancelButton.PerformClick()
                                       End Sub)
        Dim lsCopied As String = Repeat(lsFolder, "Insert.DbC")
        ' The timer is stopped so its unused prompt step cannot answer a window in a later test.
        loTimer.Stop()
        Assert.Equal("unchanged", lsCopied)
        Assert.Empty(loAsked)
    End Sub

End Class
