' Writes one library text file into a folder and reports problems through an error message rather
' than exceptions for the checks and file setup. Callers set the write-only properties, call Save
' with a folder path, then read AnError and ErrorMsg. Save checks the folder, then EditOK
' validates and completes the filename and title, then any existing file is deleted and a new one
' is written. The file holds a type header line, a title line, an optional reminder block and the
' body text, which may start with marker lines.
Option Explicit On
Option Infer Off
Option Strict On
Imports tgs_folders_and_files
Imports tgs_strings
Imports tgs_stringbuilder
Public Class C_Library_File_New
    Private mbPPCLFile As Boolean = False
    Private mbRepetitionReview As Boolean = False
    Private mbResponseHistory As Boolean = False
    Private mtErrorMsg As String = ""
    Private mtFilename As String = ""
    Private mtReminder As String = ""
    ''' <summary>
    ''' These marker lines go at the very start of the body when RepetitionReview or ResponseHistory
    ''' is set. Each goes on its own line, with the review marker first.
    ''' </summary>
    Private mtRepReviewMarker As String = "~@>ACTRVW<@~"
    Private mtRespHistoryMarker As String = "~@>RESHST<@~"
    Private mtRTBText As String = ""
    Private mtTitle As String = ""

    ''' <summary>
    ''' Stops at the first failure and leaves the reason in mtErrorMsg. Failures in the folder
    ''' check, EditOK, the delete and the create are caught, but an exception while writing lines
    ''' passes up to the caller after the writer is closed.
    ''' </summary>
    Public Sub Save(ByVal FolderPath As String)
        Dim loStringBuilder As New C_StringBuilder
        Dim loFolder As New C_FolderExists(FolderPath, False)
        If loFolder.FolderExists = False Then
            With loStringBuilder
                .AppendString("Library folder not found")
                .AppendString(vbCrLf)
                .AppendString(vbCrLf)
                .AppendString(FolderPath)
                mtErrorMsg = .FullText
            End With
            Exit Sub
        End If

        ' EditOK must run before the path is built, because it may append .DbC to mtFilename and
        ' fill in an empty title.
        If Me.EditOK() = False Then Exit Sub

        Dim loStrings As New C_Strings
        Dim ltFilePath As String = loStrings.AddChar(FolderPath, "\") & mtFilename
        ' An existing file of the same name is deleted first so the new content replaces it
        ' completely.
        If System.IO.File.Exists(ltFilePath) = True Then
            Try
                System.IO.File.Delete(ltFilePath)
            Catch ex As Exception
                mtErrorMsg = ex.Message
                Exit Sub
            End Try
        End If

        Dim loSWriter As System.IO.StreamWriter
        Try
            loSWriter = System.IO.File.CreateText(ltFilePath)
        Catch ex As Exception
            mtErrorMsg = ex.Message
            Exit Sub
        End Try

        Try
        Select Case mbPPCLFile
            Case False
                loSWriter.WriteLine("~~~DOUBLETEXT")
            Case True
                loSWriter.WriteLine("~~~DOUBLETEXT/PPCL")
        End Select

        With loStringBuilder
            ' The same builder held the folder error text, so it is cleared before the title line
            ' is built.
            .Clear()
            .AppendString("~~~CCTITLE: ")
            .AppendString(mtTitle)
            loSWriter.WriteLine(.FullText)
        End With

        If mtReminder.Length > 0 Then
            loSWriter.WriteLine("~~~CCHEADERSTART")
            loSWriter.WriteLine(mtReminder)
            loSWriter.WriteLine("~~~CCHEADEREND")
        End If

        ' Example: with both flags set, the body "abc" becomes the review marker, CrLf, the
        ' history marker, CrLf, then "abc". The text is inserted by putting an empty selection at
        ' position 0 in a temporary RichTextBox and replacing it.
        If mbRepetitionReview = True OrElse mbResponseHistory = True Then
            Dim ltInsert As String = ""
            If mbRepetitionReview = True Then ltInsert = mtRepReviewMarker & vbCrLf
            If mbResponseHistory = True Then ltInsert &= mtRespHistoryMarker & vbCrLf
            Dim loRichTextBox As New RichTextBox
            loRichTextBox.Text = mtRTBText
            loRichTextBox.SelectionStart = 0
            loRichTextBox.SelectionLength = 0
            loRichTextBox.SelectedText = ltInsert
            ' mtRTBText keeps the prefixed text afterwards, so calling Save again on the same
            ' object inserts the markers a second time.
            mtRTBText = loRichTextBox.Text
            loRichTextBox.Dispose()
            loRichTextBox = Nothing
        End If

        loSWriter.WriteLine(loStrings.RemoveTrailingCrLf(mtRTBText))
        Finally
            loSWriter.Close()
            loSWriter.Dispose()
        End Try
    End Sub

    Public ReadOnly Property AnError() As Boolean
        Get
            Return mtErrorMsg.Length > 0
        End Get
    End Property

    Public ReadOnly Property ErrorMsg() As String
        Get
            Return mtErrorMsg
        End Get
    End Property

    Public WriteOnly Property Filename() As String
        Set(ByVal Value As String)
            mtFilename = Value
        End Set
    End Property

    Public WriteOnly Property PPCLFile() As Boolean
        Set(ByVal value As Boolean)
            mbPPCLFile = value
        End Set
    End Property

    Public WriteOnly Property Reminder() As String
        Set(ByVal Value As String)
            mtReminder = Value
        End Set
    End Property

    Public WriteOnly Property RepetitionReview() As Boolean
        Set(ByVal Value As Boolean)
            mbRepetitionReview = Value
        End Set
    End Property

    Public WriteOnly Property ResponseHistory() As Boolean
        Set(ByVal Value As Boolean)
            mbResponseHistory = Value
        End Set
    End Property

    Public WriteOnly Property RTBText() As String
        Set(ByVal Value As String)
            mtRTBText = Value
        End Set
    End Property

    Public WriteOnly Property Title() As String
        Set(ByVal Value As String)
            mtTitle = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns False and sets a message when the filename is empty or the body holds only
    ''' whitespace and line breaks. Otherwise mtFilename ends in .DbC afterwards and an empty title
    ''' is taken from the name. Example: "Notes" with no title becomes "Notes.DbC" titled "Notes".
    ''' The suffix test is case-sensitive, so "Notes.dbc" becomes "Notes.dbc.DbC" titled
    ''' "Notes.dbc".
    ''' </summary>
    Private Function EditOK() As Boolean
        Dim lbEditsOK As Boolean = False

        If mtFilename.Length <= 0 Then
            mtErrorMsg = "A filename is required"
            Return lbEditsOK
        End If

        If mtFilename.EndsWith(".DbC") = False Then mtFilename &= ".DbC"
        If mtTitle.Length <= 0 Then mtTitle = mtFilename.Substring(0, (mtFilename.Length - ".DbC".Length))

        Dim loStrings As New C_Strings
        ' Only a local copy is trimmed for this check; mtRTBText itself is not changed here.
        Dim ltText As String = mtRTBText.Trim
        Do While ltText.EndsWith(vbCrLf) = True
            'remove, retrim until no vbcrlfs remain at end of text
            ltText = loStrings.RemoveTrailingCrLf(ltText)
            ltText = ltText.Trim
        Loop
        If ltText.Length <= 0 Then
            mtErrorMsg = "Text is required"
            Return lbEditsOK
        End If

        lbEditsOK = True
        Return lbEditsOK
    End Function

End Class
