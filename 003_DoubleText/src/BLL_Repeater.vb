' Fills in a library file's text row by row and copies the finished text to the clipboard. Repeat
' reads each row, finds its markers through BLL_FindMarker, and handles block, section,
' line-length and message markers itself. It passes every other marker to InterpretMarker, which
' prompts the user and splices the answer into the row. Each output line goes through
' AppendNextLine into the moRTB buffer; for PPCL files PreProcessPPCLLine renumbers the line and
' records new numbers for GOTO targets. After the last row, UpdateGOTOLineNumbers rewrites GOTO
' targets, any captured responses are saved as history and a reminder may be shown.
Option Explicit On
Option Infer Off
Option Strict On

Imports tgs_arrays
Imports tgs_folders_and_files
Imports tgs_stringbuilder
Imports tgs_strings

''' <summary>
''' Holds all state for one repetition run. The fields are shared between Repeat and the private
''' helpers instead of being passed as arguments, so each helper assumes Repeat has already set them
''' for the row being processed.
''' </summary>
Public Class BLL_Repeater

#Region " Variable Declarations "

    ''' <summary>
    ''' Answers to P/ prompts given inside a repeating block, keyed by prompt name. It is cleared at
    ''' every block boundary and before each further pass, so each pass of a recurring block prompts
    ''' afresh, while a name repeated within one pass reuses the first answer.
    ''' </summary>
    Private moBlockResponses As New System.Collections.Hashtable
    ''' <summary>
    ''' History writer, created only near the end of Repeat when some history was collected, and
    ''' released again right after saving.
    ''' </summary>
    Private moHistoryFile As BLL_History = Nothing
    ''' <summary>
    ''' Parallel arrays of captured responses. InstantiateHistoryRepeatObj creates them the first
    ''' time anything is recorded, so they stay Nothing when history is off, and then nothing is
    ''' saved.
    ''' </summary>
    Private moHistory_Responses As C_History_Responses = Nothing
    ''' <summary>
    ''' The library being repeated; GetBlocksToInclude may replace it with the copy returned by the
    ''' block selection dialog.
    ''' </summary>
    Private moLibraryFile As C_Library_File = Nothing
    ''' <summary>
    ''' P/ answers given outside repeating blocks, keyed by prompt name and kept for the whole run.
    ''' They are reused later outside repeating blocks, and inside a repeating block only between
    ''' AN/ and AF/. Values are stored before filler is applied, so each reuse is padded or trimmed
    ''' by the filler in force at that moment.
    ''' </summary>
    Private moRequiredResponses As New System.Collections.Hashtable
    ''' <summary>
    ''' Output buffer, with each line ending in vbLf.
    ''' </summary>
    Private moRTB As New RichTextBox

    ''' <summary>
    ''' OneTime reverts to Off after the next ApplyFiller call; Persistent lasts until an FE/
    ''' marker.
    ''' </summary>
    Private meFillerType As FillerType = FillerType.Off
    Private meFillerSide As FillerSide = FillerSide.Left

    ''' <summary>
    ''' Only the first character is used as the pad character; FillerMarkerOK sets it from the
    ''' marker's second field.
    ''' </summary>
    Private mtFillerChar As String = " "
    Private mtLibraryFolder As String = ""
    ''' <summary>
    ''' Lines returned by an I/ insert dialog. Repeat emits them in place of the row while
    ''' mbInsertKey is set, and resets the array to empty at the start of every row.
    ''' </summary>
    Private mtResponseTextArray() As String

    ''' <summary>
    ''' Exact width that filler pads or trims a response to, taken from the filler marker's third
    ''' field.
    ''' </summary>
    private miFillerLength As Integer = 0
    ''' <summary>
    ''' Number of times the current recurring block has been accepted again. It is 0 during the
    ''' first pass, and IncludeAgain raises it before asking. Inside a repeating block,
    ''' PreProcessPPCLLine maps GOTO targets only while this is 0.
    ''' </summary>
    Private miIteration As Integer = 0
    ''' <summary>
    ''' Maximum characters per output line, set by a G/ marker; for PPCL files it is held at 8 or
    ''' more.
    ''' </summary>
    Private miMaxLineLength As Integer = 0

    ''' <summary>
    ''' Set by AN/ and cleared by AF/; while on, P/ prompts inside repeating blocks reuse answers
    ''' from the run-wide table.
    ''' </summary>
    Private mbAutoInsertIsOn As Boolean = false
    ''' <summary>
    ''' Turned on by a valid G/ marker and off by GE/; only while it is on does AppendNextLine check
    ''' widths.
    ''' </summary>
    private mbCheckLineLength As Boolean = false
    ''' <summary>
    ''' Set by the I/ case of InterpretMarker and cleared at the start of each row. While set,
    ''' Repeat stops scanning the row for markers and InterpretMarker leaves the row text unchanged.
    ''' </summary>
    private mbInsertKey As Boolean = false
    ''' <summary>
    ''' Copied from the library in the constructor; it switches on line renumbering, GOTO patching
    ''' and the PPCL clipboard format.
    ''' </summary>
    Private mbIsPPCLFile As Boolean = false
    ''' <summary>
    ''' True while a recurring block is open; it selects the block answer table in InterpretMarker
    ''' and limits GOTO mapping to the first pass.
    ''' </summary>
    Private mbRepeatingBlock As Boolean = false
    Private mbResponseHistory As Boolean = false
    ''' <summary>
    ''' Set when a dialog is cancelled or a marker cannot be resolved. Once set, Repeat stops
    ''' reading rows and neither copies to the clipboard nor shows the reminder, though any
    ''' collected history is still saved.
    ''' </summary>
    Private mbUserCancelled As Boolean = false

    ''' <summary>
    ''' Parallel per-section records appended by NewPPCLSection: the section name, the line number
    ''' and increment in force before the section, and the ones the section sets.
    ''' </summary>
    Private mtPPCL_SectionName() As String
    Private miPPCL_SectionOldLineNumber() As Integer
    Private miPPCL_SectionOldLineIncrement() As Integer
    Private miPPCL_SectionNewLineNumber() As Integer
    Private miPPCL_SectionNewLineIncrement() As Integer
    ''' <summary>
    ''' Number given to the next PPCL output line; PreProcessPPCLLine uses it and then adds
    ''' miPPCL_LineNumberIncrement.
    ''' </summary>
    Private miPPCL_LineNumber As Integer
    Private miPPCL_LineNumberIncrement As Integer
    ''' <summary>
    ''' Indexed like the library's PPCL_GOTO_OldLineNumber list. Each slot holds the new number
    ''' assigned to that old GOTO target, or -1 while the target has not been output.
    ''' </summary>
    Private miPPCL_GOTO_NewLineNumber() As Integer

    ''' <summary>
    ''' Lifetime of the current filler setting, as read by ApplyFiller.
    ''' </summary>
    Private Enum FillerType
        Off
        OneTime
        Persistent
    End Enum

    ''' <summary>
    ''' Side on which ApplyFiller pads a short response.
    ''' </summary>
    Private Enum FillerSide
        Left
        Right
    End Enum

#End Region '  Variable Declarations

#Region " Constructor Methods "

    ''' <summary>
    ''' History is captured when either the library or the application settings ask for it.
    ''' Zero-length section arrays are created so that the append helpers and GetUpperBound calls
    ''' work before the first section marker. For PPCL files, numbering starts from the library
    ''' defaults.
    ''' </summary>
    Public Sub New(LibraryFile As C_Library_File)
        MyBase.New
        moLibraryFile = LibraryFile

        If moLibraryFile.ResponseHistory OrElse
                AppINIValues.ResponseHistory Then
            mbResponseHistory = true
        Else
            mbResponseHistory = false
        End If

        'Establish GOTO aray for PPCL files
        ReDim mtPPCL_SectionName(-1)
        ReDim miPPCL_SectionOldLineNumber(-1)
        ReDim miPPCL_SectionOldLineIncrement(-1)
        ReDim miPPCL_SectionNewLineNumber(-1)
        ReDim miPPCL_SectionNewLineIncrement(-1)

        If moLibraryFile.PPCLFile = true Then
            mbIsPPCLFile = true
            SetDefaultLineNumber()
            ' One slot per GOTO target in the library. If the library lists none, ReDim with -1
            ' gives an empty array and the loop below does nothing.
            ReDim miPPCL_GOTO_NewLineNumber(moLibraryFile.PPCL_GOTO_LineNumbers -1)

            Dim intCtr As Integer
            For intCtr = 0 to miPPCL_GOTO_NewLineNumber.GetUpperBound(0)
                ' -1 marks a target not yet seen; any slot still at -1 after the run is treated as
                ' an orphan by Repeat.
                miPPCL_GOTO_NewLineNumber(intCtr) = -1
            Next intCtr
        End If
    End Sub

#End Region ' Constructor Methods

