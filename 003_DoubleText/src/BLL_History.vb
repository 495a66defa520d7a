' Keeps a per-user history of repeated responses for one library file and stores it as XML in the
' library folder, under the library file name passed through FilenameSansExtension, then "_", the
' user ID and ".DbHi". The history is two lists held in a C_History_File, one of
' C_History_Responses and one of timestamps, which Add and RemoveAt keep at matching indexes. The
' constructor validates the folder and the library file. LoadFile then builds the paths, converts
' or deletes an older .DbH text file and reads the XML, and Save writes it back. Failures are
' reported through ErrorMsg and AnError rather than exceptions.
Imports System.Xml.Serialization
Imports System.IO
Imports tgs_strings
Imports tgs_stringbuilder
Imports tgs_arrays
Imports tgs_folders_and_files

Public Class BLL_History
#Region "Fields"
    Private mtDbCFilename As String = ""
    Private mtErrorMsg As String = ""
    ''' <summary>
    ''' Empty until LoadFile builds it, so Save and RemoveAll depend on LoadFile having run.
    ''' </summary>
    Private mtHistoryFilePath As String = ""
    Private mtLibraryPath As String = ""
    Private mtUserID As String = ""
    Private moHistoryFile As C_History_File = Nothing
    ''' <summary>
    ''' A working record used only while a legacy file is converted; it is reset to Nothing
    ''' afterwards.
    ''' </summary>
    Private moHistory_Responses As C_History_Responses = Nothing
#End Region 'Fields
#Region "Constructors"
    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal LibraryPath As String, _
            ByVal DbCFilename As String, _
            ByVal UserID As String)

        mtUserID = UserID

        ' The folder is checked first because DbCFileValid reads mtLibraryPath. If either check
        ' fails, LoadFile is not called and ErrorMsg holds the reason.
        If FolderValid(LibraryPath) = False Then
            Exit Sub
        End If

        Dim loStrings As New C_Strings
        ' The stored path is later concatenated directly with file names.
        mtLibraryPath = loStrings.AddChar(LibraryPath, "\")

        If DbCFileValid(DbCFilename) = False Then
            Exit Sub
        End If

        mtDbCFilename = DbCFilename
        LoadFile()
    End Sub
#End Region 'Constructors
#Region "Methods"

    ''' <summary>
    ''' Appends one set of responses and its timestamp at the same index in the two lists. A missing
    ''' timestamp defaults to the current time as 14 digits, from the year down to the seconds.
    ''' Nothing is added when no history is loaded, for example after RemoveAll.
    ''' </summary>
    Public Sub Add(ByVal RepeatHistory As C_History_Responses, _
            Optional ByVal TimeStamp As String = "")

        If TimeStamp.Length <= 0 Then
            TimeStamp = Now.ToString("yyyyMMddHHmmss")
        End If

        If moHistoryFile Is Nothing Then
            Exit Sub
        End If

        With moHistoryFile
            .RepeatResponses.Add(RepeatHistory)
            Dim loTimeStamp As New C_History_Timestamp
            loTimeStamp.TimeStamp = TimeStamp
            .TimeStamps.Add(loTimeStamp)
        End With

    End Sub

    ''' <summary>
    ''' Drops the in-memory history and deletes the .DbHi file. Add then does nothing until LoadFile
    ''' runs again.
    ''' </summary>
    Public Sub RemoveAll()
        moHistoryFile = Nothing
        mtErrorMsg = ""

        Try
            If File.Exists(mtHistoryFilePath) Then
                File.Delete(mtHistoryFilePath)
            End If
        Catch err As Exception
            mtErrorMsg = err.Message
        End Try

    End Sub

    ''' <summary>
    ''' Removes the timestamp and the responses at Index, and reports an out-of-range index through
    ''' ErrorMsg. When the last entry goes, the whole history and its file are removed.
    ''' </summary>
    Public Sub RemoveAt(ByVal Index As Integer)
        If moHistoryFile Is Nothing Then
            Exit Sub
        End If

        mtErrorMsg = ""

        Try
            moHistoryFile.TimeStamps.RemoveAt(Index)
            moHistoryFile.RepeatResponses.RemoveAt(Index)
        Catch err As Exception
            mtErrorMsg = err.Message
            Exit Sub
        End Try

        If moHistoryFile.TimeStamps.Count <= 0 Then
            RemoveAll()
        End If

    End Sub

    ''' <summary>
    ''' Needs the library path, the library file name and the user ID; each one that is empty is
    ''' reported with its own message.
    ''' </summary>
    Public Sub LoadFile()
        mtErrorMsg = ""

        If mtLibraryPath.Length <= 0 Then
            mtErrorMsg = "Path for Double Text library folder not provided"
            Exit Sub
        End If

        If mtDbCFilename.Length <= 0 Then
            mtErrorMsg = "Double Text library filename not provided"
            Exit Sub
        End If

        If mtUserID.Length <= 0 Then
            mtErrorMsg = "User ID not provided"
            Exit Sub
        End If

        Dim loStringBuilder As New C_StringBuilder
        Dim loFolder_And_Files As New C_Folders_And_Files
        Dim ltFilenameSansExt As String = ""
        Dim ltLegacyPath As String = ""

        ' Builds the base name, then the legacy .DbH path and the current .DbHi path from it
        ' inside the library folder.
        With loStringBuilder
            .AppendString(loFolder_And_Files.FilenameSansExtension(mtDbCFilename))
            .AppendString("_")
            .AppendString(mtUserID)
            ltFilenameSansExt = .FullText
            .Clear()
            .AppendString(mtLibraryPath)
            .AppendString(ltFilenameSansExt)
            .AppendString(".DbH")
            ltLegacyPath = .FullText
            .Clear()
            .AppendString(mtLibraryPath)
            .AppendString(ltFilenameSansExt)
            .AppendString(".DbHi")
            mtHistoryFilePath = .FullText
        End With

        ' When both files exist, the .DbHi file is kept and the legacy file is only deleted. When
        ' only the legacy file exists it is converted, and a successful conversion ends loading
        ' with the converted history in memory.
        If File.Exists(ltLegacyPath) Then

            If File.Exists(mtHistoryFilePath) Then

                Try
                    File.Delete(ltLegacyPath)
                Catch err As Exception
                    ' Don't need to do anything
                End Try

            Else
                ConvertLegacyFile(ltLegacyPath)

                If moHistoryFile Is Nothing = False Then
                    Exit Sub
                End If

            End If

        End If

        ' If there was no legacy file or its conversion produced nothing, start from an empty
        ' history. ReadXML replaces it when a .DbHi file exists.
        InstantiateHistoryFile()

        If File.Exists(mtHistoryFilePath) Then
            Dim loHistoryFile As New C_History_File

            moHistoryFile = loFolder_And_Files.ReadXML(mtHistoryFilePath, _
                    loHistoryFile.GetType(), _
                    mtErrorMsg)
        End If

    End Sub

    ''' <summary>
    ''' Writes to the .DbHi path built by LoadFile and reports any failure through ErrorMsg.
    ''' </summary>
    Public Sub Save()
        Dim loFolder_And_Files As New C_Folders_And_Files
        Dim loHistoryFile As New C_History_File

        mtErrorMsg = ""
        loFolder_And_Files.WriteXML(mtHistoryFilePath, _
                moHistoryFile, _
                loHistoryFile.GetType(), _
                False, _
                mtErrorMsg)

    End Sub

    ''' <summary>
    ''' Reads the legacy text format line by line. A row starting with P or R opens a repeat and
    ''' carries its timestamp after the first character; rows before the first such row are ignored.
    ''' Every other row starts with a type digit (1 section, 2 orphan, 3 block, 4 marker or insert),
    ''' and its fields are separated by %^&amp;. A repeat is added when the next repeat row arrives
    ''' or the file ends, and only if at least one of its rows was stored.
    ''' </summary>
    Private Sub ConvertLegacyFile(ByVal LegacyPath As String)
        Dim loReader As StreamReader = File.OpenText(LegacyPath)
        Dim lbStarted As Boolean = False
        Dim lbStored As Boolean = False
        Dim lbInserts As Boolean = False
        Dim ltNewRow As String = ""
        ' These two prefixes are never reassigned, so any row starting with P or R starts a
        ' repeat.
        Dim ltCurRepeat As String = "P"
        Dim ltNextRepeat As String = "R"
        Dim ltTimeStamp As String = Nothing
        Dim atFields() As String = Nothing

        Dim loString As New C_Strings
        Dim loArray As New C_Arrays
        Dim ltRowType As String = ""
        ReDim atFields(-1)

        While loReader.Peek <> -1
            ltNewRow = loReader.ReadLine()

            If lbStarted Then

                ' While an insert is open, each row that neither starts a repeat nor begins with a
                ' type digit continues the insert's response, and the pieces are joined with %^&.
                ' For example, "a" on the insert row followed by a row "b" builds "a%^&b%^&". It
                ' is stored as "a%^&b" once a normal row arrives, and that row is then processed
                ' as usual.
                If lbInserts Then

                    If ltNewRow.StartsWith(ltCurRepeat) = False _
                            AndAlso ltNewRow.StartsWith(ltNextRepeat) = False _
                            AndAlso ltNewRow.StartsWith("1") = False _
                            AndAlso ltNewRow.StartsWith("2") = False _
                            AndAlso ltNewRow.StartsWith("3") = False _
                            AndAlso ltNewRow.StartsWith("4") = False Then
                        atFields(2) &= ltNewRow & "%^&" ' Add to array
                        Continue While
                    End If

                    loArray.AddStringToArray(moHistory_Responses.InsertUsersResponse, loString.RemoveTrailingChar(atFields(2), "%^&"))
                    lbInserts = False
                End If

            End If

            If lbInserts = False Then

                If ltNewRow.StartsWith(ltCurRepeat) _
                        OrElse ltNewRow.StartsWith(ltNextRepeat) Then

                    ' InstantiateHistoryFile is needed here because Add does nothing without a
                    ' history.
                    If moHistory_Responses Is Nothing = False Then

                        If lbStored Then
                            InstantiateHistoryFile()
                            Add(moHistory_Responses, ltTimeStamp)
                        End If

                    End If

                    ltTimeStamp = ltNewRow.Substring(1)
                    moHistory_Responses = New C_History_Responses
                    lbStarted = True
                    lbStored = False
                    Continue While
                End If

                If lbStarted = False Then
                    Continue While
                End If

                ' Every row is split, an orphan row too, so that its type is read from this row and
                ' not from the previous row's fields.
                atFields = loString.SplitMultiple(ltNewRow, "%^&", True)

                ' The type digit is taken off the first field, so atFields(0) then holds the rest,
                ' such as a marker key.
                ltRowType = atFields(0).Substring(0, 1)
                atFields(0) = atFields(0).Substring(1)

                Select Case ltRowType

                    Case "1"

                        ' Section rows need exactly two fields, a name and a line number. The
                        ' section type is always Unknown and the increment is always "0".
                        If atFields.GetUpperBound(0) <> 1 Then
                            Continue While
                        End If

                        IncrementHistorySequence(M_Enums.HistoryType.Section)
                        loArray.AddStringToArray(moHistory_Responses.SectionType, CStr(M_Enums.PPCLSectionType.Unknown))
                        loArray.AddStringToArray(moHistory_Responses.SectionName, atFields(0))
                        loArray.AddStringToArray(moHistory_Responses.SectionLineNumber, atFields(1))
                        loArray.AddStringToArray(moHistory_Responses.SectionIncrement, "0")
                        lbStored = True

                    Case "2"

                        If ltNewRow.Length <= 1 Then
                            Continue While
                        End If

                        ' The orphan number is the whole row after the type digit, not a split
                        ' field.
                        loArray.AddIntegerToArray(moHistory_Responses.Orphans, CInt(ltNewRow.Substring(1)))
                        lbStored = True

                    Case "3"
                        IncrementHistorySequence(M_Enums.HistoryType.Block)

                        If atFields.GetUpperBound(0) < 0 Then
                            Continue While
                        End If

                        ' The first character after the type digit is the block type and the rest
                        ' is the block name. The group name comes from a third field when there is
                        ' one, and is empty otherwise.
                        loArray.AddStringToArray(moHistory_Responses.BlockType, atFields(0).Substring(0, 1))
                        loArray.AddIntegerToArray(moHistory_Responses.BlockIteration, 0)
                        loArray.AddStringToArray(moHistory_Responses.BlockName, atFields(0).Substring(1))

                        If atFields.GetUpperBound(0) = 2 Then
                            loArray.AddStringToArray(moHistory_Responses.BlockGroupName, atFields(2))
                        Else
                            loArray.AddStringToArray(moHistory_Responses.BlockGroupName, "")
                        End If

                        lbStored = True

                    Case "4" ' Assumption of uncorrupted file 

                        If atFields.GetUpperBound(0) < 1 Then
                            Continue While
                        End If

                        ' The key in atFields(0) selects the layout. I/ starts an insert, LP/ and
                        ' LT/ keep only a default response, and F/ and FP/ store nothing but still
                        ' mark the repeat as stored. Any other key takes a prompt name plus an
                        ' optional user response and an optional default response.
                        Select Case atFields(0)

                            Case "I/"
                                IncrementHistorySequence(M_Enums.HistoryType.Insert)
                                loArray.AddStringToArray(moHistory_Responses.InsertKey, atFields(0))
                                loArray.AddStringToArray(moHistory_Responses.InsertPromptName, atFields(1))

                                If atFields.GetUpperBound(0) < 2 Then
                                    ' An insert row without a response gets an empty third slot,
                                    ' so continuation rows can be appended to it.
                                    ReDim atFields(2)
                                Else
                                    atFields(2) &= "%^&" ' Terminator is removed by calling routine
                                End If

                                lbInserts = True
                                ' Insert responses are sometimes in multiple rows.
                            Case "LP/" _
                                    , "LT/"
                                IncrementHistorySequence(M_Enums.HistoryType.Marker)
                                loArray.AddStringToArray(moHistory_Responses.MarkerKey, atFields(0))
                                loArray.AddStringToArray(moHistory_Responses.MarkerPromptName, "")
                                loArray.AddStringToArray(moHistory_Responses.MarkerUsersResponse, "")
                                loArray.AddStringToArray(moHistory_Responses.MarkerDefaultResponse, atFields(1))
                            Case "FP/" _
                                    , "F/"

                            Case Else
                                IncrementHistorySequence(M_Enums.HistoryType.Marker)
                                loArray.AddStringToArray(moHistory_Responses.MarkerKey, atFields(0))
                                loArray.AddStringToArray(moHistory_Responses.MarkerPromptName, atFields(1))

                                If atFields.GetUpperBound(0) >= 2 Then
                                    loArray.AddStringToArray(moHistory_Responses.MarkerUsersResponse, atFields(2))
                                Else
                                    loArray.AddStringToArray(moHistory_Responses.MarkerUsersResponse, "")
                                End If

                                If atFields.GetUpperBound(0) = 3 Then
                                    loArray.AddStringToArray(moHistory_Responses.MarkerDefaultResponse, atFields(3))
                                Else
                                    loArray.AddStringToArray(moHistory_Responses.MarkerDefaultResponse, "")
                                End If
                        End Select

                        lbStored = True

                End Select

            End If

        End While

        ' An insert still open at the end of the file is stored as the next row would store it.
        If lbInserts Then
            loArray.AddStringToArray(moHistory_Responses.InsertUsersResponse, loString.RemoveTrailingChar(atFields(2), "%^&"))
        End If

        If moHistory_Responses Is Nothing = False Then

            If lbStored Then
                InstantiateHistoryFile()
                Add(moHistory_Responses, ltTimeStamp)
            End If

        End If

        moHistory_Responses = Nothing
        loReader.Close()
        loReader.Dispose()

        ' If saving fails, the history and the message are dropped, so LoadFile continues as if
        ' there were no legacy file, and the legacy file is kept. The legacy file is deleted only
        ' after a successful save.
        If moHistoryFile Is Nothing = False Then
            Save()

            If AnError Then
                moHistoryFile = Nothing
                mtErrorMsg = ""
            Else

                Try
                    File.Delete(LegacyPath)
                Catch err As Exception
                    ' Don't need to do anything
                End Try

            End If

        End If

    End Sub

    ''' <summary>
    ''' Returns True only when the file exists in the library folder; otherwise it returns False
    ''' with the reason in ErrorMsg.
    ''' </summary>
    Private Function DbCFileValid(ByVal DbCFilename As String) As Boolean
        Dim bFileFound As Boolean = False
        mtErrorMsg = ""

        If mtLibraryPath.Length <= 0 Then
            mtErrorMsg = "Path to library folder not provided"
            Exit Function
        End If

        If File.Exists(mtLibraryPath & DbCFilename) Then
            Return True
        Else
            mtErrorMsg = "Double Text library file not found"
        End If

        Return bFileFound
    End Function

    Private Function FolderValid(ByVal LibraryPath As String) As Boolean
        mtErrorMsg = ""
        Dim loFolderExists As New C_FolderExists(LibraryPath, False)

        If loFolderExists.FolderExists Then
            Return True
        Else
            mtErrorMsg = "Double Text library folder not found"
            Return False
        End If

    End Function

    ''' <summary>
    ''' Records the order of items within a repeat: the item type goes into HistoryType, and the
    ''' item's position in that type's own arrays goes into HistoryIndex. It runs before the item is
    ''' added, so the upper bound plus one is the new item's index. With two sections already stored
    ''' the upper bound is 1 and the new section gets 2; an empty array gives 0.
    ''' </summary>
    Private Sub IncrementHistorySequence(ByVal HistType As M_Enums.HistoryType)
        Dim loArray As New C_Arrays
        loArray.AddStringToArray(moHistory_Responses.HistoryType, CStr(HistType))
        Dim liCurBlockIndex As Integer = 0

        Select Case HistType
            Case Is = M_Enums.HistoryType.Block
                liCurBlockIndex = moHistory_Responses.BlockType.GetUpperBound(0)
            Case Is = M_Enums.HistoryType.Marker
                liCurBlockIndex = moHistory_Responses.MarkerKey.GetUpperBound(0)
            Case Is = M_Enums.HistoryType.Insert
                liCurBlockIndex = moHistory_Responses.InsertKey.GetUpperBound(0)
            Case Is = M_Enums.HistoryType.Section
                liCurBlockIndex = moHistory_Responses.SectionName.GetUpperBound(0)
        End Select

        loArray.AddIntegerToArray(moHistory_Responses.HistoryIndex, liCurBlockIndex + 1)
    End Sub

    ''' <summary>
    ''' An existing history is kept, so all repeats added during a conversion accumulate in one
    ''' history.
    ''' </summary>
    Private Sub InstantiateHistoryFile()
        If moHistoryFile Is Nothing = False Then
            Exit Sub
        End If

        moHistoryFile = New C_History_File
    End Sub

