Imports System.Reflection
Imports Xunit
Imports Double_Text

''' <summary>
''' Tree lists (View › Tree List), the filter wizard, Build Tree List and the extraction rules
''' they rest on.
''' </summary>
Public Class TreeListTests

    ''' <summary>
    ''' Two lines start at column one with "Building:", and each is followed by room lines indented
    ''' by two spaces; the filters below match on those prefixes and columns.
    ''' </summary>
    Private Const Report As String = "Building: North" & vbCrLf & "  Room 101  Temp 21.5" & vbCrLf &
        "  Room 102  Temp 22.0" & vbCrLf & "Building: South" & vbCrLf & "  Room 201  Temp 20.1" & vbCrLf

    ''' <summary>
    ''' A stored tree list: one row per node, fields split by "%^&amp;"; root rows begin with two
    ''' blank fields, child rows begin with the parent's key, and each key is number_text, followed
    ''' by the display text.
    ''' </summary>
    Private Const Rooms As String = " %^& %^&1_North%^&North" & vbCrLf & "1_North%^&4%^&2_Room 101%^&Room 101" & vbCrLf &
        "1_North%^&4%^&3_Room 102%^&Room 102" & vbCrLf & " %^& %^&4_South%^&South" & vbCrLf

    Private Shared Function Write(ByVal Folder As String, ByVal Name As String, ByVal Text As String) As String
        Dim lsPath As String = IO.Path.Combine(Folder, Name)
        IO.File.WriteAllText(lsPath, Text)
        Return lsPath
    End Function

    ''' <summary>
    ''' The file is named after its kind, so a second filter of the same kind in the same folder
    ''' replaces the first.
    ''' </summary>
    Private Shared Function Filter(ByVal Folder As String, ByVal Kind As String, ParamArray Rows() As String) As String
        Return Write(Folder, Kind & ".DbF", "~~~DOUBLETEXT/FILTER" & vbCrLf & "~~~" & Kind & vbCrLf & String.Join(vbCrLf, Rows) & vbCrLf)
    End Function

    ''' <summary>
    ''' The tree rows that BLL_Report_Extract makes from the report text and filter; Nothing when
    ''' the extract fails.
    ''' </summary>
    Private Shared Function Extract(ByVal ReportText As String, ByVal FilterPath As String, Optional ByVal Captions As Boolean = False) As String()
        Dim loExtract As New BLL_Report_Extract
        ' The report is always written as r.txt beside the filter, so each call in the same folder
        ' overwrites the report of the last one.
        loExtract.ReportPath = Write(IO.Path.GetDirectoryName(FilterPath), "r.txt", ReportText)
        loExtract.FilterPath = FilterPath
        loExtract.IncludeCaptions = Captions
        ' A failed extract returns Nothing, which lets the bad-filter tests assert Null once the
        ' error boxes are answered.
        If Not loExtract.ExtractOK() Then Return Nothing
        Return loExtract.TreeRowArray
    End Function

    ''' <summary>
    ''' Answers the open and save file dialogs that follow, in order, with these paths (Nothing
    ''' cancels).
    ''' </summary>
    Private Shared Function AnswerFileDialogs(ParamArray Paths() As String) As Timer
        ' Paths are used in order, one for each dialog that appears; loDone keeps a dialog that
        ' stays visible across ticks from being answered twice.
        Dim loPaths As New Queue(Of String)(Paths)
        Dim loDone As New List(Of Form)
        Dim loFlags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
        Dim loTimer As New Timer With {.Interval = 50}
        AddHandler loTimer.Tick,
            Sub()
                Dim loForm As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(
                    Function(f) f.GetType.Name = "DialogForm" AndAlso f.Visible AndAlso Not loDone.Contains(f))
                If loForm Is Nothing Then Exit Sub
                loDone.Add(loForm)
                ' The timer stops as the last path is taken, so a later tick never dequeues from
                ' an empty queue.
                If loPaths.Count = 1 Then loTimer.Stop()
                Dim lsPath As String = loPaths.Dequeue()
                ' The shown dialog form holds its FileDialog in a private "owner" field, and the
                ' name box and buttons are read from FileDialog's private fields by reflection.
                Dim loDialog As Object = loForm.GetType.GetField("owner", loFlags).GetValue(loForm)
                ' A Nothing path clicks cancel; any other path is typed into the name box first
                ' and then confirmed.
                Dim lsButton As String = If(lsPath Is Nothing, "cancelButton", "openSaveButton")
                If lsPath IsNot Nothing Then CType(GetType(FileDialog).GetField("fileNameComboBox", loFlags).GetValue(loDialog), ComboBox).Text = lsPath
                CType(GetType(FileDialog).GetField(lsButton, loFlags).GetValue(loDialog), Button).PerformClick()
            End Sub
        loTimer.Start()
        Return loTimer
    End Function

    ''' <summary>
    ''' Drives a modal form of type T once it is shown: Steps run inside a catch so a failure
    ''' closes the form and is raised again by Check, instead of hanging the run.
    ''' </summary>
    Private Class Driver(Of T As Form)
        ''' <summary>
        ''' Holds the exception from Steps, which runs on the timer while ShowDialog is blocking;
        ''' Check rethrows it on the test's own call after the dialog returns.
        ''' </summary>
        Private moError As Exception
        Public Sub New(ByVal Steps As Action(Of T))
            WhenShown(Of T)(
                Sub(f)
                    Try
                        Steps(f)
                    Catch ex As Exception
                        moError = ex
                        ' Arms a Yes answer for the next message box, so a question raised while
                        ' the form is closing after a failure does not hang the run.
                        AnswerMessageBox("Yes")
                    Finally
                        ' Steps may already have closed the form through its own buttons, so it is
                        ' closed only while still visible.
                        If f.Visible Then f.Close()
                    End Try
                End Sub)
        End Sub
        Public Sub Check()
            If moError IsNot Nothing Then Throw New Exception("In the dialog: " & moError.ToString)
        End Sub
    End Class

    ''' <summary>
    ''' Right-clicks report line Index in the filter wizard, which makes it the working line.
    ''' </summary>
    Private Shared Sub RightClickLine(ByVal Wizard As F_Filter_Wizard, ByVal Index As Integer)
        ' The line's first character index is turned into a client point, and 2 pixels are added
        ' to each coordinate so the click falls inside that character.
        Dim loAt As Point = Wizard.rtbText.GetPositionFromCharIndex(Wizard.rtbText.GetFirstCharIndexFromLine(Index))
        ' OnMouseDown is invoked directly by reflection, which raises the same handlers as a real
        ' right click on the text box.
        GetType(Control).GetMethod("OnMouseDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Wizard.rtbText,
            {New MouseEventArgs(MouseButtons.Right, 1, loAt.X + 2, loAt.Y + 2, 0)})
    End Sub

    ''' <summary>
    ''' Answers the next InputBox (a plain form with one text box) with Text and OK.
    ''' </summary>
    Private Shared Sub AnswerInputBox(ByVal Text As String)
        ' The type must be exactly Form, not a subclass, and visible with a text box: the shape of
        ' an InputBox, not of the program's own windows.
        WhenShown(Function(f) f.GetType Is GetType(Form) AndAlso f.Visible AndAlso f.Controls.OfType(Of TextBox).Any,
            Sub(f)
                f.Controls.OfType(Of TextBox).Single.Text = Text
                f.Controls.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()
            End Sub)
    End Sub

    Private Shared Function Node(ByVal Tree As TreeView, ByVal Text As String) As TreeNode
        ' Searches the whole tree by display text; it returns Nothing when no node matches, which
        ' the removal check relies on.
        Return New beldeza.C_Treeview().FindNodeByText(Tree.Nodes, Text)
    End Function

#Region "Jobs"

    ''' <summary>
    ''' Two file dialogs are answered in order: the first loads rooms.dbt when the window starts,
    ''' and the second loads colours.dbt when the Tree List button is pressed.
    ''' </summary>
    <Fact>
    Public Sub ViewTreeList_SearchesPrintsLoadsAnotherAndOKCopiesTheChosenNode()
        Dim lsFolder As String = NewFolder()
        UseSettings(lsFolder)
        ' View › Tree List stores and opens the path lower-cased: a Linux file system is case-sensitive.
        Dim lsTree As String = Write(lsFolder, "rooms.dbt", Rooms)
        Dim lsOther As String = Write(lsFolder, "colours.dbt", " %^& %^&1_Red%^&Red" & vbCrLf & " %^& %^&2_Blue%^&Blue" & vbCrLf)
        Dim lsAgain As String = "", lcSearched As Color, lsPrintTitle As String = "", lnOtherRoots As Integer
        Dim loMain As New F_MDIMain
        AnswerFileDialogs(lsTree, lsOther)
        Dim loDriver As New Driver(Of F_TreeList)(
            Sub(f)
                Activate(f)
                f.tspSearchBox.Text = "102"
                f.tspGoButton.PerformClick()
                ' Searching "102" marks the matching node; its colour is read here and must be
                ' yellow.
                lcSearched = Node(f.tvwList, "Room 102").BackColor
                f.tvwList.SelectedNode = Node(f.tvwList, "Room 101")
                ' Again copies the selected node's text, so the clipboard is read at once, before
                ' OK overwrites it.
                f.tspAgainButton.PerformClick()
                lsAgain = Clipboard.GetText
                ' The print window is answered before the button that shows it, by recording its
                ' document name and closing it.
                WhenShown(Of Print_Window)(Sub(p)
                                               lsPrintTitle = p.DocumentName
                                               p.Close()
                                           End Sub)
                f.tspPrintWindowButton.PerformClick()
                f.tspTreelistButton.PerformClick()
                lnOtherRoots = f.tvwList.Nodes.Count
                f.tvwList.SelectedNode = Node(f.tvwList, "Blue")
                f.tspOKButton.PerformClick()
            End Sub)
        ' The menu click shows the tree list modally and returns only once the driver's steps have
        ' closed it, so the asserts see the final state.
        loMain.mnuView_Tree_List.PerformClick()
        loDriver.Check()
        Assert.Equal(Color.Yellow, lcSearched)
        Assert.Equal("Room 101", lsAgain)
        Assert.Equal("Double Text Tree List", lsPrintTitle)
        Assert.Equal(2, lnOtherRoots)
        Assert.Equal("Blue", Clipboard.GetText)
        ' Settings keep the path of the list opened last, not of the one opened at start.
        Assert.Equal(lsOther, AppINIValues.PathToViewTreelist)
    End Sub

    <Fact>
    Public Sub FilterWizard_BuildsSavesAndReopensOutlineAndLineByLineFilters()
        Dim lsFolder As String = NewFolder()
        UseSettings(lsFolder)
        Dim lsReport As String = Write(lsFolder, "r.txt", Report)
        Dim lsOutline As String = IO.Path.Combine(lsFolder, "o.DbF"), lsLines As String = IO.Path.Combine(lsFolder, "l.DbF")
        Dim lsMoved As String = "", lsReopened As String = "", lsSavedTo As String = ""
        Dim loMain As New F_MDIMain
        ' Dialogs in order: the report to open, the outline's Save path, the line-by-line Save As
        ' path, and the outline file to reopen.
        AnswerFileDialogs(lsReport, lsOutline, lsLines, lsOutline)
        Dim loDriver As New Driver(Of F_Filter_Wizard)(
            Sub(f)
                ' Adds the selected text of the working line as a new caption and selects it, so
                ' Indent, Outdent, Up, Down and Delete act on that caption.
                Dim Caption = Sub(Start As Integer, Length As Integer)
                                  f.rtbLine.Select(Start, Length)
                                  f.tspFilter_Add.PerformClick()
                                  f.lvwCaptions.Items(f.lvwCaptions.Items.Count - 1).Selected = True
                              End Sub
                f.tspOpen_Report.PerformClick()
                RightClickLine(f, 0)
                Caption(0, 9)
                RightClickLine(f, 1)
                ' Characters 2 to 5 of "  Room 101  Temp 21.5" are "Room"; after three indents and
                ' one outdent the saved row reads "  Room".
                Caption(2, 4)
                f.tspFilter_Indent.PerformClick()
                f.tspFilter_Indent.PerformClick()
                f.tspFilter_Indent.PerformClick()
                f.tspFilter_Outdent.PerformClick()
                ' Characters 12 to 15 are "Temp"; Up moves it above "  Room", giving the order
                ' recorded in lsMoved.
                Caption(12, 4)
                f.tspFilter_Up.PerformClick()
                lsMoved = String.Join("|", f.lvwCaptions.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
                ' Down moves Temp back to last, and Delete removes it, so only two captions are
                ' saved.
                f.tspFilter_Down.PerformClick()
                f.tspFilter_Delete.PerformClick()
                f.tspFilter_Save_Save.PerformClick()

                ' Tab 1 holds the line-by-line filter; a new record is filled in and confirmed
                ' with OK.
                f.tabFilters.SelectedIndex = 1
                RightClickLine(f, 0)
                f.tspFilter_Add.PerformClick()
                f.rtbLine.Select(0, 9)
                ' "Building:" becomes the line ID found by text, and the extract starts at
                ' zero-based character 10, which the saved row stores as one-based 11, and runs to
                ' the end of line.
                f.cmnuLine_LineID_Find.PerformClick()
                f.rtbLine.Select(10, 5)
                f.cmnuLine_Extract_GetFrom_Position.PerformClick()
                f.chkEndOfLine.Checked = True
                f.btnOK.PerformClick()
                RightClickLine(f, 1)
                f.tspFilter_Add.PerformClick()
                f.rtbLine.Select(2, 4)
                ' The selection at zero-based 2 is stored as column 3, with "Room" as the line ID
                ' text of the second record.
                f.cmnuLine_LineID_Position.PerformClick()
                f.rtbLine.Select(2, 4)
                f.cmnuLine_LineID_Find.PerformClick()
                f.rdoGetFromString.Checked = True
                ' The extract runs from the string "Room", kept in the text (Inc), to "Temp", left
                ' out (Exc), at first-child level.
                f.cmnuLine_Extract_GetFrom_String.PerformClick()
                f.rtbLine.Select(12, 4)
                f.cmnuLine_Extract_To_String.PerformClick()
                f.rdoToStringExclude.Checked = True
                f.rdo1stChild.Checked = True
                f.btnOK.PerformClick()
                ' Each tab keeps its own file path, so both labels are read to check where each
                ' filter went.
                f.tspFilter_Save_SaveAs.PerformClick()
                f.tabFilters.SelectedIndex = 0
                lsSavedTo = f.lblFilterPath.Text
                f.tabFilters.SelectedIndex = 1
                lsSavedTo &= "|" & f.lblFilterPath.Text

                f.tspOpen_Filter.PerformClick()
                ' Reopening the outline file switches back to tab 0 and reloads its captions, item
                ' 1 being "  Room".
                lsReopened = f.tabFilters.SelectedIndex & "|" & f.lblFilterPath.Text & "|" & f.lvwCaptions.Items(1).Text
                f.tspCloseButton.PerformClick()
            End Sub)
        loMain.mnuTools_FilterWizard.PerformClick()
        loDriver.Check()
        Assert.Equal("Building:|Temp|  Room", lsMoved)
        Assert.Equal({"~~~DOUBLETEXT/FILTER", "~~~OUTLINE", "Building:", "  Room"}, IO.File.ReadAllLines(lsOutline))
        Assert.Equal({"~~~DOUBLETEXT/FILTER", "~~~LINEBYLINE", "1%^&Building:%^&11%^&EOL%^&Parent",
                      "3%^&Room%^&Room(Inc)%^&Temp(Exc)%^&1st"}, IO.File.ReadAllLines(lsLines))
        Assert.Equal(lsOutline & "|" & lsLines, lsSavedTo)
        Assert.Equal("0|" & lsOutline & "|  Room", lsReopened)
    End Sub

    <Fact>
    Public Sub BuildTreeList_ExtractsEditsImportsAppendsAndSavesATreeList()
        Dim lsFolder As String = NewFolder()
        UseSettings(lsFolder)
        Dim lsReport As String = Write(lsFolder, "r.txt", Report)
        ' In "  Room 101  Temp 21.5", one-based columns 3 to 10 give "Room 101", so the
        ' temperature is not part of the room node.
        Dim lsLines As String = Filter(lsFolder, "LINEBYLINE", "1%^&Building:%^&11%^&EOL%^&Parent", "3%^&Room%^&3%^&10%^&1st")
        Dim lsOutline As String = Filter(lsFolder, "OUTLINE", "Building:")
        Dim lsImport As String = Write(lsFolder, "Colours.DbT", " %^& %^&1_Red%^&Red" & vbCrLf & " %^& %^&2_Blue%^&Blue" & vbCrLf)
        Dim lsSaved As String = IO.Path.Combine(lsFolder, "Rooms.DbT")
        Dim lsEdited As String = ""
        Dim loMain As New F_MDIMain
        ' Dialogs in order: report, line-by-line filter, tree list to import, outline filter on
        ' the second Open Filter, and the save path.
        AnswerFileDialogs(lsReport, lsLines, lsImport, lsOutline, lsSaved)
        Dim loDriver As New Driver(Of F_Build_Treelist)(
            Sub(f)
                Dim Pick = Sub(Text As String) f.tvwTree.SelectedNode = Node(f.tvwTree, Text)
                f.tspOpen_Report.PerformClick()
                f.tspOpen_Filter.PerformClick()
                f.tspExtract_New.PerformClick()
                Pick("Room 101")
                ' The answer is armed before Edit shows the box; Restore Original then brings back
                ' "Room 101", which is what gets saved.
                AnswerInputBox("Lab")
                f.cmnuTree_Edit.PerformClick()
                lsEdited = f.tvwTree.SelectedNode.Text
                f.cmnuTree_RestoreOriginal.PerformClick()
                Pick("South")
                ' The rename changes only the display text; the saved key still holds "South"
                ' while the text reads "South wing".
                AnswerInputBox("South wing")
                f.cmnuTree_Edit.PerformClick()
                AnswerInputBox("West")
                f.cmnuTree_Add_ParentNode_Below.PerformClick()
                WhenShown(Of F_Build_Treelist_Add)(Sub(a)
                                                       ' The blank middle line is not saved: only Room 301
                                                       ' and Room 302 end up under West.
                                                       a.txtChildNodes.Text = "Room 301" & vbCrLf & " " & vbCrLf & "Room 302"
                                                       a.tspOKButton.PerformClick()
                                                   End Sub)
                f.cmnuTree_Add_ChildNodes.PerformClick()
                Pick("Room 102")
                ' Removing a node asks for confirmation, answered OK before the click.
                AnswerMessageBox("OK")
                f.cmnuTree_Remove_SelectedNode.PerformClick()
                Assert.Null(Node(f.tvwTree, "Room 102"))
                Pick("North")
                ' The imported rows are appended under the selected node: Red and Blue become
                ' children of North with new numbers 12 and 13.
                f.cmnuTree_Import_Append.PerformClick()
                f.tspOpen_Filter.PerformClick()
                f.tspInclude.SelectedIndex = 0
                Pick("West")
                ' The outline filter is appended under West, with the choice at index 0 giving
                ' whole lines such as "Building: North" as node text.
                f.tspExtract_Append.PerformClick()
                f.tspSaveButton.PerformClick()
            End Sub)
        loMain.mnuTools_BuildTreeList.PerformClick()
        loDriver.Check()
        Assert.Equal("Lab", lsEdited)
        ' Rows follow tree order, but node numbers are not renumbered in sequence: nodes added
        ' later carry higher numbers, such as 12 and 13 under North.
        Assert.Equal({" %^& %^&2_North%^&North", "2_North%^&4%^&12_Red%^&Red", "2_North%^&4%^&13_Blue%^&Blue",
                      "2_North%^&4%^&4_Room 101%^&Room 101", " %^& %^&6_South%^&South wing", "6_South%^&4%^&8_Room 201%^&Room 201",
                      " %^& %^&9_West%^&West", "9_West%^&4%^&15_Building: North%^&Building: North",
                      "9_West%^&4%^&16_Building: South%^&Building: South", "9_West%^&4%^&10_Room 301%^&Room 301",
                      "9_West%^&4%^&11_Room 302%^&Room 302"}, IO.File.ReadAllLines(lsSaved))
    End Sub

    <Fact>
    Public Sub BuildTreeList_SavesATreeOfRootsAsAPublicList()
        Dim lsFolder As String = NewFolder()
        UseSettings(lsFolder)
        Dim lsList As String = IO.Path.Combine(lsFolder, "Buildings.DbC")
        Dim lsQuestion As New List(Of String)
        ' An outline filter with only "Building:" yields two roots and no children; the save path
        ' ends in .DbC.
        AnswerFileDialogs(Write(lsFolder, "r.txt", Report), Filter(lsFolder, "OUTLINE", "Building:"), lsList)
        Dim loDriver As New Driver(Of F_Build_Treelist)(
            Sub(f)
                f.tspOpen_Report.PerformClick()
                f.tspOpen_Filter.PerformClick()
                f.tspExtract_New.PerformClick()
                ' Saving a tree of roots asks whether to save a Public List; Yes leads to the list
                ' name window, answered with "Buildings".
                AnswerMessageBox("Yes", lsQuestion)
                WhenShown(Of F_Wizard_List_Create)(Sub(w)
                                                       w.txtListName.Text = "Buildings"
                                                       w.tspOKButton.PerformClick()
                                                   End Sub)
                f.tspSaveButton.PerformClick()
            End Sub)
        ' Here the window is shown directly by ShowDialog rather than through the main menu, and
        ' Using disposes it afterwards.
        Using loForm As New F_Build_Treelist
            loForm.ShowDialog()
        End Using
        loDriver.Check()
        Assert.Equal("Save as a Public List instead of a Tree List?", lsQuestion.Single)
        Assert.Equal({"~~~DOUBLETEXT", "~~~CCTITLE: Buildings", "~@>LB/Buildings<@~", "~@>LI/North<@~", "~@>LI/South<@~", "~@>LE/<@~"},
                     IO.File.ReadAllLines(lsList))
    End Sub

    <Fact>
    Public Sub BuildTreeList_ReportStartingBelowTheTopLevelGetsAFillerParent()
        Dim lsFolder As String = NewFolder()
        UseSettings(lsFolder)
        ' The report begins with an indented room before any building; the third dialog answers
        ' the second Open Report with a file the filter does not match.
        AnswerFileDialogs(Write(lsFolder, "r.txt", "  Room 001" & vbCrLf & Report), Filter(lsFolder, "OUTLINE", "Building:", "  Room"),
                          Write(lsFolder, "none.txt", "Nothing here" & vbCrLf))
        Dim loDriver As New Driver(Of F_Build_Treelist)(
            Sub(f)
                f.tspOpen_Report.PerformClick()
                f.tspOpen_Filter.PerformClick()
                f.tspExtract_New.PerformClick()
                ' The room line that comes before any top-level line is placed under a first root
                ' "Filler Node", ahead of North and South.
                Assert.Equal("Filler Node", Node(f.tvwTree, "001").Parent.Text)
                Assert.Equal({"Filler Node", "North", "South"}, f.tvwTree.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
                f.tspOpen_Report.PerformClick()
                ' A new extract over a built tree asks first, answered Yes; with nothing matched
                ' the tree still has three roots afterwards.
                AnswerMessageBox("Yes")
                f.tspExtract_New.PerformClick()
                Assert.Equal(3, f.tvwTree.Nodes.Count)
                ' Answers the question raised when the driver closes the form with a tree in it.
                AnswerMessageBox("Yes")
            End Sub)
        Using loForm As New F_Build_Treelist
            loForm.ShowDialog()
        End Using
        loDriver.Check()
    End Sub

#End Region

#Region "Rules"

    <Fact>
    Public Sub Extract_OutlineCaptionsMatchFromColumnOneWithOrWithoutCaptionText()
        Dim lsFilter As String = Filter(NewFolder(), "OUTLINE", "Building:", "  Room")
        ' Captions match only from column one: "Room 999" lacks the two leading spaces and gives
        ' no row, and without captions the text is the rest of the line, for example "101  Temp
        ' 21.5".
        Assert.Equal({" %^& %^&2_North%^&North", "2_North%^&4%^&4_101  Temp 21.5%^&101  Temp 21.5",
                      "2_North%^&4%^&5_102  Temp 22.0%^&102  Temp 22.0", " %^& %^&6_South%^&South",
                      "6_South%^&4%^&8_201  Temp 20.1%^&201  Temp 20.1"}, Extract(Report & "Room 999" & vbCrLf, lsFilter))
        ' With captions included, the caption text stays at the start of each node text.
        Assert.Equal({" %^& %^&2_Building: North%^&Building: North", "2_Building: North%^&4%^&4_Room 101  Temp 21.5%^&Room 101  Temp 21.5"},
                     Extract(Report, lsFilter, True).Take(2))
    End Sub

    <Fact>
    Public Sub Extract_LineByLineGetsPositionsAndStringsWithEachQualifier()
        ' Each record picks one line by its ID. Inc keeps the string, Exc drops it, and Fm3 starts
        ' at its third character: "Name:" gives "me" and "; Age" ends at "A".
        Dim lsFilter As String = Filter(NewFolder(), "LINEBYLINE", "1%^&A1%^&4%^&8%^&Parent", "1%^&A2%^&4%^&EOL%^&Parent",
            "1%^&A3%^&Name:(Inc)%^&;(Inc)%^&Parent", "1%^&A4%^&Name:(Exc)%^&;(Exc)%^&Parent",
            "1%^&A5%^&Name:(Fm3)%^&; Age(Fm3)%^&Parent", "1%^&A6%^&Name:(Inc)%^&EOL%^&Parent",
            "1%^&A7%^&Name:(Inc)%^&#(Inc)%^&Parent", "1%^&A8%^&4%^&99%^&Parent")
        Dim lsReport As String = String.Join(vbCrLf, Enumerable.Range(1, 8).Select(Function(i) "A" & i & " Name: Smith; Age: 40"))
        ' Seven results for eight records: "#" is not found on line A7, which gives no row, while
        ' columns 4 to 99 on A8 give the out-of-range text.
        Assert.Equal({"Name:", "Name: Smith; Age: 40", "Name: Smith;", " Smith", "me: Smith; A", "Name: Smith; Age: 40",
                      "** Get From and To Positions out of range"},
                     Extract(lsReport, lsFilter).Select(Function(r) r.Split({"%^&"}, StringSplitOptions.None)(3)))
    End Sub

    <Fact>
    Public Sub Extract_LineByLineLevelsOneTimeParentAndLineIdAtAPosition()
        ' OTP adds the first "Report" line only once: the second "Report 2024" makes no new root,
        ' so South goes under the first.
        Dim lsFilter As String = Filter(NewFolder(), "LINEBYLINE", "1%^&Report%^&1%^&EOL%^&OTP",
            "1%^&Building:%^&11%^&EOL%^&1st", "3%^&Room%^&3%^&10%^&2nd", "5%^&Sensor%^&5%^&EOL%^&3rd")
        Dim lsReport As String = "Report 2024" & vbCrLf & "Building: North" & vbCrLf & "  Room 101  Temp 21.5" & vbCrLf &
            "    Sensor A" & vbCrLf & "Report 2024" & vbCrLf & "Building: South" & vbCrLf & "  Room 201" & vbCrLf & "    Room 555" & vbCrLf
        ' "    Room 555" has "Room" at column 5, not 3, so it is not matched, and "Sensor A" is
        ' placed under Room 101.
        Assert.Equal({" %^& %^&2_Report 2024%^&Report 2024", "2_Report 2024%^&4%^&4_North%^&North",
                      "4_North%^&4%^&6_Room 101%^&Room 101", "6_Room 101%^&4%^&8_Sensor A%^&Sensor A",
                      "2_Report 2024%^&4%^&9_South%^&South", "9_South%^&4%^&11_Room 201%^&Room 201"}, Extract(lsReport, lsFilter))
    End Sub

    <Fact>
    Public Sub FilterFile_NormalisesLevelsAndRefusesBadFilters()
        Dim lsFolder As String = NewFolder()
        ' Levels are ranked by distinct indent: 0, 2, 4 and 7 spaces become levels 0, 1, 2 and 3,
        ' so the rows give 0, 2, 1, 3.
        Dim loFilter As New C_Filter_File(Filter(lsFolder, "OUTLINE", "A", "    D", "  B", "       G"))
        Assert.True(loFilter.ValidFilter AndAlso loFilter.HasParentNode)
        Assert.Equal({0, 2, 1, 3}, Enumerable.Range(0, 4).Select(Function(i) loFilter.RowNodeLevel(i)))
        Assert.Equal(3, loFilter.HighestNodeLevel)

        Dim loTexts As New List(Of String)
        ' One OK answer is armed for each message box a bad filter shows, and the texts are
        ' collected in order for the check at the end.
        AnswerMessageBox("OK", loTexts)
        Assert.False(New C_Filter_File(Write(lsFolder, "x.DbF", "~~~DOUBLETEXT" & vbCrLf & "~~~OUTLINE" & vbCrLf & "A")).ValidFilter)
        AnswerMessageBox("OK", loTexts)
        Assert.False(New C_Filter_File(Write(lsFolder, "y.DbF", "~~~DOUBLETEXT/FILTER" & vbCrLf & "~~~TREE" & vbCrLf & "A")).ValidFilter)
        ' A line-by-line record with four fields shows two boxes, "Filter record not valid" and
        ' then "Filter error", so two answers are armed.
        AnswerMessageBox("OK", loTexts)
        AnswerMessageBox("OK", loTexts)
        Assert.Null(Extract(Report, Filter(lsFolder, "LINEBYLINE", "1%^&Building:%^&11%^&EOL%^&Parent", "3%^&Room%^&3%^&1st")))
        AnswerMessageBox("OK", loTexts)
        ' An outline whose first row is the indented "  Room" is refused with the parent node
        ' message.
        Assert.Null(Extract(Report, Filter(lsFolder, "OUTLINE", "  Room", "Building:")))
        ' An empty file, and a line-by-line filter whose first record is not valid.
        AnswerMessageBox("OK", loTexts)
        Assert.False(New C_Filter_File(Write(lsFolder, "z.DbF", "")).ValidFilter)
        AnswerMessageBox("OK", loTexts)
        AnswerMessageBox("OK", loTexts)
        Assert.Null(Extract(Report, Filter(lsFolder, "LINEBYLINE", "3%^&Room%^&3%^&1st")))
        Assert.Equal({"Not a Double Text Filter file", "Not a valid Double Text Filter file", "Filter record not valid", "Filter error",
                      "The report extract filter does not include at least one parent node", "Not a Double Text Filter file",
                      "Filter record not valid", "Filter error"}, loTexts)
    End Sub

    <Fact>
    Public Sub TreeListRecord_ParsesAndRebuildsRootAndChildRows()
        Dim loRecord As New C_TreeList_Record
        ' The number before the first "_" is the node number; a root row has parent -1, and
        ' ParentNode returns the root row unchanged.
        loRecord.ParseNodeRecord(" %^& %^&12_a_b%^&Text")
        Assert.True(loRecord.IsRootNode)
        Assert.Equal({-1, 12}, {loRecord.ParentNumber, loRecord.NodeNumber})
        Assert.Equal(" %^& %^&12_a_b%^&Text", loRecord.ParentNode)
        loRecord.ParseNodeRecord("12_a_b%^&x%^&13_c%^&C")
        Assert.False(loRecord.IsRootNode)
        Assert.Equal({12, 13}, {loRecord.ParentNumber, loRecord.NodeNumber})
        loRecord.SetParentNumber(3)
        loRecord.SetNodeNumber(20)
        ' Rebuilding writes the new numbers into both keys and "4" into the second field, in place
        ' of the "x" that was parsed.
        Assert.Equal("3_a_b%^&4%^&20_c%^&C", loRecord.ChildNode)
        ' A row with only three fields sets ParseError and leaves NodeKey empty.
        loRecord.ParseNodeRecord("1_a%^&4%^&2_b")
        Assert.True(loRecord.ParseError)
        Assert.Equal("", loRecord.NodeKey)
    End Sub

    <Fact>
    Public Sub TreeList_RenumbersFromAStartNumberAndStopsAtAnOrphanOrABadRow()
        Dim lsFolder As String = NewFolder()
        Dim loTree As New TreeView
        ' Start number 10 is added to each node number (1 becomes 11), and Chr(12) in the text is
        ' shown as a double quote.
        Dim loList As New C_TreeList(loTree, Write(lsFolder, "a.DbT", Rooms.Replace("Room 102%^&Room 102", "Room 102%^&Room " & Chr(12) & "2" & Chr(12))), "", "", 10)
        Assert.False(loList.AnError)
        Assert.Equal({" %^& %^&11_North%^&North", "11_North%^&4%^&12_Room 101%^&Room 101"}, loList.TreeNodes.Take(2))
        Assert.Equal("Room ""2""", loTree.Nodes(0).Nodes(1).Text)
        ' The tag keeps the original key, "3_Room 102", not the renumbered one.
        Assert.Equal("3_Room 102", loTree.Nodes(0).Nodes(1).Tag)

        ' Parent 9 does not exist, so loading stops with "Treeview error" after root A, and root C
        ' is never added.
        loList = New C_TreeList(loTree, Write(lsFolder, "b.DbT", " %^& %^&1_A%^&A" & vbCrLf & "9_X%^&4%^&2_B%^&B" & vbCrLf & " %^& %^&3_C%^&C"))
        Assert.Equal({"Treeview error", "1"}, {loList.ErrorMsg, loTree.Nodes.Count.ToString})
        ' A child row without display text is reported as corrupt, and only the root before it
        ' stays in the tree.
        loList = New C_TreeList(loTree, {" %^& %^&1_A%^&A", "1_A%^&4%^&2_B"})
        Assert.Equal({"Tree list file corrupt", "1"}, {loList.ErrorMsg, loTree.Nodes.Count.ToString})
    End Sub

#End Region

End Class
