' Handles repeating a selected library file, optionally saving the resulting clipboard text to a
' file, and switching between the main window and a library view. RepeatFile builds a
' C_Library_File from the selected lvwFiles row and runs a BLL_Repeater on it. When asked, it then
' calls SaveClipboard and puts back the clipboard text captured before the repeat. SwitchToLibView
' and ReturnFromLibView share mbShowingLibView and moLibView, and RestoreApp reads that flag to
' decide which window to show. ShowMe reapplies meMyWindowState, and the remaining helpers adjust
' menus, panels, list columns and settings.
Option Explicit On

Imports System
Imports System.IO
Imports tgs_enums
Imports tgs_Listview


Partial Public Class F_MDIMain
    Inherits System.Windows.Forms.Form

#Region " Controls"
#End Region

#Region " Private Enums"
    Private Enum FileCopyOrMove
        Copy
        Move
    End Enum

#End Region


#Region " Private Constants"
#End Region

#Region " Private Variables"
#End Region


#Region " Private Methods"
    ''' <summary>
    ''' At least one row must be selected in lvwFiles, because SelectedItems(0) is read without a
    ''' check. An omitted RepeatToFile is Nothing, which a Boolean treats as False.
    ''' </summary>
    Private Sub RepeatFile(Optional ByVal RepeatToFile As Boolean = Nothing)
        Dim objRepeater As BLL_Repeater
        ' Captures the clipboard text as it stands before the repeat, so it can be restored after
        ' SaveClipboard.
        Dim rtbTempClipboard As New RichTextBox
        rtbTempClipboard.WordWrap = False
        rtbTempClipboard.AppendText(Clipboard.GetText)


        ' Only the exact text "Y" in the row's second column passes False as the third constructor
        ' argument; any other text passes True.
        Select Case lvwFiles.SelectedItems(0).SubItems(1).Text
            Case "Y"
                moLibraryFile = New C_Library_File(lvwFiles.SelectedItems(0).Tag, True, False)
            Case Else
                moLibraryFile = New C_Library_File(lvwFiles.SelectedItems(0).Tag, True, True)
        End Select

        ' Hiding here is undone at the end of the method whether or not the user cancelled.
        If M_Common.AppINIValues.HideMainWindow Then
            HideMe()
        End If

        objRepeater = New BLL_Repeater(moLibraryFile)

        objRepeater.LibraryFolder = txtLocalPath.Text
        objRepeater.Repeat()

        ' The list and text are refreshed only when the repeat was not cancelled and
        ' ResponseHistory is True.
        If Not objRepeater.UserCancelled Then
            If objRepeater.ResponseHistory Then
                PopulateListview()
                DisplayText()
            End If
        End If


        ' Saves what the repeat left on the clipboard, then clears it. If the earlier clipboard
        ' held no text, the clipboard stays empty afterwards.
        If Not objRepeater.UserCancelled Then
            If RepeatToFile Then
                SaveClipboard()
                Clipboard.Clear()
                If rtbTempClipboard.Text.Length > 0 Then
                    Clipboard.SetText(rtbTempClipboard.Text)
                End If
            End If
        End If

        If M_Common.AppINIValues.HideMainWindow Then
            ShowMe()
        End If

    End Sub

    Private Sub RestoreApp()

        Select Case mbShowingLibView
            Case False
                ShowMe()

            Case True
                moLibView.ShowMe()


        End Select

    End Sub

    Friend Sub ReturnFromLibView(ByVal CurrentLibrary As String)

        ' A Normal exit brings back the main form and drops the library view, and FullExit ends
        ' the application. Any other value does nothing.
        Select Case M_Common.enuLibViewExit
            Case LibViewExit.Normal
                Try
                    ShowMe()
                Catch ex As System.Exception
                    'end of program - in case the form is already disposed
                End Try
                Me.Refresh()
                mbShowingLibView = False
                moLibView = Nothing
                ' The path box is written only when the library view returns a different folder.
                If CurrentLibrary <> txtLocalPath.Text Then
                    txtLocalPath.Text = CurrentLibrary
                End If

            Case LibViewExit.FullExit
                Application.Exit()
        End Select

    End Sub

    Private Sub SaveClipboard()

        ' The clipboard text is routed through a RichTextBox so it can be written out with
        ' SaveFile as plain text.
        Dim rtbTempClipboard As New RichTextBox
        rtbTempClipboard.WordWrap = False
        rtbTempClipboard.AppendText(Clipboard.GetText)


        Dim dlgSaveClipboard As New SaveFileDialog
        With dlgSaveClipboard
            .AddExtension = False
            .CheckFileExists = False
            .CheckPathExists = True
            .Filter = "All Files (*.*)|*.*|PPCL Source Files (*.pcl)|*.pcl|Text Files (*.txt)|*.txt"
            .FilterIndex = 0
            .InitialDirectory = mtLastSavePath
            .OverwritePrompt = True
            .RestoreDirectory = True
            .ShowHelp = False
            .SupportMultiDottedExtensions = True
            .Title = "Repeat To File"
            .ValidateNames = True

            'and show the dialog
            If .ShowDialog() = DialogResult.OK Then
                rtbTempClipboard.SaveFile(.FileName, RichTextBoxStreamType.PlainText)
                ' Remembered only after OK, so a cancelled dialog keeps the previous starting
                ' folder.
                mtLastSavePath = Path.GetDirectoryName(.FileName)
            End If


        End With

    End Sub

    Private Sub SaveINISettings()

        ' Copies the current menu, panel and radio-button state into the settings before WriteINI
        ' persists them.
        M_Common.AppINIValues.ShowNavigationPanel = mnuView_LibraryFiles.Checked
        M_Common.AppINIValues.NavigationPanelWidth = pnlNavigation.Width
        M_Common.AppINIValues.ShowFilenamesOnNavPanel = rdoFilenames.Checked
        M_Common.AppINIValues.ShowLibraryPanel = mnuView_Library.Checked

        M_Common.AppINIValues.WriteINI()

    End Sub

    Private Sub SetRestoreMinimize(ByVal FormVisible As Boolean)

        Select Case FormVisible
            ' A hidden form offers Restore with image 1, and a visible form offers Minimize with
            ' image 0.
            Case False
                cmnuSysTray_Restore.Text = strRESTORE
                cmnuSysTray_Restore.Image = imgSysTray.Images(1)
            Case True
                cmnuSysTray_Restore.Text = strMINIMIZE
                cmnuSysTray_Restore.Image = imgSysTray.Images(0)
        End Select
    End Sub
    Private Sub ShowHideLibraryFiles()

        ' While the form is loading, visibility is left alone but the refresh still runs. The
        ' toolbar button is visible exactly when the navigation panel is hidden.
        If Not mbLoadingForm Then
            Dim blnShowNavPanel As Boolean = mnuView_LibraryFiles.Checked
            splVertical.Visible = blnShowNavPanel
            pnlNavigation.Visible = blnShowNavPanel
            tspShowLibraryFiles.Visible = Not blnShowNavPanel
        End If
        Me.Refresh()
    End Sub

    Private Sub ShowMe()

        Me.Show()
        ' Show alone would not restore the stored state, for example a maximized window.
        Me.WindowState = meMyWindowState
    End Sub

    Friend Sub ShowOverview(ByVal OverviewFolder As String)
        Dim strPathAndFile As String

        strPathAndFile = OverviewPath(OverviewFolder)

        lvwFiles.Focus()
        ' OverviewPath returning an empty string means no overview is shown, although focus still
        ' moves to lvwFiles.
        If strPathAndFile.Length > 0 Then

            ' These start at -1 and False, and whatever CloseOverviewWindow leaves in them is
            ' passed to FloatOverview to place the new overview window.
            Dim shtPrevOverviewLeftOffset As Integer
            Dim shtPrevOverviewTopOffset As Integer
            Dim shtPrevOverviewWidth As Integer
            Dim shtPrevOverviewHeight As Integer
            shtPrevOverviewLeftOffset = -1
            shtPrevOverviewTopOffset = -1
            shtPrevOverviewWidth = -1
            shtPrevOverviewHeight = -1
            Dim blnPrevOverviewAttachedMode As Boolean = False
            CloseOverviewWindow(
            False, shtPrevOverviewLeftOffset, shtPrevOverviewTopOffset,
            shtPrevOverviewWidth, shtPrevOverviewHeight,
            blnPrevOverviewAttachedMode
            )

            M_Common.FloatOverview(strPathAndFile, Me, shtPrevOverviewLeftOffset, shtPrevOverviewTopOffset,
            shtPrevOverviewWidth, shtPrevOverviewHeight, blnPrevOverviewAttachedMode)

        End If
    End Sub

    Private Sub SizeTextColumn()
        ' Column 2 is resized only when the width differs from the last width handled. For
        ' example, with 500 stored, a call at width 500 does nothing.
        If miListviewWidth <> lvwText.Width Then
            Dim tLVExt As New Tgs_Listview.C_Listview

            With tLVExt
                .ResizeColumn(lvwText, 2)
            End With

            miListviewWidth = lvwText.Width

        End If
    End Sub

    Private Sub SwitchTab(ByVal Index As Integer)

        tabMain.SelectedIndex = Index
        Me.Refresh()

    End Sub

    Private Sub SwitchToLibView()

        moLibView = New F_LibView
        moLibView.LibraryPath = txtLocalPath.Text
        HideMe()
        moLibView.Show(Me)
        ' Setting this flag makes RestoreApp show the library view instead of the main form.
        mbShowingLibView = True
        Application.DoEvents()

    End Sub

    Private Function TimeStampIndex() As Integer

        ' Reverses the combo order: with 5 items, selection 0 gives 4 and selection 4 gives 0.
        ' With nothing selected (-1), the result is 5.
        Dim intIndex As Integer = cmbTimestamps.Items.Count - 1

        intIndex -= cmbTimestamps.SelectedIndex

        Return intIndex
    End Function

    Private Sub UnselectTextRows()

        ' Clears every selected row in lvwText through the listview helper.
        Dim tLVExt As New tgs_Listview.C_Listview
        With tLVExt
            .UnselectAll(lvwText)
        End With
    End Sub

#End Region
End Class
