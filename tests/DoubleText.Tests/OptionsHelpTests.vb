Imports Xunit
Imports Double_Text

''' <summary>
''' Options, system tray and exit, help, update, About and the activation code, driven from behind
''' the licence check: the main window is created and its menu items clicked, its handle never made.
''' </summary>
Public Class OptionsHelpTests

    ''' <summary>
    ''' The settings file's keys are asserted as runs joined by NL, so they must match the line ends
    ''' the writer uses on this platform.
    ''' </summary>
    Private Shared ReadOnly NL As String = Environment.NewLine

    ''' <summary>
    ''' Calls a control's protected On... method, as Windows Forms does when the event happens.
    ''' </summary>
    Private Shared Sub Raise(ByVal Target As Object, ByVal Method As String, ByVal Args As EventArgs)
        ' The method is looked up by name and by the exact type of Args, so the On... overload
        ' that takes that EventArgs subtype is the one invoked.
        Target.GetType.GetMethod(Method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance,
                                 Nothing, {Args.GetType}, Nothing).Invoke(Target, {Args})
    End Sub

    <Fact>
    Public Sub Options_OkWritesTheSettingsThatTheNextStartReads()
        Dim lsFolder As String = NewFolder()
        UseSettings(lsFolder)
        Dim lsShown As String = ""
        WhenShown(Of F_Options)(
            Sub(f)
                ' The handler first records the defaults that a new settings file gives (normal
                ' window, tab length 8, automatic check on), then changes every option.
                lsShown = f.rdoNormal.Checked & "," & f.nudTabLength.Value & "," & f.chkCheckAutomatically.Checked
                f.rdoMaximized.Checked = True
                f.chkDisplayMessages.Checked = False
                f.chkLibViewAlwaysOnTop.Checked = False
                f.chkLibViewAtStartup.Checked = True
                f.chkHideMainWindow.Checked = False
                f.chkDisplayReminders.Checked = False
                f.nudTabLength.Value = 20
                f.chkResponseHistory.Checked = True
                f.chkCheckAutomatically.Checked = False
                f.tspOKButton.PerformClick()
            End Sub)
        Dim loMain As New F_MDIMain
        ' The panel width is set before the click because the main window writes its own NvPlWdth
        ' together with the dialog's keys once OK returns.
        loMain.pnlNavigation.Width = 222
        loMain.mnuTools_Options.PerformClick()

        Assert.Equal("True,8,True", lsShown)
        Dim lsText As String = IO.File.ReadAllText(IO.Path.Combine(lsFolder, "dt_ini.txt"))
        ' Choosing Maximized writes MinAtStr and NrmAtStr as False too: the three start modes are
        ' stored as separate flags, each on its own line in a fixed order.
        Assert.Contains("MaxAtStr=True" & NL & "MinAtStr=False" & NL & "NrmAtStr=False" & NL & "LbVAtStr=True" & NL & "HideMain=False", lsText)
        Assert.Contains("ShowMsgs=False" & NL & "ShowRmds=False" & NL & "InsTabLn=20" & NL & "RespHist=True" & NL & "AutUpdCk=False", lsText)
        Assert.Contains("LibVwAOT=False", lsText)
        ' The main window saves its own settings too once the dialog returns OK.
        Assert.Contains("NvPlWdth=222", lsText)

        ' One value is changed in memory before the reload, so MaximizeAtStartup can only come
        ' back True from dt_ini.txt.
        AppINIValues.MaximizeAtStartup = False
        UseSettings(lsFolder)
        With AppINIValues
            Assert.Equal("True,False,True,False,False,False,False,False,True,20",
                         String.Join(",", .MaximizeAtStartup, .NormalAtStartup, .LibViewAtStartup, .LibViewAlwaysOnTop, .HideMainWindow,
                                     .ShowMessages, .ShowReminders, .AutoUpdateCheck, .ResponseHistory, .InsertTabLength))
        End With
    End Sub

    <Fact>
    Public Sub Options_EscapeReturnsCancelAndWritesNothing()
        Dim lsFolder As String = NewFolder()
        UseSettings(lsFolder)
        Dim lsIni As String = IO.Path.Combine(lsFolder, "dt_ini.txt")
        ' With the file removed, any write by the dialog would recreate it.
        IO.File.Delete(lsIni)
        WhenShown(Of F_Options)(
            Sub(f)
                f.nudTabLength.Value = 3
                ' Escape after the tab length is changed closes the dialog as Cancel: no file is
                ' written and the length stays at the default 8.
                Raise(f, "OnKeyDown", New KeyEventArgs(Keys.Escape))
            End Sub)
        Dim loMain As New F_MDIMain
        loMain.mnuTools_Options.PerformClick()
        Assert.False(IO.File.Exists(lsIni))
        Assert.Equal(8, AppINIValues.InsertTabLength)
    End Sub

    ''' <summary>
    ''' Showing the window again would make its handle (the licence check), so only the hiding,
    ''' the tray menu's caption and the closing are driven here.
    ''' </summary>
    <Fact>
    Public Sub SystemTray_HidesTheWindowAndExitSavesTheWindowSettings()
        Dim lsFolder As String = NewFolder()
        UseSettings(lsFolder)
        Dim loMain As New F_MDIMain
        ' Sending the window to the tray hides it without making its handle.
        loMain.mnuFile_SystemTray.PerformClick()
        Assert.False(loMain.Visible)
        ' The tray menu as it stood while the window was up: its Minimize hides the window too.
        loMain.cmnuSysTray_Restore.Text = "Minimize"
        loMain.cmnuSysTray_Restore.PerformClick()
        Assert.False(loMain.Visible)
        ' Opening the tray menu sets the caption back to Restore while the window is hidden.
        Raise(loMain.cmnuSysTray, "OnOpening", New System.ComponentModel.CancelEventArgs)
        Assert.Equal("Restore", loMain.cmnuSysTray_Restore.Text)

        ' File > Exit runs Application.Exit, which raises FormClosing on each open form.
        loMain.pnlNavigation.Width = 222
        ' A close raised as ApplicationExitCall saves the window settings, here the panel width,
        ' and hides the tray icon.
        Raise(loMain, "OnFormClosing", New FormClosingEventArgs(CloseReason.ApplicationExitCall, False))
        Assert.Contains("NvPlWdth=222", IO.File.ReadAllText(IO.Path.Combine(lsFolder, "dt_ini.txt")))
        Assert.False(loMain.nicSysTray.Visible)
    End Sub

    <Fact>
    Public Sub Help_WithoutTheHelpFileDoesNothing()
        UseSettings(NewFolder())
        ' The help file is absent, so both F1 in Options and the User Guide menu must open no form
        ' and show no message.
        Assert.False(IO.File.Exists(New C_AppCodes().AppCommonPath & "Double Text.chm"))
        Dim loTexts As New List(Of String)
        ' AnswerMessageBox returns its timer; each one is stopped before the next is armed, so no
        ' timer is left to answer a later box.
        Dim loAnswer As Timer = AnswerMessageBox("OK", loTexts)
        ' Starting at -1 makes the check fail if the handler never runs.
        Dim liOpen As Integer = -1
        WhenShown(Of F_Options)(
            Sub(f)
                Dim liBefore As Integer = Application.OpenForms.Count
                Raise(f, "OnKeyDown", New KeyEventArgs(Keys.F1))
                liOpen = Application.OpenForms.Count - liBefore
                f.Close()
            End Sub)
        Dim loMain As New F_MDIMain
        loMain.mnuTools_Options.PerformClick()
        loAnswer.Stop()
        loAnswer = AnswerMessageBox("OK", loTexts)
        loMain.mnuHelp_UserGuide.PerformClick()
        loAnswer.Stop()
        Assert.Equal(0, liOpen)
        Assert.Empty(loTexts)
    End Sub

    <Fact>
    Public Sub CheckForUpdate_SaysTheUpdaterIsNotThere()
        UseSettings(NewFolder())
        Dim loTexts As New List(Of String)
        AnswerMessageBox("OK", loTexts)
        Dim loMain As New F_MDIMain
        loMain.mnuHelp_CheckForUpdate.PerformClick()
        Assert.Equal("Update application not found" & vbCrLf & vbCrLf & "To fix, try reinstalling Double Text", loTexts.Single)
    End Sub

    <Fact>
    Public Sub WebSiteContactUsAndSupportLinksReachTheDesktopOpener()
        UseSettings(NewFolder())
        Dim lsLog As String = IO.Path.Combine(NewFolder(), "opened.log")
        ' Each target handed to the desktop opener is written to this log. The opener runs in
        ' another process, so the test waits up to ten seconds for four lines: two web pages and
        ' two mail links, one from Contact Us and one from the About window.
        Environment.SetEnvironmentVariable("XDG_OPEN_LOG", lsLog)
        Dim loMain As New F_MDIMain
        loMain.mnuHelp_DoubleTextOnline.PerformClick()
        loMain.mnuHelp_BuyLicense.PerformClick()
        loMain.mnuHelp_ContactUs.PerformClick()
        WhenShown(Of F_About)(
            Sub(f)
                Raise(f.lnkTechSupport, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(f.lnkTechSupport.Links(0)))
                f.btnClose.PerformClick()
            End Sub)
        loMain.mnuHelp_About.PerformClick()
        Dim ldUntil As Date = Now.AddSeconds(10)
        While (Not IO.File.Exists(lsLog) OrElse IO.File.ReadAllLines(lsLog).Length < 4) AndAlso Now < ldUntil
            Threading.Thread.Sleep(100)
        End While
        Dim lsOpened() As String = IO.File.ReadAllLines(lsLog)
        ' The web lines are sorted because the opener may log them in either order.
        Assert.Equal({"http://www.vendor.example/doubletext.htm", "http://www.vendor.example/doubletext_buy.htm"}, lsOpened.Where(Function(l) l.StartsWith("http")).OrderBy(Function(l) l))
        Dim lsMail() As String = lsOpened.Where(Function(l) l.StartsWith("mailto:")).ToArray()
        Assert.Equal(2, lsMail.Length)
        Assert.All(lsMail, Sub(l) Assert.Matches("^mailto:.+\?Subject=Double Text \(1\.0\.0\.0\)$", l))
    End Sub

    <Fact>
    Public Sub About_ShowsTheProductFromTheAssemblyAndItsWebLinkAnswersWithoutANetwork()
        UseSettings(NewFolder())
        Dim lsShown As String = ""
        ' The link click must return within ten seconds, so it may not wait on the network.
        Dim liLinkMs As Double = -1
        WhenShown(Of F_About)(
            Sub(f)
                lsShown = f.lblProduct.Text & "|" & f.lblCopyright.Text
                Dim ldStart As Date = Now
                Raise(f.lnkWebSite, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(f.lnkWebSite.Links(0)))
                liLinkMs = (Now - ldStart).TotalMilliseconds
                f.btnClose.PerformClick()
            End Sub)
        Dim loMain As New F_MDIMain
        loMain.mnuHelp_About.PerformClick()
        Assert.Equal("Double Text (1.0.0.0)|Copyright © Double Text All rights reserved.", lsShown)
        Assert.InRange(liLinkMs, 0, 10000)
    End Sub

    <Fact>
    Public Sub EnterActivationCode_IsRefusedAndTheEarlierCdmComesBack()
        UseSettings(NewFolder())
        ' lsBase is the licence files' common path without an extension. Any existing files are
        ' moved to lsKept and put back in Finally, so the test leaves the machine's licence files
        ' as it found them.
        Dim lsBase As String = New C_AppCodes().AppCommonPath & "Double Text"
        IO.Directory.CreateDirectory(New C_AppCodes().AppCommonPath)
        Dim lsKept As String = NewFolder()
        For Each lsExt As String In {".CDM", ".oldCDM", ".BAK"}
            If IO.File.Exists(lsBase & lsExt) Then IO.File.Move(lsBase & lsExt, IO.Path.Combine(lsKept, lsExt))
        Next
        Try
            ' After the refused code, the .CDM holds "earlier" again and the .oldCDM and .BAK are
            ' both gone.
            IO.File.WriteAllText(lsBase & ".CDM", "earlier")
            IO.File.WriteAllText(lsBase & ".oldCDM", "stale")
            IO.File.WriteAllText(lsBase & ".BAK", "backup")
            Dim loTexts As New List(Of String)
            AnswerMessageBox("OK", loTexts)
            Dim loMain As New F_MDIMain
            loMain.mnuHelp_EnterActivationCode.PerformClick()

            Assert.Contains("Licence check refused", loTexts.Single)
            Assert.Equal("earlier", IO.File.ReadAllText(lsBase & ".CDM"))
            Assert.False(IO.File.Exists(lsBase & ".oldCDM") Or IO.File.Exists(lsBase & ".BAK"))
            ' Opening the Help menu recomputes its items; with the licence refused, Buy and Enter
            ' Activation Code are both still available.
            Raise(loMain.mnuHelp, "OnDropDownShow", EventArgs.Empty)
            Assert.True(loMain.mnuHelp_BuyLicense.Available And loMain.mnuHelp_EnterActivationCode.Available)
        Finally
            ' File.Delete throws nothing for a file that does not exist, so the loop also runs
            ' when a file was never made.
            For Each lsExt As String In {".CDM", ".oldCDM", ".BAK"}
                IO.File.Delete(lsBase & lsExt)
                If IO.File.Exists(IO.Path.Combine(lsKept, lsExt)) Then IO.File.Move(IO.Path.Combine(lsKept, lsExt), lsBase & lsExt)
            Next
        End Try
    End Sub

End Class
