Namespace Global.tgs_folders_and_files

    ''' <summary>
    ''' Holds one path and answers two questions about it, whether the file is present and whether
    ''' it can be opened exclusively; each property goes to the file system again on every read.
    ''' </summary>
    Public Class C_FileExists


#Region "Members"

        Private mtFilePath As String = ""


        Public Sub New()


        End Sub

        Public Sub New(ByVal FilePath As String)
            mtFilePath = FilePath
        End Sub

#End Region

#Region "Properties"

        Public Property FilePath() As String
            Get
                Return mtFilePath
            End Get
            Set(ByVal value As String)
                mtFilePath = value
            End Set
        End Property

        Public ReadOnly Property FileExists() As Boolean
            Get
                Return System.IO.File.Exists(mtFilePath)
            End Get
        End Property

        ''' <summary>
        ''' True when the file exists and can be opened with no sharing, i.e. nothing else has
        ''' it open or locked.
        ''' </summary>
        Public ReadOnly Property FileAvailable() As Boolean
            Get
                ' A missing file returns False at once, with no open attempt.
                If Not FileExists Then Return False
                Try
                    ' FileShare.None makes the open fail while any other handle on the file is
                    ' open; the stream is closed at once, so nothing is held afterwards and the
                    ' file can be taken again before the caller uses it.
                    Using loStream As New System.IO.FileStream(mtFilePath, System.IO.FileMode.Open, _
                            System.IO.FileAccess.Read, System.IO.FileShare.None)
                    End Using
                    Return True
                Catch ex As Exception
                    ' Any failure, such as lack of permission, gives the same False as a locked
                    ' file.
                    Return False
                End Try
            End Get
        End Property

#End Region

    End Class

End Namespace
