' Reads a DoubleText library file into rows of an extended listbox, tagging each row with a marker
' code. From the file's markers it builds a block table, named local lists, prompts and old PPCL
' line numbers, which the rest of the program reads through the properties here. A constructor
' with a path, or Open, first runs ValidateLibraryFilepath to split the path into folder and
' filename and set ValidFile. Only when that passes does it call LoadFile to parse the text.
' LoadFile calls SetBlockStart and SetBlockEnd as block markers appear, keeping seven parallel
' block arrays in step, and calls ListStart, ListAdd and ListEnd for list markers. History and
' notepad side files are found by building names from the same folder and filename.
Partial Public Class C_Library_File
    ''' <summary>
    ''' Holds one row per shown file line together with its tag text; block start and end numbers
    ''' are counted from its ItemCount, so rows added here and the block table must stay in the same
    ''' order.
    ''' </summary>
    Private moExtendedListbox As New dradeto.C_Listbox_Extension
    Private moListbox As New ListBox
    Private moPrompt As C_Marker_Prompt = Nothing
    ''' <summary>
    ''' Filled with C_Marker_Prompt objects in the order their P/ and PO/ markers appear in the
    ''' file.
    ''' </summary>
    Private moPrompts As New ArrayList
    ''' <summary>
    ''' The list currently being built between an LB/ marker and the next LB/ or LE/ marker; it is
    ''' Nothing when no list is open.
    ''' </summary>
    Private moLocalList As C_List = Nothing
    Private moLocalLists As New ArrayList
    ''' <summary>
    ''' When True, a trailing " _" is kept as ordinary text and the next line is not joined on.
    ''' </summary>
    Private mbIgnoreContinuations As Boolean = False
    ''' <summary>
    ''' Set only by ValidateLibraryFilepath; it says that the path ended in .DbC, existed and split
    ''' into a folder and a filename, not that the content had a valid header.
    ''' </summary>
    Private mbValidFile As Boolean = False
    Private mbResponseHistory As Boolean = False
    Private mtFilename As String = ""
    Private mtLibraryPath As String = ""
    Private mtFullPath As String = ""
    ''' <summary>
    ''' Collects every line between ~~~CCHEADERSTART and ~~~CCHEADEREND, each followed by a newline.
    ''' </summary>
    Private mtReminder As String = ""
    Private mtTitle As String = ""

    ''' <summary>
    ''' The seven block arrays are parallel: index n in each describes the same block, and
    ''' SetBlockStart is the only place that grows them, which keeps all seven the same length. They
    ''' stay Nothing until the first block marker is read.
    ''' </summary>
    Private mbBlockEndMarker() As Boolean
    Private mbBlockIncluded() As Boolean
    Private mbBlockRecurring() As Boolean

    ''' <summary>
    ''' A block's end is -1 from SetBlockStart until SetBlockEnd fills it in for the most recent
    ''' block.
    ''' </summary>
    Private miBlockEnd() As Integer
    Private miBlockStart() As Integer
    Private mtBlockGroup() As String
    Private mtBlockName() As String

    Private mbPPCLFile As Boolean = False
    ''' <summary>
    ''' Line numbers read from the first five characters of PPCL rows, keeping every value except
    ''' the default first line.
    ''' </summary>
    Private miPPCL_GOTO_OldLineNumber() As Integer

    ''' <summary>
    ''' A row numbered exactly 10 is not recorded as an old line number.
    ''' </summary>
    Private Const intPPCL_DEF_LINE As Integer = 10
    Private Const intPPCL_DEF_INCREMENT As Integer = 10
    ''' <summary>
    ''' A line ending in space and underscore continues onto the next line; both characters are
    ''' removed when the lines are joined.
    ''' </summary>
    Private Const strCONT_CHAR As String = " _"

    ''' <summary>
    ''' Leaves ValidFile False and loads nothing, so the block properties that read the arrays have
    ''' no data until Open is called.
    ''' </summary>
    Public Sub New()
        ConfigListbox()
    End Sub
    ''' <summary>
    ''' The continuation setting is stored before the load so that it applies to this first read.
    ''' When the path fails validation, the object stays empty with ValidFile False.
    ''' </summary>
    Public Sub New(ByVal LibraryPath As String, Optional ByVal LoadText As Boolean = True, Optional ByVal IgnoreContinuations As Boolean = False)
        mbIgnoreContinuations = IgnoreContinuations
        ConfigListbox()
        ValidateLibraryFilepath(LibraryPath)
        If ValidFile Then
            LoadFile(LoadText)
        End If
    End Sub
    ''' <summary>
    ''' The continuation setting is not changed here, so whatever value was given to the constructor
    ''' or the IgnoreContinuations property still applies.
    ''' </summary>
    Public Sub Open(ByVal LibraryPath As String, Optional ByVal LoadText As Boolean = True)
        ' Nothing of a file opened before is kept.
        mbPPCLFile = False
        mbResponseHistory = False
        moPrompts.Clear()
        moLocalLists.Clear()
        ConfigListbox()
        ValidateLibraryFilepath(LibraryPath)
        If ValidFile Then
            LoadFile(LoadText)
        End If
    End Sub
    ''' <summary>
    ''' Returns a new C_Block filled from the arrays at the matching index, so changes to it do not
    ''' reach this object. The result is Nothing when no name matches.
    ''' </summary>
    Default Public ReadOnly Property Block(ByVal BlockName As String) As C_Block
        Get
            Dim bFound As Boolean = False
            Dim ptr As Integer = 0

            ' The comparison is exact and case-sensitive, and the first match wins when names
            ' repeat.
            For ptr = 0 To mtBlockName.GetUpperBound(0)
                If BlockName = mtBlockName(ptr) Then
                    bFound = True
                    Exit For
                End If
            Next
            If bFound Then
                Dim TmpBlock As New C_Block
                With TmpBlock
                    .StartRow = miBlockStart(ptr)
                    .EndRow = miBlockEnd(ptr)
                    .HasEndMarker = mbBlockEndMarker(ptr)
                    .Recurring = mbBlockRecurring(ptr)
                    .Name = mtBlockName(ptr)
                    .GroupName = mtBlockGroup(ptr)
                    .Included = mbBlockIncluded(ptr)
                End With
                Return TmpBlock
            End If
            Return Nothing
        End Get
    End Property
    ''' <summary>
    ''' Counts blocks as the upper bound of the start array plus one, which relies on the block
    ''' arrays having been created by at least one block marker.
    ''' </summary>
    Public ReadOnly Property BlockCount() As Integer
        Get
            Dim RetVal As Integer = miBlockStart.GetUpperBound(0) + 1
            Return RetVal
        End Get
    End Property
    Public ReadOnly Property BlockEnd(ByVal Index As Integer) As Integer
        Get
            Dim TmpBlockEnd As Integer = miBlockEnd(Index)
            Return TmpBlockEnd
        End Get
    End Property
    ''' <summary>
    ''' Each array property copies into a new array of the same length, so callers can change the
    ''' result without touching the block table.
    ''' </summary>
    Public ReadOnly Property BlockEndArray() As Integer()
        Get
            Dim TmpBlockEnd(miBlockEnd.GetUpperBound(0)) As Integer
            miBlockEnd.CopyTo(TmpBlockEnd, 0)
            Return TmpBlockEnd
        End Get
    End Property
    Public ReadOnly Property BlockEndMarker(ByVal Index As Integer) As Boolean
        Get
            Dim RetVal As Boolean = mbBlockEndMarker(Index)
            Return RetVal
        End Get
    End Property
    Public ReadOnly Property BlockEndMarkerArray() As Boolean()
        Get
            Dim TmpMarkerArray(mbBlockEndMarker.GetUpperBound(0)) As Boolean
            mbBlockEndMarker.CopyTo(TmpMarkerArray, 0)
            Return TmpMarkerArray
        End Get
    End Property
    Public ReadOnly Property BlockGroup(ByVal Index As Integer) As String
        Get
            Dim TmpGroupName As String = mtBlockGroup(Index)
            Return TmpGroupName
        End Get
    End Property
    Public ReadOnly Property BlockGroupArray() As String()
        Get
            Dim TmpGroupArray(mtBlockGroup.GetUpperBound(0)) As String
            mtBlockGroup.CopyTo(TmpGroupArray, 0)
            Return TmpGroupArray
        End Get
    End Property
    ''' <summary>
    ''' The setter writes into the table itself. LoadFile never sets this flag, so every block
    ''' starts as False, which is the default value for new elements created by ReDim Preserve.
    ''' </summary>
    Public Property BlockIncluded(ByVal Index As Integer) As Boolean
        Get
            Dim TmpIncludedFlag As Boolean = mbBlockIncluded(Index)
            Return TmpIncludedFlag
        End Get
        Set(ByVal Value As Boolean)
            mbBlockIncluded(Index) = Value
        End Set
    End Property
    Public ReadOnly Property BlockIncludedArray() As Boolean()
        Get
            Dim TmpIncludedArray(mbBlockIncluded.GetUpperBound(0)) As Boolean
            mbBlockIncluded.CopyTo(TmpIncludedArray, 0)
            Return TmpIncludedArray
        End Get
    End Property
    ''' <summary>
    ''' Gives the marker prefix that starts this kind of block. An out-of-range index is caught and
    ''' yields an empty string.
    ''' </summary>
    Public ReadOnly Property BlockKey(ByVal Index As Integer) As String
        Get
            Dim RetVal As String = ""
            Try
                Select Case mbBlockRecurring(Index)
                    Case True
                        RetVal = "RB/"
                    Case False
                        RetVal = "BB/"
                End Select
            Catch ex As Exception
            End Try
            Return RetVal
        End Get
    End Property
    Public ReadOnly Property BlockName(ByVal Index As Integer) As String
        Get
            Dim TmpBlockName As String = mtBlockName(Index)
            Return TmpBlockName
        End Get
    End Property
    Public ReadOnly Property BlockNameArray() As String()
        Get
            Dim TmpNameArray(mtBlockName.GetUpperBound(0)) As String
            mtBlockName.CopyTo(TmpNameArray, 0)
            Return TmpNameArray
        End Get
    End Property
    Public ReadOnly Property BlockRecurring(ByVal Index As Integer) As Boolean
        Get
            Dim RetVal As Boolean = mbBlockRecurring(Index)
            Return RetVal
        End Get
    End Property
    Public ReadOnly Property BlockRecurringArray() As Boolean()
        Get
            Dim TmpRecurringArray(mbBlockRecurring.GetUpperBound(0)) As Boolean
            mbBlockRecurring.CopyTo(TmpRecurringArray, 0)
            Return TmpRecurringArray
        End Get
    End Property
    Public ReadOnly Property BlockStart(ByVal Index As Integer) As Integer
        Get
            Dim TmpBlockStart As Integer = miBlockStart(Index)
            Return TmpBlockStart
        End Get
    End Property
    Public ReadOnly Property BlockStartArray() As Integer()
        Get
            Dim TmpStartArray(miBlockStart.GetUpperBound(0)) As Integer
            miBlockStart.CopyTo(TmpStartArray, 0)
            Return TmpStartArray
        End Get
    End Property
    ''' <summary>
    ''' An index that throws is caught, so a bad index is reported as BlockSingle rather than
    ''' raising an error.
    ''' </summary>
    Public ReadOnly Property BlockType(ByVal Index As Integer) As M_Enums.BlockType
        Get
            Dim RetVal As M_Enums.BlockType = M_Enums.BlockType.BlockSingle
            Try
                Select Case mbBlockRecurring(Index)
                    Case False
                        RetVal = M_Enums.BlockType.BlockSingle
                    Case True
                        RetVal = M_Enums.BlockType.BlockRepeating
                End Select
            Catch ex As Exception
            End Try
            Return RetVal
        End Get
    End Property
    ''' <summary>
    ''' Compares every pair of names without regard to case, for example "Intro" and "INTRO" count
    ''' as duplicates.
    ''' </summary>
    Public ReadOnly Property DuplicateBlockNames() As Boolean
        Get
            Dim RetVal As Boolean = False
            If BlockCount <= 1 Then Return RetVal

            Dim ptr1 As Integer = 0
            Dim ptr2 As Integer = 0
            Dim FirstBlockName As String = ""

            ' The outer loop stops one short of the end because the inner loop always compares
            ' against later names only.
            For ptr1 = 0 To mtBlockName.GetUpperBound(0) - 1
                FirstBlockName = mtBlockName(ptr1).ToLower
                For ptr2 = ptr1 + 1 To mtBlockName.GetUpperBound(0)
                    If FirstBlockName = mtBlockName(ptr2).ToLower Then
                        RetVal = True
                        Exit For
                    End If
                Next
            Next
            Return RetVal
        End Get
    End Property
    Public Property Filename() As String
        Get
            Dim TmpFilename As String = mtFilename
            Return TmpFilename
        End Get
        Set(ByVal value As String)
            mtFilename = value
        End Set
    End Property
    ''' <summary>
    ''' The index is passed straight to the extended listbox, so it follows that control's row
    ''' numbering.
    ''' </summary>
    Public ReadOnly Property FileRow(ByVal Index As Integer) As String
        Get
            Dim TmpText As String = moExtendedListbox.get_Text(Index)
            Return TmpText
        End Get
    End Property
    ''' <summary>
    ''' Reading this property can delete a file. If either history file exists, it is loaded; a load
    ''' error counts as having history. A file with no timestamps leads to a try at deleting the
    ''' new-extension file, and the result is False only if that delete does not throw.
    ''' </summary>
    Public ReadOnly Property HasHistoryFile(ByVal UserID As String) As Boolean
        Get
            If IO.File.Exists(HistoryFilename(UserID)) OrElse IO.File.Exists(HistoryFilename(UserID, False)) Then
                Dim HistoryFile As New BLL_History(mtLibraryPath, mtFilename, UserID)
                If HistoryFile.AnError Then
                    Return True
                End If
                ' When only the old .DbH file exists, the delete names a file that is not there.
                ' IO.File.Delete does not throw for a missing file, so the result is False.
                If HistoryFile.TimestampCount <= 0 Then
                    Try
                        IO.File.Delete(HistoryFilename(UserID))
                        Return False
                    Catch ex As Exception
                        Return True
                    End Try
                End If
                Return True
            End If
            Return False
        End Get
    End Property
    Public ReadOnly Property HasNotePad() As Boolean
        Get
            Return IO.File.Exists(NotePadFileName)
        End Get
    End Property
    Public ReadOnly Property HasReminder() As Boolean
        Get
            Return mtReminder.Length > 0
        End Get
    End Property
    ''' <summary>
    ''' Builds the folder, a backslash, the name returned by FilenameSansExtension, an underscore
    ''' and the user ID, then adds .DbHi by default or .DbH when NewExtension is False.
    ''' </summary>
    Public ReadOnly Property HistoryFilename(ByVal UserID As String, Optional ByVal NewExtension As Boolean = True) As String
        Get
            Dim FF As New tgs_folders_and_files.C_Folders_And_Files
            Dim SB As New tgs_stringbuilder.C_StringBuilder
            With SB
                .AppendString(mtLibraryPath)
                .AppendString("\")
                .AppendString(FF.FilenameSansExtension(mtFilename))
                .AppendString("_")
                .AppendString(UserID)
                Select Case NewExtension
                    Case False
                        .AppendString(".DbH")
                    Case True
                        .AppendString(".DbHi")
                End Select
                Return .FullText
            End With
        End Get
    End Property
    ''' <summary>
    ''' The new value takes effect only on the next Open, because it is read only while LoadFile
    ''' runs.
    ''' </summary>
    Public WriteOnly Property IgnoreContinuations() As Boolean
        Set(ByVal value As Boolean)
            mbIgnoreContinuations = value
        End Set
    End Property
    Public Property LibraryPath() As String
        Get
            Dim LibPath As String = mtLibraryPath
            Return LibPath
        End Get
        Set(ByVal value As String)

        End Set
    End Property
    Public ReadOnly Property ListboxDatatable() As DataTable
        Get
            Return moExtendedListbox.DataTable
        End Get
    End Property
    ''' <summary>
    ''' Names are matched exactly and the first match is returned; the result is Nothing when no
    ''' list has that name.
    ''' </summary>
    Public ReadOnly Property LocalList(ByVal ListName As String) As C_List
        Get
            Dim TmpLocalList As C_List = Nothing
            Dim FoundList As Boolean = False
            For ptr As Integer = 0 To moLocalLists.Count - 1
                TmpLocalList = moLocalLists(ptr)
                If TmpLocalList.Name = ListName Then
                    FoundList = True
                    Exit For
                End If
            Next
            If FoundList Then
                Return TmpLocalList
            End If
            Return Nothing
        End Get
    End Property
    ''' <summary>
    ''' An index outside the list throws inside the Try and is returned as Nothing.
    ''' </summary>
    Public ReadOnly Property LocalList(ByVal Index As Integer) As C_List
        Get
            Try
                Dim RetVal As C_List = moLocalLists(Index)
                Return RetVal
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
    End Property
    ''' <summary>
    ''' This returns the internal ArrayList itself, so changes made by the caller change this
    ''' object's lists.
    ''' </summary>
    Public ReadOnly Property LocalListArraylist() As ArrayList
        Get
            Return moLocalLists
        End Get
    End Property
    Public ReadOnly Property LocalListCount() As Integer
        Get
            Return moLocalLists.Count
        End Get
    End Property
    ''' <summary>
    ''' Built like HistoryFilename but with no user part, so every user of one library shares one
    ''' notepad file.
    ''' </summary>
    Public ReadOnly Property NotePadFileName() As String
        Get
            ' Notepads are always stored in the DbN extension
            Dim FF As New tgs_folders_and_files.C_Folders_And_Files
            Dim SB As New tgs_stringbuilder.C_StringBuilder
            With SB
                .AppendString(mtLibraryPath)
                .AppendString("\")
                .AppendString(FF.FilenameSansExtension(mtFilename))
                .AppendString(".DbN")
                Return .FullText
            End With
        End Get
    End Property
    Public ReadOnly Property PPCLDefaultFirstLine() As Integer
        Get
            Return intPPCL_DEF_LINE
        End Get
    End Property
    Public ReadOnly Property PPCLDefaultLineIncrement() As Integer
        Get
            Return intPPCL_DEF_INCREMENT
        End Get
    End Property
    Public ReadOnly Property PPCLFile() As Boolean
        Get
            Return mbPPCLFile
        End Get
    End Property
    ''' <summary>
    ''' Counts the recorded old line numbers; this is zero right after LoadFile starts, because the
    ''' array is redimensioned to be empty.
    ''' </summary>
    Public ReadOnly Property PPCL_GOTO_LineNumbers() As Integer
        Get
            Return miPPCL_GOTO_OldLineNumber.GetUpperBound(0) + 1
        End Get
    End Property
    Public ReadOnly Property PPCL_GOTO_OldLineNumber(ByVal Index As Integer) As Integer
        Get
            Dim RetVal As Integer = miPPCL_GOTO_OldLineNumber(Index)
            Return RetVal
        End Get
    End Property
    ''' <summary>
    ''' The internal ArrayList itself is returned, not a copy.
    ''' </summary>
    Public ReadOnly Property PromptArrayList() As ArrayList
        Get
            Return moPrompts
        End Get
    End Property
    Public ReadOnly Property PromptCount() As Integer
        Get
            Return moPrompts.Count
        End Get
    End Property
    Public Property Reminder() As String
        Get
            Dim TmpReminder As String = mtReminder
            Return TmpReminder
        End Get
        Set(ByVal value As String)
            mtReminder = value
        End Set
    End Property
    Public Property ResponseHistory() As Boolean
        Get
            Dim RetVal As Boolean = mbResponseHistory
            Return RetVal
        End Get
        Set(ByVal value As Boolean)
            mbResponseHistory = value
        End Set
    End Property
    ''' <summary>
    ''' Counts only the rows added to the listbox. Header, title and hidden marker lines, and short
    ''' PPCL lines, are not included, so this can be smaller than the file's line count.
    ''' </summary>
    Public ReadOnly Property RowCount() As Integer
        Get
            Return moExtendedListbox.ItemCount
        End Get
    End Property
    Public Property Title() As String
        Get
            Dim TmpTitle As String = mtTitle
            Return TmpTitle
        End Get
        Set(ByVal value As String)
            mtTitle = value
        End Set
    End Property
    Public ReadOnly Property ValidFile() As Boolean
        Get
            Dim TmpValidFlag As Boolean = mbValidFile
            Return TmpValidFlag
        End Get
    End Property

    ''' <summary>
    ''' Drops the last four characters, which are the length of ".DbC", and appends the new
    ''' extension; for example "Lib.DbC" with ".DbN" gives "Lib.DbN".
    ''' </summary>
    Private Function ChangeFilenameExtension(ByVal NewExtension As String) As String
        Return mtFilename.Substring(0, mtFilename.Length - ".DbC".Length) & NewExtension
    End Function
    ''' <summary>
    ''' Returns the text after the last path character, for example "C:\Lib\a.DbC" gives "a.DbC". A
    ''' path with no separator, or one ending in a separator, gives an empty string.
    ''' </summary>
    Friend Function FilenameFromPath(ByVal FilePath As String, Optional ByVal PathCharacter As String = "\") As String
        If FilePath = Nothing Then Return ""
        If FilePath.Length <= 0 Then Return ""

        Dim TmpStr As String = FilePath
        Dim Segment() As String = TmpStr.Split(CChar(PathCharacter))

        If Segment.GetUpperBound(0) > 0 Then
            Dim FilePathSegmentLength As Integer = Segment(Segment.GetUpperBound(0)).Length
            If FilePathSegmentLength = 0 Then
                Return ""
            Else
                Dim TmpFilename As String = Segment(Segment.GetUpperBound(0))
                Return TmpFilename
            End If
        End If
        Return ""
    End Function
    ''' <summary>
    ''' Returns everything before the last path character. A path with no separator, or with a
    ''' trailing one, is returned unchanged.
    ''' </summary>
    Friend Function FolderFromPath(ByVal FilePath As String, Optional ByVal PathCharacter As String = "\") As String
        If FilePath = Nothing Then Return ""
        If FilePath.Length <= 0 Then Return ""

        Dim TmpStr As String = FilePath
        Dim Segment() As String = TmpStr.Split(CChar(PathCharacter))

        Select Case Segment.GetUpperBound(0)
            Case 0
                ' No path chars in this path
                Return FilePath
            Case Else
                Dim LastStringLength As Integer = Segment(Segment.GetUpperBound(0)).Length
                Select Case LastStringLength
                    Case 0
                        Return FilePath
                    Case Else
                        ' For example, "C:\Lib\a.DbC" has length 12 and a last segment of length
                        ' 5, so it keeps 12 - 6 = 6 characters, which is "C:\Lib".
                        Dim NewPathLength As Integer = FilePath.Length - (LastStringLength + 1)
                        Return FilePath.Substring(0, NewPathLength)
                End Select
        End Select
    End Function
    ''' <summary>
    ''' The list name is the text between the first and second "/" of the marker, so "LB/Colors"
    ''' names the list "Colors".
    ''' </summary>
    Private Sub ListStart(ByVal MarkerText As String)
        Dim BB() As String = MarkerText.Split(CChar("/"))
        moLocalList = New C_List
        moLocalList.Name = BB(1)
    End Sub
    ''' <summary>
    ''' Like ListStart, this takes only the second "/"-separated field as the item text.
    ''' </summary>
    Private Sub ListAdd(ByVal MarkerText As String)
        Dim BB() As String = MarkerText.Split(CChar("/"))
        moLocalList.AddItem(BB(1))
    End Sub
    ''' <summary>
    ''' Stores the list under construction and clears the reference, so the next ListStart begins a
    ''' new object instead of adding to the stored one.
    ''' </summary>
    Private Sub ListEnd()
        moLocalLists.Add(moLocalList)
        moLocalList = Nothing
    End Sub
    ''' <summary>
    ''' Reads the file line by line after a header check, joining continued lines, taking the title
    ''' and reminder header, and recording PPCL numbers. It turns each marker line into a tagged
    ''' listbox row plus block, list or prompt entries. With LoadText False it stops after the title
    ''' and header once both have been read.
    ''' </summary>
    Private Sub LoadFile(ByVal LoadText As Boolean)
        ' Empty the PPCL Line Array
        ReDim miPPCL_GOTO_OldLineNumber(-1)

        'Loads text into Extended Listbox
        Dim SB As New tgs_stringbuilder.C_StringBuilder

        Dim FileStream As IO.StreamReader = Nothing
        ' A failure to open the file is rethrown as a new exception whose message holds the full
        ' path and the original message.
        Try
            FileStream = New IO.StreamReader(mtFullPath)
        Catch ex As Exception
            With SB
                .AppendString("Unable to open library file ")
                .AppendString(mtFullPath)
                .AppendString(ControlChars.NewLine)
                .AppendString(ControlChars.NewLine)
                .AppendString("Error: ")
                .AppendString(ex.Message)
            End With
            Throw New Exception(SB.FullText)
        End Try

        ' Test the file for header
        Dim CurrentLine As String = ""
        CurrentLine = FileStream.ReadLine
        ' The header check ignores case. When the first line is not a DoubleText header, the file
        ' is closed and nothing is loaded, but ValidFile stays True.
        If CurrentLine Is Nothing OrElse Not CurrentLine.ToUpper.StartsWith("~~~DOUBLETEXT") Then
            FileStream.Close()
            FileStream.Dispose()
            Exit Sub
        End If

        ' Only a first line equal to "~~~DOUBLETEXT/PPCL", in any case, switches on the PPCL row
        ' rules used further down.
        If CurrentLine.ToUpper = "~~~DOUBLETEXT/PPCL" Then
            mbPPCLFile = True
        End If

        Dim BlkEndStart As String = ""
        Dim BlkStart As String = ""
        Dim BlkEnd As String = ""
        Dim ErrorEnd As String = ""
        ' These are the tag texts stored beside rows: "> Start", "> End/Start", "< End" and "*
        ' Block End Error".
        With SB
            .Clear()
            .AppendString(">")
            .AppendString(" ")
            .AppendString("End/Start")
            BlkEndStart = .FullText
            .Clear()
            .AppendString(">")
            .AppendString(" ")
            .AppendString("Start")
            BlkStart = .FullText
            .Clear()
            .AppendString("<")
            .AppendString(" ")
            .AppendString("End")
            BlkEnd = .FullText
            .Clear()
            .AppendString("*")
            .AppendString(" ")
            .AppendString("Block End Error")
            ErrorEnd = .FullText
        End With

        Dim MarkerText As String = ""
        Dim CCTitleSet As Boolean = False
        Dim CCHeaderEndSet As Boolean = False
        Dim InBlock As Boolean = False
        Dim InList As Boolean = False
        Dim RowInsert As String = ""
        Dim tmpLineNumber As String = ""
        Dim ShowRow As Boolean = True
        Dim ContinuedMarker As String = ""
        Dim MarkerFind As BLL_FindMarker = Nothing
        Dim Marker As C_Marker = Nothing
        Dim TmpStrArray As New tgs_arrays.C_Arrays

        ' Peek returns -1 at the end of the stream, so the loop reads until the last line.
        Do While FileStream.Peek <> -1
            ' Read in and process type 
            CurrentLine = FileStream.ReadLine()
            ' For example, "abc _" followed by "   def _" and "  ghi" becomes "abcdefghi": each "
            ' _" is removed, leading spaces are trimmed, and nothing is inserted between the
            ' pieces.
            If Not mbIgnoreContinuations AndAlso CurrentLine.EndsWith(strCONT_CHAR) Then
                ContinuedMarker = ""
                Dim bSomeText As Boolean = True
                Do While bSomeText
                    ' A line that is only " _" adds nothing to the joined text.
                    If CurrentLine.Length > 2 Then
                        ContinuedMarker &= CurrentLine.Substring(0, CurrentLine.Length - 2)
                    End If
                    ' Leading spaces of each continued line are dropped so indentation does not
                    ' enter the joined text. A continuation on the last line joins nothing.
                    CurrentLine = If(FileStream.ReadLine, "").TrimStart(CChar(" "))
                    ' A missing line at end of file is read as an empty string, which does not end
                    ' in " _" and so ends the join.
                    bSomeText = CurrentLine.EndsWith(strCONT_CHAR)
                Loop
                CurrentLine = ContinuedMarker & CurrentLine
            End If
            ShowRow = True

            ' Only the first ~~~CCTITLE: line sets the title; later ones fall through and are
            ' treated as ordinary rows.
            If CurrentLine.StartsWith("~~~CCTITLE: ") AndAlso Not CCTitleSet Then
                mtTitle = CurrentLine.Substring("~~~CCTITLE: ".Length)
                CCTitleSet = True
            ElseIf CurrentLine.StartsWith("~~~CCHEADERSTART") AndAlso Not CCHeaderEndSet Then
                ' Header lines are read raw, with no continuation joining, and none of them, nor
                ' the start and end lines, becomes a listbox row.
                Do While FileStream.Peek <> -1
                    CurrentLine = FileStream.ReadLine
                    If CurrentLine.StartsWith("~~~CCHEADEREND") Then
                        CCHeaderEndSet = True
                        Exit Do
                    Else
                        mtReminder &= CurrentLine & ControlChars.NewLine
                    End If
                Loop
            Else
                ' Once done with CCTitle and Reminder, stop the loading process
                If (Not LoadText) And (CCTitleSet) And (CCHeaderEndSet) Then
                    ' If the file lacks either a title or a header, this never triggers and the
                    ' whole file is loaded. When it does trigger, the line just read is not added.
                    Exit Do
                End If

                ' If this is a PPCL file, 
                '    Save old line numbers, replace with default line number
                If mbPPCLFile AndAlso CurrentLine.Length >= 5 Then
                    ' The first five characters must parse as a number; for example "00020 ..."
                    ' records 20, while "00010 ..." records nothing because it equals the default
                    ' first line.
                    tmpLineNumber = CurrentLine.Substring(0, 5)
                    If IsNumeric(tmpLineNumber) Then
                        If CInt(tmpLineNumber) <> intPPCL_DEF_LINE Then
                            TmpStrArray.AddIntegerToArray(miPPCL_GOTO_OldLineNumber, CInt(tmpLineNumber))
                        End If
                    End If
                End If

                ' Each line is scanned on its own, so a marker can be seen only within one
                ' physical or joined line.
                MarkerFind = New BLL_FindMarker(CurrentLine)
                If MarkerFind.MarkerFound Then
                    MarkerText = MarkerFind.MarkerText
                    Select Case True
                        Case (MarkerText.StartsWith("BB/") OrElse MarkerText.StartsWith("RB/") OrElse MarkerText.StartsWith("BE/"))
                            ' A block start while another block is open closes the earlier block
                            ' on the previous row and opens the new one. The row is then tagged ">
                            ' End/Start" instead of "> Start".
                            If MarkerText.StartsWith("BB/") OrElse MarkerText.StartsWith("RB/") Then
                                Select Case InBlock
                                    Case False
                                        RowInsert = BlkStart
                                        InBlock = True
                                        SetBlockStart(MarkerText)
                                    Case True
                                        RowInsert = BlkEndStart
                                        SetBlockEnd(True)
                                        SetBlockStart(MarkerText)
                                End Select
                            Else
                                ' An end marker with no open block changes no block entry and is
                                ' tagged as an error; in both cases no block is open afterward.
                                Select Case InBlock
                                    Case False
                                        ' Block End without a start
                                        RowInsert = ErrorEnd
                                    Case True
                                        RowInsert = BlkEnd
                                        InBlock = False
                                        SetBlockEnd()
                                End Select
                                InBlock = False
                            End If
                        ' An LB/ while a list is open stores that list first, so lists never nest.
                        ' The marker row is still shown, with an empty tag.
                        Case (MarkerText.StartsWith("LB/"))
                            Select Case InList
                                Case False
                                    ListStart(MarkerText)
                                    InList = True
                                Case True
                                    ListEnd()
                                    ListStart(MarkerText)
                            End Select
                            RowInsert = ""
                        ' An LI/ outside a list is ignored, and its row ends with an empty tag
                        ' like the other list markers.
                        Case (MarkerText.StartsWith("LI/"))
                            Select Case InList
                                Case False
                                    RowInsert = "* ERROR *"
                                Case True
                                    ListAdd(MarkerText)
                            End Select
                            RowInsert = ""
                        Case (MarkerText.StartsWith("LE/"))
                            Select Case InList
                                Case False
                                    RowInsert = "* ERROR *"
                                Case True
                                    ListEnd()
                                    InList = False
                            End Select
                            RowInsert = ""
                        ' RESHST and ACTRVW lines are not added as rows, so they do not shift the
                        ' row numbers used for blocks.
                        Case (MarkerText.StartsWith("RESHST"))
                            mbResponseHistory = True
                            ShowRow = False
                        Case (MarkerText.StartsWith("ACTRVW"))
                            ShowRow = False
                        ' P/ makes a required prompt from marker fields 0 and 1. An invalid marker
                        ' adds no prompt, but its row is still tagged "@".
                        Case (MarkerText.StartsWith("P/"))
                            Marker = MarkerFind.Marker
                            If Marker.MarkerValid Then
                                Dim TmpPrompt As New C_Marker_Prompt
                                TmpPrompt.ResponseType = M_Enums.ResponseType.Required
                                TmpPrompt.DisplayedName = Marker.mtMarkerFields(0)
                                TmpPrompt.DefaultValue = Marker.MarkerField(1)
                                moPrompts.Add(TmpPrompt)
                                TmpPrompt = Nothing
                            End If
                            RowInsert = "@"
                            Marker = Nothing
                        ' Same as P/ except that the prompt is optional.
                        Case (MarkerText.StartsWith("PO/"))
                            Marker = MarkerFind.Marker
                            If Marker.MarkerValid Then
                                Dim TmpPrompt As New C_Marker_Prompt
                                TmpPrompt.ResponseType = M_Enums.ResponseType.Optional
                                TmpPrompt.DisplayedName = Marker.mtMarkerFields(0)
                                TmpPrompt.DefaultValue = Marker.MarkerField(1)
                                moPrompts.Add(TmpPrompt)
                                TmpPrompt = Nothing
                            End If
                            RowInsert = "@"
                            Marker = Nothing
                        ' Any other marker is only tagged "@" and has no other effect during
                        ' loading.
                        Case Else
                            RowInsert = "@"
                    End Select
                Else
                    ' A line without a marker gets an empty tag.
                    RowInsert = ""
                End If
                ' portion responsible for adding row to binding source 

                MarkerFind = Nothing

                ' Hidden rows still take part in the marker handling above, so RESHST sets
                ' ResponseHistory even though its line is not shown.
                If Not ShowRow Then
                    ' Skip row if RESHST or ACTRVW marker found
                Else
                    ' Must use a dummy variable to test PPCL and DF libraries - RowInsert can't be Null for
                    '    add method of ListBox
                    If mbPPCLFile Then
                        ' In PPCL files, lines shorter than six characters are dropped rather than
                        ' stored, so they take up no row.
                        If CurrentLine.Length >= 6 Then
                            moExtendedListbox.Add(CurrentLine, RowInsert)
                        End If
                    Else
                        ' Empty lines in ordinary files are kept as rows holding "%^&", so they
                        ' still count toward block row numbers.
                        If (CurrentLine.Length <= 0) Then
                            CurrentLine = "%^&"
                        End If
                        moExtendedListbox.Add(CurrentLine, RowInsert)
                    End If
                End If
            End If
        Loop
        ' Close the last block when it has no end marker
        If InBlock Then
            ' An unclosed final block gets its end set to the next row number, and a row holding a
            ' BE/ marker text with the "< End" tag is added there. Its end-marker flag stays True.
            SetBlockEnd()

            With SB
                .Clear()
                .AppendString("~@>")
                .AppendString("BE/")
                .AppendString("<@~")
                moExtendedListbox.Add(SB.FullText, BlkEnd)
            End With
        End If
        FileStream.Close()
        FileStream.Dispose()
    End Sub
    ''' <summary>
    ''' Only the path, title, reminder, validity and rows are cleared here; prompts, lists and block
    ''' arrays are not touched by this method.
    ''' </summary>
    Private Sub ResetAllProperties()
        mbValidFile = False
        moExtendedListbox.Clear()
        mtFilename = ""
        mtLibraryPath = ""
        mtFullPath = ""
        mtTitle = ""
        mtReminder = ""
    End Sub
    ''' <summary>
    ''' End rows are counted from one. A normal end uses ItemCount + 1, which is the BE/ row about
    ''' to be added; for example, after 7 rows the end is 8. With EndAndStart it uses ItemCount, the
    ''' row before the new start marker, and marks the block as having no end marker of its own.
    ''' </summary>
    Private Sub SetBlockEnd(Optional ByVal EndAndStart As Boolean = False)
        Dim BlockEndLine As Integer = moExtendedListbox.ItemCount
        Select Case EndAndStart
            Case False
                BlockEndLine += 1
            Case True
                ' Both this line and the next write to the last index, so they always act on the
                ' most recently started block.
                mbBlockEndMarker(mbBlockEndMarker.GetUpperBound(0)) = False
        End Select
        miBlockEnd(miBlockEnd.GetUpperBound(0)) = BlockEndLine
    End Sub
    ''' <summary>
    ''' Grows all seven block arrays by one element together and fills the new entry, which keeps
    ''' their indexes aligned.
    ''' </summary>
    Private Sub SetBlockStart(ByVal MarkerText As String)
        Dim SegBlock As String()
        Dim tmpPtr As Integer = miBlockStart.GetUpperBound(0) + 1

        ReDim Preserve miBlockStart(tmpPtr)
        ReDim Preserve miBlockEnd(tmpPtr)
        ReDim Preserve mbBlockEndMarker(tmpPtr)
        ReDim Preserve mbBlockRecurring(tmpPtr)
        ReDim Preserve mtBlockName(tmpPtr)
        ReDim Preserve mtBlockGroup(tmpPtr)
        ReDim Preserve mbBlockIncluded(tmpPtr)

        ' The start is the one-based number of the marker row about to be added; with 3 rows
        ' already listed, a block marker on the next line starts at row 4.
        miBlockStart(tmpPtr) = moExtendedListbox.ItemCount + 1
        miBlockEnd(tmpPtr) = -1
        mbBlockEndMarker(tmpPtr) = True
        If MarkerText.StartsWith("BB/") Then
            mbBlockRecurring(tmpPtr) = False
        Else
            mbBlockRecurring(tmpPtr) = True
        End If

        Dim TmpStr As New tgs_strings.C_Strings
        ' The text after "BB/" or "RB/" is split on "^^" into a name and an optional group; for
        ' example "BB/Intro^^Setup" gives name "Intro" and group "Setup", while "BB/Intro" gives
        ' an empty group.
        SegBlock = MarkerText.Split(CChar("/"))
        SegBlock = TmpStr.SplitMultiple(SegBlock(1), "^^", True)

        mtBlockName(tmpPtr) = SegBlock(0)
        If SegBlock.GetUpperBound(0) > 0 Then
            mtBlockGroup(tmpPtr) = SegBlock(1)
        Else
            mtBlockGroup(tmpPtr) = ""
        End If
    End Sub
    ''' <summary>
    ''' Always clears earlier path data first, so a failed check leaves ValidFile False with an
    ''' empty filename and folder.
    ''' </summary>
    Private Sub ValidateLibraryFilepath(ByVal LibraryPath As String)
        ResetAllProperties()
        ' The extension test ignores case and runs before separators are changed, so "x.dbc"
        ' passes.
        If Not LibraryPath.ToLower.EndsWith(".DbC".ToLower) Then
        ElseIf Not IO.File.Exists(LibraryPath) Then
        Else
            ' File exists and ends in .DbC

            ' verify path, filename, and return values
            ' A path from a file dialog or a folder scan carries the host's separator ("/" under
            ' Mono), so it is turned into the "\" form that the program builds and splits.
            LibraryPath = LibraryPath.Replace(IO.Path.DirectorySeparatorChar, "\"c)
            ' Splitting uses "\" only, which is why the separator is replaced before this line.
            mtFilename = FilenameFromPath(LibraryPath, "\")
            mtLibraryPath = FolderFromPath(LibraryPath, "\")

            ' Both parts must be non-empty, so a path with no folder part, such as "a.DbC" alone,
            ' is rejected even if the file exists.
            If (mtFilename.Length > 0) AndAlso (mtLibraryPath.Length > 0) Then
                mtFullPath = LibraryPath
                mbValidFile = True
            Else
                mtFilename = ""
                mtLibraryPath = ""
                mbValidFile = False
            End If
        End If
    End Sub
End Class
