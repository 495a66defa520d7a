Imports Xunit
Imports Double_Text

''' <summary>
''' Clearing and viewing the clipboard, the QuicBoard, and the print window's text,
''' paging and saving. The main window is the default instance and never gets a handle.
''' </summary>
Public Class ClipboardPrintTests

    ''' <summary>
    ''' Every test drives this one default instance through its menu items; the IsHandleCreated
    ''' checks show the clicks work without the form ever being shown.
    ''' </summary>
    Private Shared ReadOnly Property Main As F_MDIMain
        Get
            Return Double_Text.My.MyProject.Forms.F_MDIMain
        End Get
    End Property

    ''' <summary>
    ''' Arms the answer, runs the call, and stops the timer if the dialog never came.
    ''' </summary>
    Private Shared Sub Answered(ByVal Answer As Timer, ByVal Run As Action)
        ' The timer passed as Answer is created before Run starts, since arguments are evaluated
        ' first, so a modal dialog opened by Run is answered while it blocks.
        Run()
        Answer.Stop()
    End Sub

    <Fact>
    Public Sub ClipboardClearFromToolsMenuAsksFirst()
        UseSettings(NewFolder())
        Dim loTexts As New List(Of String)
        Clipboard.SetText("keep me")
        ' Answering No must leave the clipboard unchanged; loTexts collects the prompt of both
        ' runs.
        Answered(AnswerMessageBox("No", loTexts), Sub() Main.mnuTools_Clipboard_Clear.PerformClick())
        Assert.Equal("keep me", Clipboard.GetText())
        Answered(AnswerMessageBox("Yes", loTexts), Sub() Main.mnuTools_Clipboard_Clear.PerformClick())
        Assert.False(Clipboard.ContainsText)
        Assert.Equal({"Clear the Clipboard?", "Clear the Clipboard?"}, loTexts)
        Assert.False(Main.IsHandleCreated)
    End Sub

    <Fact>
    Public Sub ClipboardViewCopiesFromQuicBoardSavesEditsPastesAndClears()
        Dim lsFolder As String = NewFolder()
        UseSettings(lsFolder)
        ' The QuicBoard is emptied first, so the count and index checked at the end cover only
        ' what this test adds.
        quicBoard.RemoveAll()
        quicBoard.Add("from quicboard")
        Clipboard.SetText("alpha")
        Dim lsShown As String = "", lbSaveAtStart As Boolean = True, lsCopied As String = "", lsSaved As String = ""
        Dim lsAfterClear As String = "x", lbSavedEmpty As Boolean = False
        Answered(WhenShown(Of F_Clipboard)(
            Sub(f)
                lsShown = f.rtbClipboard.Text
                ' Nothing has been edited yet, so the save button must start disabled.
                lbSaveAtStart = f.tspUpdateClipboardButton.Enabled
                f.tspCopyFromQuicBoardButton.PerformClick()
                ' Joining clipboard and box with | checks both at once: the single QuicBoard item
                ' lands in each.
                lsCopied = Clipboard.GetText() & "|" & f.rtbClipboard.Text
                f.rtbClipboard.Text &= ", edited"
                f.tspUpdateClipboardButton.PerformClick()
                lsSaved = Clipboard.GetText()
                ' Adds the saved, edited clipboard text as the second QuicBoard item, index 1
                ' below.
                f.tspPasteToQuicBoardButton.PerformClick()
                ' Armed before the Clear click so that it answers the confirmation that click
                ' raises.
                AnswerMessageBox("Yes")
                f.tspClearButton.PerformClick()
                lsAfterClear = Clipboard.GetText() & "|" & f.rtbClipboard.Text
                ' Saving a text that was all deleted leaves the clipboard empty.
                f.rtbClipboard.Text = "x"
                ' Going through x gives the box a real change to empty, since setting "" over ""
                ' changes nothing.
                f.rtbClipboard.Text = ""
                f.tspUpdateClipboardButton.PerformClick()
                ' True only if saving disabled the button again and left the clipboard empty.
                lbSavedEmpty = Not f.tspUpdateClipboardButton.Enabled AndAlso Clipboard.GetText() = ""
                f.tspCloseButton.PerformClick()
            End Sub), Sub() Main.mnuTools_Clipboard_View.PerformClick())
        Assert.Equal("alpha", lsShown)
        Assert.False(lbSaveAtStart)
        Assert.Equal("from quicboard|from quicboard", lsCopied)
        Assert.Equal("from quicboard, edited", lsSaved)
        Assert.Equal(2, quicBoard.Count)
        Assert.Equal("from quicboard, edited", quicBoard(1))
        Assert.Equal("|", lsAfterClear)
        Assert.True(lbSavedEmpty)
        ' The ClpBdTop= key in dt_ini.txt shows the window's settings were written to the folder
        ' given to UseSettings.
        Assert.Contains("ClpBdTop=", IO.File.ReadAllText(IO.Path.Combine(lsFolder, "dt_ini.txt")))
    End Sub

    <Fact>
    Public Sub QuicBoardMenuPastesPicksDeletesAndClears()
        UseSettings(NewFolder())
        quicBoard.RemoveAll()
        Clipboard.SetText("one")
        ' Each paste appends the current clipboard text, so item 1 is one and item 2 is two.
        Main.mnuTools_QuicBoard_PasteFromClipboard.PerformClick()
        Clipboard.SetText("two")
        Main.mnuTools_QuicBoard_PasteFromClipboard.PerformClick()
        Assert.Equal(2, quicBoard.Count)

        ' Copy To Clipboard: the picker's OK hands the chosen item back.
        Dim lsOffered As String = ""
        Answered(WhenShown(Of F_QuicBoard)(
            Sub(f)
                ' The picker opens on item 1: the label gives the count 2 and the box shows one.
                lsOffered = f.lblNumberItems.Text & ":" & f.rtbText.Text
                f.tspOKButton.PerformClick()
                ' Closed here only if OK left it open, so the modal menu call returns either way.
                If f.Visible Then f.Close()
            End Sub), Sub() Main.mnuTools_QuicBoard_CopyToClipboard.PerformClick())
        Assert.Equal("2:one", lsOffered)
        Assert.Equal("one", Clipboard.GetText())

        ' View: pick item 2, delete it; closing the picker shows nothing.
        Dim lsAfterDelete As String = ""
        Answered(WhenShown(Of F_QuicBoard)(
            Sub(f)
                ' Showing item 2 puts two in the box; Delete removes it after the Yes answer and
                ' falls back to the remaining item.
                f.nudItem.Value = 2
                lsOffered = f.rtbText.Text
                AnswerMessageBox("Yes")
                f.tspDeleteButton.PerformClick()
                lsAfterDelete = f.lblNumberItems.Text & ":" & f.rtbText.Text
                f.tspCloseButton.PerformClick()
            End Sub), Sub() Main.mnuTools_QuicBoard_View.PerformClick())
        Assert.Equal("two", lsOffered)
        Assert.Equal("1:one", lsAfterDelete)
        Assert.Equal(1, quicBoard.Count)

        Dim loTexts As New List(Of String)
        Answered(AnswerMessageBox("Yes", loTexts), Sub() Main.mnuTools_QuicBoard_Clear.PerformClick())
        Assert.Equal(0, quicBoard.Count)
        ' View on an empty QuicBoard only shows a message, answered OK, and opens no picker.
        Answered(AnswerMessageBox("OK", loTexts), Sub() Main.mnuTools_QuicBoard_View.PerformClick())
        Assert.Equal({"Clear all items from the QuicBoard?", "The QuicBoard is empty!"}, loTexts)
        Assert.False(Main.IsHandleCreated)
    End Sub

    <Fact>
    Public Sub PrintSourceIndentsATreeUnderACentredHeader()
        Dim loTree As New TreeView
        Dim loNorth As TreeNode = loTree.Nodes.Add("North")
        loNorth.Nodes.Add("Room 101").Nodes.Add("Desk")
        loNorth.Nodes.Add("Room 102")
        loTree.Nodes.Add("South").Nodes.Add("Room 201")
        ' Desk sits two levels under North, so at the default four spaces per level it gets eight.
        Dim loSource As New C_Print_Source(loTree)
        ' Mono's RichTextBox keeps CRLF, so the one-character trim leaves the last CR.
        Assert.Equal("North" & vbCrLf & "    Room 101" & vbCrLf & "        Desk" & vbCrLf & "    Room 102" & vbCrLf &
                     "South" & vbCrLf & "    Room 201", loSource.Text.Text.TrimEnd(ControlChars.Cr))

        ' Indent 2 gives two spaces per level; DoubleSpaceRootNodes puts a blank line before each
        ' root, so the header's own trailing CrLf plus the added one leave a blank line above
        ' North.
        loSource.TreeviewIndent = 2
        loSource.DoubleSpaceRootNodes = True
        loSource.HeaderText = "Double Text Tree List" & vbCrLf & "3/4/2024 10:00" & vbCrLf
        Dim loText As RichTextBox = loSource.Text
        Assert.Equal("Double Text Tree List" & vbCrLf & "3/4/2024 10:00" & vbCrLf & vbCrLf & "North" & vbCrLf & "  Room 101" & vbCrLf &
                     "    Desk" & vbCrLf & "  Room 102" & vbCrLf & vbCrLf & "South" & vbCrLf & "  Room 201",
                     loText.Text.TrimEnd(ControlChars.Cr))
        Dim laAlign As New List(Of String)
        ' Mono also centres the line where the selection ends, the first body line; the rest stay left.
        For Each liLine As Integer In {0, 1, 4}
            loText.Select(loText.GetFirstCharIndexFromLine(liLine), 0)
            laAlign.Add(loText.SelectionAlignment.ToString)
        Next
        Assert.Equal({"Center", "Center", "Left"}, laAlign)
    End Sub

    <Fact>
    Public Sub PrintSourceTakesListsTextBoxesAndRichTextWithOrWithoutHeader()
        Dim loList As New ListBox
        ' The integer 3 is printed through its text, so items need not be strings.
        loList.Items.AddRange({"one", "two", 3})
        ' One CrLf is put after the header, so Head is followed directly by the list; with
        ' CenterHeaderText False the header stays left.
        Dim loSource As New C_Print_Source(loList) With {.CenterHeaderText = False, .HeaderText = "Head"}
        Dim loText As RichTextBox = loSource.Text
        Assert.Equal("Head" & vbCrLf & "one" & vbCrLf & "two" & vbCrLf & "3", loText.Text)
        loText.Select(0, 0)
        Assert.Equal(HorizontalAlignment.Left, loText.SelectionAlignment)

        Dim loExt As New dradeto.C_Listbox_Extension
        Assert.Equal("", New C_Print_Source(loExt, loList.Font).Text.Text)
        loExt.Add("Red", "1")
        loExt.Add("Green", "2")
        ' Only the display texts are printed, not the values 1 and 2.
        Assert.Equal("Red" & vbCrLf & "Green", New C_Print_Source(loExt, loList.Font).Text.Text)

        Dim loBox As New TextBox With {.Multiline = True, .Text = "a" & vbCrLf & "b"}
        Assert.Equal("a" & vbCrLf & "b", New C_Print_Source(loBox).Text.Text)
        ' With no source the text is empty.
        Assert.Equal("", New C_Print_Source().Text.Text)

        Dim loRich As New RichTextBox With {.Text = "r1" & vbLf & "r2"}
        loSource = New C_Print_Source(loRich) With {.HeaderText = "Clip"}
        ' The source keeps the very box passed in, yet Text builds another one, so adding the
        ' header leaves the original text untouched, as the last check shows.
        Assert.Same(loRich, loSource.Richtext_Box)
        loText = loSource.Text
        ' The header gets CrLf while the rich text's own LF is kept as it was.
        Assert.StartsWith("Clip" & vbCrLf & "r1" & vbLf & "r2", loText.Text)
        loText.Select(0, 0)
        ' The header is centred here because CenterHeaderText is left at its default.
        Assert.Equal(HorizontalAlignment.Center, loText.SelectionAlignment)
        Assert.Equal("r1" & vbLf & "r2", loRich.Text)
    End Sub

    <Fact>
    Public Sub PrintCtrlLaysALongTextOverPagesWithinTheMargins()
        Dim lsText As New Text.StringBuilder
        For i As Integer = 1 To 150
            lsText.Append("Line " & i & " of a text long enough to wrap inside the margins of the printed page, word by word." & vbLf)
            ' Every 40th line adds a blank line and a 300-character word with no space, so lines
            ' must break inside a word as well as between words.
            If i Mod 40 = 0 Then lsText.Append(vbLf & New String("x"c, 300) & vbLf)
        Next
        Dim loCtrl As New ExtendedRichTextBox.RichTextBoxPrintCtrl With {.Text = lsText.ToString}
        Dim loMargins As New Rectangle(100, 100, 650, 900)
        Dim loPages As New List(Of String)
        Dim liFrom As Integer = 0
        ' The 50-page cap ends the loop if Print stops advancing; the range check at the end tells
        ' that case from a real finish.
        Do While liFrom < loCtrl.TextLength AndAlso loPages.Count < 50
            Using loPage As New Bitmap(850, 1100), loGraphics As Graphics = Graphics.FromImage(loPage)
                loGraphics.Clear(Color.White)
                Dim liNext As Integer = loCtrl.Print(liFrom, loCtrl.TextLength,
                    New Drawing.Printing.PrintPageEventArgs(loGraphics, loMargins, New Rectangle(0, 0, 850, 1100), Nothing))
                ' Each page's text is the span from its start to the returned index, so the pages
                ' joined must rebuild the whole text.
                loPages.Add(loCtrl.Text.Substring(liFrom, liNext - liFrom))
                liFrom = liNext
                ' The page shows just the range it reports: the same text drawn plainly in the
                ' margins gives the same picture.
                Using loSame As New Bitmap(850, 1100), loPlain As Graphics = Graphics.FromImage(loSame)
                    loPlain.Clear(Color.White)
                    loPlain.DrawString(loPages.Last, loCtrl.Font, Brushes.Black, loMargins)
                    Dim liInside As Integer = 0, liOutside As Integer = 0, liDiffer As Integer = 0
                    For x As Integer = 0 To 849
                        For y As Integer = 0 To 1099
                            If loPage.GetPixel(x, y) <> loSame.GetPixel(x, y) Then liDiffer += 1
                            ' Every pixel is compared, but dark pixels are counted only on even
                            ' rows and columns, enough to find ink inside or outside the margins.
                            If x Mod 2 = 0 AndAlso y Mod 2 = 0 AndAlso loPage.GetPixel(x, y).R < 128 Then
                                If loMargins.Contains(x, y) Then liInside += 1 Else liOutside += 1
                            End If
                        Next
                    Next
                    Assert.True(liInside > 0, "page " & loPages.Count & " is blank")
                    Assert.Equal(0, liOutside)
                    Assert.Equal(0, liDiffer)
                End Using
            End Using
        Loop
        ' At least 3 pages proves the text spans pages; fewer than 50 proves the end of the text,
        ' not the cap, ended the loop.
        Assert.InRange(loPages.Count, 3, 49)
        ' No empty page means each call moved on by at least one character.
        Assert.DoesNotContain("", loPages)
        Assert.Equal(loCtrl.Text, String.Concat(loPages))
    End Sub

    ''' <summary>
    ''' Answers the visible Mono dialog titled Title: Fill may set it up, then OK is clicked.
    ''' </summary>
    Private Shared Function AnswerOK(ByVal Title As String, Optional ByVal Fill As Action(Of Form) = Nothing) As Timer
        ' Fill runs before the first button whose text is exactly OK is clicked, so choices made
        ' in Fill are in place when the dialog closes.
        Return WhenShown(Function(f) f.Visible AndAlso f.Text = Title,
            Sub(f)
                If Fill IsNot Nothing Then Fill(f)
                f.Controls.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()
            End Sub)
    End Function

    <Fact>
    Public Sub OverviewWindowShowsItsTextPreviewsEveryPageAndPrintsTheChosenRange()
        Dim lsFolder As String = NewFolder()
        UseSettings(lsFolder)
        Dim lsPath As String = IO.Path.Combine(lsFolder, "Guide.DbO")
        ' A title and 150 steps, each ending in \par, fill several pages; each \par comes back as
        ' LF in the window's text.
        IO.File.WriteAllText(lsPath, "{\rtf1\ansi Guide\par " & String.Concat(Enumerable.Range(1, 150).Select(Function(i) "Step " & i & " of the guide\par ")) & "}")
        Using loOwner As New Form
            loOwner.Show()
            M_Common.FloatOverview(lsPath, loOwner)
            ' Single fails unless exactly one Print_Window is open, the one FloatOverview opened.
            Dim loWindow As Print_Window = Application.OpenForms.OfType(Of Print_Window).Single
            Activate(loWindow)
            Assert.Equal("Overview", loWindow.Text)
            Assert.StartsWith("Guide" & vbLf & "Step 1 of the guide" & vbLf, loWindow.rtbText.Text)
            Assert.Contains("Step 150 of the guide", loWindow.rtbText.Text)
            Dim loMore As New List(Of Boolean)
            ' Each page laid out adds its HasMorePages flag, one entry per page.
            AddHandler loWindow.moPrintDocument.PrintPage, Sub(s, e) loMore.Add(e.HasMorePages)
            Dim lsPreview As String = ""
            Answered(WhenShown(Of PrintPreviewDialog)(
                Sub(f)
                    lsPreview = f.Document.DocumentName
                    ' The preview lays its pages out when it paints.
                    f.PrintPreviewControl.Refresh()
                    f.Close()
                End Sub), Sub() loWindow.tspPreviewButton.PerformClick())
            Assert.Equal("Double Text Overview", lsPreview)
            ' Every page is laid out: each but the last asks for another.
            Assert.InRange(loMore.Count, 3, 20)
            ' For 4 pages the expected list is True, True, True, False.
            Assert.Equal(Enumerable.Range(1, loMore.Count).Select(Function(i) i < loMore.Count), loMore)
            ' The range chosen in the print dialog is printed: pages 2 to 3 come out as the whole
            ' print's pages 2 and 3, and a short selection on one page.
            Dim liPreviewed As Integer = loMore.Count
            ' The range names are the radio button texts, ampersands included, as PrintedPages
            ' matches them exactly.
            Dim loAll As List(Of String) = PrintedPages(loWindow, "&All")
            Assert.Equal(liPreviewed, loAll.Count)
            ' Pages 2 and 3 must match the second and third pictures of the full print exactly, so
            ' a page range starts from the same layout.
            Assert.Equal(loAll.Skip(1).Take(2), PrintedPages(loWindow, "Pa&ges", "2", "3"))
            loWindow.rtbText.Select(0, 30)
            ' 30 characters fit on one page, so the selection gives a single picture.
            Assert.Single(PrintedPages(loWindow, "&Selection"))
            loWindow.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Prints through the print dialog with the Range chosen, into page pictures (PNG, Base64).
    ''' </summary>
    Private Shared Function PrintedPages(ByVal Window As Print_Window, ByVal Range As String, Optional ByVal FromPage As String = "", Optional ByVal ToPage As String = "") As List(Of String)
        ' The preview controller renders pages to images instead of a printer, so they can be read
        ' back after printing.
        Dim loController As New Drawing.Printing.PreviewPrintController
        Window.moPrintDocument.PrintController = loController
        Answered(AnswerOK("Print",
            Sub(d)
                ' In the Print range group the first TextBox takes the start page and the last the
                ' end page.
                Dim loRange As GroupBox = d.Controls.OfType(Of GroupBox).First(Function(g) g.Text = "Print range")
                loRange.Controls.OfType(Of RadioButton).First(Function(r) r.Text = Range).Checked = True
                If FromPage <> "" Then loRange.Controls.OfType(Of TextBox).First.Text = FromPage
                If ToPage <> "" Then loRange.Controls.OfType(Of TextBox).Last.Text = ToPage
            End Sub), Sub() Window.tspPrint.PerformClick())
        ' Pages become Base64 PNG strings so whole pages compare by plain string equality.
        Return loController.GetPreviewPageInfo.Select(
            Function(p)
                Using loPng As New IO.MemoryStream
                    p.Image.Save(loPng, Drawing.Imaging.ImageFormat.Png)
                    Return Convert.ToBase64String(loPng.ToArray)
                End Using
            End Function).ToList
    End Function

    <Fact>
    Public Sub ClipboardPrintsWithItsHeaderThroughThePdfQueue()
        UseSettings(NewFolder())
        Clipboard.SetText("Pump 4 serviced" & vbLf & "Valve 2 replaced")
        Dim lsPdfFolder As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        ' Backdated one second so a PDF written within the same second as the start still counts
        ' as new.
        Dim ldStart As DateTime = DateTime.Now.AddSeconds(-1)
        Dim lsShown As String = "", lsPrinter As String = ""
        Answered(WhenShown(Of F_Clipboard)(
            Sub(f)
                ' Both handlers are armed before the window's print button is clicked: the Print
                ' Clipboard prompt gets Job 7, then the Print_Window is printed and closed.
                WhenShown(Function(g) g.Text = "Print Clipboard", Sub(g)
                                                                      g.Controls.OfType(Of TextBox).Single.Text = "Job 7"
                                                                      g.Controls.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()
                                                                  End Sub)
                WhenShown(Of Print_Window)(
                    Sub(w)
                        Activate(w)
                        lsShown = w.Text & "|" & w.rtbText.Text
                        ' Reads the printer shown in the Printer group as OK is clicked; it must
                        ' be PDF.
                        AnswerOK("Print", Sub(d) lsPrinter = d.Controls.OfType(Of GroupBox).First(Function(g) g.Text = "Printer").Controls.OfType(Of ComboBox).Single.Text)
                        w.tspPrint.PerformClick()
                        w.tspCloseButton.PerformClick()
                    End Sub)
                f.tspPrintWindowButton.PerformClick()
                f.tspCloseButton.PerformClick()
            End Sub), Sub() Main.mnuTools_Clipboard_View.PerformClick())
        ' The window title is repeated as the first header line, then the job text, then the
        ' current date as M/d/yyyy followed by a space and the time.
        Assert.StartsWith("Double Text Clipboard|Double Text Clipboard" & vbLf & "Job 7" & vbLf & DateTime.Now.ToString("M/d/yyyy") & " ", lsShown)
        ' A blank line separates header and clipboard text; trailing line endings are trimmed
        ' first.
        Assert.EndsWith(vbLf & vbLf & "Pump 4 serviced" & vbLf & "Valve 2 replaced", lsShown.TrimEnd(ControlChars.Cr, ControlChars.Lf))
        Assert.Equal("PDF", lsPrinter)
        ' The PDF queue writes the printout into the user's PDF folder.
        Dim lsPdf As String = Nothing
        ' Polls up to 100 times at 200 ms, about 20 seconds, because the queue writes the file
        ' after the print call returns.
        For liTry As Integer = 1 To 100
            If IO.Directory.Exists(lsPdfFolder) Then lsPdf = IO.Directory.GetFiles(lsPdfFolder, "*.pdf").FirstOrDefault(Function(p) IO.File.GetLastWriteTime(p) >= ldStart)
            If lsPdf IsNot Nothing Then Exit For
            Threading.Thread.Sleep(200)
        Next
        Assert.NotNull(lsPdf)
        Assert.StartsWith("%PDF", IO.File.ReadAllText(lsPdf))
        ' Removed so the user's PDF folder does not keep test output.
        IO.File.Delete(lsPdf)
    End Sub

    <Fact>
    Public Sub QuicBoardViewShowsTheItemTakesPageSetupAndSaves()
        Dim lsFolder As String = NewFolder()
        UseSettings(lsFolder)
        quicBoard.RemoveAll()
        ' The item holds an LF, which must reach the window's text unchanged.
        quicBoard.Add("first" & vbLf & "second")
        Dim lsRtf As String = IO.Path.Combine(lsFolder, "page.rtf")
        Dim lsTxt As String = IO.Path.Combine(lsFolder, "page.txt")
        Dim lsShown As String = "", lbLandscape As Boolean
        Answered(WhenShown(Of Print_Window)(
            Sub(w)
                Activate(w)
                lsShown = w.Text & "|" & w.rtbText.Text
                AnswerOK("Page Setup", Sub(d) d.Controls.OfType(Of GroupBox).First(Function(g) g.Text = "Orientation").Controls.OfType(Of RadioButton).First(Function(r) r.Text = "L&andscape").Checked = True)
                w.tspSetupButton.PerformClick()
                lbLandscape = w.moPrintDocument.DefaultPageSettings.Landscape
                ' Same dialog title both times: the .rtf name yields RTF markup, the .txt name
                ' plain text, so the chosen extension sets the format.
                Answered(AnswerFileDialog("Save Print Document", lsRtf), Sub() w.tspSaveButton.PerformClick())
                Answered(AnswerFileDialog("Save Print Document", lsTxt), Sub() w.tspSaveButton.PerformClick())
                w.tspCloseButton.PerformClick()
            End Sub), Sub() Main.mnuTools_QuicBoard_View.PerformClick())
        ' The title carries the item number, 1 for the only item.
        Assert.Equal("QuicBoard Item 1|first" & vbLf & "second", lsShown.TrimEnd(ControlChars.Lf))
        Assert.True(lbLandscape)
        Assert.StartsWith("{\rtf", IO.File.ReadAllText(lsRtf))
        Assert.Equal("first" & vbLf & "second", IO.File.ReadAllText(lsTxt).TrimEnd(ControlChars.Lf))
        Assert.False(Main.IsHandleCreated)
    End Sub

End Class
