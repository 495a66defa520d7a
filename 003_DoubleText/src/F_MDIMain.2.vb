' Handles the main window's events: startup setup, routing from menus, toolbar and context menus,
' tray-icon behaviour, tracking the file list's selection, and writing block, insert, marker and
' section entries into the history view. HandleCreated builds the settings and help file paths,
' reads the settings, configures the panels and shows the splash screen. Activated then applies
' the startup window state once and clears mbLoadingForm, and Shown runs the optional update check
' and picks the first view. Menus enable their items as they open, based on the file list and on
' whether btnEditLibraryFile is enabled. The history helpers share mtCaption and miCaptionLength,
' and AddText is called first with no leading break and then with mbLeadingCrLf for each detail
' line.
Option Compare Binary
Option Explicit On
Option Strict On
Option Infer Off

Imports System.ComponentModel

Imports tgs_enums
Imports tgs_folders_and_files
Imports tgs_listview
Imports tgs_openwebsite
Imports tgs_osinfo
Imports tgs_stringbuilder
Imports tgs_strings


Partial Public Class F_MDIMain
    Inherits System.Windows.Forms.Form

#Region " Windows Codes "

    ''' <summary>
    ''' Runs its body on the first activation only, while mbLoadingForm is still set. If both
    ''' startup options are on, minimize wins because it is tested first.
    ''' </summary>
    Private Sub F_MDIMain_Activated(ByVal sender As Object, _
            ByVal e As EventArgs) _
            Handles Me.Activated

        ' Clearing the flag here ends the loading phase, so handlers that return early during
        ' loading (mnuView_Library_Click, rdoFilenames_CheckedChanged) act normally from now on.
        If mbLoadingForm Then
            mbLoadingForm = False

            If M_Common.AppINIValues.MinimizeAtStartup Then
                WindowState = FormWindowState.Minimized
            ElseIf M_Common.AppINIValues.MaximizeAtStartup Then
                WindowState = FormWindowState.Maximized

                ' Also recorded here so the maximized state is known before any size change has
                ' been handled; a minimized start goes through F_MDIMain_Resize and HideMe
                ' instead.
                meMyWindowState = FormWindowState.Maximized
            End If
        End If
    End Sub

    ''' <summary>
    ''' Settings are saved on every close path; Application.Exit from the menus also raises this
    ''' event.
    ''' </summary>
    Private Sub F_MDIMain_FormClosing(ByVal sender As Object,
            ByVal e As FormClosingEventArgs) _
            Handles Me.FormClosing

        SaveINISettings()

        ' The tray icon is hidden before it is disposed, so it does not linger in the notification
        ' area after the process ends.
        nicSysTray.Visible = False
        nicSysTray.Dispose()
    End Sub

    ''' <summary>
    ''' Startup sequence. The order matters: the settings path must exist before ReadINI, and the
    ''' settings must be loaded before the controls are configured from them.
    ''' </summary>
    Private Sub F_MDIMain_HandleCreated(ByVal sender As Object,
            ByVal e As EventArgs) _
            Handles Me.HandleCreated

        Const bNOT_CAPS As Boolean = True

        Dim bDisplayNavPanel As Boolean
        ' The returned list includes this process, so a second instance makes the array length 2
        ' and its upper bound 1.
        Dim oProcesses() As Process = Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName)
        Dim sMessage As String
        Dim oStringBuilder As C_StringBuilder
        Dim oStrings As C_Strings
        Dim oOSInfo As C_OS_Info
        Dim oSplash As F_SplashScreen

        ' An upper bound of 0 means only this instance is running. Any higher value asks the user
        ' first.
        If oProcesses.GetUpperBound(0) > 0 Then
            sMessage = "A copy of Double Text" & vbCrLf &
                "is already running" & vbCrLf & vbCrLf &
                "Continue?"
            ' Answering No ends the process at once with End, before any settings are read or
            ' written.
            If MessageBox.Show(sMessage, "Copy Running",
                    MessageBoxButtons.YesNo, MessageBoxIcon.Question) = _
                    DialogResult.No Then
                End
            End If
        End If

        oStringBuilder = New C_StringBuilder
        oStrings = New C_Strings

        ' The buffer first holds the shared application data folder, run through AddChar with a
        ' backslash, plus the program folder and a trailing backslash.
        With oStringBuilder
            .AppendString(oStrings.AddChar(Environment.GetFolderPath(
                Environment.SpecialFolder.CommonApplicationData), "\"))
            .AppendString("Double Text")
            .AppendString("\")
            ' gtApp_INI_Path holds only the folder for now; it is reused at the Clear step below
            ' and then replaced with the full file path.
            M_Common.gtApp_INI_Path = .FullText

            ' Appended without clearing, so the help file path is the same folder plus the help
            ' file name.
            .AppendString("Double Text.chm")
            M_Common.gtUser_Guide_Path = .FullText

            ' Cleared because the buffer now ends with the help file name; rebuilding from the
            ' stored folder gives folder + dt_ini.txt.
            .Clear()
            .AppendString(M_Common.gtApp_INI_Path)
            .AppendString("dt_ini.txt")

            M_Common.gtApp_INI_Path = .FullText
        End With

        oStringBuilder = Nothing
        oStrings = Nothing

        ' Every AppINIValues setting used below is read after this call.
        M_Common.AppINIValues.ReadINI()

        oOSInfo = New C_OS_Info
        M_Common.gtComputerName = oOSInfo.ComputerName
        oOSInfo = Nothing

        ' The menu check, splitter and panel follow one setting. The show-files toolbar button is
        ' visible only while the panel is hidden, as the way to bring it back.
        bDisplayNavPanel = M_Common.AppINIValues.ShowNavigationPanel
        mnuView_LibraryFiles.Checked = bDisplayNavPanel
        splVertical.Visible = bDisplayNavPanel
        pnlNavigation.Visible = bDisplayNavPanel
        tspShowLibraryFiles.Visible = Not bDisplayNavPanel
        ' The stored width is converted with CInt, which rounds to the nearest whole number.
        pnlNavigation.Width = CInt(M_Common.AppINIValues.NavigationPanelWidth)

        mnuView_Library.Checked = M_Common.AppINIValues.ShowLibraryPanel
        pnlLibrary.Visible = mnuView_Library.Checked

        ' A Select Case on a Boolean: Case Is = False picks titles, and the constant bNOT_CAPS
        ' (True) covers the other value. The same pattern appears in several handlers below.
        ' mbLoadingForm is still set, so the radio change does not reload the list.
        Select Case M_Common.AppINIValues.ShowFilenamesOnNavPanel
            Case Is = False
                rdoTitles.Checked = True
            Case bNOT_CAPS
                rdoFilenames.Checked = True
        End Select

        SizeTextColumn()

        ' Setting the text raises txtLocalPath_TextChanged, which fills the file list. The INI
        ' write there is skipped because the value equals the one just read.
        txtLocalPath.Text = M_Common.AppINIValues.LastLibraryPath

        ' Both overview controls start disabled before the overview check runs for the loaded
        ' library path.
        mnuView_Overview.Enabled = False
        btnOverview.Enabled = False
        CheckForOverviewFile(txtLocalPath.Text)

        ' The splash screen is modal, so the rest of startup waits until it closes.
        oSplash = New F_SplashScreen
        oSplash.ShowDialog()
        oSplash.Refresh()
        oSplash.Dispose()
    End Sub

    ''' <summary>
    ''' Enter on the focused file list, with a selection, displays the file only while
    ''' btnEditLibraryFile is disabled. That is the same state in which the menus offer Display
    ''' rather than Refresh. Marking the key handled stops further processing of it.
    ''' </summary>
    Private Sub F_MDIMain_KeyDown(ByVal sender As Object,
            ByVal e As KeyEventArgs) _
            Handles Me.KeyDown

        If e.KeyCode <> Keys.Enter Then Return
        If Not lvwFiles.Focused Then Return

        If lvwFiles.SelectedItems.Count <= 0 Then Return
        If btnEditLibraryFile.Enabled Then Return

        e.Handled = True
        DisplayText()
    End Sub

    ''' <summary>
    ''' Minimizing sends the window to the tray through HideMe. This includes a minimized start set
    ''' in F_MDIMain_Activated.
    ''' </summary>
    Private Sub F_MDIMain_Resize(ByVal sender As Object,
            ByVal e As EventArgs) _
            Handles Me.Resize

        If WindowState = FormWindowState.Minimized Then
            HideMe()
        End If
    End Sub

    ''' <summary>
    ''' Runs after the form is first shown. The update check is the silent variant, unlike the one
    ''' in mnuHelp_CheckForUpdate_Click.
    ''' </summary>
    Private Sub F_MDIMain_Shown(ByVal sender As Object,
            ByVal e As EventArgs) _
            Handles Me.Shown

        Dim oAppCodes As C_AppCodes

        If M_Common.AppINIValues.AutoUpdateCheck Then
            oAppCodes = New C_AppCodes
            oAppCodes.CheckForUpdateSilent(Application.StartupPath)
        End If

        If M_Common.AppINIValues.LibViewAtStartup Then
            ' The flag is set before SwitchToLibView so that view is known to be opening at
            ' startup.
            mbStartingWithLibView = True
            SwitchToLibView()
        Else
            ' Selecting the first item fires lvwFiles_SelectedIndexChanged. With an empty list
            ' nothing is selected.
            lvwFiles.Focus()
            If lvwFiles.Items.Count > 0 Then
                lvwFiles.Items(0).Selected = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keeps the last normal or maximized state in meMyWindowState. A minimized state is never
    ''' stored, so the value still holds what the window looked like before it went to the tray.
    ''' </summary>
    Private Sub F_MDIMain_SizeChanged(ByVal sender As Object,
            ByVal e As EventArgs) _
            Handles Me.SizeChanged

        If WindowState <> FormWindowState.Minimized Then
            meMyWindowState = WindowState
        End If
    End Sub

#End Region

#Region " mnuFile Codes "

    ''' <summary>
    ''' Enables File menu items as the menu opens. With no files, everything here is off. With files
    ''' but no selection, only Copy Library stays on. With a selection, Display and Refresh are
    ''' mutually exclusive: Display while btnEditLibraryFile is disabled, Refresh while it is
    ''' enabled.
    ''' </summary>
    Private Sub mnuFile_DropDownOpening(ByVal sender As Object,
            ByVal e As EventArgs) _
            Handles mnuFile.DropDownOpening

        Const bNOT_CAPS As Boolean = True

        Dim iFileCount, iSelectedFileCount As Integer

        iFileCount = lvwFiles.Items.Count
        If iFileCount > 0 Then
            iSelectedFileCount = lvwFiles.SelectedItems.Count
            If iSelectedFileCount <= 0 Then
                mnuFile_Display.Enabled = False
                mnuFile_Refresh.Enabled = False

                mnuFile_Repeat.Enabled = False
                mnuFile_RepeatToFile.Enabled = False
            Else
                Select Case btnEditLibraryFile.Enabled
                    Case Is = False
                        mnuFile_Display.Enabled = True
                        mnuFile_Refresh.Enabled = False

                    Case bNOT_CAPS
                        mnuFile_Display.Enabled = False
                        mnuFile_Refresh.Enabled = True
                End Select

                mnuFile_Repeat.Enabled = True
                mnuFile_RepeatToFile.Enabled = True
            End If

            mnuFile_CopyLibrary.Enabled = True
        Else
            mnuFile_Display.Enabled = False
            mnuFile_Refresh.Enabled = False

            mnuFile_Repeat.Enabled = False
            mnuFile_RepeatToFile.Enabled = False

            mnuFile_CopyLibrary.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Passes the library folder and True, the same call the edit handlers make when no file is
    ''' selected.
    ''' </summary>
    Private Sub mnuFile_New_Click(ByVal sender As System.Object,
            ByVal e As EventArgs) _
            Handles mnuFile_NewLibraryFile.Click

        EditText(txtLocalPath.Text, True)
    End Sub

    Private Sub mnuFile_BrowseLibrary_Click(ByVal sender As Object,
            ByVal e As EventArgs) _
            Handles mnuFile_BrowseLibrary.Click

        BrowseLibrary()
    End Sub

    ''' <summary>
    ''' The copy dialog receives the current library folder and the overview path derived from it.
    ''' </summary>
    Private Sub mnuFile_CopyLibrary_Click(ByVal sender As Object,
            ByVal e As EventArgs) _
            Handles mnuFile_CopyLibrary.Click

        Dim oFrmCopyLibrary As New F_CopyLibrary

        With oFrmCopyLibrary
            .SourceLibraryPath = txtLocalPath.Text
            .OverviewPath = OverviewPath(txtLocalPath.Text)
        End With

        oFrmCopyLibrary.ShowDialog()
    End Sub

    ''' <summary>
    ''' The list is rebuilt first, then the displayed library file is cleared. tspRefreshFiles_Click
    ''' uses the same order.
    ''' </summary>
    Private Sub mnuFile_RefreshFilesTitles_Click(ByVal sender As Object,
            ByVal e As EventArgs) _
            Handles mnuFile_RefreshFilesTitles.Click

        PopulateListview()
        ClearLibraryFileForced()
    End Sub

    ''' <summary>
    ''' Display and Refresh share DisplayText; the menu's opening handler decides which one the user
    ''' can pick.
    ''' </summary>
    Private Sub mnuFile_Display_Click(ByVal sender As Object,
            ByVal e As EventArgs) _
            Handles mnuFile_Display.Click

        DisplayText()
    End Sub

    Private Sub mnuFile_Refresh_Click(ByVal sender As Object,
            ByVal e As EventArgs) _
            Handles mnuFile_Refresh.Click

        DisplayText()
    End Sub

    ''' <summary>
    ''' False selects the plain repeat; the to-file item below passes True.
    ''' </summary>
    Private Sub mnuFile_Repeat_Click(ByVal sender As Object,
            ByVal e As EventArgs) _
            Handles mnuFile_Repeat.Click

        RepeatFile(False)
    End Sub

    Private Sub mnuFile_RepeatToFile_Click(sender As Object,
            e As EventArgs) _
            Handles mnuFile_RepeatToFile.Click

        RepeatFile(True)
    End Sub

    Private Sub mnuFile_SystemTray_Click(sender As Object,
            e As EventArgs) _
            Handles mnuFile_SystemTray.Click

        HideMe()
    End Sub

    Private Sub mnuFile_Exit_Click(ByVal sender As Object,
            ByVal e As EventArgs) _
            Handles mnuFile_Exit.Click

        ' Exiting this way still raises F_MDIMain_FormClosing, so settings are saved there.
        Application.Exit()
    End Sub

#End Region

#Region " mnuEdit Codes "

    ''' <summary>
    ''' Stops if EditRTB_OK reports failure. Otherwise it closes the overview window. bShowLibView
    ''' starts False, so the floating branch runs only when the close call has set it True. The
    ''' overview is then floated again over this form with the margin and offset the close returned,
    ''' starting from -1 if unchanged.
    ''' </summary>
    Private Sub mnuEdit_Overview_Click(ByVal sender As Object,
            ByVal e As EventArgs) _
            Handles mnuEdit_Overview.Click

        If Not EditRTB_OK(strEDIT_OVERVIEW, OverviewPath(txtLocalPath.Text)) Then Return

        Dim bShowLibView As Boolean = False
        Dim iTopMargin, iVerticalOffset As Integer

        iTopMargin = -1
        iVerticalOffset = -1

        CloseOverviewWindow(bShowLibView,
            iTopMargin, iVerticalOffset,
            -1, -1, False)

        If bShowLibView Then
            FloatOverview(OverviewPath(txtLocalPath.Text), Me, iTopMargin, iVerticalOffset, -1, -1, False)
            Return
        End If
    End Sub

    ''' <summary>
    ''' Switches to the first tab before editing. With a selection it edits that file's path;
    ''' otherwise it starts a new file in the library folder.
    ''' </summary>
    Private Sub mnuEdit_Text_Click(ByVal sender As Object,
            ByVal e As EventArgs) _
            Handles mnuEdit_LibraryFile.Click

        SwitchTab(0)

        If lvwFiles.SelectedItems.Count > 0 Then
            EditText(LibraryPath(), False)
        Else
            EditText(txtLocalPath.Text, True)
        End If
    End Sub

    ''' <summary>
    ''' Tab 1 is the notepad, and tab 2 (below) is the history.
    ''' </summary>
    Private Sub mnuEdit_NotePad_Click(ByVal sender As Object,
            ByVal e As EventArgs) _
            Handles mnuEdit_NotePad.Click

        SwitchTab(1)
        EditNotePad()
    End Sub

    Private Sub mnuEdit_DeleteHistory_Click(ByVal sender As Object,
            ByVal e As EventArgs) _
            Handles mnuEdit_DeleteHistory.Click

        SwitchTab(2)
        DeleteHistory()
    End Sub

#End Region

#Region " mnuView Codes "

    ''' <summary>
    ''' Ignored while the form is loading. The check is toggled here and the library panel follows
    ''' it; Refresh repaints after the menu closes.
    ''' </summary>
    Private Sub mnuView_Library_Click(ByVal sender As Object,
            ByVal e As EventArgs) _
            Handles mnuView_Library.Click

        If mbLoadingForm Then Return

        mnuView_Library.Checked = Not mnuView_Library.Checked
        pnlLibrary.Visible = mnuView_Library.Checked
        Refresh()
    End Sub

    ''' <summary>
    ''' The toolbar buttons flip this menu check themselves before making the same call; this
    ''' handler calls ShowHideLibraryFiles directly.
    ''' </summary>
    Private Sub mnuView_LibraryFiles_Click(ByVal sender As Object,
            ByVal e As EventArgs) _
            Handles mnuView_LibraryFiles.Click

        ShowHideLibraryFiles()
    End Sub

    Private Sub mnuView_Overview_Click(ByVal sender As Object,
            ByVal e As EventArgs) _
            Handles mnuView_Overview.Click

        ShowOverview(txtLocalPath.Text)
    End Sub

    ''' <summary>
    ''' Lets the user browse for a tree list file, starting from the last one used. The choice is
    ''' remembered, the file is opened in F_TreeList, and the chosen node's text is copied to the
    ''' clipboard. Cancelling the browse, an empty path, cancelling the dialog or choosing no node
    ''' each stop without copying.
    ''' </summary>
    Private Sub mnuView_Tree_List_Click(ByVal sender As Object,
            ByVal e As EventArgs) _
            Handles mnuView_Tree_List.Click

        Dim oFolAndFiles As New C_Folders_And_Files
        Dim sTreeListPath As String = M_Common.AppINIValues.PathToViewTreelist
        Dim frmTreeList As F_TreeList

        If Not oFolAndFiles.BrowseForFile(".DbT",
                "Treelist Files (*.DbT)|*.DbT", "Tree List", sTreeListPath) Then Return

        Refresh()

        If sTreeListPath.Length <= 0 Then Return

        ' Lowercased so the comparison under Option Compare Binary is not tripped by case alone.
        ' For example, C:\Lists\A.DbT is stored as c:\lists\a.dbt, and choosing it again with
        ' other casing does not rewrite the INI.
        sTreeListPath = sTreeListPath.ToLower
        If sTreeListPath <> M_Common.AppINIValues.PathToViewTreelist Then
            M_Common.AppINIValues.PathToViewTreelist = sTreeListPath
            M_Common.AppINIValues.WriteINI()
        End If

        frmTreeList = New F_TreeList
        frmTreeList.TreelistPath = sTreeListPath

        If frmTreeList.ShowDialog() <> DialogResult.OK Then Return
        If frmTreeList.SelectedNode Is Nothing Then Return

        Refresh()

        ' Only the selected node's Text is copied, not its children.
        M_Common.CopyToClipboard(frmTreeList.SelectedNode.Text)
    End Sub

    Private Sub mnuView_Text_Click(ByVal sender As Object,
            ByVal e As EventArgs) _
            Handles mnuView_LibraryFile.Click

        SwitchTab(0)
    End Sub

    Private Sub mnuView_NotePad_Click(ByVal sender As Object,
            ByVal e As EventArgs) _
            Handles mnuView_NotePad.Click

        SwitchTab(1)
    End Sub

    Private Sub mnuView_History_Click(ByVal sender As Object,
            ByVal e As EventArgs) _
            Handles mnuView_History.Click

        SwitchTab(2)
    End Sub

    ''' <summary>
    ''' Focus returns to the file list after the text rows are unselected.
    ''' </summary>
    Private Sub mnuView_Tabs_UnselectText_Click(ByVal sender As Object,
            ByVal e As EventArgs) _
            Handles mnuView_UnselectText.Click

        UnselectTextRows()
        lvwFiles.Focus()
    End Sub

#End Region

#Region " mnuTools Codes "

    ''' <summary>
    ''' The same view that F_MDIMain_Shown can open at startup.
    ''' </summary>
    Private Sub mnuTools_LibView_Click(ByVal sender As Object,
            ByVal e As EventArgs) _
            Handles mnuTools_LibView.Click

        SwitchToLibView()
    End Sub

    Private Sub mnuTools_FilterWizard_Click(sender As Object,
            e As EventArgs) _
            Handles mnuTools_FilterWizard.Click

        Dim opFrmFilterWizard As New F_Filter_Wizard
        opFrmFilterWizard.ShowDialog()
    End Sub

    Private Sub mnuTools_BuildTreeList_Click(sender As Object,
            e As EventArgs) _
            Handles mnuTools_BuildTreeList.Click

        Dim opFrmBuildTreelist As New F_Build_Treelist
        opFrmBuildTreelist.ShowDialog()
    End Sub

    ''' <summary>
    ''' Each clipboard and QuicBoard action first calls Refresh so the form repaints after the menu
    ''' closes, before the action runs.
    ''' </summary>
    Private Sub mnuTools_Clipboard_Clear_Click(ByVal sender As Object,
            ByVal e As EventArgs) _
            Handles mnuTools_Clipboard_Clear.Click

        Refresh()
        ClearClipboard()
    End Sub

    Private Sub mnuTools_Clipboard_Display_Click(ByVal sender As Object,
            ByVal e As EventArgs) _
            Handles mnuTools_Clipboard_View.Click

        Refresh()
        DisplayClipboard()
    End Sub

    ''' <summary>
    ''' Copy, Clear and View are enabled only when quicBoard holds at least one item; Paste from
    ''' Clipboard is never changed here.
    ''' </summary>
    Private Sub mnuTools_QuicBoard_DropDownOpening(ByVal sender As Object,
            ByVal e As EventArgs) _
            Handles mnuTools_QuicBoard.DropDownOpening

        If quicBoard.Count = 0 Then
            mnuTools_QuicBoard_CopyToClipboard.Enabled = False
            mnuTools_QuicBoard_Clear.Enabled = False
            mnuTools_QuicBoard_View.Enabled = False
        Else
            mnuTools_QuicBoard_CopyToClipboard.Enabled = True
            mnuTools_QuicBoard_Clear.Enabled = True
            mnuTools_QuicBoard_View.Enabled = True
        End If
    End Sub

    Private Sub mnuTools_QuicBoard_PasteFromClipboard_Click(ByVal sender As Object,
            ByVal e As EventArgs) _
            Handles mnuTools_QuicBoard_PasteFromClipboard.Click

        Refresh()
        CopyClipboardToQuicBoard()
    End Sub

    Private Sub mnuTools_QuicBoard_CopyToClipboard_Click(ByVal sender As Object,
            ByVal e As EventArgs) _
            Handles mnuTools_QuicBoard_CopyToClipboard.Click

        Refresh()
        CopyQuicBoardToClipboard()
    End Sub

    Private Sub mnuTools_QuicBoard_Clear_Click(ByVal sender As Object,
            ByVal e As EventArgs) _
            Handles mnuTools_QuicBoard_Clear.Click

        Refresh()
        ClearQuicBoard()
    End Sub

    Private Sub mnuTools_QuicBoard_View_Click(ByVal sender As Object,
            ByVal e As EventArgs) _
            Handles mnuTools_QuicBoard_View.Click

        Refresh()
        DisplayQuicBoard()
    End Sub

    ''' <summary>
    ''' Settings are saved only when the options dialog returns OK.
    ''' </summary>
    Private Sub mnuTools_Options_Click(ByVal sender As Object,
            ByVal e As EventArgs) _
            Handles mnuTools_Options.Click

        Dim opOptionsTestForm As F_Options

        opOptionsTestForm = New F_Options
        If opOptionsTestForm.ShowDialog() = DialogResult.OK Then
            SaveINISettings()
        End If
    End Sub

#End Region

#Region " mnuHelp Codes "

    ''' <summary>
    ''' Select Case True runs the first case whose test is true. Activated mode hides the license
    ''' items and their separator, and Evaluation mode shows them. Any other mode leaves their
    ''' visibility as it was.
    ''' </summary>
    Private Sub mnuHelp_DropDownOpening(ByVal sender As Object,
            ByVal e As EventArgs) _
            Handles mnuHelp.DropDownOpening

        Select Case True
            Case geAppMode = AppMode.Activation
                mnuHelp_BuyLicense.Visible = False
                mnuHelp_EnterActivationCode.Visible = False
                mnuHelp_Sep3.Visible = False

            Case geAppMode = AppMode.Evaluation
                mnuHelp_BuyLicense.Visible = True
                mnuHelp_EnterActivationCode.Visible = True
                mnuHelp_Sep3.Visible = True
        End Select
    End Sub

    Private Sub mnuHelp_UserGuide_Click(ByVal sender As Object,
            ByVal e As EventArgs) _
            Handles mnuHelp_UserGuide.Click

        DisplayHelp("startpage")
    End Sub

    ''' <summary>
    ''' The constructor alone opens the page; the object is not used afterwards.
    ''' </summary>
    Private Sub mnuHelp_DoubleTextOnline_Click(ByVal sender As Object,
            ByVal e As EventArgs) _
            Handles mnuHelp_DoubleTextOnline.Click

        Dim opOpenSite As C_OpenWebSite

        Refresh()
        opOpenSite = New C_OpenWebSite("http://www.vendor.example/doubletext.htm", True, True)
    End Sub

    Private Sub mnuHelp_ContactUs_Click(ByVal sender As Object,
            ByVal e As EventArgs) _
            Handles mnuHelp_ContactUs.Click

        LaunchSalesEmail()
    End Sub

    ''' <summary>
    ''' The manual check, which runs even when the automatic startup check is turned off.
    ''' </summary>
    Private Sub mnuHelp_CheckForUpdate_Click(ByVal sender As Object,
            ByVal e As EventArgs) _
            Handles mnuHelp_CheckForUpdate.Click

        Dim oAppCodes As C_AppCodes

        Refresh()
        oAppCodes = New C_AppCodes
        oAppCodes.CheckForUpdateNow(Application.StartupPath)
    End Sub

    Private Sub mnuHelp_BuyLicense_Click(ByVal sender As Object,
            ByVal e As EventArgs) _
            Handles mnuHelp_BuyLicense.Click

        Dim opOpenSite As C_OpenWebSite

        Refresh()
        opOpenSite = New C_OpenWebSite("http://www.vendor.example/doubletext_buy.htm", True, True)
    End Sub

    ''' <summary>
    ''' The mode changes only when activation succeeds. The next time the Help menu opens, its
    ''' license items are hidden.
    ''' </summary>
    Private Sub mnuHelp_EnterActivationCode_Click(ByVal sender As Object,
            ByVal e As EventArgs) _
            Handles mnuHelp_EnterActivationCode.Click

        Dim opAppActivation As C_AppCodes

        opAppActivation = New C_AppCodes
        If opAppActivation.ActivationOK() Then geAppMode = AppMode.Activation
    End Sub

    Private Sub mnuHelp_About_Click(ByVal sender As Object,
            ByVal e As EventArgs) _
            Handles mnuHelp_About.Click

        Dim opFrmAbout As F_About

        opFrmAbout = New F_About
        opFrmAbout.ShowDialog()
    End Sub

#End Region

#Region " cmnuHistory Codes "

    ''' <summary>
    ''' Copy is enabled only when some history text is selected.
    ''' </summary>
    Private Sub cmnuHistory_Opening(ByVal sender As Object,
            ByVal e As CancelEventArgs) _
            Handles cmnuHistory.Opening

        Dim iTextLen As Integer = rtbHistory.SelectedText.Length

        If iTextLen <= 0 Then
            cmnuHistory_Copy.Enabled = False
        Else
            cmnuHistory_Copy.Enabled = True
        End If
    End Sub

    Private Sub cmnuHistory_Copy_Click(ByVal sender As Object,
            ByVal e As EventArgs) _
            Handles cmnuHistory_Copy.Click

        rtbHistory.Copy()
    End Sub

#End Region

#Region " cmnuNavPanel Codes "

    ''' <summary>
    ''' Same rules as the File menu, plus Copy and Delete, which need a selection. The edit item's
    ''' caption is reset to "New Library File" on every opening and becomes "Edit Library File" only
    ''' when a file is selected. The edit item itself is never disabled here, so with no files it
    ''' still offers a new file.
    ''' </summary>
    Private Sub cmnuNavPanel_Opening(ByVal sender As Object,
            ByVal e As CancelEventArgs) _
            Handles cmnuNavPanel.Opening

        Const bNOT_CAPS As Boolean = True

        Dim iFileCount, iSelectedFileCount As Integer

        cmnuNavPanel_EditLibraryFile.Text = "New Library File"

        iFileCount = lvwFiles.Items.Count
        If iFileCount > 0 Then
            iSelectedFileCount = lvwFiles.SelectedItems.Count
            If iSelectedFileCount <= 0 Then
                cmnuNavPanel_Display.Enabled = False
                cmnuNavPanel_RefreshLibraryFile.Enabled = False

                cmnuNavPanel_Repeat.Enabled = False
                cmnuNavPanel_RepeatToFile.Enabled = False

                cmnuNavPanel_CopyLibraryFile.Enabled = False
                cmnuNavPanel_DeleteLibraryFile.Enabled = False
            Else
                Select Case btnEditLibraryFile.Enabled
                    Case Is = False
                        cmnuNavPanel_Display.Enabled = True
                        cmnuNavPanel_RefreshLibraryFile.Enabled = False

                    Case bNOT_CAPS
                        cmnuNavPanel_Display.Enabled = False
                        cmnuNavPanel_RefreshLibraryFile.Enabled = True
                End Select

                cmnuNavPanel_Repeat.Enabled = True
                cmnuNavPanel_RepeatToFile.Enabled = True

                cmnuNavPanel_CopyLibraryFile.Enabled = True
                cmnuNavPanel_DeleteLibraryFile.Enabled = True

                cmnuNavPanel_EditLibraryFile.Text = "Edit Library File"
            End If
        Else
            cmnuNavPanel_Display.Enabled = False
            cmnuNavPanel_RefreshLibraryFile.Enabled = False

            cmnuNavPanel_Repeat.Enabled = False
            cmnuNavPanel_RepeatToFile.Enabled = False

            cmnuNavPanel_CopyLibraryFile.Enabled = False
            cmnuNavPanel_DeleteLibraryFile.Enabled = False
        End If
    End Sub

    Private Sub cmnuNavPanel_Display_Click(ByVal sender As Object,
            ByVal e As EventArgs) _
            Handles cmnuNavPanel_Display.Click

        DisplayText()
    End Sub

    Private Sub cmnuNavPanel_RefreshLibraryFile_Click(ByVal sender As Object,
            ByVal e As EventArgs) _
            Handles cmnuNavPanel_RefreshLibraryFile.Click

        DisplayText()
    End Sub

    Private Sub cmnuNavPanel_Repeat_Click(ByVal sender As Object,
            ByVal e As EventArgs) _
            Handles cmnuNavPanel_Repeat.Click

        RepeatFile(False)
    End Sub

    Private Sub cmnuNavPanel_RepeatToFile_Click(sender As Object,
            e As EventArgs) _
            Handles cmnuNavPanel_RepeatToFile.Click

        RepeatFile(True)
    End Sub

    ''' <summary>
    ''' With no selection, the displayed file is cleared before a new file is started in the library
    ''' folder.
    ''' </summary>
    Private Sub cmnuNavPanel_Edit_Click(ByVal sender As Object,
            ByVal e As EventArgs) _
            Handles cmnuNavPanel_EditLibraryFile.Click

        SwitchTab(0)

        If lvwFiles.SelectedItems.Count > 0 Then
            EditText(LibraryPath(), False)
        Else
            ClearLibraryFileForced()
            EditText(txtLocalPath.Text, True)
        End If

    End Sub

    Private Sub cmnuNavPanel_CopyLibraryFile_Click(ByVal sender As Object,
            e As EventArgs) _
            Handles cmnuNavPanel_CopyLibraryFile.Click

        CopyOrMove(FileCopyOrMove.Copy)
    End Sub

    ''' <summary>
    ''' The path comes from the Tag of the first selected item. The context menu enables this item
    ''' only when a selection exists. The list is rebuilt only when the dialog returns OK.
    ''' </summary>
    Private Sub cmnuNavPanel_DeleteLibraryFile_Click(ByVal sender As Object,
            e As EventArgs) _
            Handles cmnuNavPanel_DeleteLibraryFile.Click

        Dim oFrmDeleteLibraryFile As F_DeleteLibraryFile

        oFrmDeleteLibraryFile = New F_DeleteLibraryFile
        oFrmDeleteLibraryFile.FilePath = CStr(lvwFiles.SelectedItems(0).Tag)

        If oFrmDeleteLibraryFile.ShowDialog() = DialogResult.OK Then
            PopulateListview()
        End If
    End Sub

#End Region

#Region " SysTray Codes "

    ''' <summary>
    ''' Sets the Restore/Minimize caption from the visibility of whichever window is active: this
    ''' form, or the library view while mbShowingLibView is set.
    ''' </summary>
    Private Sub cmnuSysTray_Opening(ByVal sender As Object,
            ByVal e As CancelEventArgs) _
            Handles cmnuSysTray.Opening

        Const bNOT_CAPS As Boolean = True

        Select Case mbShowingLibView
            Case Is = False
                SetRestoreMinimize(Me.Visible)

            Case bNOT_CAPS
                SetRestoreMinimize(moLibView.Visible)
        End Select
    End Sub

    ''' <summary>
    ''' The action follows the caption set in cmnuSysTray_Opening: the strRESTORE text restores, the
    ''' strMINIMIZE text hides.
    ''' </summary>
    Private Sub mnuSysTray_Restore_Click(ByVal sender As Object,
            ByVal e As EventArgs) _
            Handles cmnuSysTray_Restore.Click

        Select Case cmnuSysTray_Restore.Text
            Case Is = strRESTORE
                RestoreApp()

            Case Is = strMINIMIZE
                HideApp()
        End Select
    End Sub

    Private Sub cmnuSysTray_Close_Click(ByVal sender As Object,
            ByVal e As EventArgs) _
            Handles cmnuSysTray_Exit.Click

        Application.Exit()
    End Sub

#End Region

#Region " Toolbar Codes "

    Private Sub btnBrowse_Click(ByVal sender As Object,
            ByVal e As EventArgs) _
            Handles btnBrowse.Click

        BrowseLibrary()
    End Sub

    Private Sub btnOverview_Click(ByVal sender As Object,
            ByVal e As EventArgs) _
            Handles btnOverview.Click

        ShowOverview(txtLocalPath.Text)
    End Sub

    ''' <summary>
    ''' Show and hide both flip the menu check before ShowHideLibraryFiles, so the check and the
    ''' panel stay in step.
    ''' </summary>
    Private Sub tspShowLibraryFiles_Click(ByVal sender As Object,
            ByVal e As EventArgs) _
            Handles tspShowLibraryFiles.Click

        mnuView_LibraryFiles.Checked = Not mnuView_LibraryFiles.Checked
        ShowHideLibraryFiles()
    End Sub

    Private Sub tspHideLibraryFiles_Click(ByVal sender As Object,
            ByVal e As EventArgs) _
            Handles tspHideLibraryFiles.Click

        mnuView_LibraryFiles.Checked = Not mnuView_LibraryFiles.Checked
        ShowHideLibraryFiles()
    End Sub

    Private Sub tspRefreshFiles_Click(ByVal sender As Object,
            ByVal e As EventArgs) _
            Handles tspRefreshFiles.Click

        PopulateListview()
        ClearLibraryFileForced()
    End Sub

    ''' <summary>
    ''' Always passes the selected file's path and False, unlike the menu edit handlers, which fall
    ''' back to a new file.
    ''' </summary>
    Private Sub btnEditText_Click(ByVal sender As Object,
            ByVal e As EventArgs) _
            Handles btnEditLibraryFile.Click

        EditText(LibraryPath, False)
    End Sub

    Private Sub btnEditNotePad_Click(ByVal sender As Object,
            ByVal e As EventArgs) _
            Handles btnEditNotePad.Click

        EditNotePad()
    End Sub

    Private Sub btnDeleteHistory_Click(ByVal sender As Object,
            ByVal e As EventArgs) _
            Handles btnDeleteHistory.Click

        DeleteHistory()
    End Sub

#End Region

#Region " Timestamps Combo Box Codes "

    ''' <summary>
    ''' Each change of the selected timestamp redraws the history.
    ''' </summary>
    Private Sub cmbTimestamps_SelectedIndexChanged(ByVal sender As Object,
            ByVal e As EventArgs) _
            Handles cmbTimestamps.SelectedIndexChanged

        DisplayHistory()
    End Sub

#End Region

#Region " lvwFiles Codes "

    ''' <summary>
    ''' Double-click behaves like Display.
    ''' </summary>
    Private Sub lvwFiles_DoubleClick(ByVal sender As Object,
            ByVal e As EventArgs) _
            Handles lvwFiles.DoubleClick

        DisplayText()
    End Sub

    ''' <summary>
    ''' Any button first sets mbIgnoreClick. For a right click with a selection that differs from
    ''' miListviewIndex, the new index is stored and the flag cleared. For example, stored 3 with
    ''' item 5 selected stores 5. With no selection, reading index 0 throws, the outer Catch
    ''' swallows it, and the flag stays set.
    ''' </summary>
    Private Sub lvwFiles_MouseDown(ByVal sender As Object,
            ByVal e As MouseEventArgs) _
            Handles lvwFiles.MouseDown

        mbIgnoreClick = True
        Select Case e.Button
            Case MouseButtons.Right
                Try
                    If lvwFiles.SelectedIndices(0) = miListviewIndex Then
                        mbIgnoreClick = True
                        Return
                    End If

                    Try
                        miListviewIndex = lvwFiles.SelectedIndices(0)
                    Catch ex As Exception
                        miListviewIndex = -1
                    End Try

                    mbIgnoreClick = False
                Catch oExcept2 As Exception
                End Try
        End Select
    End Sub

    ''' <summary>
    ''' A selected index different from miListviewIndex clears the displayed file. An empty
    ''' selection throws there, which is swallowed, so deselecting does not clear it. Unless
    ''' mbIgnoreClick is set, the index is then stored, or -1 when nothing is selected. For example,
    ''' stored 2 and the user moves to 4: the file is cleared and 4 is stored.
    ''' </summary>
    Private Sub lvwFiles_SelectedIndexChanged(ByVal sender As System.Object,
            ByVal e As System.EventArgs) _
            Handles lvwFiles.SelectedIndexChanged

        Try
            If lvwFiles.SelectedIndices(0) <> miListviewIndex Then
                ClearLibraryFileForced()
            End If
        Catch oExcept As Exception
        End Try

        If mbIgnoreClick Then Return

        Try
            miListviewIndex = lvwFiles.SelectedIndices(0)
        Catch ex As Exception
            miListviewIndex = -1
        End Try
    End Sub

    ''' <summary>
    ''' Column 2 is the file/title column named in rdoFilenames_CheckedChanged.
    ''' </summary>
    Private Sub lvwFiles_SizeChanged(ByVal sender As Object,
            ByVal e As EventArgs) _
            Handles lvwFiles.SizeChanged

        Dim oListview As New C_Listview

        oListview.ResizeColumn(lvwFiles, 2)
    End Sub

    Private Sub lvwText_SizeChanged(ByVal sender As Object,
            ByVal e As EventArgs) _
            Handles lvwText.SizeChanged

        SizeTextColumn()
    End Sub

#End Region

#Region " SysTray Codes "

    ''' <summary>
    ''' Toggles the active window, either this form or the library view while mbShowingLibView is
    ''' set. A hidden window is restored and a visible one is hidden.
    ''' </summary>
    Private Sub nicSysTray_DoubleClick(ByVal sender As Object,
            ByVal e As EventArgs) _
            Handles nicSysTray.DoubleClick

        Const bNOT_CAPS As Boolean = True

        Select Case mbShowingLibView
            Case Is = False
                Select Case Me.Visible
                    Case Is = False
                        RestoreApp()

                    Case bNOT_CAPS
                        HideApp()
                End Select

            Case bNOT_CAPS
                Select Case moLibView.Visible
                    Case Is = False
                        RestoreApp()

                    Case bNOT_CAPS
                        HideApp()
                End Select
        End Select
    End Sub


#End Region

#Region " rdoFilenames Codes "

    Private Sub rdoFilenames_CheckedChanged(ByVal sender As Object,
            ByVal e As EventArgs) _
            Handles rdoFilenames.CheckedChanged

        If rdoFilenames.Checked Then
            ' Column 2 shows either file names or titles. lvwFiles_SizeChanged resizes this same
            ' column. It is named here, since the designer checks the button before adding it.
            chdrFile.Text = "Filename"
        Else
            chdrFile.Text = "Title"
        End If

        ' During startup, setting the radio buttons must not reload the list.
        If mbLoadingForm Then Return

        ' Switching between titles and filenames rebuilds the list so its rows show the chosen
        ' text.
        PopulateListview()
    End Sub

#End Region

#Region " tvwLocalLibrary Codes "

    ''' <summary>
    ''' The path is written to the INI only when it differs from the stored one, so the next start
    ''' opens this library. The list is rebuilt on every change.
    ''' </summary>
    Private Sub txtLocalPath_TextChanged(ByVal sender As Object,
            ByVal e As EventArgs) _
            Handles txtLocalPath.TextChanged

        If M_Common.AppINIValues.LastLibraryPath <> txtLocalPath.Text Then
            M_Common.AppINIValues.LastLibraryPath = txtLocalPath.Text
            M_Common.AppINIValues.WriteINI()
        End If

        PopulateListview()
    End Sub

#End Region

#Region " ExtendedRichTextBox Codes "

    ''' <summary>
    ''' Writes one block entry. The block type's enum name is padded to miCaptionLength and kept in
    ''' mtCaption, with the name on the same line. Indented detail lines follow: the iteration only
    ''' for repeating blocks, and the group only when it is non-empty. PadRight never truncates, so
    ''' a name longer than the width stays whole.
    ''' </summary>
    Private Sub AddBlock(ByVal Index As Integer)

        Dim eAppCodeBlockType As BlockType
        Dim oEnums As C_Enums

        eAppCodeBlockType = CType(moHistoryRepeat.BlockType(Index), BlockType)
        oEnums = New C_Enums
        mtCaption = oEnums.EnumNameFromValue(eAppCodeBlockType, eAppCodeBlockType, True).PadRight(miCaptionLength)

        AddText(mtCaption & "Name: " & moHistoryRepeat.BlockName(Index), False, mbNoIndent)

        If eAppCodeBlockType = BlockType.BlockRepeating Then
            AddText("Iteration: " & moHistoryRepeat.BlockIteration(Index), mbLeadingCrLf, True)
        End If

        ' Any exception while reading the group name is swallowed, so the block entry still
        ' appears without a group line.
        Try
            If moHistoryRepeat.BlockGroupName(Index).Length > 0 Then
                AddText("Group: " & moHistoryRepeat.BlockGroupName(Index), mbLeadingCrLf, True)
            End If
        Catch oExcept As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Writes one insert entry: the padded marker name, the displayed prompt name, then the user's
    ''' responses. The responses are stored as one string split on "%^&amp;".
    ''' </summary>
    Private Sub AddInsert(ByVal Index As Integer,
            ByVal MarkerName As String)

        AddText(MarkerName.PadRight(miCaptionLength), False, mbNoIndent)
        AddText("Displayed Name: " & moHistoryRepeat.InsertPromptName(Index), False, mbNoIndent)

        Dim astrResponses() As String = {}
        Dim oStrings As New C_Strings
        Dim iPrevious, iCurrent As Integer

        astrResponses = oStrings.SplitMultiple(moHistoryRepeat.InsertUsersResponse(Index),
            "%^&", True)

        ' An upper bound of -1 means no parts, which prints "Response: " alone. Otherwise "a%^&b"
        ' gives "Response: >a" followed by "          >b"; the ten spaces match the length of
        ' "Response: ", so the markers line up.
        iPrevious = astrResponses.GetUpperBound(0)
        If iPrevious < 0 Then
            AddText("Response: ", mbLeadingCrLf, True)
        Else
            AddText("Response: >" & astrResponses(0), mbLeadingCrLf, True)
            For iCurrent = 1 To astrResponses.GetUpperBound(0)
                AddText("          >" & astrResponses(iCurrent), mbLeadingCrLf, True)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Writes one marker entry: the padded name, prompt name and user response, then the default
    ''' response when it is non-empty. The default's label depends on the marker key.
    ''' </summary>
    Private Sub AddMarker(ByVal Index As Integer,
            ByVal MarkerName As String)

        Dim strType As String = ""

        AddText(MarkerName.PadRight(miCaptionLength), False, mbNoIndent)
        AddText("Displayed Name: " & moHistoryRepeat.MarkerPromptName(Index), False, mbNoIndent)
        AddText("Response: " & moHistoryRepeat.MarkerUsersResponse(Index), mbLeadingCrLf, True)

        ' A key not listed leaves strType empty, so the default prints with no label.
        Select Case moHistoryRepeat.MarkerKey(Index)
            Case Is = "P/", "PO/"
                strType = "Default: "

            Case Is = "PR/"
                strType = "Separator: "

            Case Is = "LP/", "LT/"
                strType = "File Path: "
        End Select

        If moHistoryRepeat.MarkerDefaultResponse(Index).Length > 0 Then
            AddText(strType & moHistoryRepeat.MarkerDefaultResponse(Index), mbLeadingCrLf, True)
        End If
    End Sub

    ''' <summary>
    ''' Writes one section entry with a fixed "PPCL Section" caption. Because this stores into
    ''' mtCaption, it replaces any value AddBlock left there.
    ''' </summary>
    Private Sub AddSection(ByVal Index As Integer)
        Dim eAppCodeSectionType As PPCLSectionType
        Dim strType As String
        Dim oEnums As C_Enums

        strType = "PPCL Section"
        mtCaption = strType.PadRight(miCaptionLength)

        eAppCodeSectionType = CType(moHistoryRepeat.SectionType(Index), PPCLSectionType)
        ' An Unknown type is resolved from the increment: above 0 gives Incremental, otherwise
        ' Begin. For example, Unknown with increment 10 is shown as Incremental and also gets an
        ' "Increment: 10" line.
        Select Case eAppCodeSectionType
            Case Is = PPCLSectionType.Unknown
                If CType(moHistoryRepeat.SectionIncrement(Index), Int32) > 0 Then
                    eAppCodeSectionType = PPCLSectionType.Incremental
                Else
                    eAppCodeSectionType = PPCLSectionType.Begin
                End If
        End Select

        oEnums = New C_Enums
        strType = oEnums.EnumNameFromValue(eAppCodeSectionType, eAppCodeSectionType, True)

        AddText(mtCaption & "Type: " & strType, False, mbNoIndent)
        AddText("Name: " & moHistoryRepeat.SectionName(Index), mbLeadingCrLf, True)
        AddText("Line Number: " & moHistoryRepeat.SectionLineNumber(Index), mbLeadingCrLf, True)

        ' The increment line appears only for values above 0, whatever the resolved type.
        If CType(moHistoryRepeat.SectionIncrement(Index), Int32) > 0 Then
            AddText("Increment: " & moHistoryRepeat.SectionIncrement(Index), mbLeadingCrLf, True)
        End If
    End Sub

#End Region

End Class
