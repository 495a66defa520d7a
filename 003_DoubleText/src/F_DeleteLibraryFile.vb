' Dialog that deletes a library file together with its companion files in the same folder. The
' caller sets FilePath before showing the form; Load derives a filename prefix from it.
' PopulateListview then lists every file matching prefix.* and prefix_*, marks each one as
' available or in use, and disables OK while any is in use. On OK the list is rebuilt, the user
' confirms, and the files are deleted one by one. Success closes the form with DialogResult OK,
' while the first failure refreshes the list, reports the file and leaves the dialog open.
Imports tgs_folders_and_files
Imports tgs_listview

Public Class F_DeleteLibraryFile
    ''' <summary>
    ''' Set by AddFilesToView when any listed file is unavailable, and cleared at the start of each
    ''' PopulateListview.
    ''' </summary>
    Private mbFilesInUse As Boolean = False
    Private mtFilePath As String = ""    'Full path to the file to be deleted, inc extension
    Private mtFilenamePrefix As String = ""     'Filename without extension

#Region " Subs "

    Private Sub F_DeleteLibraryFile_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.F1
                DisplayHelp("deletingalibraryfile")
            Case Keys.Enter
                Me.tspOKButton.PerformClick()
            Case Keys.Escape
                Me.tspCancelButton.PerformClick()
        End Select
    End Sub

    Private Sub F_DeleteLibraryFile_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Folfil As New C_Folders_And_Files

        ' This must run before PopulateListview, whose search patterns are built from this prefix.
        mtFilenamePrefix = Folfil.FilenameSansExtension(Folfil.FilenameFromPath(mtFilePath, False))
        ResizeListview()
        PopulateListview()
    End Sub

    Private Sub tspOKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspOKButton.Click
        Dim Index As Integer

        ' Rescans just before deleting, so files that have come into use since the list was shown
        ' still block the deletion.
        PopulateListview()

        If mbFilesInUse = True Then
            Exit Sub
        End If

        If UserIsSerious("All listed files will be permanently deleted", "Delete Library File") = False Then
            Exit Sub
        End If

        TurnOnHourglass()

        ' Deletes each listed file using the full path stored in its Tag.
        For Index = lvwFiles.Items.Count - 1 To 0 Step -1
            Try
                IO.File.Delete(lvwFiles.Items(Index).Tag)
            Catch ex As Exception
                PopulateListview()
                TurnOnArrow()
                DisplayError("Unable to delete file " & lvwFiles.Items(Index).SubItems(0).Text, "Error", False)
                Exit Sub
            End Try
        Next

        TurnOnArrow()

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub tspCancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspCancelButton.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub tspRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspRefresh.Click
        PopulateListview()
    End Sub

    Private Sub lvwFiles_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwFiles.SizeChanged
        ResizeListview()
    End Sub

#End Region

#Region " Functions "

#End Region

#Region " Methods "

    Public WriteOnly Property FilePath() As String
        Set(ByVal value As String)
            mtFilePath = value
        End Set
    End Property

    Private Sub AddFilesToView(ByRef di As IO.DirectoryInfo, ByRef SearchPattern As String)
        Dim fi() As IO.FileInfo = di.GetFiles(SearchPattern)
        Dim nFileExists As New C_FileExists
        Dim lvwSubitem As ListViewItem

        Dim fInfo As IO.FileInfo
        For Each fInfo In fi

            lvwSubitem = New ListViewItem

            With lvwSubitem
                .SubItems(0).Text = fInfo.Name
                nFileExists.FilePath = fInfo.FullName

                Select Case nFileExists.FileAvailable
                    Case False
                        ' The columns after the name hold the available marker and then the in-use
                        ' marker; an X in the second column flags the file as in use.
                        .SubItems.Add(" ")
                        .SubItems.Add("X")
                        mbFilesInUse = True
                    Case True
                        .SubItems.Add("X")
                        .SubItems.Add(" ")
                End Select

                .Tag = fInfo.FullName
            End With

            lvwFiles.Items.Add(lvwSubitem)
            lvwSubitem = Nothing
        Next
    End Sub

    Private Sub PopulateListview()
        Dim fldr As New C_Folders_And_Files
        Dim di As New IO.DirectoryInfo(fldr.FolderFromPath(mtFilePath, "\"))
        fldr = Nothing

        mbFilesInUse = False

        lvwFiles.BeginUpdate()
        lvwFiles.Items.Clear()

        ' For a prefix Book, Book.* matches Book.txt and Book.bak, while Book_* matches
        ' Book_1.txt; the two patterns cannot match the same file.
        AddFilesToView(di, mtFilenamePrefix & ".*")
        AddFilesToView(di, mtFilenamePrefix & "_*")

        lvwFiles.EndUpdate()

        ' OK stays disabled while any file is in use; Refresh can re-enable it once those files
        ' are released.
        Me.tspOKButton.Enabled = Not mbFilesInUse
    End Sub

    Private Sub ResizeListview()
        Dim lvw As New C_Listview

        lvw.ResizeColumn(lvwFiles, 0)
    End Sub

#End Region

End Class