#End Region 'Methods
#Region "Properties"

    ''' <summary>
    ''' Reflects only the most recent operation, because each one clears the message first.
    ''' </summary>
    Public ReadOnly Property AnError() As Boolean
        Get
            If mtErrorMsg.Length > 0 Then
                Return True
            End If

            Return False
        End Get
    End Property

    Public Property DbCFilename() As String
        Get
            Return mtDbCFilename
        End Get
        Set(ByVal Filename As String)

            ' An invalid name keeps the previous one and leaves the reason in ErrorMsg. The
            ' history is not reloaded, so LoadFile must be called to use a new name.
            If DbCFileValid(Filename) Then
                mtDbCFilename = Filename
            End If

        End Set
    End Property

    Public ReadOnly Property ErrorMsg() As String
        Get
            Return mtErrorMsg
        End Get
    End Property

    Public Property LibraryPath() As String
        Get
            Return mtLibraryPath
        End Get
        Set(ByVal LibPath As String)
            ' An invalid folder keeps the previous path and leaves the reason in ErrorMsg.
            ' LoadFile must be called to use the new path.
            If FolderValid(LibPath) Then
                Dim loStrings As New C_Strings
                mtLibraryPath = loStrings.AddChar(LibPath, "\")
            End If

        End Set
    End Property

    ''' <summary>
    ''' Returns Nothing when no history is loaded or Index is out of range.
    ''' </summary>
    Default Public ReadOnly Property Responses(ByVal Index As Integer) As C_History_Responses
        Get

            Try
                Return moHistoryFile.RepeatResponses.Item(Index)
            Catch err As Exception
                Return Nothing
            End Try

        End Get
    End Property

    Public ReadOnly Property Timestamp(ByVal Index As Integer) As C_History_Timestamp
        Get

            Try
                Return moHistoryFile.TimeStamps.Item(Index)
            Catch err As Exception
                Return Nothing
            End Try

        End Get
    End Property

    ''' <summary>
    ''' Returns 0 when no history is loaded.
    ''' </summary>
    Public ReadOnly Property TimestampCount() As Integer
        Get

            Try
                Return moHistoryFile.TimeStamps.Count
            Catch err As Exception
                Return 0
            End Try

        End Get
    End Property

    Public Property UserID() As String
        Get
            Return mtUserID
        End Get
        Set(ByVal UserIdentification As String)
            mtUserID = UserIdentification
        End Set
    End Property

#End Region 'Properties
End Class
