Imports Xunit
Imports Double_Text

''' <summary>
''' The start: the settings file and the licence check, which refuses.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub LicenceFileCheckRefusesWithoutDnaDll()
        ' A timer that answers the message box with OK is armed before the check runs, so the
        ' modal box cannot block the test, and its text goes into loTexts.
        Dim loTexts As New List(Of String)
        AnswerMessageBox("OK", loTexts)
        Assert.False(New C_AppCodes().DNAFileValid())
        ' Single throws unless exactly one message box was shown and answered, so the test also
        ' proves there was no second prompt.
        Assert.StartsWith("License validation file DNA.DLL not found", loTexts.Single)
    End Sub

    <Fact>
    Public Sub LicenceCheckRefusesThroughTheStandIn()
        Dim loTexts As New List(Of String)
        AnswerMessageBox("OK", loTexts)
        Assert.False(New C_AppCodes().AppCanRun())
        Assert.Contains("Licence check refused", loTexts.Single)
    End Sub

    <Fact>
    Public Sub MissingSettingsFileIsWrittenWithDefaultsAndReadBack()
        ' Each test gets a new empty folder, so the settings file is missing at first and must be
        ' written with its defaults.
        Dim lsFolder As String = NewFolder()
        UseSettings(lsFolder)
        Dim lsText As String = IO.File.ReadAllText(IO.Path.Combine(lsFolder, "dt_ini.txt"))
        Assert.Contains("LtLibPth=C:\", lsText)
        Assert.Contains("InsTabLn=8", lsText)

        ' The changed values are written, then read back from the same file by a second
        ' UseSettings, which proves the round trip.
        AppINIValues.InsertTabLength = 12
        AppINIValues.LastLibraryPath = lsFolder
        AppINIValues.ShowMessages = False
        AppINIValues.WriteINI()
        UseSettings(lsFolder)
        Assert.Equal(12, AppINIValues.InsertTabLength)
        Assert.Equal(lsFolder, AppINIValues.LastLibraryPath)
        Assert.False(AppINIValues.ShowMessages)
    End Sub

    <Fact>
    Public Sub SettingsFileReplacesAMissingLibraryFolder()
        Dim lsFolder As String = NewFolder()
        ' The library path names a folder that does not exist; reading replaces it with C:\ while
        ' the other key, 250, is still taken from the file.
        IO.File.WriteAllText(IO.Path.Combine(lsFolder, "dt_ini.txt"), "LtLibPth=" & lsFolder & "/gone" & vbCrLf & "NvPlWdth=250" & vbCrLf)
        UseSettings(lsFolder)
        Assert.Equal("C:\", AppINIValues.LastLibraryPath)
        Assert.Equal(250, AppINIValues.NavigationPanelWidth)
    End Sub

End Class