#Region " Public Methods "

    ''' <summary>
    ''' Drives the whole run. The block selection dialog comes first, and a cancel there ends the
    ''' run before any output. Rows are then read in order, but tintRowCounter is moved back to a
    ''' block's start to repeat it, or forward to its end to skip it. Rows holding structural
    ''' markers are flagged critical and never output. Afterwards GOTO targets are patched, history
    ''' is saved and the buffer goes to the clipboard.
    ''' </summary>
    Public Sub Repeat()
        Dim blnCanRepeat As Boolean = true

        If Not GetBlocksToInclude() Then
            Exit Sub
        End If

        Dim objArrays As C_Arrays
        Dim objBlock As C_Block = Nothing
        Dim objFindMarker As New BLL_FindMarker
        Dim blnLineIsCritical As Boolean
        Dim intInsertWidth As Integer
        Dim objMarkerObject As New C_Marker
        Dim tstrNextLine, tstrText As String
        Dim tstrLibraryFileRow As String
        Dim blnInMessageMarker As Boolean
        Dim tstrMessageText As String

        Dim objStringBuilder As New C_StringBuilder
        Dim objStrings As New C_Strings
        objArrays = New C_Arrays

        tstrLibraryFileRow = ""
        tstrText = ""

        intInsertWidth = 0
        blnLineIsCritical = False
        blnInMessageMarker = False
        tstrMessageText = ""

        mbRepeatingBlock = False
        ' Reset after GetBlocksToInclude, so only a cancel during row processing stops the
        ' clipboard copy and reminder.
        mbUserCancelled = False

        'Read each row and check for markers

        Dim tintRowCounter, tintResponseCounter, tintCharCounter As Integer
        ' tintRowCounter is also assigned inside the loop; setting it to N - 1 makes Next continue
        ' at row N.
        For tintRowCounter = 0 To moLibraryFile.RowCount -1
            tstrLibraryFileRow = moLibraryFile.FileRow(tintRowCounter)
            objFindMarker.LibraryFileRow = tstrLibraryFileRow
            objFindMarker.FindMarker()
            objMarkerObject = objFindMarker.Marker
            blnLineIsCritical = False
            mbInsertKey = false
            ' Cleared for each row, so insert lines from an earlier row are never emitted again.
            ReDim mtResponseTextArray(-1)     '13jn13

            ' A row whose first non-space character is | produces no output. This test comes
            ' before message handling, so such rows are also left out of message text.
            If tstrLibraryFileRow.TrimStart(" ".ToCharArray).StartsWith("|") Then
                'Comment Row - do nothing
            ElseIf blnInMessageMarker Then
                'This must come first
                If objFindMarker.MarkerFound AndAlso
                        objMarkerObject.Key = "ME/" Then
                    ' Inside an MM/ message, only a row whose first marker is ME/ ends the
                    ' message. The gathered text is shown only when the settings allow, but the
                    ' flag is cleared either way.
                    If AppINIValues.ShowMessages Then
                        MessageBox.Show(tstrMessageText, "Message",
                                        MessageBoxButtons.OK,
                                        MessageBoxIcon.Information)
                    End If
                    blnInMessageMarker = False
                Else
                    ' Message rows are joined without any separator; a row holding exactly %^&
                    ' adds a line break. For example, rows "Check", "%^&" and "valves" give
                    ' "Check", then CrLf, then "valves".
                    Select Case tstrLibraryFileRow
                        Case "%^&"
                            With objStringBuilder
                                .Clear()
                                .AppendString(tstrMessageText)
                                .AppendString(vbCrLf)
                                tstrMessageText = .FullText
                            End With
                        Case Else
                            With objStringBuilder
                                .Clear()
                                .AppendString(tstrMessageText)
                                .AppendString(tstrLibraryFileRow)
                                tstrMessageText = .FullText
                            End With
                    End Select
                End If
            Else
                ' A row that is exactly %^& stands for an empty output line. It is emitted at
                ' once, and the marker search result for that row is ignored.
                If tstrLibraryFileRow = "%^&" Then
                    AppendNextLine("")

                    'Next tintRowCounter(Continue For) is executed when AppendNextLine returns from Max Character
                    'Line Length Warning with intent to wrap line.  Supersedes If IF ResponseHistory statement
                    'execution.

                    Continue For
                End If

                ' Only the Case Else branch loops. Every structural marker is handled once and the
                ' final Exit Do ends the scan, so a row with such a marker is dropped whole.
                ' Ordinary markers are replaced one at a time, and each FindMarker call runs on
                ' the row as rewritten by the previous one.
                Do While objFindMarker.MarkerFound
                    'Do nothing in response to these Markers - They've already been handled
                    Select Case objMarkerObject.Key
                        Case "LB/", "LI/", "LE/", "ACTRVW",
                                "RESHST"
                            blnLineIsCritical = True

                        Case "CB/"
                            If objMarkerObject.MarkerValid Then
                                ' A valid CB/ starts numbering at the number it gives, and a valid
                                ' CI/ derives the start from the current number. An invalid marker
                                ' of either kind leaves numbering unchanged, and the row is still
                                ' not output.
                                NewPPCLSection(objMarkerObject, _
                                    PPCLSectionType.Begin)
                            End If
                            blnLineIsCritical = True

                        Case "CI/"
                            If objMarkerObject.MarkerValid Then
                                NewPPCLSection(objMarkerObject, _
                                    PPCLSectionType.Incremental)
                            End If
                            blnLineIsCritical = True

                        Case "CE/"
                            ' CE/ returns numbering to the library's default first line and
                            ' increment.
                            SetDefaultLineNumber()
                            blnLineIsCritical = True

                        Case "G/"
                            ' The width must be exactly three numeric characters, so "072" sets 72
                            ' while "72" is ignored and checking stays as it was. For PPCL files,
                            ' widths below 8 are raised to 8.
                            If objMarkerObject(0).Length = 3 AndAlso
                                    IsNumeric(objMarkerObject(0)) Then

                                mbCheckLineLength = True
                                miMaxLineLength = CInt(objMarkerObject(0))

                                If mbIsPPCLFile Then
                                    If miMaxLineLength < 8 Then
                                        miMaxLineLength = 8
                                    End If
                                End If
                            End If
                            blnLineIsCritical = True

                        Case "GE/"
                            ' GE/ only stops checking; the last width is kept for a later G/ to
                            ' replace.
                            mbCheckLineLength = False
                            blnLineIsCritical = True

                        Case "BB/", "RB/"
                            ' A new block marker first closes any block still open, in the same
                            ' way BE/ does.
                            If Not objBlock Is Nothing Then
                                With objBlock
                                    Select Case .Recurring
                                        Case False
                                            objBlock = Nothing
                                            moBlockResponses.Clear()

                                        Case True
                                            If IncludeAgain(objBlock) Then
                                                'Transfer control to beginning of Repeating
                                                'Block(RB/)

                                                tintRowCounter = objBlock.StartRow - 1
                                                blnLineIsCritical = True
                                                mbRepeatingBlock = True

                                                'When tstrLibraryFileRow becomes the Recurring
                                                'Block Marker value, the Repetition loop will
                                                'automatically increment tintRowCounter to 
                                                'the first line following the Recurring
                                                'Block Marker

                                                moBlockResponses.Clear()
                                                ' Each further pass is recorded in history with the
                                                ' iteration count set by IncludeAgain.
                                                CaptureBlockHistory(objBlock.Recurring,
                                                    miIteration, objBlock.Name, _
                                                    objBlock.GroupName)

                                            Else
                                                'Troubled by this line
                                                objBlock = Nothing
                                                mbRepeatingBlock = False
                                                moBlockResponses.Clear()
                                            End If

                                    End Select
                                End With

                            End If

                            'Assign require repsonses to this Block
                            objBlock = moLibraryFile(objMarkerObject(0))
                            ' The block named by the marker's first field becomes current, and its
                            ' per-block answers start empty.
                            moBlockResponses.Clear()
                            ' If the library has no block of that name, objBlock stays Nothing and
                            ' the rows up to the next block marker are processed as ordinary text.
                            If Not objBlock Is Nothing Then
                                With objBlock
                                    ' Included comes from the block selection dialog. An excluded
                                    ' block is skipped by setting the counter so that EndRow is
                                    ' read next, and that row's BE/ then finds no open block. An
                                    ' included block starts its first pass with miIteration at 0.
                                    Select Case .Included
                                        Case False
                                            'Go to End of Block row
                                            tintRowCounter = objBlock.EndRow -1
                                            objBlock = Nothing
                                            moBlockResponses.Clear()
                                            '(Execution continues at Case "BE/")


                                        Case True
                                            miIteration = 0
                                            mbRepeatingBlock = .Recurring
                                            CaptureBlockHistory(objBlock.Recurring,
                                                miIteration, objBlock.Name,
                                                objBlock.GroupName)
                                            'Execution continues at Case "BE/"
                                    End Select
                                End With

                            End If
                            blnLineIsCritical = True

                        Case "BE/"
                            ' At the end of a block, a one-time block is simply closed. A
                            ' recurring block asks IncludeAgain: on Yes it jumps back so StartRow
                            ' is read next, with fresh per-block answers; on No it is closed and
                            ' the rows that follow are ordinary again.
                            If Not objBlock Is Nothing Then
                                With objBlock
                                    Select Case .Recurring
                                        Case False
                                            objBlock = Nothing
                                            moBlockResponses.Clear()

                                        Case True
                                            If IncludeAgain(objBlock) Then
                                                tintRowCounter = objBlock.StartRow -1
                                                mbRepeatingBlock = True
                                                moBlockResponses.Clear()
                                                CaptureBlockHistory(objBlock.Recurring,
                                                    miIteration, objBlock.Name, _
                                                    objBlock.GroupName)

                                            Else
                                                objBlock = Nothing
                                                mbRepeatingBlock = False
                                                moBlockResponses.Clear()
                                            End If
                                    End Select
                                End With

                            End If
                            blnLineIsCritical = True

                        Case "MM/"
                            ' Starts gathering message text from the following rows; the MM/ row
                            ' itself is not output.
                            tstrMessageText = ""
                            blnInMessageMarker = True
                            blnLineIsCritical = True

                        Case "ME/"
                            blnLineIsCritical = True

                        Case Else
                            'Check for other markers that need processing
                            If InterpretMarker(objFindMarker, objMarkerObject, _
                                    mbRepeatingBlock) Then

                                ' True from InterpretMarker means the marker was resolved. For an
                                ' insert, scanning stops because the insert lines replace the row;
                                ' otherwise the next marker is searched for in the rewritten row.
                                If mbInsertKey Then
                                    'Marker objMarkerObject contained an insert
                                    'or requested inline prompts.  The Inserts
                                    'responses are stored in mtResponseTextArray().
                                    'See Case "I/" of Interpret Marker().

                                    Exit Do

                                Else
                                    'Continue processing markers
                                    objFindMarker.FindMarker()
                                    objMarkerObject = objFindMarker.Marker
                                    Continue Do

                                End If

                            Else
                                'User indicated they didn't want to answer prompts
                                mbUserCancelled = True
                                ' False means a dialog was cancelled or the marker could not be
                                ' resolved, and the whole run stops here.
                                Exit For

                            End If

                    End Select

                    Exit Do
                Loop

                ' A non-critical row produces either the insert lines, each trimmed of a trailing
                ' CrLf, or the rewritten row. An empty rewritten row, such as one that held only
                ' filler or auto-insert markers, produces no line at all; only %^& yields a blank
                ' line.
                If Not blnLineIsCritical Then
                    If mbInsertKey Then
                        For tintResponseCounter = 0 To _
                                mtResponseTextArray.GetUpperBound(0)
                            AppendNextLine(objStrings.RemoveTrailingCrLf(
                                mtResponseTextArray(tintResponseCounter)))
                            ' AppendNextLine sets mbUserCancelled when its line-length dialog is
                            ' cancelled, so output stops at once.
                            If mbUserCancelled Then
                                Exit For
                            End If
                        Next tintResponseCounter
                        If mbUserCancelled Then
                            Exit For
                        End If

                    Else
                        If objFindMarker.LibraryFileRow.Length > 0 Then
                            AppendNextLine(objFindMarker.LibraryFileRow)
                            If mbUserCancelled Then
                                Exit For
                            End If
                        End If
                    End If
                End If
            End If

        Next

        objFindMarker = Nothing
        ' GOTO targets can only be patched once every line has its final number.
        If mbIsPPCLFile Then
            UpdateGOTOLineNumbers()

            'If this is a resubmitted repeat, add deleted or changed memory line numbers
            'to Orphans array.
            If mbResponseHistory Then
                For tintResponseCounter = 0 To _
                        miPPCL_GOTO_NewLineNumber.GetUpperBound(0)
                    ' A GOTO target still at -1 never reached the output in this run. With history
                    ' on, its old number is recorded as an orphan, and the history object is
                    ' created if none exists yet.
                    If miPPCL_GOTO_NewLineNumber(tintResponseCounter) <= -1 Then
                        InstantiateHistoryRepeatObj()
                        objArrays.AddIntegerToArray(moHistory_Responses.Orphans,
                            moLibraryFile.PPCL_GOTO_OldLineNumber(tintResponseCounter))
                    End If
                Next
            End If
        End If

        ' History is saved even when the run was cancelled, as long as something was recorded. A
        ' save failure is reported but does not stop the clipboard copy.
        If Not moHistory_Responses Is Nothing Then
            moHistoryFile = New BLL_History(moLibraryFile.LibraryPath,
                moLibraryFile.Filename, gtComputerName)
            With moHistoryFile
                .Add(moHistory_Responses, "")
                .Save()
                If .AnError Then
                    With objStringBuilder
                        .Clear()
                        .AppendString("Unable to save responses to history file")
                        .AppendString(vbCrLf)
                        .AppendString(vbCrLf)
                        .AppendString("Error: ")
                        .AppendString(moHistoryFile.ErrorMsg)

                        DisplayError(.FullText, "Error", False)
                    End With
                End If
            End With

            moHistoryFile = Nothing
            moHistory_Responses = Nothing
        End If

        If Not mbUserCancelled Then
            Select Case mbIsPPCLFile
                Case True
                    ' For PPCL output, the buffer lines are rebuilt with CrLf endings after any
                    ' trailing carriage return is trimmed from each, so every copied line ends
                    ' with exactly one CrLf.
                    Dim atstrLibrary() As String = moRTB.Lines
                    Dim tTextBox As New TextBox

                    'Remove 0x0D characters here from Library before copying to clipboard
                    For tintRowCounter = 0 To atstrLibrary.GetUpperBound(0)
                        atstrLibrary(tintRowCounter) =
                            objStrings.RemoveTrailingChar(
                            atstrLibrary(tintRowCounter), vbCr)
                        tTextBox.AppendText(atstrLibrary(tintRowCounter) & vbCrLf)
                    Next
                    CopyToClipboard(tTextBox.Text)
                    
                Case False
                    ' Other files are copied as buffered, with each line ending in vbLf alone.
                    CopyToClipboard(moRTB.Text)

            End Select
        End If

        If mbUserCancelled = False AndAlso
                AppINIValues.ShowReminders Then

            ' When this branch runs, the library reference is dropped once its reminder has been
            ' read, so this instance cannot run Repeat again afterwards.
            Dim tstrReminder As String = moLibraryFile.Reminder
            moLibraryFile = Nothing
            If tstrReminder.Length > 0 Then
                MessageBox.Show(tstrReminder, "Reminder",
                    MessageBoxButtons.OK,
                    MessageBoxIcon.Information)
            End If
        End If
    End Sub

#End Region ' Public Methods

#Region " Public Write Properties "

    ''' <summary>
    ''' Folder that FullPath puts in place of a leading ..\ in LP/ and LT/ paths; set it before
    ''' calling Repeat.
    ''' </summary>
    Public WriteOnly Property LibraryFolder() As String
        Set(ByVal value As String)
            mtLibraryFolder = value
        End Set
    End Property

#End Region ' Public Write Properties

#Region " Public Read Properties "

    ''' <summary>
    ''' True when either the library or the application settings turned on history capture.
    ''' </summary>
    Public ReadOnly Property ResponseHistory() As Boolean
        Get
            Return mbResponseHistory
        End Get
    End Property

    ''' <summary>
    ''' True after Repeat ended early because a dialog was cancelled or a marker could not be
    ''' resolved.
    ''' </summary>
    Public ReadOnly Property UserCancelled() As Boolean
        Get
            Return mbUserCancelled
        End Get
    End Property

