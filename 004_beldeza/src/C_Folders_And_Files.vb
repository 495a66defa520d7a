Namespace Global.tgs_folders_and_files

    ''' <summary>
    ''' Paths are split at "\" as the callers build them, and also at the host's own separator,
    ''' which is what the dialogs return.
    ''' </summary>
    Public Class C_Folders_And_Files


#Region "Members"


        Public Sub New()


        End Sub

#End Region

#Region "Public functions"

        ''' <summary>
        ''' Shows an OpenFileDialog. Returns True and fills FilePath on OK, False on cancel.
        ''' DefaultExt may be given as ".DbC" or "*.txt".
        ''' </summary>
        Public Function BrowseForFile(ByVal DefaultExt As String, ByVal Filter As String, _
                                      ByVal Title As String, ByRef FilePath As String) As Boolean
            Using loDialog As New OpenFileDialog
                With loDialog
                    .DefaultExt = DefaultExt.TrimStart("*"c, "."c)
                    .Filter = Filter
                    .Title = Title
                    .CheckFileExists = True
                    If .ShowDialog() <> DialogResult.OK Then Return False
                    FilePath = .FileName
                End With
            End Using
            Return True
        End Function

        ''' <summary>
        ''' Shows a FolderBrowserDialog. Returns True and fills SelectedFolder on OK. Every caller
        ''' passes False as Flag, which changes nothing here.
        ''' </summary>
        Public Function BrowseForFolder(ByVal StartFolder As String, ByVal Description As String, _
                                        ByRef SelectedFolder As String, ByVal ShowNewFolderButton As Boolean, _
                                        ByVal Flag As Boolean) As Boolean
            Using loDialog As New FolderBrowserDialog
                With loDialog
                    .SelectedPath = StartFolder
                    .Description = Description
                    .ShowNewFolderButton = ShowNewFolderButton
                    If .ShowDialog() <> DialogResult.OK Then Return False
                    SelectedFolder = .SelectedPath
                End With
            End Using
            Return True
        End Function

        ''' <summary>
        ''' The part after the last separator: "C:\Lib\A.DbC" gives "A.DbC", or "A" with
        ''' RemoveExtension.
        ''' </summary>
        Public Function FilenameFromPath(ByVal FullPath As String, ByVal RemoveExtension As Boolean) As String
            Dim ltFilename As String = FullPath.Substring(LastSeparator(FullPath, "\") + 1)
            If RemoveExtension Then ltFilename = FilenameSansExtension(ltFilename)
            Return ltFilename
        End Function

        ''' <summary>
        ''' "A.b.DbC" gives "A.b"; a name without a "." comes back unchanged.
        ''' </summary>
        Public Function FilenameSansExtension(ByVal Filename As String) As String
            Dim lnDot As Integer = Filename.LastIndexOf(".")
            If lnDot < 0 Then Return Filename
            Return Filename.Substring(0, lnDot)
        End Function

        ''' <summary>
        ''' The part before the last Separator, without a trailing separator: "C:\Lib\A.DbC" gives
        ''' "C:\Lib". A path without a separator gives "".
        ''' </summary>
        Public Function FolderFromPath(ByVal FullPath As String, ByVal Separator As String) As String
            Dim lnPos As Integer = LastSeparator(FullPath, Separator)
            If lnPos < 0 Then Return ""
            Return FullPath.Substring(0, lnPos)
        End Function

        ''' <summary>
        ''' Shows a SaveFileDialog. Returns True and fills NewFilePath on OK, False on cancel.
        ''' </summary>
        Public Function GetNewFile(ByVal DefaultFileName As String, ByVal Filter As String, ByVal Title As String, _
                                   ByRef NewFilePath As String, ByVal FilterIndex As Integer, _
                                   ByVal InitialDirectory As String, ByVal OverwritePrompt As Boolean, _
                                   ByVal AddExtension As Boolean, ByVal CheckPathExists As Boolean) As Boolean
            Using loDialog As New SaveFileDialog
                With loDialog
                    .FileName = DefaultFileName
                    .Filter = Filter
                    .Title = Title
                    .FilterIndex = FilterIndex
                    .InitialDirectory = InitialDirectory
                    .OverwritePrompt = OverwritePrompt
                    .AddExtension = AddExtension
                    .CheckPathExists = CheckPathExists
                    If .ShowDialog() <> DialogResult.OK Then Return False
                    NewFilePath = .FileName
                End With
            End Using
            Return True
        End Function

        ''' <summary>
        ''' The index of Find in Text, or -1. Every caller passes True as Flag, which changes
        ''' nothing here.
        ''' </summary>
        Public Function IndexOfMultiple(ByVal Text As String, ByVal Find As String, ByVal Flag As Boolean) As Integer
            Return Text.IndexOf(Find, StringComparison.Ordinal)
        End Function

        ''' <summary>
        ''' Deserializes the XML file into an object of ObjectType. On failure it returns Nothing
        ''' and sets ErrorMsg.
        ''' </summary>
        Public Function ReadXML(ByVal FilePath As String, ByVal ObjectType As Type, ByRef ErrorMsg As String) As Object
            ErrorMsg = ""
            Try
                Using loReader As New System.IO.StreamReader(FilePath)
                    Return New System.Xml.Serialization.XmlSerializer(ObjectType).Deserialize(loReader)
                End Using
            Catch ex As Exception
                ErrorMsg = ex.Message
                Return Nothing
            End Try
        End Function

        ''' <summary>
        ''' Serializes Data to the file; Append False overwrites it. On failure it sets ErrorMsg.
        ''' </summary>
        Public Sub WriteXML(ByVal FilePath As String, ByVal Data As Object, ByVal ObjectType As Type, _
                            ByVal Append As Boolean, ByRef ErrorMsg As String)
            ErrorMsg = ""
            Try
                Using loWriter As New System.IO.StreamWriter(FilePath, Append)
                    Dim loSerializer As New System.Xml.Serialization.XmlSerializer(ObjectType)
                    loSerializer.Serialize(loWriter, Data)
                End Using
            Catch ex As Exception
                ErrorMsg = ex.Message
            End Try
        End Sub

#End Region

#Region "Private functions"

        Private Function LastSeparator(ByVal FullPath As String, ByVal Separator As String) As Integer
            Return Math.Max(FullPath.LastIndexOf(Separator), FullPath.LastIndexOf(System.IO.Path.DirectorySeparatorChar))
        End Function

#End Region

    End Class

End Namespace
