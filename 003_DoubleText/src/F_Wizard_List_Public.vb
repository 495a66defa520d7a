' A dialog that gathers a displayed name and an optional library file, then turns them into a
' public-list marker stored in gtNewMarker. The OK button, the Enter key and a close that keeps
' changes each run EditOK first, and build the marker only if it passes. mbDataChanged records
' edits made after the first activation. mbOKClicked decides whether closing returns OK or Cancel.
' The window position is read from and written back to AppINIValues.
Option Explicit On 

Public Class F_Wizard_List_Public
    ''' <summary>
    ''' Stays True until the first Activated event, which clears mbDataChanged so the library path
    ''' filled in during Load does not count as a user edit.
    ''' </summary>
    Private mbLoadingForm As Boolean = True
    Private mbDataChanged As Boolean = False
    Private mbOKClicked As Boolean = False
    Private mtHomeLibraryPath As String = ""

    Private Sub F_Wizard_List_Public_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If mbLoadingForm Then
            mbDataChanged = False
            mbLoadingForm = False
        End If
    End Sub

    Private Sub F_Wizard_List_Public_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        'See if we should save the changed data:
        Select Case KeepChangedData(Me, mbDataChanged, Nothing)
            ' When the changed data is to be kept, an invalid displayed name cancels the close so
            ' the user can correct it.
            Case 0
                If EditOK() Then ' Always check for valid data before accepting it...
                    BuildMarker()
                    mbOKClicked = True
                Else
                    e.Cancel = True
                    Exit Sub
                End If

            Case 1
                'Don't save the data:

            Case 2
                ' Returning here skips saving the position and the INI file, and leaves the form
                ' open.
                e.Cancel = True
                Exit Sub
        End Select

        'Save the form position so we can use it elsewhere:
        If Me.WindowState = FormWindowState.Normal Then
            AppINIValues.PublicListWizardTop = Me.Top
            AppINIValues.PublicListWizardLeft = Me.Left
        End If

        'Save the INI file since we may have made changes to the form declarations:
        AppINIValues.WriteINI()

        ' OKButton sets mbOKClicked before closing, and so does the keep-changes branch above; any
        ' other close returns Cancel.
        Select Case mbOKClicked
            Case False : Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Case True : Me.DialogResult = System.Windows.Forms.DialogResult.OK
        End Select
    End Sub 'F_Wizard_List_Public_FormClosing

    Private Sub F_Wizard_List_Public_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Top = AppINIValues.PublicListWizardTop
        Me.Left = AppINIValues.PublicListWizardLeft

        ' HomeLibraryPath must be set before the form loads for this prefill to show.
        Me.txtLibrary.Text = mtHomeLibraryPath
    End Sub 'F_Wizard_List_Public_Load

    Private Sub F_Wizard_List_Public_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F1 : DisplayHelp("embeddingpubliclistmarkers")
            Case Keys.Enter
                If EditOK() Then                     ' Always check for valid data before accepting it...
                    BuildMarker()
                    OKButton()
                End If
            Case Keys.Escape : Me.Close()
        End Select
    End Sub 'F_Wizard_List_Public_KeyDown

    Private Sub btnBrowse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Dim toFolder As New tgs_folders_and_files.C_Folders_And_Files
        Dim tsFilepath As String = ""

        ' If the browse is cancelled, every field keeps its previous value and focus returns to
        ' the displayed name.
        If Not toFolder.BrowseForFile(".DbC", "Library Files (*.DbC)|*.DbC", "Public List", tsFilepath) Then
            Me.txtDisplayedName.Focus()
            Exit Sub
        End If

        'Extract the library name from the user-selected file:
        Me.txtLibrary.Text = toFolder.FolderFromPath(tsFilepath, "\")

        'Extract the filename only from the path name:
        Me.txtFilename.Text = toFolder.FilenameSansExtension(toFolder.FilenameFromPath(tsFilepath, False))

        'Extract the Library's title:
        Dim toLibF As New C_Library_File(tsFilepath, False, False)

        Me.txtTitle.Text = toLibF.Title
        Me.txtDisplayedName.Focus()
    End Sub

    Private Sub tspOKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspOKButton.Click
        If EditOK() Then
            BuildMarker()
            OKButton()
        End If
    End Sub

    Private Sub tspCancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspCancelButton.Click
        Me.Close()
    End Sub

    Public WriteOnly Property HomeLibraryPath() As String
        Set(ByVal value As String)
            mtHomeLibraryPath = value
        End Set
    End Property

    Private Sub BuildMarker()
        Dim toPublic As New C_Marker_List_Public
        Dim toStr As New tgs_strings.C_Strings
        Dim toSB As New tgs_stringbuilder.C_StringBuilder

        With toPublic
            .DisplayedName = Me.txtDisplayedName.Text

            ' Without a filename nothing is appended, so FilePath gets the empty builder's text
            ' and the library folder is ignored.
            If Me.txtFilename.TextLength > 0 Then
                With toSB
                    'A nonlocal filename was entered:
                    .AppendString(toStr.AddChar(Me.txtLibrary.Text, "\"))
                    .AppendString(Me.txtFilename.Text)
                    .AppendString(".DbC")
                End With
            End If

            .FilePath = toSB.FullText

            gtNewMarker = .Marker
        End With

        'Ensure that the data didn't change after the marker was built:
        mbDataChanged = False
    End Sub 'BuildMarker

    Private Function EditOK() As Boolean
        ' An empty displayed name passes, because only a non-empty name is checked for invalid
        ' marker characters.
        EditOK = False

        'Remove leading and trailing spaces before editing the sections:
        Me.txtDisplayedName.Text = Me.txtDisplayedName.Text.Trim 'Displayed Name

        If Me.txtDisplayedName.TextLength > 0 Then
            With Me.txtDisplayedName
                ' On failure the function leaves with its default of False, after the message is
                ' shown and focus moves back to the field.
                If InvalidMarkerCharacter(.Text, False, "_") Then : MayNotContainMessage("Displayed Name") : Me.txtDisplayedName.Focus() : Exit Function : End If
            End With
        End If

        Return True
    End Function

    Private Sub OKButton()
        mbOKClicked = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' An edit to any of the three text boxes marks the form as changed, and FormClosing passes
    ''' that flag to KeepChangedData.
    ''' </summary>
    Private Sub TurnOnDataChanged() Handles txtDisplayedName.TextChanged, txtFilename.TextChanged, txtLibrary.TextChanged
        mbDataChanged = True
    End Sub
End Class