#End Region ' Public Read Properties

#Region " Private Methods "

    ''' <summary>
    ''' Writes one line to moRTB ending in vbLf, or several when the user splits an over-long line.
    ''' For PPCL files the incoming line still carries the library's six-character number prefix,
    ''' which PreProcessPPCLLine replaces. A cancel in the split dialog sets mbUserCancelled and
    ''' writes nothing.
    ''' </summary>
    Private Sub AppendNextLine(NextLine As String)
        'This Sub appends a Text line to the RichTextBox.
        'Resultant line may contain a line-number.

        Dim blnContinue As Boolean = true

        If mbCheckLineLength Then
            ' For PPCL files the limit is at least 8 and one less than the G/ width. For example,
            ' G/072 gives 71 for PPCL and 72 otherwise, and for PPCL the comparison still counts
            ' the six-character prefix.
            Dim intLineLength As Integer = miMaxLineLength
            If mbIsPPCLFile = True Then
                If intLineLength < 8 Then
                    intLineLength = 8
                End If

                'Subtract 1 so character count will not include the line-end character
                intLineLength -= 1
            End If

            If NextLine.Length > intLineLength Then
                'Set Max Line Length checking form if required by NextLine
                Dim fMaxLineLength As New F_MaxLineLength

                Select Case mbIsPPCLFile
                    Case False
                        'Non-line numbered (DOS) line of text
                        With fMaxLineLength
                            .MaxLineLength = miMaxLineLength
                            .TextLine = NextLine

                            ' On OK, every line the dialog returns is written in order; the pieces
                            ' are taken as plain text and not checked again.
                            Dim dr As DialogResult = .ShowDialog

                            If dr = Windows.Forms.DialogResult.OK Then
                                Dim intCtr As Integer
                                For intCtr = 0 To .ModifiedLines.GetUpperBound(0)
                                    '17ja20
                                    NextLine = .ModifiedLines(intCtr)
                                    moRTB.AppendText(NextLine)
                                    moRTB.AppendText(vbLf)
                                Next
                            Else
                                mbUserCancelled = True
                            End If
                        End With

                    Case True
                        If NextLine.Length > 6 Then
                            'Marker found in a PPCL line
                            'Line numbers are padded to 5 digits but stored to
                            'miPPCL_LineNumber as Integer which drops leading 0's if any.
                        End If

                        ' The dialog sees only the text after the prefix and allows six fewer
                        ' characters, so G/072 on a PPCL file allows 71 - 6 = 65.
                        With fMaxLineLength
                            'Subtract 6 for the line number that will be prefixed
                            'to this row of text.  In response to this, function
                            'PreProcessPCLLine will subtract 1 from the line count
                            .MaxLineLength = intLineLength - 6
                            .TextLine = NextLine.Substring(6)

                            Dim dr As DialogResult = .ShowDialog()

                            If dr = Windows.Forms.DialogResult.OK Then
                                Dim intCtr As Integer
                                For intCtr = 0 To .ModifiedLines.GetUpperBound(0)
                                    ' The first piece keeps the row's original prefix, so its old
                                    ' number can still be matched to a GOTO target. Later pieces
                                    ' get the prefix 00010, which PreProcessPPCLLine never maps,
                                    ' and each piece still takes the next new line number.
                                    If intCtr = 0 Then
                                        NextLine = NextLine.Substring(0, 6) &
                                        .ModifiedLines(intCtr)
                                    Else
                                        'This won't be a critical line.
                                        'It MAY have a marker bu this shouldn't
                                        'treated as a critical line
                                        NextLine = "00010 " &
                                        .ModifiedLines(intCtr)
                                    End If

                                    moRTB.AppendText(
                                        PreProcessPPCLLine(NextLine))
                                    moRTB.AppendText(vbLf)
                                Next

                            Else                    '  Else of script
                                mbUserCancelled = True
                            End If

                        End With

                    Case Else
                        'Do nothing

                End Select

            Else                        '  Else of IF NEXTLINE.LENGTH > intLineLength
                Select Case mbIsPPCLFile
                    Case False
                        moRTB.AppendText(NextLine)

                    Case True
                        moRTB.AppendText(PreProcessPPCLLine(NextLine))

                End Select

                ' Every output line ends with vbLf.
                moRTB.AppendText(vbLf)

            End If                      '  IF NEXTLINE.LENGTH > LINELENGTH

        Else            '  Else of IF MBCHECKLINELENGTH
            ' Without line checking, each line is written directly, after renumbering for PPCL
            ' files.
            Select Case mbIsPPCLFile
                Case False
                    moRTB.AppendText(NextLine)

                Case True
                    moRTB.AppendText(PreProcessPPCLLine(NextLine))

            End Select

            moRTB.AppendText(vbLf)

        End If          '  IF MBCHECKLINELENGTH

    End Sub

    ''' <summary>
    ''' Pads or trims a response to exactly miFillerLength using the filler character on the chosen
    ''' side. With length 5, character 0 and side L, "42" becomes "00042" and "1234567" becomes
    ''' "12345". Truncation always keeps the leftmost characters, whichever side is set. A one-time
    ''' filler turns itself off after this single call, even when the response already fit.
    ''' </summary>
    Private Function ApplyFiller(ByVal Response As String) As String
        Select Case meFillerType
            Case FillerType.Off
                'Do nothing

            Case Else
                Select Case Response.Length
                    Case Is < miFillerLength
                        Select Case meFillerSide
                            Case FillerSide.Left
                                Response = Response.PadLeft(miFillerLength, _
                                    CChar(mtFillerChar))

                            Case FillerSide.Right
                                Response = Response.PadRight(miFillerLength, _
                                    CChar(mtFillerChar))

                        End Select

                    Case miFillerLength
                        'Do nothing

                    Case Is > miFillerLength
                        Response = Response.Substring(0, miFillerLength)

                End Select

                'Determine if one-time Filler has been fulfilled
                If meFillerType = FillerType.OneTime Then
                    meFillerType = FillerType.Off
                End If

        End Select

        Return Response
    End Function

    ''' <summary>
    ''' Records a block pass as block type 0 for one-time or 1 for recurring, followed by the
    ''' iteration, name and group. IncrementHistorySequence must run first, because it creates the
    ''' history object and reads the block array's size before this entry is added.
    ''' </summary>
    Private Sub CaptureBlockHistory(ByVal Recurring As Boolean,
            ByVal Iteration As Integer, ByVal Name As String, 
            ByVal GroupName As String)

        'Capture response history if user indicated doing so
        If mbResponseHistory Then
            IncrementHistorySequence(HistoryType.Block)
            Dim objArrays As New C_Arrays

            If Not Recurring Then
                objArrays.AddStringToArray(moHistory_Responses.BlockType,
                    CStr(0))
            ElseIf Recurring = True Then
                objArrays.AddStringToArray(moHistory_Responses.BlockType,
                    CStr(1))
            End If

            objArrays.AddIntegerToArray(moHistory_Responses.BlockIteration,
                Iteration)
            objArrays.AddStringToArray(moHistory_Responses.BlockName,
                Name)
            objArrays.AddStringToArray(moHistory_Responses.BlockGroupName,
                GroupName)
        End If
    End Sub
    ' prompt, local list, public list, treelist, and date repsonses

    Private Sub CaptureInsertHistory(ByVal InsertKey As String,
            ByVal PromptName As String, _
            ByVal ResponseArray As String())

        'Capture response history if user indicated doing so
        If mbResponseHistory Then
            ' The sequence entry is added first, so its index points at the InsertKey slot about
            ' to be filled.
            IncrementHistorySequence(HistoryType.Insert)
            Dim objArrays As New C_Arrays

            objArrays.AddStringToArray(moHistory_Responses.InsertKey,
                InsertKey)
            objArrays.AddStringToArray(moHistory_Responses.InsertPromptName,
                PromptName)

            Dim intUpperBound As Integer
            Dim tstrResponse As String = ""

            ' Insert responses are stored as one string: each line loses a trailing CrLf, and
            ' lines are joined with %^&, the same token the library uses for an empty line. So "a"
            ' plus CrLf followed by "b" is saved as a%^&b, and an empty response array saves an
            ' empty string.
            intUpperBound = ResponseArray.GetUpperBound(0)

            Dim objString As New C_Strings
            Dim intCtr As Integer
            For intCtr = 0 To intUpperBound
                tstrResponse = tstrResponse &
                    objString.RemoveTrailingCrLf(ResponseArray(intCtr))

                If intCtr < intUpperBound Then
                    tstrResponse = tstrResponse & "%^&"

                End If
            Next

            objArrays.AddStringToArray(
                moHistory_Responses.InsertUsersResponse, tstrResponse)
        End If
    End Sub

    Private Sub CaptureMarkerHistory(ByVal Key As String,
            ByVal PromptName As String, 
            ByVal DefaultResponse As String,
            ByVal Response As String)

        'Capture response history if user indicated doing so
        If mbResponseHistory Then
            ' Each of the four parallel marker arrays gets one entry, at the index the sequence
            ' entry has just recorded.
            IncrementHistorySequence(HistoryType.Marker)
            Dim objArrays As New C_Arrays

            objArrays.AddStringToArray(
                moHistory_Responses.MarkerKey, Key)
            objArrays.AddStringToArray(
                moHistory_Responses.MarkerPromptName, 
                PromptName)

            objArrays.AddStringToArray(
                moHistory_Responses.MarkerDefaultResponse,
                DefaultResponse)

            objArrays.AddStringToArray(
                moHistory_Responses.MarkerUsersResponse, Response)
        End If
    End Sub
    '3ap13


    Private Function FillerMarkerOK(MarkerObj As C_Marker) As Boolean
        ' Reads a filler marker's fields: side L or R (any other value keeps the previous side),
        ' then the pad character, then a whole-number length. Any conversion failure returns
        ' False, but fields set before the failure stay changed. The caller sets the filler type
        ' itself.
        If MarkerObj.MarkerValid Then
            Try
                Select Case MarkerObj.mtMarkerFields(0)
                    Case "L"
                        meFillerSide = FillerSide.Left

                    Case "R"
                        meFillerSide = FillerSide.Right
                End Select

                mtFillerChar = MarkerObj.mtMarkerFields(1)
                miFillerLength = CInt(MarkerObj.mtMarkerFields(2))

            Catch ex As Exception
                Return false

            End Try

            Return true

        Else
            Return false

        End If

    End Function

    ''' <summary>
    ''' Only a single leading ..\ is expanded: it is replaced by mtLibraryFolder joined through
    ''' AddChar with a backslash. For example, ..\Lists\Pumps.DbC becomes the library folder
    ''' followed by Lists\Pumps.DbC. Any other path, an empty one included, is returned unchanged.
    ''' </summary>
    Private Function FullPath(ByVal MarkerPath As String) As String
        'This Function is used to append the full path
        'to the trimmed Library filename in markers LP/, LT/

        Dim tstrPath As String = MarkerPath

        If MarkerPath.StartsWith("..\") Then
            Dim tStringBuilder As C_StringBuilder
            Dim tstrBuilder As C_Strings = New C_Strings
            tStringBuilder = New C_StringBuilder
            MarkerPath = MarkerPath.Substring(3)
            With tStringBuilder
                .AppendString(tstrBuilder.AddChar(
                    mtLibraryFolder, "\"))
                .AppendString(MarkerPath)

                Return .FullText
            End With
        Else
            Return tstrPath
        End If
    End Function

    ''' <summary>
    ''' With no blocks there is nothing to choose and the run goes on. Duplicate block display names
    ''' stop the run with an error. Otherwise the dialog returns the library whose blocks carry
    ''' their Included flags, and the result is False when mbUserCancelled is set after Go returns.
    ''' </summary>
    Private Function GetBlocksToInclude() As Boolean
        If moLibraryFile.BlockCount <= 0 Then
            Return true

        Else
            If moLibraryFile.DuplicateBlockNames Then
                DisplayError("The Library File contains duplicate " &
                    "block Display Names", "Error", False)

                Return false

            Else
                Dim fBlocksToInclude As New F_BlocksToInclude
                fBlocksToInclude.LibraryFile = moLibraryFile
                moLibraryFile = fBlocksToInclude.Go(mbUserCancelled)

                Return (Not mbUserCancelled)
            End If
        End If
    End Function

    ''' <summary>
    ''' Raises miIteration before asking, so the count shown is the number of passes completed;
    ''' after the first pass it reads 1. Yes returns True. The count is not lowered on No; it is
    ''' reset when a block next starts.
    ''' </summary>
    Private Function IncludeAgain(ByVal Block As C_Block) As Boolean
        miIteration += 1

        Dim objStringBuilder As New C_StringBuilder
        Dim tstrMessage As String = ""

        With objStringBuilder
            .AppendString("Block Name: " & Block.Name)
            .AppendString(vbCrLf)
            .AppendString("Times included: " & miIteration.ToString)
            .AppendString(vbCrLf)
            .AppendString(vbCrLf)
            .AppendString("Include again?")

            tstrMessage = .FullText
        End With

        If MessageBox.Show(tstrMessage, "Recurring Block", _
                MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                MessageBoxDefaultButton.Button1) = _
                System.Windows.Forms.DialogResult.Yes Then
            Return true

        Else
            Return false

        End If

    End Function

    ''' <summary>
    ''' Keeps a running log of what was captured. Each call appends the entry type to HistoryType
    ''' and, to HistoryIndex, the position that the next entry of that type will take. The position
    ''' is the type's array upper bound plus one, read before the caller appends: with two MarkerKey
    ''' entries (upper bound 1) the index is 2, and with none it is 0.
    ''' </summary>
    Private Sub IncrementHistorySequence(ByVal HistType As HistoryType)
        InstantiateHistoryRepeatObj()
        Dim objArrays As New C_Arrays

        'Set correct types to premitive arrays
        objArrays.AddStringToArray(moHistory_Responses.HistoryType, 
            CStr(HistType))

        Dim intIndexValue As Integer = 0

        Select Case HistType
            Case HistoryType.Block
                intIndexValue = moHistory_Responses.BlockType.GetUpperBound(0)

            Case HistoryType.Marker
                intIndexValue = moHistory_Responses.MarkerKey.GetUpperBound(0)

            Case HistoryType.Insert
                intIndexValue = moHistory_Responses.InsertKey.GetUpperBound(0)

            Case HistoryType.Section
                intIndexValue = moHistory_Responses.SectionName.GetUpperBound(0)

        End Select

        objArrays.AddIntegerToArray(moHistory_Responses.HistoryIndex, _
            intIndexValue + 1)
    End Sub

    ''' <summary>
    ''' Creates the history object on first use only, so later calls add to the same arrays.
    ''' </summary>
    Private Sub InstantiateHistoryRepeatObj()
        If moHistory_Responses Is Nothing Then
            moHistory_Responses = New C_History_Responses
        End If
    End Sub

    ''' <summary>
    ''' Resolves one marker. Settings markers change filler or auto-insert state and yield an empty
    ''' response; prompts, lists, tree lists and inserts show a dialog; date and time keys use the
    ''' clock read once at entry. The response then replaces the marker in
    ''' FindMarker.LibraryFileRow. A False result, from a cancel, a missing list or an invalid
    ''' filler marker, ends the whole run.
    ''' </summary>
    Private Function InterpretMarker(ByRef FindMarker As BLL_FindMarker, _
            ByRef MarkerObj As C_Marker, ByVal RepeatingBlk As Boolean) As Boolean
        'This Function will replace the Marker in the Library Row
        'with the user's response or a calculated response.

        Dim blnValidResponse As Boolean = true
        Dim objArrays As C_Arrays
        Dim tdatNow As Date = Date.Now
        Dim objStrings As C_Strings
        Dim tblnContinue As Boolean
        Dim tintInsertWidth As Integer
        Dim tstrDefaultFilename As String
        Dim tstrResponse As String = ""
        Dim tblnverifyfile As Boolean

        Dim tStringBuilder As New C_StringBuilder
        objArrays = New C_Arrays

        With MarkerObj
            Select Case .Key
                Case "F/"
                    'Single-use Filler Marker
                    If FillerMarkerOK(MarkerObj) Then
                        meFillerType = FillerType.OneTime

                    Else
                        With tStringBuilder
                            .Clear()
                            .AppendString("Invalid Single Filler marker ")
                            .AppendString(MarkerObj.MarkerText)

                            DisplayError(.FullText, "Marker Error", False)
                        End With

                        blnValidResponse = false
                        
                    End If

                    tstrResponse = ""


                Case "FP/"
                    'Persistent Filler Marker
                    If FillerMarkerOK(MarkerObj) Then
                        meFillerType = FillerType.Persistent

                    Else
                        With tStringBuilder
                            .Clear()
                            .AppendString("Invalid Persistent Filler marker ")
                            .AppendString(MarkerObj.MarkerText)

                            DisplayError(.FullText, "Marker Error", False)
                        End With

                        blnValidResponse = False

                    End If

                    tstrResponse = ""


                Case "FE/"
                    'End of Persistent Filler block 
                    meFillerType = FillerType.Off
                    tstrResponse = ""


                Case "AN/"
                    'Begin block of Required Mkts that can be auto-inserted
                    mbAutoInsertIsOn = True
                    tstrResponse = ""


                Case "AF/"
                    'End of block of Required Mkts that can be auto-inserted
                    mbAutoInsertIsOn = False
                    tstrResponse = ""


                Case "P/"
                    ' Answers are reused in this order: first a run-wide answer, usable outside
                    ' repeating blocks or inside one between AN/ and AF/; then an answer from the
                    ' current block pass. Otherwise the user is prompted, with the marker's second
                    ' field as the default response.
                    If (Not RepeatingBlk Or
                            (RepeatingBlk And mbAutoInsertIsOn)) AndAlso
                            moRequiredResponses.ContainsKey(MarkerObj(0)) Then
                            '(ntrn-13)

                        'This marker has already been answered.
                        'Retrieve saved response and apply Filler.
                         tstrResponse = ApplyFiller(CStr(
                            moRequiredResponses.Item(
                            MarkerObj(0))))


                        CaptureMarkerHistory("P/", _
                            MarkerObj(0), MarkerObj(1), _
                            CStr(moRequiredResponses.Item(
                            MarkerObj(0))))


                    ElseIf RepeatingBlk AndAlso
                            moBlockResponses.ContainsKey(MarkerObj(0)) Then
                            '(ntrn-13)


                        'this is a repeating block and this marker has already been answered
                        'Retrieve saved response and apply Filler.
                        tstrResponse = ApplyFiller(CStr(
                            moBlockResponses.Item(MarkerObj(0))))

                        CaptureMarkerHistory("P/", _
                            MarkerObj(0), MarkerObj(1), _
                            CStr(moBlockResponses.Item( _
                            MarkerObj(0))))

                    Else
                        'This marker is being answered for the first time
                        Dim fPrompt As New F_Prompt

                        With fPrompt
                            .PromptName = MarkerObj(0)
                            .Response = MarkerObj(1)
                            .Type = ResponseType.Required
                            If moLibraryFile.LocalListCount > 0 Then
                                .LocalLists = moLibraryFile.LocalListArraylist
                            End If
                        End With


                        ' A new answer is saved raw: to the block table inside a repeating block,
                        ' and to the run-wide table otherwise. Later reuse therefore gets the
                        ' filler in force at that time, and an answer given inside a repeating
                        ' block is never reused outside it.
                        Select Case fPrompt.ShowDialog()
                            Case System.Windows.Forms.DialogResult.OK
                                'This is not used elsewhere in the Repeater
                                tstrResponse = ApplyFiller(fPrompt.Response)
                                If RepeatingBlk Then
                                    moBlockResponses.Add(MarkerObj(0), _
                                        fPrompt.Response)
                                Else
                                    moRequiredResponses.Add(
                                        MarkerObj(0), fPrompt.Response)
                                End If

                                CaptureMarkerHistory("P/", _
                                    MarkerObj(0), MarkerObj(1), _
                                    fPrompt.Response)


                            Case System.Windows.Forms.DialogResult.Cancel
                                tstrResponse = ""
                                blnValidResponse = false

                        End Select
                    End If

                Case "PO/"
                    'Optional response
                    Dim fPrompt As New F_Prompt

                    With fPrompt
                        .PromptName = MarkerObj(0)
                        .Response = MarkerObj(1)
                        .Type = ResponseType.Optional
                        If moLibraryFile.LocalListCount > 0 Then
                            .LocalLists = moLibraryFile.LocalListArraylist
                        End If
                    End With

                    ' Optional answers are never saved for reuse. Cancel is not an error here: the
                    ' response is blank, padded by any active filler, and the run goes on.
                    Select Case fPrompt.ShowDialog()
                        Case System.Windows.Forms.DialogResult.OK
                            'This is not used elsewhere in the Repeater
                            'Below results in blank response result
                            'apply Fillers
                            tstrResponse = ApplyFiller(fPrompt.Response)

                            CaptureMarkerHistory("PO/", _
                                MarkerObj(0), MarkerObj(1), _
                                fPrompt.Response)


                        Case System.Windows.Forms.DialogResult.Cancel

                            tstrResponse = ApplyFiller("")

                    End Select

                    fPrompt = Nothing


                Case "PR/"
                    'Repeating Prompt with Separator Character
                    Dim fRepeatingPrompt As New F_RepeatingPrompt

                    With fRepeatingPrompt
                        .PromptName = MarkerObj(0)
                        .SeparatorChar = MarkerObj(1)
                        If moLibraryFile.LocalListCount > 0 Then
                            .LocalLists = moLibraryFile.LocalListArraylist
                        End If
                    End With

                    ' The repeating prompt's text is used as returned, without filler; the
                    ' marker's second field is passed in as the separator.
                    Select Case fRepeatingPrompt.ShowDialog()
                        Case System.Windows.Forms.DialogResult.OK
                            'This is not used elsewhere in the Repeater
                            'Below results in blank response result
                            tstrResponse = fRepeatingPrompt.ResponseText

                            CaptureMarkerHistory("PR/", _
                                MarkerObj(0), "", _
                                tstrResponse)


                        Case System.Windows.Forms.DialogResult.Cancel
                            tstrResponse = ""
                            blnValidResponse = False

                    End Select

                Case "I/"
                    'Insert
                    Dim fInsert As New F_Insert

                    ' The insert dialog is shown the row text that comes before the marker, along
                    ' with the prompt name and default text from the marker fields.
                    With fInsert
                        .LeadText = FindMarker.LeadingText
                        .PromptName = MarkerObj(0)
                        .ResponseText = MarkerObj(1)
                        If moLibraryFile.LocalListCount > 0 Then
                            .LocalLists = moLibraryFile.LocalListArraylist
                        End If

                        'Limit response text to the Library file's
                        'response window width if:
                        '   1. A PPCL file, AND
                        '   2. Insert marker has line-wrapping turned on
                        If mbIsPPCLFile AndAlso
                                mbCheckLineLength = true Then
                            ' With line checking on in a PPCL file, the dialog's width is what
                            ' remains after the leading text; for example, width 72 with 10
                            ' leading characters allows 62. A result of zero or less leaves the
                            ' dialog's own width.
                            tintInsertWidth = miMaxLineLength -
                                FindMarker.LeadingText.Length

                            If tintInsertWidth > 0 Then
                                .ResponseWidth = tintInsertWidth
                            End If
                        End If
                    End With

                    Select Case fInsert.ShowDialog()
                        Case System.Windows.Forms.DialogResult.OK
                            'This is not used elsewhere in the Repeater
                            FindMarker.LeadingText = ""
                            ' On OK the leading text is dropped and the lines are kept for Repeat
                            ' to emit in place of the row. mbInsertKey then stops both further
                            ' marker scanning and the row rewrite below.
                            ReDim mtResponseTextArray(fInsert.ResponseTextArray.GetUpperBound(0))
                            mtResponseTextArray = fInsert.ResponseTextArray
                            mbInsertKey = True

                            CaptureInsertHistory("I/",
                                MarkerObj(0), _
                                mtResponseTextArray)


                        Case System.Windows.Forms.DialogResult.Cancel
                            tstrResponse = ""
                            blnValidResponse = False

                    End Select

                ' A local list is found by the name in the first field, and the second field, when
                ' present, labels the prompt. A missing list is an error that ends the run.
                Case "LL/"
                    'Local list
                    If Not moLibraryFile.LocalList(MarkerObj(0)) _
                            Is Nothing Then


                        Dim fList As New F_List

                        With fList
                            .List = moLibraryFile.LocalList(MarkerObj(0))

                            If MarkerObj(1).Length > 0 Then
                                .PromptName = MarkerObj(1)
                            Else
                                .PromptName = MarkerObj(0)
                            End If

                        End With

                        Select Case fList.ShowDialog()
                            Case DialogResult.OK
                                tstrResponse = fList.ResponseText
                                CaptureMarkerHistory("LL/", _
                                fList.PromptName, "", tstrResponse)

                            Case DialogResult.Cancel
                                tstrResponse = ""
                                blnValidResponse = False

                        End Select
                        fList.Dispose()

                    Else
                        Dim tStringBuilder2 As C_StringBuilder

                        tStringBuilder2 = New C_StringBuilder

                        With tStringBuilder2
                            .Clear()
                            .AppendString(" Local list " & MarkerObj(0) & " not found")
                            .AppendString(vbCrLf)
                            .AppendString(vbCrLf)
                            .AppendString("Repetition cancelled")

                            DisplayError(.FullText, "Error", False)
                        End With

                        tstrResponse = ""
                        blnValidResponse = False

                    End If


                ' A public list is the first local list of another library file. A given path that
                ' does not exist is reported, and then the user may browse for a .DbC file; an
                ' empty path goes straight to browsing. The browse dialog's suggested name is the
                ' second field, else the path's file name without extension, else Public List.
                Case "LP/"
                    'Public list
                    Dim blnListNotFound As Boolean = false

                    Dim tLibraryFileName As String =
                        FullPath(MarkerObj(0))
                    Dim tblnLibraryFileExists As New C_FileExists(tLibraryFileName)

                    If tLibraryFileName.Length > 0 AndAlso
                            Not tblnLibraryFileExists.FileExists Then
                        DisplayError("Public list " & tLibraryFileName & " not found", "Error", False)
                    End If

                    Dim tFolderFiles As New C_Folders_And_Files

                    If tLibraryFileName.Length <= 0 OrElse
                            Not tblnLibraryFileExists.FileExists Then

                        Dim tstrFilename As String = ""

                        If MarkerObj(1).Length > 0 Then
                            tstrFilename = MarkerObj(1)
                        ElseIf tLibraryFileName.Length > 0 Then
                            tstrFilename = tFolderFiles.FilenameSansExtension(
                                tFolderFiles.FilenameFromPath(tLibraryFileName, False))
                        Else
                            tstrFilename = "Public List"
                        End If

                        If Not tFolderFiles.BrowseForFile(".DbC",
                                "Library Files (*.DbC)|*.DbC",
                                tstrFilename, tLibraryFileName) Then
                            tstrResponse = ""
                            blnValidResponse = False 
                        End If
                    End If

                    ' The chosen file is loaded, and it must be valid and hold a list at index 0;
                    ' otherwise an error is shown and the run ends. In the history record, the
                    ' file path takes the place of the default response.
                    If blnValidResponse Then
                        Dim tLibraryFile As New C_Library_File(tLibraryFileName, True, False)
                        If tLibraryFile.ValidFile Then
                            Dim tList As New C_List
                            tList = tLibraryFile.LocalList(0)
                            If Not tList Is Nothing Then
                                Dim fList As New F_List

                                With fList
                                    .TypeOfList = ListType.PublicList
                                    .List = tList

                                    If MarkerObj(1).Length > 0 Then
                                        .PromptName = MarkerObj(1)
                                    Else
                                        .PromptName = CStr(tList.Name)
                                    End If

                                End With

                                Select Case fList.ShowDialog
                                    Case DialogResult.OK
                                        tstrResponse = fList.ResponseText
                                        CaptureMarkerHistory("LP/", _
                                            CStr(fList.PromptName), tLibraryFileName, tstrResponse)

                                    Case DialogResult.Cancel
                                        tstrResponse = ""
                                        blnValidResponse = false

                                End Select
                                fList.Dispose()

                            Else
                                blnListNotFound = true
                            End If

                        Else
                            blnListNotFound = true

                        End If

                        If blnListNotFound Then
                            Dim tStringBuilder2 As C_StringBuilder

                            tStringBuilder2 = New C_StringBuilder

                            With tStringBuilder2
                                .Clear()
                                .AppendString("Library File " & tLibraryFileName &
                                    " does not contain a Public List")

                                DisplayError(.FullText, "Error", False)
                            End With

                            tstrResponse = ""
                            blnValidResponse = false


                        End If
                    End If


                ' Tree lists follow the same find-or-browse steps for .DbT files, with Tree List
                ' as the suggested name; the response is the text of the selected node.
                Case "LT/"
                    'Tree list
                    Dim tTreeFileName As String = FullPath(MarkerObj(0))

                    Dim tblnTreeListFileExists As New C_FileExists(tTreeFileName)

                    If tTreeFileName.Length > 0 AndAlso
                            Not tblnTreeListFileExists.FileExists Then
                        DisplayError("Tree list " & tTreeFileName & " not found", "Error", False)
                    End If

                    If tTreeFileName.Length <= 0 OrElse
                            Not tblnTreeListFileExists.FileExists Then
                        Dim tFolderFiles As New C_Folders_And_Files

                        If Not tFolderFiles.BrowseForFile(".DbT",
                                "Treelist Files (*.DbT)|*.DbT", "Tree List",
                                tTreeFileName) Then
                            tstrResponse = ""
                            blnValidResponse = false 
                        End If
                    End If

                    If blnValidResponse Then
                        Dim fTreeList As New F_TreeList

                        With fTreeList
                            .TreelistPath = tTreeFileName
                            .DisableAgainButton()

                            If MarkerObj(1).Length > 0 Then
                                .PromptName = MarkerObj(1)
                            Else
                                Dim tFilePathInfo As New C_Folders_And_Files
                                .PromptName =
                                    tFilePathInfo.FilenameSansExtension(
                                    tFilePathInfo.FilenameFromPath(tTreeFileName, False))
                            End If
                        End With

                        If fTreeList.ShowDialog = DialogResult.OK Then
                            tstrResponse = fTreeList.SelectedNode.Text
                            CaptureMarkerHistory("LT/", _
                                fTreeList.PromptName, _
                                 MarkerObj(0), tstrResponse)

                        Else
                            tstrResponse = ""
                            blnValidResponse = false

                        End If
                        fTreeList.Dispose()
                    End If

                ' Keys without the LA prefix use the invariant culture, so their text is the same
                ' on every machine; the LA keys follow the user's regional settings.
                Case "DATE"
                    'Date supplied by PC
                    tstrResponse = tdatNow.ToString("M/d/yyyy", Globalization.DateTimeFormatInfo.InvariantInfo)


                Case "HH:MM"
                    'Time supplied by PC
                    tstrResponse = tdatNow.ToString("HH:mm", Globalization.DateTimeFormatInfo.InvariantInfo)

                Case "HH:MM:SS"
                    'Time supplied by PC
                    tstrResponse = tdatNow.ToString("HH:mm:ss", Globalization.DateTimeFormatInfo.InvariantInfo)

                Case "LONG_DATE", "LONGDATE"
                    'e.g. 05/25/2005
                    tstrResponse = tdatNow.ToString("d", Globalization.DateTimeFormatInfo.InvariantInfo)

                Case "FRML_DATE", "FRMLDATE"
                    'e.g. May 25, 2005
                    tstrResponse = tdatNow.ToString("MMMM d, yyyy",
                        Globalization.DateTimeFormatInfo.InvariantInfo)

                Case "WDAY"
                    'Three-character abreviation for day of week
                    tstrResponse = tdatNow.ToString("ddd",
                        Globalization.DateTimeFormatInfo.InvariantInfo)

                Case "WEEKDAY"
                    'Full day of week in American format
                    tstrResponse = tdatNow.ToString("dddd",
                        Globalization.DateTimeFormatInfo.InvariantInfo)

                ' Short date, then one space, then the long time pattern of the current culture.
                Case "LAGD"
                    'Use current culture info
                    With tStringBuilder
                        .Clear()
                        .AppendString(tdatNow.ToString("M/d/yyyy",
                            Globalization.DateTimeFormatInfo.CurrentInfo))
                        .AppendString(" ")
                        .AppendString(tdatNow.ToString("T",
                            Globalization.DateTimeFormatInfo.CurrentInfo))

                        tstrResponse = .FullText
                    End With

                Case "LALD"
                    'Use current culture info
                    tstrResponse = tdatNow.ToString("dddd, MMMM d, yyyy",
                        Globalization.DateTimeFormatInfo.CurrentInfo)

                Case "LAMD"
                    'Use current culture info
                    tstrResponse = tdatNow.ToString("d-MMMM-yy",
                        Globalization.DateTimeFormatInfo.CurrentInfo)

                Case "LASD"
                    'Use current culture info
                    tstrResponse = tdatNow.ToString("M/d/yyyy",
                        Globalization.DateTimeFormatInfo.CurrentInfo)

                Case "LALT"
                    'Use current culture info 
                    tstrResponse = tdatNow.ToString("T",
                        Globalization.DateTimeFormatInfo.CurrentInfo)

                Case "LAMT"
                    'Use current culture info
                    tstrResponse = tdatNow.ToString("t",
                        Globalization.DateTimeFormatInfo.CurrentInfo)

                Case "LAST"
                    'Use current culture info
                    tstrResponse = tdatNow.ToString("hh:mm",
                        Globalization.DateTimeFormatInfo.CurrentInfo)

                ' An unrecognised key puts its own marker text back, so the row is rebuilt
                ' unchanged around it.
                Case Else
                    'Do nothing
                    tstrResponse = MarkerObj.MarkerText

            End Select
        End With

        ' The row is rebuilt from the text on either side of the marker, so an empty response
        ' simply removes the marker. For example, leading "Set ", response "72" and trailing "
        ' deg" give "Set 72 deg". Nothing is rewritten after an insert or a failure.
        If Not mbInsertKey Then
            'The only Markers that modfiy the file's text line
            'are Prompts, Filer, List/Tree list response, and
            'current time/date markers.
            If blnValidResponse Then
                With tStringBuilder
                    .Clear()
                    .AppendString(FindMarker.LeadingText)
                    .AppendString(tstrResponse)
                    .AppendString(FindMarker.TrailingText)

                    FindMarker.LibraryFileRow = .FullText
                End With
            End If
        End If

        Return blnValidResponse

    End Function

    '26my13
    Private Sub NewPPCLSection(ByVal MarkerObj As C_Marker,
            ByVal TypeMarker As PPCLSectionType)
        'This function determines the initial line number and
        'line numbering increment for a new Begin or Increment
        'section of a PPCL file

        Dim objArrays As New C_Arrays
        Dim objStrings As New C_Strings

        ' The number in force before the section is recorded first and the new one after it is
        ' set, with increments handled the same way, which keeps the section arrays index-aligned.
        objArrays.AddIntegerToArray(miPPCL_SectionOldLineNumber,
            CInt(miPPCL_LineNumber))


        Select Case TypeMarker
            Case PPCLSectionType.Begin
                'Initial line number specifies the line number with which
                'to begin the line number sequence for this section
                miPPCL_LineNumber = CInt(MarkerObj.mtMarkerFields(0))


            Case PPCLSectionType.Incremental
                'Initial line number specifies a line number to be added
                'to the current section line number.
                Dim tstrLineNumber As String = ""
                Dim tstrIncrement As String = ""

                ' CI/ rounds the number up: leading zeros are removed from the field to give the
                ' increment, the current number drops as many trailing digits as the increment has
                ' minus one, and the result is raised by one and multiplied by the increment. For
                ' current 1230 and field 0100, the increment is 100, 1230 becomes 12, and (12 + 1)
                ' * 100 gives 1300. When the current number is shorter, as 50 against 100, the
                ' increment itself is used.
                tstrLineNumber = CStr(miPPCL_LineNumber)
                tstrIncrement = objStrings.RemoveLeadingChar(
                    MarkerObj.mtMarkerFields(0), "0")

                Dim tintIncrement As Integer

                If tstrLineNumber.Length >= tstrIncrement.Length Then
                    tstrLineNumber = tstrLineNumber.Substring(0,
                        tstrLineNumber.Length - tstrIncrement.Length +1)
                    miPPCL_LineNumber =
                        (CInt(tstrLineNumber) +1) *
                        CInt(tstrIncrement)
                Else
                    miPPCL_LineNumber = CInt(tstrIncrement)
                End If
        End Select

        objArrays.AddIntegerToArray(miPPCL_SectionNewLineNumber,
            CInt(miPPCL_LineNumber))

        objArrays.AddIntegerToArray(miPPCL_SectionOldLineIncrement,
            CInt(miPPCL_LineNumberIncrement))

        ' The increment always comes from the second field and the section name from the third,
        ' with [No Section Name] used when the third field is empty.
        miPPCL_LineNumberIncrement =
            CInt(MarkerObj.mtMarkerFields(1))

        objArrays.AddIntegerToArray(miPPCL_SectionNewLineIncrement,
            CInt(miPPCL_LineNumberIncrement))

        If MarkerObj.mtMarkerFields(2).Length > 0 Then
            objArrays.AddStringToArray(mtPPCL_SectionName,
                MarkerObj.mtMarkerFields(2))

        Else
            objArrays.AddStringToArray(mtPPCL_SectionName,
                "[No Section Name]")
        End If

        'Capture response history if user indicated doing so
        If mbResponseHistory Then
            ' History gets the section type, plus its name, starting number and increment, each
            ' read from the entries just added.
            IncrementHistorySequence(HistoryType.Section)
            objArrays.AddStringToArray(
                moHistory_Responses.SectionType,
                CStr(TypeMarker))

            objArrays.AddStringToArray(
                moHistory_Responses.SectionName,
                CStr(mtPPCL_SectionName(
                mtPPCL_SectionName.GetUpperBound(0))))

            objArrays.AddStringToArray(
                moHistory_Responses.SectionLineNumber,
                CStr(miPPCL_SectionNewLineNumber(
                miPPCL_SectionNewLineNumber.GetUpperBound(0))))

            objArrays.AddStringToArray(moHistory_Responses.SectionIncrement,
                miPPCL_LineNumberIncrement.ToString)
        End If

    End Sub

    ''' <summary>
    ''' Replaces a PPCL row's library number with the next number in the current sequence. A row
    ''' of six characters or fewer yields a numbered line with no text.
    ''' </summary>
    Private Function PreProcessPPCLLine(ByVal NextLine As String) As String
        ' 10 doubles as the fallback when the first five characters are not a number. Rows
        ' numbered 10, the 00010 continuation rows and unreadable prefixes are therefore all kept
        ' out of GOTO mapping.
        Dim tintLineNumber As Integer = 10
        Dim tstrNewLine As String = ""

        Try
            tintLineNumber = CInt(NextLine.Substring(0, 5))

        Catch ex As Exception

        End Try

        If tintLineNumber <> 10 Then
            ' A target is mapped to the number this line is about to receive, but inside a
            ' recurring block only on its first pass, so a GOTO into that block points at its
            ' first copy. Only the first matching target entry is updated.
            If Not mbRepeatingBlock OrElse
                    (mbRepeatingBlock And miIteration = 0) Then

                Dim tintCtr As Integer = 0
                For tintCtr = 0 To moLibraryFile.PPCL_GOTO_LineNumbers -1
                    If tintLineNumber = moLibraryFile.PPCL_GOTO_OldLineNumber(tintCtr) Then
                        miPPCL_GOTO_NewLineNumber(tintCtr) = miPPCL_LineNumber
                        Exit For
                    End If
                Next
            End If
        End If

        Dim tStringBuilder As New C_StringBuilder
        Dim objStrings As New C_Strings

        tstrNewLine = ""

        With tStringBuilder
            'Note number of characters prepending the line number
            Dim tstrLineNumber As String = CStr(miPPCL_LineNumber)
            ' The new number is written as five digits, so 230 becomes 00230, and a longer number
            ' keeps its last five digits, so 123456 becomes 23456. A tab then takes the place of
            ' the library prefix.
            Select Case tstrLineNumber.Length
                Case Is <= 5
                    .AppendString(tstrLineNumber.PadLeft(5, "0"C))
                Case Else
                    .AppendString(tstrLineNumber.Substring(tstrLineNumber.Length -5))
            End Select

            .AppendString(vbTab)
            Dim tstrText As String = objStrings.RemoveTrailingCrLf(NextLine)
            ' For example, with the next number at 230, the row 01000 ON(X) becomes 00230, a tab
            ' and ON(X).
            If tstrText.Length > 6 Then
                .AppendString(tstrText.Substring(6))
            End If

            tstrNewLine = .FullText

        End With

        ' The number advances after every line, empty ones included, so numbering stays continuous
        ' across split lines.
        miPPCL_LineNumber += miPPCL_LineNumberIncrement

        Return tstrNewLine

    End Function

    ''' <summary>
    ''' Used at construction and at each CE/ marker to restore the library's default numbering.
    ''' </summary>
    Private Sub SetDefaultLineNumber()
        miPPCL_LineNumber = moLibraryFile.PPCLDefaultFirstLine
        miPPCL_LineNumberIncrement = moLibraryFile.PPCLDefaultLineIncrement

    End Sub

    ''' <summary>
    ''' Finds each whole word GOTO in the finished buffer and takes the first run of digits after it
    ''' as an old line number. If that number matches a library GOTO target, the digits are replaced
    ''' through the selection with the new number. Numbers not in the target list are left as they
    ''' are. An entry still at -1 is written as -1, and Repeat records those same entries as
    ''' orphans.
    ''' </summary>
    Private Sub UpdateGOTOLineNumbers()
        Dim intGOTOPosition, intLineNumPosition,
            intLineNumEndPosition As Integer
        Dim tstrCharacter, tstrLibraryLineNumber As String
        Dim intPPCLLineNumber As Integer
        Dim tintCtr As Integer
        tstrCharacter = ""
        tstrLibraryLineNumber = ""
        intPPCLLineNumber = 0
        intLineNumEndPosition = 0

        intGOTOPosition = moRTB.Find("GOTO",
            RichTextBoxFinds.WholeWord)

        Do While intGOTOPosition > -1
            tstrLibraryLineNumber = ""
            Dim tblnStartGrab As Boolean = false
            intGOTOPosition = intGOTOPosition + CStr("GOTO").Length


            ' Non-digits before the number are skipped. Collection stops at the first non-digit
            ' after the number, or when reading past the end of the text throws.
            For intLineNumEndPosition = intGOTOPosition To _
                    moRTB.TextLength
                Try
                    tstrCharacter = moRTB.Text.Substring(intLineNumEndPosition, 1)
                    If IsNumeric(tstrCharacter) Then
                        tstrLibraryLineNumber = tstrLibraryLineNumber & tstrCharacter

                        If tblnStartGrab Then
                            Continue For

                        Else
                            intLineNumPosition = intLineNumEndPosition
                            tblnStartGrab = true

                        End If
                    Else
                        'This Else is required for GOTO numbers of length 2, 3, 4, 
                        'but not for 5-digit numbers
                        If tblnStartGrab Then
                            Exit For

                        End If
                    End If
                Catch ex As Exception
                    Exit For

                End Try
            Next

            If intLineNumEndPosition = moRTB.TextLength Then
                intLineNumEndPosition += 1
            End If

            Try
                moRTB.SelectionStart = intLineNumPosition
                moRTB.SelectionLength = intLineNumEndPosition - _
                    intLineNumPosition

            Catch ex As Exception
                Exit Do

            End Try

            ' The next search starts where the number ended.
            intGOTOPosition = intLineNumEndPosition

            If tstrLibraryLineNumber.Length > 0 Then
                '19oc05
                intPPCLLineNumber = CInt(tstrLibraryLineNumber)

                For tintCtr = 0 To moLibraryFile.PPCL_GOTO_LineNumbers -1
                    If intPPCLLineNumber = _
                            moLibraryFile.PPCL_GOTO_OldLineNumber( _
                            tintCtr) Then
                     moRTB.SelectedText = _
                            miPPCL_GOTO_NewLineNumber(tintCtr).ToString

                        Exit For
                    End If
                Next
            End If

            ' The search stops at the end of the text or when Find fails.
            If intGOTOPosition >= moRTB.TextLength Then
                Exit Do
            Else
                Try
                    intGOTOPosition = moRTB.Find("GOTO", intGOTOPosition,
                        moRTB.TextLength, RichTextBoxFinds.WholeWord)

                Catch ex As Exception
                    Exit Do
                End Try
            End If
        Loop
    End Sub

#End Region  ' Private Methods

End Class
