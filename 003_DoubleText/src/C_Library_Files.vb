' Keeps the ordered list of library file names found in one folder and stores that order in a
' per-computer view file beside them. The constructor builds the folder and view-file paths, then
' fills the list either by scanning the folder or, when asked, from the view file. Callers change
' the in-memory list with Add, Remove, MoveUp, MoveDown, Sort and RemoveAll and write it back with
' Save. Refresh rescans the folder and overwrites the view file.
Option Strict On
Option Compare Binary
Option Infer Off

Imports tgs_arrays
Imports dradeto
Imports tgs_folders_and_files

Public Class C_Library_Files
    ''' <summary>
    ''' The extension is stored lower-case as ".dbc" and compared with lower-cased file names, so
    ''' the folder scan matches it in any letter case.
    ''' </summary>
    Private mtFilenameExt As String = ".DbC".ToLower
    Private mtLibraryPath As String = ""
    Private mtLibViewPath As String = ""
    Private mtLibraryFiles() As String = New String() {}

    Public Sub New(ByVal LibraryPath As String, Optional ByVal CreateLibViewFile As Boolean = False)
        Dim loStrings As New tgs_strings.C_Strings
        ' The path keeps a trailing backslash so file names can be appended directly, as FilePath
        ' and ReadLibView do.
        mtLibraryPath = loStrings.AddChar(LibraryPath, "\")
        loStrings = Nothing

        ' Example: library path D:\Lib with computer name PC1 gives D:\Lib\LibView_PC1.DbV, so
        ' each computer keeps its own order for a shared folder.
        Dim loStringBuilder As New tgs_stringbuilder.C_StringBuilder
        With loStringBuilder
            .AppendString(mtLibraryPath)
            .AppendString("LibView")
            .AppendString("_")
            .AppendString(M_Common.gtComputerName)
            .AppendString(".DbV")
            mtLibViewPath = .FullText
        End With
        loStringBuilder = Nothing

        Me.PopulateFilesArray(CreateLibViewFile)
    End Sub

    Public Sub Add(ByVal Filename As String)
        Dim loArrays As New C_Arrays
        loArrays.AddStringToArray(mtLibraryFiles, Filename)
    End Sub

    Public Sub MoveDown(ByVal Index As Integer)
        Dim loArrays As New C_Arrays
        loArrays.MoveStringArrayItem(mtLibraryFiles, Index, 1)
    End Sub

    Public Sub MoveUp(ByVal Index As Integer)
        Dim loArrays As New C_Arrays
        loArrays.MoveStringArrayItem(mtLibraryFiles, Index, -1)
    End Sub

    ''' <summary>
    ''' The rescan replaces any custom order with the folder's listing order. The view file is only
    ''' rewritten when the scan succeeded.
    ''' </summary>
    Public Sub Refresh()
        If Me.ReadAllDTFiles() = True Then Me.Save()
    End Sub

    ''' <summary>
    ''' Compares each entry's name without its extension to Filename exactly and drops every match.
    ''' If nothing remains, the array ends with upper bound -1, which Count reports as 0.
    ''' </summary>
    Public Sub Remove(ByVal Filename As String)
        Dim ltNewLibraryFiles() As String = New String() {}
        Dim loArrays As New C_Arrays
        For i As Integer = 0 To mtLibraryFiles.GetUpperBound(0)
            If Me.FileNameLessExtension(i) <> Filename Then loArrays.AddStringToArray(ltNewLibraryFiles, mtLibraryFiles(i))
        Next
        ReDim mtLibraryFiles(ltNewLibraryFiles.GetUpperBound(0))
        ltNewLibraryFiles.CopyTo(mtLibraryFiles, 0)
    End Sub

    Public Sub RemoveAll()
        ReDim mtLibraryFiles(-1)
    End Sub

    Public Sub Save()
        ' Overwrites the view file with one file name per line, in the current list order.
        Dim loFile As New System.IO.StreamWriter(mtLibViewPath, False)
        Try
            For i As Integer = 0 To mtLibraryFiles.GetUpperBound(0)
                loFile.WriteLine(mtLibraryFiles(i))
            Next
        Finally
            loFile.Close()
            loFile.Dispose()
        End Try
    End Sub

    Public Sub Sort()
        Dim loActive As New C_String_Sort_ASC
        loActive.Sort(mtLibraryFiles, Nothing, True)
    End Sub

    Public ReadOnly Property Count() As Integer
        Get
            Return (mtLibraryFiles.GetUpperBound(0) + 1)
        End Get
    End Property

    Default Public ReadOnly Property FileName(ByVal Index As Integer) As String
        Get
            Return mtLibraryFiles(Index)
        End Get
    End Property

    Public ReadOnly Property FileNameLessExtension(ByVal Index As Integer) As String
        Get
            Dim lofolders_and_files As New C_Folders_And_Files
            Return lofolders_and_files.FilenameSansExtension(mtLibraryFiles(Index))
        End Get
    End Property

    Public ReadOnly Property FilePath(ByVal Index As Integer) As String
        Get
            Return mtLibraryPath & mtLibraryFiles(Index)
        End Get
    End Property

    ''' <summary>
    ''' Without CreateLibViewFile, the folder is only scanned and nothing is written. With it, a
    ''' missing view file is created from the scan, but only when the scan succeeded and found at
    ''' least one file. An existing view file is read and then rewritten, which drops entries whose
    ''' files are gone.
    ''' </summary>
    Private Sub PopulateFilesArray(ByVal CreateLibViewFile As Boolean)
        Select Case CreateLibViewFile
            Case False
                Me.ReadAllDTFiles()
            Case True
                Dim loFile As New tgs_folders_and_files.C_FileExists(mtLibViewPath)
                With loFile
                    Select Case .FileExists
                        Case False
                            If Me.ReadAllDTFiles() = True Then
                                If mtLibraryFiles.GetUpperBound(0) >= 0 Then Me.Save()
                            End If
                        Case True
                            Me.ReadLibView()
                            Me.Save()
                    End Select
                End With
        End Select
    End Sub

    ''' <summary>
    ''' Appends to the current list only names whose files still exist in the library folder. Files
    ''' in the folder that the view file does not list are not added.
    ''' </summary>
    Private Sub ReadLibView()
        Dim loFileStream As New System.IO.StreamReader(mtLibViewPath)
        Dim loArrays As New C_Arrays
        Dim ltText As String
        Try
            Do While loFileStream.Peek <> -1
                ltText = loFileStream.ReadLine
                If System.IO.File.Exists(mtLibraryPath & ltText) = True Then loArrays.AddStringToArray(mtLibraryFiles, ltText)
            Loop
        Finally
            loFileStream.Close()
            loFileStream.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Lists the files directly in the library folder and keeps the non-hidden ones whose names end
    ''' in the extension. Returns False on any exception and keeps whatever entries were added
    ''' before the failure. Messages starting with "Access to the path" are not shown; any other
    ''' message is shown to the user.
    ''' </summary>
    Private Function ReadAllDTFiles() As Boolean
        Dim lbRead As Boolean = True
        Dim ltFilename As String = ""
        Dim loFolders_and_files As New C_Folders_And_Files
        Dim loArrays As New C_Arrays
        ReDim mtLibraryFiles(-1)
        Try
            For Each ltFile As String In System.IO.Directory.GetFiles(mtLibraryPath)
                ltFilename = loFolders_and_files.FilenameFromPath(ltFile, False)
                If ltFilename.ToLower.EndsWith(mtFilenameExt) = True Then
                    Dim loFileAttributes As System.IO.FileAttributes
                    ' Masking with Hidden isolates that one flag, so a file that is both hidden
                    ' and read-only is still skipped.
                    loFileAttributes = (System.IO.File.GetAttributes(ltFile) And System.IO.FileAttributes.Hidden)
                    If loFileAttributes <> System.IO.FileAttributes.Hidden Then
                        loArrays.AddStringToArray(mtLibraryFiles, ltFilename)
                    End If
                End If
            Next

        Catch ex As Exception
            If ex.Message.StartsWith("Access to the path") = False Then M_Common.DisplayOops(ex.Message, False, "Error")
            lbRead = False
        End Try
        Return lbRead
    End Function

End Class
