Imports Xunit

''' <summary>
''' One class, so the tests that make Windows Forms controls run one after another.
''' </summary>
Public Class LibraryTests

    ''' <summary>
    ''' Two members, so value 1 maps to SecondValue in the enum-name test. The capitalised words let
    ''' the spaced form read "Second Value".
    ''' </summary>
    Private Enum Sample
        FirstValue
        SecondValue
    End Enum

    ''' <summary>
    ''' Sets the width, the break mode and the text, then calls WrapText and reads back LineCount
    ''' lines through the default indexer. With the defaults, a bare call breaks only on spaces and
    ''' removes line breaks.
    ''' </summary>
    Private Shared Function Wrap(ByVal Text As String, ByVal Width As Integer, Optional ByVal RemoveCrLf As Boolean = True, _
                                 Optional ByVal SpaceOnly As Boolean = True) As String()
        Dim loWrap As New fenroren.C_Wrap_Text
        loWrap.MaxLength = Width
        loWrap.BreakOnSpaceOnly = SpaceOnly
        loWrap.Text = Text
        loWrap.WrapText(RemoveCrLf)
        Return Enumerable.Range(0, loWrap.LineCount).Select(Function(i) loWrap(i)).ToArray()
    End Function

    ''' <summary>
    ''' Joins the row texts with commas, so a whole row order can be checked as one string such as
    ''' "b,a".
    ''' </summary>
    Private Shared Function Rows(ByVal Ext As dradeto.C_Listbox_Extension) As String
        Return String.Join(",", Enumerable.Range(0, Ext.ItemCount).Select(Function(i) Ext.get_Text(i)))
    End Function

    ''' <summary>
    ''' Each text gets the tag "t" plus its position, so "a", "b", "c" carry t0, t1, t2. The tag
    ''' sort test relies on these tags ordering the same way as the texts.
    ''' </summary>
    Private Shared Function Filled(ParamArray Texts() As String) As dradeto.C_Listbox_Extension
        Dim loExt As New dradeto.C_Listbox_Extension
        For i As Integer = 0 To Texts.GetUpperBound(0)
            loExt.Add(Texts(i), "t" & i)
        Next
        Return loExt
    End Function

    ''' <summary>
    ''' Builds three levels: Fruit &gt; Apple &gt; Crab Apple, plus a top-level Vegetables node.
    ''' Both "Apple" and "Crab Apple" contain "apple", which is why the search test expects a count
    ''' of 2.
    ''' </summary>
    Private Shared Function Tree() As TreeView
        Dim loTree As New TreeView
        Dim loFruit As TreeNode = loTree.Nodes.Add("fruit", "Fruit")
        ' The tag is the Integer 7, while the tag test searches with the String "7", so that test
        ' shows the lookup matches the tag's text form.
        loFruit.Nodes.Add("apple", "Apple").Nodes.Add("crab", "Crab Apple").Tag = 7
        loTree.Nodes.Add("veg", "Vegetables")
        Return loTree
    End Function

#Region "fenroren.C_Wrap_Text"

    <Fact>
    Public Sub Wrap_BreaksAtLastSpaceWithinWidthAndDropsIt()
        ' Width 10 takes "aaaa bbbb " first. The last space in it, at position 9, is where the
        ' line ends, and that space appears on neither line.
        Assert.Equal({"aaaa bbbb", "cccc"}, Wrap("aaaa bbbb cccc", 10))
    End Sub

    <Fact>
    Public Sub Wrap_CutsAtWidthWhenThereIsNoSpace()
        ' With no space at all, the text is cut every 5 characters, and the remainder "kl" forms a
        ' short last line.
        Assert.Equal({"abcde", "fghij", "kl"}, Wrap("abcdefghijkl", 5))
    End Sub

    <Fact>
    Public Sub Wrap_LineBreaksSplitLinesOrAreRemovedWithRemoveCrLf()
        ' With RemoveCrLf False the CRLF ends a line. With the default True the two halves join
        ' directly as "abcd", with no space put in their place.
        Assert.Equal({"ab", "cd"}, Wrap("ab" & vbCrLf & "cd", 30, False))
        Assert.Equal({"abcd"}, Wrap("ab" & vbCrLf & "cd", 30))
    End Sub

    <Fact>
    Public Sub Wrap_BreaksOnPunctuationOnlyWhenNotSpaceOnly()
        ' Without SpaceOnly, the first line ends before the hyphen. With SpaceOnly there is no
        ' space within 5 characters, so it falls back to a hard cut at "abc-d".
        Assert.Equal("abc", Wrap("abc-defghij", 5, True, False)(0))
        Assert.Equal("abc-d", Wrap("abc-defghij", 5)(0))
    End Sub

#End Region

#Region "dradeto.C_Listbox_Extension"

    <Fact>
    Public Sub Listbox_AddReturnsRowIndexAndRefusesEmptyText()
        Dim loExt As New dradeto.C_Listbox_Extension
        ' Add returns the new row's index, and the tag is optional. Empty text returns -1 and adds
        ' no row, as the two-row result below shows. The default indexer returns a row's tag.
        Assert.Equal(0, loExt.Add("b", "x"))
        Assert.Equal(1, loExt.Add("a"))
        Assert.Equal(-1, loExt.Add(""))
        Assert.Equal("b,a", Rows(loExt))
        Assert.Equal("x", loExt(0))
    End Sub

    <Fact>
    Public Sub Listbox_SortedKeepsTextOrderIgnoringCase()
        ' Sorting ignores case, giving a, b, C. Adding "Bb" returns its sorted position 2, between
        ' "b" and "C", not the end index 3.
        Dim loExt = Filled("b", "C", "a")
        loExt.Sorted = True
        Assert.Equal("a,b,C", Rows(loExt))
        Assert.Equal(2, loExt.Add("Bb"))
    End Sub

    <Fact>
    Public Sub Listbox_SortedOnTagDescending()
        ' The direction is set before the tag sort is switched on. Tags t0, t1, t2 in descending
        ' order put c first.
        Dim loExt = Filled("a", "b", "c")
        loExt.SortAscending = False
        loExt.SortedOnTag = True
        Assert.Equal("c,b,a", Rows(loExt))
    End Sub

    <Fact>
    Public Sub Listbox_MovesRowsAndClampsAtEnds()
        Dim loExt = Filled("0", "1", "2", "3")
        ' MoveUp(3, 2) moves row 3 up two places to index 1 and returns that index. MoveDown(1, 9)
        ' asks for 9 places but stops at the last index 3, restoring the original order.
        Assert.Equal(1, loExt.MoveUp(3, 2))
        Assert.Equal("0,3,1,2", Rows(loExt))
        Assert.Equal(3, loExt.MoveDown(1, 9))
        Assert.Equal("0,1,2,3", Rows(loExt))
    End Sub

    <Fact>
    Public Sub Listbox_RefusesMovesWhileSorted()
        Dim loExt = Filled("b", "a")
        loExt.Sorted = True
        ' While the list is sorted, a move is refused with -1.
        Assert.Equal(-1, loExt.MoveDown(0))
    End Sub

    <Fact>
    Public Sub Listbox_BindShowsTextColumn()
        Dim loExt = Filled("b", "a")
        ' The list box is placed on a form before Bind. Its displayed item texts follow the rows'
        ' text column in insertion order.
        Using loForm As New Form
            Dim loList As New ListBox
            loForm.Controls.Add(loList)
            loExt.Bind(loList)
            Assert.Equal({"b", "a"}, loList.Items.Cast(Of Object).Select(Function(o) loList.GetItemText(o)).ToArray())
        End Using
    End Sub

#End Region

#Region "beldeza.C_Treeview"

    <Fact>
    Public Sub Treeview_FindsNodesInChildLevels()
        Dim loTree As TreeView = Tree()
        Dim loTRV As New beldeza.C_Treeview
        ' FindNodeByName reaches a third-level node. FindNodeByTag matches the Integer tag 7
        ' against "7". An unmatched text gives Nothing rather than an exception.
        Assert.Equal("Crab Apple", loTRV.FindNodeByName(loTree.Nodes, "crab").Text)
        Assert.Equal("crab", loTRV.FindNodeByTag(loTree.Nodes, "7").Name)
        Assert.Equal("apple", loTRV.FindNodeByText(loTree.Nodes, "Apple").Name)
        Assert.Null(loTRV.FindNodeByText(loTree.Nodes, "Pear"))
    End Sub

    <Fact>
    Public Sub Treeview_SearchCountsAndHighlightsMatchesAtAllLevels()
        Dim loTree As TreeView = Tree()
        Dim loTRV As New beldeza.C_Treeview
        ' "APPLE" matches "Apple" and "Crab Apple" regardless of case. The return value is the
        ' number of matches, each matching node takes the given colour, and the non-matching Fruit
        ' node is white.
        Assert.Equal(2, loTRV.SearchNodesByText(loTree.Nodes, "APPLE", Color.Red))
        Dim loCrab As TreeNode = loTree.Nodes(0).Nodes(0).Nodes(0)
        Assert.Equal(Color.Red, loCrab.BackColor)
        Assert.Equal(Color.White, loTree.Nodes(0).BackColor)
        ' A search with no colour marks matches yellow and sets the previous match back to white.
        loTRV.SearchNodesByText(loTree.Nodes, "veg")
        Assert.Equal(Color.Yellow, loTree.Nodes(1).BackColor)
        Assert.Equal(Color.White, loCrab.BackColor)
    End Sub

#End Region

#Region "Helper rules"

    <Fact>
    Public Sub SplitMultiple_SplitsOnWholeDelimiterAndDropsEmptiesOnlyWhenAsked()
        Dim loS As New tgs_strings.C_Strings
        ' Only the whole three-character delimiter splits the string, so the lone "^" stays inside
        ' "b^c". Two delimiters in a row leave an empty element unless the last argument is True.
        Assert.Equal({"a", "", "b^c"}, loS.SplitMultiple("a%^&%^&b^c", "%^&", False))
        Assert.Equal({"a", "b^c"}, loS.SplitMultiple("a%^&%^&b^c", "%^&", True))
        ' An empty input with empties dropped gives an empty array.
        Assert.Empty(loS.SplitMultiple("", "%^&", True))
    End Sub

    <Fact>
    Public Sub AddChar_AppendsOnlyWhenMissing()
        Dim loS As New tgs_strings.C_Strings
        ' The separator is appended only when the text does not already end with it.
        Assert.Equal("C:\Lib\", loS.AddChar("C:\Lib", "\"))
        Assert.Equal("C:\Lib\", loS.AddChar("C:\Lib\", "\"))
    End Sub

    <Fact>
    Public Sub ReplaceString_NullFindReplacesLineBreaks()
        Dim loS As New tgs_strings.C_Strings
        ' With a null find string, both CRLF and a bare LF are replaced, and each CRLF pair
        ' becomes a single form feed.
        Assert.Equal("a" & vbFormFeed & "b" & vbFormFeed & "c", loS.ReplaceString("a" & vbCrLf & "b" & vbLf & "c", vbNullString, vbFormFeed))
        ' Each "^" is replaced separately, so "^^" becomes "xx".
        Assert.Equal("axxb", loS.ReplaceString("a^^b", "^", "x"))
    End Sub

    <Fact>
    Public Sub Paths_SplitAtLastBackslash()
        Dim loF As New tgs_folders_and_files.C_Folders_And_Files
        ' The path is split at its last backslash. The filename keeps its full extension when the
        ' second argument is False. The folder has no trailing backslash.
        Assert.Equal("A.b.DbC", loF.FilenameFromPath("C:\Lib\A.b.DbC", False))
        Assert.Equal("C:\Lib", loF.FolderFromPath("C:\Lib\A.b.DbC", "\"))
        ' Only the text after the last dot is removed, so "A.b.DbC" keeps "A.b".
        Assert.Equal("A.b", loF.FilenameSansExtension("A.b.DbC"))
    End Sub

    <Fact>
    Public Sub IndexOfMultiple_FindsWholeMarkerOrMinusOne()
        Dim loF As New tgs_folders_and_files.C_Folders_And_Files
        ' The partial "~@" at position 1 does not count; the whole marker "~@>" first appears at
        ' position 3.
        Assert.Equal(3, loF.IndexOfMultiple("a~@~@>P/x<@~", "~@>", True))
        ' The marker's characters are all present but not contiguous, so the result is -1.
        Assert.Equal(-1, loF.IndexOfMultiple("a~@ >", "~@>", True))
    End Sub

    <Fact>
    Public Sub Enums_NamesFromTypeOfNothingVariable()
        Dim loE As New tgs_enums.C_Enums
        ' A Nothing enum variable holds the value 0 (FirstValue) and serves only to carry the enum
        ' type into the calls.
        Dim leSample As Sample = Nothing
        Assert.Equal("Second Value", loE.EnumNameFromValue(leSample, 1, True))
        Assert.Equal({"FirstValue", "SecondValue"}, loE.EnumNames(leSample, False))
    End Sub

    <Fact>
    Public Sub IntegerSort_SortsAscendingWithTagsAndCanSkipZero()
        Dim lnKeys() As Integer = {3, 1, 2}
        Dim ltTags() As String = {"c", "a", "b"}
        Dim loSort As New dradeto.C_Integer_Sort_ASC
        ' The keys are sorted ascending, and the tag array is reordered in step with them.
        loSort.Sort(lnKeys, ltTags)
        Assert.Equal({1, 2, 3}, lnKeys)
        Assert.Equal({"a", "b", "c"}, ltTags)
        Dim lnSkip() As Integer = {9, 5, 4}
        ' With False as the third argument, element 0 stays in place and only the rest is ordered,
        ' so {9, 5, 4} becomes {9, 4, 5}.
        loSort.Sort(lnSkip, Nothing, False)
        Assert.Equal({9, 4, 5}, lnSkip)
    End Sub

#End Region

End Class
