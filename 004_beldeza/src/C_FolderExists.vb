Namespace Global.tgs_folders_and_files

    ''' <summary>
    ''' Holds one folder path, set in the constructor or through FolderPath, and answers whether a
    ''' directory exists there, asking the file system on each read.
    ''' </summary>
    Public Class C_FolderExists


#Region "Members"

        Private mtFolderPath As String = ""


        Public Sub New()


        End Sub

        ''' <summary>
        ''' Every caller passes False as Flag, which changes nothing here.
        ''' </summary>
        Public Sub New(ByVal FolderPath As String, ByVal Flag As Boolean)
            mtFolderPath = FolderPath
        End Sub

#End Region

#Region "Properties"

        Public Property FolderPath() As String
            Get
                Return mtFolderPath
            End Get
            Set(ByVal value As String)
                mtFolderPath = value
            End Set
        End Property

        Public ReadOnly Property FolderExists() As Boolean
            Get
                ' The default empty path gives False, as does a path naming a file rather than a
                ' directory.
                Return System.IO.Directory.Exists(mtFolderPath)
            End Get
        End Property

#End Region

    End Class

End Namespace
