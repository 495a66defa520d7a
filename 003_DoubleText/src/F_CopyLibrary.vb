' Lets the user pick files from a library folder, plus an optional overview file, and copies them
' into a folder they choose. The caller must set SourceLibraryPath and OverviewPath before the
' form loads, because Load reads both to fill the list and to set up the overview checkbox. Load
' adds one list row per library file and keeps a list of file objects in the same order, which the
' OK handler indexes to find each file's notepad. Copying does the overview first, then each
' checked file and its notepad. OKToCopy decides about overwriting and FileCopied does the copy,
' and a copy error or a Cancel answer ends the run.
Option Explicit On

Imports System.IO
Imports tgs_folders_and_files
Imports tgs_stringbuilder
Imports tgs_strings
Imports tgs_listview

Public Class F_CopyLibrary

    ''' <summary>
    ''' Library opened in Load; its FilePath for each index from 0 to Count - 1 gives one list row.
    ''' </summary>
    Private moLibrary As C_Library_Files = Nothing
    ''' <summary>
    ''' File objects in the same order as the rows of lvwFiles, so a row's index is also its index
    ''' here.
    ''' </summary>
    Private moLibraryFiles As New ArrayList()
    ''' <summary>
    ''' When no file exists at this path on load, the overview checkbox is disabled and stays
    ''' unchecked.
    ''' </summary>
    Private mtOverviewPath As String = ""
    Private mtSourceLibraryPath As String = ""

        Public Sub New()
            MyBase.New()

            '
            'This method is required by the Windows Form Designer.
            '
            InitializeComponent()
        End Sub


    ''' <summary>
    ''' Enter and Escape go through the toolbar buttons, so the keyboard and the mouse run the same
    ''' handlers.
    ''' </summary>
    Private Sub F_CopyLibrary_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Select Case e.KeyCode
            Case Keys.F1
                Call DisplayHelp("copyalibrary")
            Case Keys.Enter
                tspOKButton.PerformClick()
            Case Keys.Escape
                tspCancelButton.PerformClick()
        End Select

    End Sub
    Private Sub F_CopyLibrary_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If File.Exists(mtOverviewPath) Then
            chkOverview.Checked = True
        Else
            chkOverview.Enabled = False
        End If

        moLibrary = New C_Library_Files(mtSourceLibraryPath, False)
        For lnFileIndex As Integer = 0 To moLibrary.Count - 1
            Dim loLibraryFile As New C_Library_File(moLibrary.FilePath(lnFileIndex), False, False)
            Dim loListItem As New ListViewItem()
            With loListItem
                .SubItems(0).Text = loLibraryFile.Filename
                ' The "Y" in the second column is what the OK handler checks before it copies a
                ' notepad.
                If loLibraryFile.HasNotePad = True Then
                    .SubItems.Add("Y")
                Else
                    .SubItems.Add(" ")
                End If
                ' The Tag keeps the full source path while the first column shows only the file
                ' name.
                .Tag = moLibrary.FilePath(lnFileIndex)
            End With
            lvwFiles.Items.Add(loListItem)
            loListItem = Nothing

            moLibraryFiles.Add(loLibraryFile)
            loLibraryFile = Nothing
        Next

        ' The form starts with every row checked.
        Call tspCheckAllButton.PerformClick()

    End Sub
    Private Sub tspOKButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tspOKButton.Click

        ' With nothing chosen, OK acts like Cancel and closes the form.
        If lvwFiles.CheckedItems.Count <= 0 AndAlso chkOverview.Checked = False Then
            Call tspCancelButton.PerformClick()
            Exit Sub
        End If

        Dim lsCopyToDirectory As String = ""
        Dim loFoldersAndFiles As New tgs_folders_and_files.C_Folders_And_Files()

        ' A dismissed folder dialog returns False; nothing is copied and the form stays open.
        If loFoldersAndFiles.BrowseForFolder("", "Copy Destination", lsCopyToDirectory, True, False) = False Then
            Exit Sub
        End If

        Call TurnOnHourglass()

        Dim lbFileCopied As Boolean

        With New C_Strings()
            ' The destination goes through AddChar with a backslash before file names are appended
            ' to it.
            lsCopyToDirectory = .AddChar(lsCopyToDirectory, "\")
        End With

        Dim lsToPath As String

        'Copy the overview.
        Dim lbUserCancelled As Boolean = False
        lsToPath = ""
        If chkOverview.Checked Then

            lsToPath = lsCopyToDirectory & loFoldersAndFiles.FilenameFromPath(mtOverviewPath, False)
            If OKToCopy(lsToPath, lbUserCancelled) Then
                If FileCopied(mtOverviewPath, lsToPath) = False Then
                    Call TurnOnArrow()
                    Exit Sub
                End If
            Else
                ' Answering No skips only the overview, while Cancel ends the whole run.
                If lbUserCancelled Then
                    Call TurnOnArrow()
                    Exit Sub
                End If
            End If

        End If

        lbFileCopied = False
        For lnCheckedItemIndex As Integer = 0 To lvwFiles.CheckedItems.Count - 1
            Dim loFilesListItem As ListViewItem = lvwFiles.CheckedItems(lnCheckedItemIndex)

            'Copy page.
            lsToPath = lsCopyToDirectory & loFoldersAndFiles.FilenameFromPath(loFilesListItem.Tag, False)
            If OKToCopy(lsToPath, lbUserCancelled) Then
                If FileCopied(loFilesListItem.Tag, lsToPath) = False Then
                    Call TurnOnArrow()
                    Exit Sub
                End If
                lbFileCopied = True
            Else
                ' When a page is skipped, its notepad is skipped too.
                lbFileCopied = False
            End If
            If lbUserCancelled Then
                Call TurnOnArrow()
                Exit Sub
            End If

            'Copy notepad.
            If lbFileCopied AndAlso loFilesListItem.SubItems(1).Text = "Y" Then
                ' CheckedIndices gives the row index of the nth checked item, which points into
                ' moLibraryFiles; for example, with rows 0 and 2 checked, n = 1 gives 2.
                Dim loLibraryFile As C_Library_File = moLibraryFiles(lvwFiles.CheckedIndices(lnCheckedItemIndex))
                Dim lsNotePadFileName As String = loLibraryFile.NotePadFileName

                lsToPath = lsCopyToDirectory & loFoldersAndFiles.FilenameFromPath(lsNotePadFileName, False)
                ' A Cancel answer here is acted on by the check after this block, once the notepad
                ' step is done.
                If OKToCopy(lsToPath, lbUserCancelled) Then
                    If FileCopied(lsNotePadFileName, lsToPath) = False Then
                        Call TurnOnArrow()
                        Exit Sub
                    End If
                End If

                loLibraryFile = Nothing
            End If

            loFilesListItem = Nothing
            If lbUserCancelled Then
                Call TurnOnArrow()
                Exit Sub
            End If
        Next

        ' Reached only after every checked row has been handled; the cursor is restored and the
        ' form closes.
        Call TurnOnArrow()
        Me.Close()

    End Sub
    Private Sub tspCancelButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tspCancelButton.Click
        Me.Close()
    End Sub
    Private Sub tspCheckAllButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tspCheckAllButton.Click
        With New C_Listview()
            Call .CheckAll(lvwFiles, False)
        End With
        Call lvwFiles.Focus()
    End Sub
    Private Sub tspUncheckAllButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tspUncheckAllButton.Click
        With New C_Listview()
            Call .UncheckAll(lvwFiles, False)
        End With
        Call lvwFiles.Focus()
    End Sub


    Public WriteOnly Property OverviewPath() As String
        Set(ByVal Value As String)
            mtOverviewPath = Value
        End Set

    End Property
    ''' <summary>
    ''' The path goes through AddChar with a backslash, the same treatment the destination gets
    ''' before names are joined to it.
    ''' </summary>
    Public WriteOnly Property SourceLibraryPath() As String
        Set(ByVal Value As String)
            With New C_Strings()
                mtSourceLibraryPath = .AddChar(Value, "\")
            End With
        End Set

    End Property


    ''' <summary>
    ''' File.Copy with overwrite True replaces an existing target; any exception is shown to the
    ''' user and returned as False so the caller stops.
    ''' </summary>
    Private Function FileCopied(ByRef FromPath As String, ByRef ToPath As String) As Boolean

        Try
            File.Copy(FromPath, ToPath, True)
            FileCopied = True
        Catch loException As System.Exception
            Call DisplayError(loException.Message, "Error", False)
            FileCopied = False
        End Try

    End Function
    ''' <summary>
    ''' Returns True at once when the target is absent or the overwrite box is checked, and asks the
    ''' user otherwise. UserCancelled is reset on each call so an earlier answer does not carry
    ''' over.
    ''' </summary>
    Private Function OKToCopy(ByVal ToPath As String, ByRef UserCancelled As Boolean) As Boolean

        OKToCopy = False
        UserCancelled = False

        If File.Exists(ToPath) = False Then
            OKToCopy = True
            Exit Function
        End If

        If chkOverwriteExistingFiles.Checked Then
            OKToCopy = True
            Exit Function
        End If

        With New C_StringBuilder()
            .AppendString("File ")
            .AppendString(ToPath)
            .AppendString(" exists.")
            .AppendString(vbNewLine)
            .AppendString(vbNewLine)
            .AppendString("OK to overwrite?")

            ' The second button, No, is the default, so pressing Enter turns down the overwrite.
            Select Case MessageBox.Show(.FullText, _
                                        "Copy Library", _
                                        MessageBoxButtons.YesNoCancel, _
                                        MessageBoxIcon.Question, _
                                        MessageBoxDefaultButton.Button2)
                Case Windows.Forms.DialogResult.OK
                    'OK
                Case Windows.Forms.DialogResult.No
                    Exit Function
                Case Windows.Forms.DialogResult.Cancel
                    UserCancelled = True
                    Exit Function
            End Select
        End With

        ' Any answer other than No or Cancel reaches this line and allows the copy.
        OKToCopy = True

    End Function

End Class
