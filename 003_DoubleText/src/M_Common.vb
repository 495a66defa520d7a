' Holds the application-wide constants (file-dialog filters, file extensions, punctuation, help
' topic keys, colours) and shared state, plus small helpers for the clipboard, the shared
' QuicBoard item store, message boxes, name and marker character checks, and secondary text
' windows. Every QuicBoard routine here works on the single quicBoard instance. Each one warns
' when it is empty, acts directly when it holds one item, and otherwise lets F_QuicBoard pick an
' index. Text shown in a secondary window goes through ShowPrintWindow, which fills a RichTextBox
' from a string or a file, wraps it in C_Print_Source and hands it to a new Print_Window kept in
' pw. The save prompts return numeric codes whose defaults differ, so callers must read each
' function's codes separately.
Imports tgs_stringbuilder

Public Module M_Common

    'file filters
    Friend Const strALL_FILES_FILTER = "All Files (*.*)|*.*|PPCL Source Files (*.pcl)|*.pcl|Text Files (*.txt)|*.txt"
    Friend Const strTEXT_FILES_FILTER = "Text Files (*.txt)|*.txt|All Files (*.*)|*.*"
    ''' <summary>
    ''' The library filter and the public list filter both match the same .DbC extension.
    ''' </summary>
    Friend Const strLIBRARY_FILTER = "Library Files (*" & strDBC_FILE_EXT & ")|*" & strDBC_FILE_EXT
    ''' <summary>
    ''' Appends the whole text-files filter, so this yields three pairs: PPCL, Text, then All Files.
    ''' </summary>
    Friend Const strPPCL_FILES_FILTER = "PPCL Source Files (*.pcl)|*.pcl|" & strTEXT_FILES_FILTER
    Friend Const strPUBLIC_LIST_FILTER = "Public List Files (*" & strDBC_FILE_EXT & ")|*" & strDBC_FILE_EXT
    Friend Const strREPORT_EXTRACT_FILTER = "Report Extract Filters (*" & strREPORT_FILTER_EXT & ")|*" & strREPORT_FILTER_EXT
    Friend Const strTREELIST_FILTER = "Treelist Files (*" & strTREELIST_EXT & ")|*" & strTREELIST_EXT

    Friend AppINIValues As S_App_INI
    Friend Const strAPP_INI_FILENAME = "dt_ini.txt"
    Friend Const strLIBVIEW_FILENAME = "LibView"
    Friend Const strOVERVIEW_FILENAME = "Library Overview"
    Friend Const strUSER_GUIDE_FILE = "Double Text.chm"

    Friend Const strDBC_FILE_EXT = ".DbC"
    Friend Const strHISTORY_FILE_EXT = ".DbHi"
    Friend Const strLEGACY_HISTORY_FILE_EXT = ".DbH"
    Friend Const strLIBVIEW_EXT = ".DbV"
    Friend Const strNOTE_PAD_EXT = ".DbN"
    Friend Const strOVERVIEW_EXT = ".DbO"
    Friend Const strREPORT_FILTER_EXT = ".DbF"
    Friend Const strTREELIST_EXT = ".DbT"

    'belneza_extended_listbox
    Friend Const intMAX_PREVIOUS_LISTS As Integer = 10

    'beldeza and C_TreeView
    Friend Const strL As String = "L" 'left column
    Friend Const strR As String = "R" 'right column
    Friend Const strX As String = "X" 'don't move column
    Friend Const strY As String = "Y" 'embed single line no matter how long

    'PPCL
    Friend Const strPPCL_MIN_LINE_LEN As Integer = 8

    'double-text strings
    Friend Const strAPP_NAME As String = "Double Text"
    Friend Const strASTERISK As String = "*"
    Friend Const strAT_SIGN As String = "@"
    Friend Const strBACKSLASH As String = "\"
    Friend Const strCLEAR_MENU As String = "Clear Menu"
    Friend Const strCLIPBOARD As String = "Clipboard"
    Friend Const strCOLON As String = ":"
    Friend Const strCOMMA As String = ","
    Friend Const strDASH As String = "-"
    Friend Const strDOUBLE_CARAT As String = "^^"
    Friend Const strDOUBLE_TEXT As String = "Double Text"
    Friend Const strELLIPSIS As String = "..."
    Friend Const strEMAIL_PREFIX As String = "mailto:"
    Friend Const strEMAIL_SUBJECT As String = "?Subject="
    Friend Const strERROR_FLAG As String = "* ERROR *"
    Friend Const strFORWARDSLASH As String = "/"
    Friend Const strGOTO As String = "GOTO"
    Friend Const strGREATER_THAN As String = ">"
    Friend Const strLEFT_PAREN As String = "("
    Friend Const strLESS_THAN As String = "<"
    Friend Const strNO_SECTION_NAME As String = "[No Section Name]"
    Friend Const strOVERVIEW As String = "Overview"
    Friend Const strPERIOD As String = "."
    Friend Const strPPCL_BASE_LINE_NBR As String = "00010"
    Friend Const strQUESTION_MARK As String = "?"
    Friend Const strQUICBOARD As String = "QuicBoard"
    Friend Const strQUICBOARD_IS_EMPTY As String = "The " & strQUICBOARD & " is empty"
    Friend Const strRIGHT_PAREN As String = ")"
    Friend Const strSEMI_COLON As String = ";"
    Friend Const strSPACE As String = " "
    Friend Const strSTRING_DELIMITER As String = "%^&"
    Friend Const strTAB As Char = ControlChars.Tab
    Friend Const strUNDERSCORE As String = "_"
    Friend Const strURL_PREFIX As String = "http://"
    Friend Const strZERO As String = "0"

    'dialog box strings
    Friend Const strCOMMA_NAME As String = "Comma"
    Friend Const strSPACE_NAME As String = "Space"
    Friend Const strTAB_NAME As String = "Tab"
    Friend Const strSEMI_COLON_NAME As String = "Semi-Colon"
    Friend Const strCOLON_NAME As String = "Colon"
    Friend Const strOTHER_NAME As String = "Other"

    'home page text
    Friend Const str2GS_WebSite As String = "http://www.dtvendor.example/doubletext.htm"
    Friend Const str2GS_PricesPage As String = "http://www.dtvendor.example/doubletext_buy.htm"
    Friend Const str2GS_Sales As String = "sales@dtvendor.example"

    'help page control references
    Friend Const strACTIVATION As String = "activation"
    Friend Const strBLOCK_WIZARD As String = "embeddingblocks"
    Friend Const strBLOCKS_TO_INCLUDE As String = "blockstoinclude"
    Friend Const strCLIPBOARD_HELP As String = "clipboard"
    Friend Const strCOPY_A_LIBRARY As String = "copyalibrary"
    Friend Const strCREATE_LIST As String = "createlocalandpubliclist"
    Friend Const strDELETE_LIB_FILE As String = "deletingalibraryfile"
    Friend Const strDELETING_HISTORY As String = "deletinghistory"
    Friend Const strEDIT_LIBRARY_FILE As String = "editalibraryfile"
    Friend Const strEDIT_NOTE_PAD As String = "editanotepad"
    Friend Const strEDIT_OVERVIEW As String = "editanoverview"
    Friend Const strFILLER_WIZARD As String = "embeddingfillers"
    Friend Const strFILTER_WIZARD_OUTLINE As String = "filterwizardoutline"
    Friend Const strFILTER_WIZARD_LINEBYLINE As String = "filterwizardlinebyline"
    Friend Const strINSERT As String = "insert"
    Friend Const strINSERT_WIZARD As String = "embeddinginserts"
    Friend Const strLIBVIEW As String = "libview"
    Friend Const strLOCAL_LIST As String = "locallist"
    Friend Const strLOCAL_LIST_WIZARD As String = "embeddinglocallistmarkers"
    Friend Const strMAXIMUM_LINE_LENGTH As String = "maximumlinelength"
    Friend Const strOPTIONS As String = "options"
    Friend Const strOVERVIEW_HELP As String = "libraryoverview"
    Friend Const strPPCL_SECION_WIZARD As String = "embeddingppclsectionmarkers"
    Friend Const strPROMPT_WIZARD As String = "embeddingprompts"
    Friend Const strPROMPTS As String = "requiredandoptionalprompts"
    Friend Const strPUBLIC_LIST As String = "publiclist"
    Friend Const strPUBLIC_LIST_WIZARD As String = "embeddingpubliclistmarkers"
    Friend Const strQUICBOARD_HELP As String = "quicboard"
    Friend Const strREPEATING_PROMPT As String = "repeatingprompt"
    Friend Const strREPEATING_PROMPT_WIZARD As String = "embeddingrepeatingprompts"
    Friend Const strREPORT_EXTRACT As String = "treelistdefinition"
    Friend Const strTREE_LIST_MAIN_WINDOW As String = "viewingtreelist"
    Friend Const strTREE_LIST_PROMPT As String = "treelistprompt"
    Friend Const strTREE_LIST_WIZARD As String = "embeddingtreelistmarkers"

    Friend Const strSTART_PAGE As String = "startpage"

    'colors
    Friend clrBackground As Color = HexToColor("CBE1FC")
    Friend clrBlocks As Color = Color.Wheat
    Friend clrColumns As Color = Color.Tan
    Friend clrComments As Color = Color.LightBlue
    Friend clrGOTOHilite As Color = Color.Red
    Friend clrMarkerHilite As Color = Color.Blue
    Friend clrMarkers As Color = Color.Yellow
    Friend clrLists As Color = Color.LightGreen

    'path to ini, user guide, etc.
    Friend gtApp_INI_Path As String = ""
    Friend gtUser_Guide_Path As String = ""

    'app mode, computer name
    Friend geAppMode As AppMode = AppMode.Evaluation
    Friend gtComputerName As String = ""

    'QuicBoard
    Friend quicBoard As New C_QuicBoard

    'diagnostics
    Private pw As Print_Window = Nothing

    'LibView
    Public enuLibViewExit As LibViewExit = LibViewExit.Normal
    Public gtNewMarker As String = ""
    ''' <summary>
    ''' An upper bound of -1 declares an empty array with zero elements, so loops over it run no
    ''' times until it is resized.
    ''' </summary>
    Public gtNewMarkers(-1) As String

    ''' <summary>
    ''' Prompts only when the clipboard holds text; the default button is No, so pressing Enter
    ''' leaves the clipboard unchanged.
    ''' </summary>
    Friend Sub ClearClipboard()
        If Clipboard.ContainsText Then
            If MessageBox.Show("Clear the Clipboard?", strCLIPBOARD, MessageBoxButtons.YesNo, _
                               MessageBoxIcon.Question, _
                               MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                Clipboard.Clear()
            End If
        End If
    End Sub
    ''' <summary>
    ''' An empty store produces only a warning and no confirmation prompt; otherwise all items are
    ''' removed after a Yes with No as the default button.
    ''' </summary>
    Friend Sub ClearQuicBoard()
        With quicBoard
            Dim itemCount As Integer = .Count
            If itemCount <= 0 Then
                Dim msg As String = strQUICBOARD_IS_EMPTY
                DisplayOops(msg, True)
                Exit Sub
            End If

            If MessageBox.Show("Clear all items from the " & strQUICBOARD & "?", _
                               strQUICBOARD, _
                               MessageBoxButtons.YesNo, _
                               MessageBoxIcon.Question, _
                               MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                .RemoveAll()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Replaces every character that is not allowed in a Windows file name with ReplacementChar and
    ''' reports through HadIllegalChar whether any replacement happened; for example "a/b:c" becomes
    ''' "a_b_c" with the flag set.
    ''' </summary>
    Public Function CleanseName(ByVal NameToTest As String, ByRef HadIllegalChar As Boolean, Optional ByVal ReplacementChar As String = strUNDERSCORE) As String
        HadIllegalChar = False
        ' In VB comparing a string to Nothing is also true for "", so both null and empty input
        ' return "" with the flag left False.
        If NameToTest = Nothing OrElse NameToTest.Length <= 0 Then Return ""

        Dim illegals() As String = {strBACKSLASH, strFORWARDSLASH, strCOLON, strASTERISK, _
                          strQUESTION_MARK, ControlChars.Quote, strLESS_THAN, _
                          strGREATER_THAN, "|"}

        For i As Integer = 0 To illegals.GetUpperBound(0)
            ' Replace already removes every occurrence, so the loop normally runs once; it repeats
            ' only if ReplacementChar itself contains the character being removed.
            Do While NameToTest.IndexOf(illegals(i)) > -1
                NameToTest = NameToTest.Replace(illegals(i), ReplacementChar)
                HadIllegalChar = True
            Loop
        Next

        Return NameToTest
    End Function
    ''' <summary>
    ''' An empty string is skipped, so the clipboard keeps its old contents; Clipboard.SetText
    ''' throws when given an empty string.
    ''' </summary>
    Friend Sub CopyToClipboard(ByVal ClipText As String)
        If ClipText.Length > 0 Then
            Clipboard.Clear()
            Clipboard.SetText(ClipText)
        End If
    End Sub
    ''' <summary>
    ''' Adds the clipboard text as a new QuicBoard item, or warns when the clipboard holds no text.
    ''' </summary>
    Friend Sub CopyClipboardToQuicBoard()
        Dim wasCopied As Boolean = True
        Dim clipContainsText As Boolean = Clipboard.ContainsText
        If Not clipContainsText Then
            Dim msg As String = "The Clipboard is empty"
            DisplayOops(msg, True)
            Exit Sub
        End If

        If clipContainsText = wasCopied Then
            quicBoard.Add(Clipboard.GetText)
        End If
    End Sub
    Friend Sub CopyQuicBoardToClipboard()
        ' With one item there is nothing to choose, so it is copied straight away; with more, the
        ' F_QuicBoard dialog returns the chosen index.
        Select Case quicBoard.Count
            Case 0
                Dim msg As String = strQUICBOARD_IS_EMPTY
                DisplayOops(msg, True)
            Case 1
                CopyToClipboard(quicBoard.Item(0))
            Case Else
                ' Stays -1 when the dialog is cancelled, which skips the copy below.
                Dim indexOfItemToCopy As Integer = -1
                Dim frmQB As New F_QuicBoard
                If frmQB.ShowDialog = DialogResult.OK Then
                    indexOfItemToCopy = frmQB.SelectedIndex
                End If
                ' ShowDialog does not dispose the form, so it is disposed here once the selection
                ' has been read.
                frmQB.Dispose()
                frmQB = Nothing
                If indexOfItemToCopy > -1 Then
                    CopyToClipboard(quicBoard.Item(indexOfItemToCopy))
                End If
        End Select
    End Sub
    Friend Sub DisplayClipboard()
        Dim frmClip As New F_Clipboard
        frmClip.ShowDialog()
        frmClip.Dispose()
    End Sub
    ''' <summary>
    ''' Resets the cursor first so the error box is not shown under a busy cursor; with
    ''' ErrEndProgram True the End statement terminates the process at once, without normal form
    ''' closing.
    ''' </summary>
    Public Sub DisplayError(ByVal ErrMsg As String, _
                            Optional ByVal ErrTitle As String = "Error", _
                            Optional ByVal ErrEndProgram As Boolean = False)
        TurnOnArrow()
        MessageBox.Show(ErrMsg, ErrTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        ErrMsg = ""
        If ErrEndProgram Then
            End
        End If
    End Sub
    Friend Sub DisplayHelp(ByVal HelpTopic As String)
        Dim wrkCodes As New C_AppCodes
        wrkCodes.ShowHelpTopic(HelpTopic)
    End Sub
    ''' <summary>
    ''' xMsg must be non-empty when addExclamation is True, because its last character is read;
    ''' afterwards the caller's variable is cleared, since it is passed ByRef.
    ''' </summary>
    Public Sub DisplayOops(ByRef xMsg As String, _
                           Optional ByVal addExclamation As Boolean = True, _
                           Optional ByVal winTitle As String = Nothing)
        If addExclamation Then
            Dim lastChar As String = xMsg.Substring(xMsg.Length - 1, 1)
            If lastChar <> "!" Then
                xMsg += "!"
            End If
        End If
        Dim titleText As String
        ' A title of Nothing falls back to "Oops!", but an empty string is used as given.
        If IsNothing(winTitle) Then
            titleText = "Oops!"
        Else
            titleText = winTitle
        End If
        MessageBox.Show(xMsg, titleText, MessageBoxButtons.OK, _
                        MessageBoxIcon.Warning)
        xMsg = ""
    End Sub
    ''' <summary>
    ''' Same selection flow as CopyQuicBoardToClipboard, but the chosen item is shown in a read-only
    ''' window instead of being copied.
    ''' </summary>
    Friend Sub DisplayQuicBoard()
        Select Case quicBoard.Count
            Case 0
                Dim msg As String = strQUICBOARD_IS_EMPTY
                DisplayOops(msg, True)
            Case 1
                DisplayQuicBoardItem(0)
            Case Else
                Dim indexOfItemToDisplay As Integer = -1
                Dim frmQB As New F_QuicBoard
                If frmQB.ShowDialog = DialogResult.OK Then
                    indexOfItemToDisplay = frmQB.SelectedIndex
                End If
                frmQB.Dispose()
                frmQB = Nothing
                If indexOfItemToDisplay > -1 Then
                    DisplayQuicBoardItem(indexOfItemToDisplay)
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Index is zero-based, while the title counts from one: Index 0 gives "QuicBoard Item 1", and
    ''' the document name becomes "Double Text QuicBoard Item 1".
    ''' </summary>
    Friend Sub DisplayQuicBoardItem(ByVal Index As Integer)
        Dim frmLabel As New C_StringBuilder
        With frmLabel
            .AppendString(strQUICBOARD)
            .AppendString(" Item ")
            .AppendString((Index + 1).ToString)
            ShowPrintWindow(.FullText, quicBoard.Item(Index))
        End With
    End Sub
    ''' <summary>
    ''' Prefixes the document type with the application name and a space, for example "Overview"
    ''' becomes "Double Text Overview".
    ''' </summary>
    Friend Function DocumentName(ByVal DocType As String) As String
        Dim wrkName As New C_StringBuilder
        With wrkName
            .AppendString(strDOUBLE_TEXT)
            .AppendString(strSPACE)
            .AppendString(DocType)
            Return .FullText
        End With
    End Function
    ''' <summary>
    ''' Opens an overview file in a Print_Window owned by OwnerForm, with word wrap on and the
    ''' default font kept; -1 geometry values are passed through unchanged.
    ''' </summary>
    Friend Sub FloatOverview(ByVal FilePath As String, _
                             ByVal OwnerForm As Form, _
                             Optional ByVal WindowTop As Integer = -1, _
                             Optional ByVal WindowLeft As Integer = -1, _
                             Optional ByVal WindowHeight As Integer = -1, _
                             Optional ByVal WindowWidth As Integer = -1, _
                             Optional ByVal WindowMaximized As Boolean = False)
        ShowPrintWindow(strOVERVIEW, , FilePath, OwnerForm, _
                        True, False, WindowTop, WindowLeft, _
                        WindowHeight, WindowWidth, WindowMaximized)
    End Sub
    ''' <summary>
    ''' Reads a six-character RRGGBB string two digits per channel, each pair computed as 16 * high
    ''' digit + low digit; for example "3F" gives 3 * 16 + 15 = 63.
    ''' </summary>
    Friend Function HexToColor(ByVal InHex As String) As Color
        Dim r1 As String = InHex.Substring(0, 2)
        Dim g1 As String = InHex.Substring(2, 2)
        Dim b1 As String = InHex.Substring(4, 2)

        Dim r2 As String = r1.Substring(0, 1)
        Dim r3 As String = r1.Substring(1, 1)

        Dim g2 As String = g1.Substring(0, 1)
        Dim g3 As String = g1.Substring(1, 1)

        Dim b2 As String = b1.Substring(0, 1)
        Dim b3 As String = b1.Substring(1, 1)


        Dim r4 As Integer = HexToInteger(r2)
        Dim r5 As Integer = HexToInteger(r3)
        Dim g4 As Integer = HexToInteger(g2)
        Dim g5 As Integer = HexToInteger(g3)
        Dim b4 As Integer = HexToInteger(b2)
        Dim b5 As Integer = HexToInteger(b3)

        Dim r6 As Integer = 16 * r4 + r5
        Dim g6 As Integer = 16 * g4 + g5
        Dim b6 As Integer = 16 * b4 + b5

        Dim wrkColor As Color = Color.FromArgb(r6, g6, b6)
        Return wrkColor

    End Function
    ''' <summary>
    ''' Maps one hex digit to its value; only uppercase A to F are recognised, and any other
    ''' character goes to Integer.Parse, which throws on anything but a decimal digit.
    ''' </summary>
    Friend Function HexToInteger(ByVal HexChar As String) As Integer
        Select Case HexChar
            Case "A"
                Return 10
            Case "B"
                Return 11
            Case "C"
                Return 12
            Case "D"
                Return 13
            Case "E"
                Return 14
            Case "F"
                Return 15
            Case Else
                'must be numeric; if not, this will bomb during design mode
                Return Integer.Parse(HexChar)
        End Select
    End Function
    ''' <summary>
    ''' Two modes: without replacement it stops at the first invalid character found and leaves the
    ''' string untouched; with replacement it substitutes every occurrence of all six characters and
    ''' writes the result back through the ByRef argument.
    ''' </summary>
    Friend Function InvalidMarkerCharacter(ByRef StringToTest As String, _
                                           Optional ByVal DoReplacement As Boolean = False, _
                                           Optional ByVal ReplacementChar As String = "_") As Boolean
        Dim invalidChar As Boolean = False
        ' This set must match the characters listed in the MayNotContainMessage text.
        Dim invalids() As String = {"~", strFORWARDSLASH, strAT_SIGN, "^", "<", ">"}
        Dim i As Integer
        For i = 0 To invalids.GetUpperBound(0)
            If Not DoReplacement Then
                If StringToTest.Contains(invalids(i)) Then
                    invalidChar = True
                    Exit For
                End If
            Else
                If DoReplacement = True Then
                    Do While StringToTest.IndexOf(invalids(i)) > -1
                        StringToTest = StringToTest.Replace(invalids(i), ReplacementChar)
                        invalidChar = True
                    Loop
                End If
            End If
        Next

        Return invalidChar

    End Function
    ''' <summary>
    ''' returns int value:2 means cancel; 1 means no;
    ''' 0 means yes; option or dialog boxes showing would then
    ''' be processed.
    ''' </summary>
    Public Function KeepChangedData(ByVal callingForm As Form, ByVal dataChanged As Boolean, _
                                    Optional ByVal altText As String = Nothing) As Integer

        Dim msgText As String
        ' As with CleanseName, "" also equals Nothing here, so an empty altText gets the default
        ' question.
        If altText = Nothing Then
            msgText = "Save changes?"
        Else
            msgText = altText
            ' A custom prompt always ends in a question mark; "Discard edits" becomes "Discard
            ' edits?". altText must not be empty, since its last character is read.
            If msgText.Substring(msgText.Length - 1) <> strQUESTION_MARK Then
                msgText += strQUESTION_MARK
            End If
        End If

        ' Starts at 1, so unchanged data and a No answer both return 1; only Yes gives 0 and
        ' Cancel gives 2.
        Dim changeIndicator As Integer = 1
        If dataChanged Then
            With callingForm
                ' A minimised form is restored and focused so the prompt appears over a visible
                ' window.
                If .WindowState = FormWindowState.Minimized Then
                    .WindowState = FormWindowState.Normal
                End If
                .Focus()
            End With

            Dim reply As DialogResult = _
            MessageBox.Show(msgText, "Data Changed", _
                            MessageBoxButtons.YesNoCancel)

            Select Case reply
                Case DialogResult.Yes
                    changeIndicator = 0
                Case DialogResult.Cancel
                    changeIndicator = 2
            End Select
        End If
        Return changeIndicator
    End Function
    ''' <summary>
    ''' Same prompt as KeepChangedData, but the codes start at 0: unchanged data and Yes both return
    ''' 0, No returns 1 and Cancel returns 2, so the two functions cannot be swapped.
    ''' </summary>
    Public Function KeepTreeListData(ByVal callingForm As Form, ByVal dataChanged As Boolean, _
                                     Optional ByVal altText As String = Nothing) As Integer

        Dim msgText As String
        If altText = Nothing Then
            msgText = "Save changes?"
        Else
            msgText = altText
            If msgText.Substring(msgText.Length - 1) <> strQUESTION_MARK Then
                msgText += strQUESTION_MARK
            End If
        End If

        Dim changeIndicator As Integer = 0
        If dataChanged Then
            With callingForm
                If .WindowState = FormWindowState.Minimized Then
                    .WindowState = FormWindowState.Normal
                End If
                .Focus()
            End With

            Dim reply As DialogResult = _
            MessageBox.Show(msgText, "Data Changed", _
                            MessageBoxButtons.YesNoCancel, _
                            MessageBoxIcon.Question)

            Select Case reply
                Case DialogResult.No
                    changeIndicator = 1
                Case DialogResult.Cancel
                    changeIndicator = 2
            End Select
        End If
        Return changeIndicator
    End Function
    Friend Sub LaunchSalesEmail()
        Dim mailText As String
        Dim msg As New C_StringBuilder
        With msg
            ' The result has the form mailto:address?Subject=Title (version); StartProcess hands
            ' it to the default mail handler.
            .AppendString(strEMAIL_PREFIX)
            .AppendString(str2GS_Sales)
            .AppendString(strEMAIL_SUBJECT)
            .AppendString(My.Application.Info.Title)
            .AppendString(strSPACE & strLEFT_PAREN)
            .AppendString(My.Application.Info.Version.ToString)
            .AppendString(strRIGHT_PAREN)
            mailText = .FullText
        End With
        msg = Nothing
        Call New tgs_launch.C_StartProcess().StartProcess(mailText, ProcessWindowStyle.Normal, True)
    End Sub
    ''' <summary>
    ''' Reports the same characters that InvalidMarkerCharacter rejects, with ControlName inserted
    ''' into the sentence.
    ''' </summary>
    Friend Sub MayNotContainMessage(ByVal ControlName As String)
        DisplayError("The " & ControlName & " may not contain ~@^<>" & strFORWARDSLASH)
    End Sub
    ''' <summary>
    ''' Setting Cursor.Current affects only the current cursor and does not persist, so callers pair
    ''' TurnOnHourglass with TurnOnArrow around long work.
    ''' </summary>
    Public Sub TurnOnArrow()
        Cursor.Current = Cursors.Default
    End Sub
    Public Sub TurnOnHourglass()
        Cursor.Current = Cursors.WaitCursor
    End Sub
    ''' <summary>
    ''' SelectionTabs applies only to the selected text, so everything is selected to give the whole
    ''' box the same stops, and then the caller's selection is restored.
    ''' </summary>
    Friend Sub SetRTBTabs(ByRef rtb As RichTextBox)
        Dim savStart As Integer = rtb.SelectionStart
        Dim savLength As Integer = rtb.SelectionLength
        rtb.SelectAll()
        ' 32 stops at 20, 40, up to 640 in steps of 20; with i = 31 the last stop is 20 * 32 =
        ' 640.
        Dim tabArray(31) As Integer
        For i As Integer = 0 To tabArray.GetUpperBound(0)
            tabArray(i) = 20 * (i + 1)
        Next
        rtb.SelectionTabs = tabArray
        rtb.Select(savStart, savLength)
        'this figure encompasses: prefix + Marker[MaxJust10Chars] + ".", taking virtually the whole legal paper width at 20 points per tab, but is tempermental with printers and screen font settings
    End Sub
    ''' <summary>
    ''' Uses Print_Window to make secondary windows for internally used
    ''' diagnostic files.
    ''' </summary>
    ''' <param name="Text">Must be supplied if FilePath is not 
    ''' supplied</param>
    ''' <param name="FilePath">Must be supplied if Text is not 
    ''' supplied</param>
    Private Sub ShowPrintWindow(ByVal Source As String, _
                             Optional ByVal Text As String = "", _
                             Optional ByVal FilePath As String = "", _
                             Optional ByVal OwnerForm As Form = Nothing, _
                             Optional ByVal WrapText As Boolean = False, _
                             Optional ByVal FontCourier As Boolean = True, _
                             Optional ByVal WindowTop As Integer = -1, _
                             Optional ByVal WindowLeft As Integer = -1, _
                             Optional ByVal WindowHeight As Integer = -1, _
                             Optional ByVal WindowWidth As Integer = -1, _
                             Optional ByVal WindowMaximized As Boolean = False)

        'Print source is in fact necessarily a rich text box
        'It's used solely because rtbs have a LoadFile method
        Dim pds As New RichTextBox
        With pds
            If FontCourier Then
                .Font = New Font("Courier New", 8.25, FontStyle.Regular)
            End If
            ' Text takes priority over FilePath; if both are empty the method returns without
            ' opening a window.
            Dim test As Integer = Text.Length
            If test > 0 Then
                .Text = Text
            Else
                test = FilePath.Length
                If test > 0 Then
                    Try
                        ' A file that cannot be loaded produces an error box and no window.
                        .LoadFile(FilePath)
                    Catch ex As Exception
                        DisplayError(ex.Message)
                        Exit Sub
                    End Try
                Else
                    Exit Sub
                End If
            End If
        End With
        Dim docName As String = DocumentName(Source)
        Dim printSource As New C_Print_Source(pds)

        pw = New Print_Window
        With pw
            .DocumentName = docName
            .TitleText = Source
            ' The help topic is chosen from the title prefix, so "QuicBoard Item 2" gets the
            ' QuicBoard topic and "Overview" gets the overview topic; other titles leave HelpTopic
            ' unset.
            If Source.StartsWith(strQUICBOARD) Then
                .HelpTopic = strQUICBOARD_HELP
            ElseIf Source.StartsWith(strOVERVIEW) Then
                .HelpTopic = strOVERVIEW_HELP
            End If
            .WrapText = WrapText
            pw.FormTop = WindowTop
            pw.FormLeft = WindowLeft
            pw.FormHeight = WindowHeight
            pw.FormWidth = WindowWidth
            pw.FormMaximized = WindowMaximized
            ' With no owner Go is used; with an owner GoShow ties the window to that form, which
            ' is what FloatOverview relies on.
            If OwnerForm Is Nothing Then
                .Go(printSource)
            Else
                .GoShow(printSource, OwnerForm)
            End If

        End With
    End Sub
    ''' <summary>
    ''' Adds a blank line and "Continue?" after MsgText; Cancel is the default button, so pressing
    ''' Enter returns False and only an explicit OK returns True.
    ''' </summary>
    Friend Function UserIsSerious(ByRef MsgText As String, ByRef TitleText As String) As Boolean
        Dim bldr As New C_StringBuilder
        Dim fullText As String
        With bldr
            .AppendString(MsgText)
            .AppendString(ControlChars.CrLf)
            .AppendString(ControlChars.CrLf)
            .AppendString("Continue?")
            fullText = .FullText
        End With
        Dim answer As DialogResult
        answer = MessageBox.Show(fullText, TitleText, _
                                 MessageBoxButtons.OKCancel, _
                                 MessageBoxIcon.Question, _
                                 MessageBoxDefaultButton.Button2)
        If answer = DialogResult.OK Then
            Return True
        Else
            Return False
        End If
    End Function
End Module
