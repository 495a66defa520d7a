Imports Xunit
Imports Double_Text

Public Class RepeatTests

    Private Shared Function Library(ByVal Folder As String, ByVal Name As String, ParamArray Lines() As String) As String
        Dim lsPath As String = IO.Path.Combine(Folder, Name)
        IO.File.WriteAllText(lsPath, String.Join(vbCrLf, Lines) & vbCrLf)
        Return lsPath
    End Function

    Private Shared Sub Settings(ByVal Folder As String, ParamArray Lines() As String)
        IO.File.WriteAllText(IO.Path.Combine(Folder, "dt_ini.txt"), "HideMain=False" & vbCrLf & "ShowRmds=False" & vbCrLf & "AutUpdCk=False" & vbCrLf & String.Join(vbCrLf, Lines) & vbCrLf)
        UseSettings(Folder)
        M_Common.gtComputerName = New tgs_osinfo.C_OS_Info().ComputerName
    End Sub

    ''' <summary>
    ''' Mono keeps no list-view selection before the list has a window handle, and the main window's
    ''' handle runs the licence check: the file list is lent to a form of its own to select the row.
    ''' </summary>
    Private Shared Sub SelectFile(ByVal Main As F_MDIMain, ByVal Index As Integer)
        Dim loHost As New Form
        loHost.Controls.Add(Main.lvwFiles)
        Dim loHandle As IntPtr = Main.lvwFiles.Handle
        Main.lvwFiles.Items(Index).Selected = True
    End Sub

    ''' <summary>
    ''' The text with each line end as "|": Mono's RichTextBox gives back the repeater's CR line ends.
    ''' </summary>
    Private Shared Function Lines(ByVal Text As String) As String
        Return Text.Replace(vbCrLf, "|").Replace(vbCr, "|").Replace(vbLf, "|")
    End Function

    ''' <summary>
    ''' Answers Mono's open or save dialog of that title with the file Path.
    ''' </summary>
    Private Shared Function AnswerFileDialog(ByVal Title As String, ByVal Path As String) As Timer
        Return WhenShown(Function(f) f.Text = Title,
            Sub(f)
                Dim loAll As New List(Of Control)
                Dim loAdd As Action(Of Control) = Sub(c)
                                                       loAll.Add(c)
                                                       For Each loChild As Control In c.Controls
                                                           loAdd(loChild)
                                                       Next
                                                   End Sub
                loAdd(f)
                loAll.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = Path
                loAll.OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = "Save" OrElse b.Text.Replace("&", "") = "Open").PerformClick()
            End Sub)
    End Function

    <Fact>
    Public Sub Repeat_MenuAsksThePromptAndCopiesTheText()
        Dim lsFolder As String = NewFolder()
        Settings(lsFolder, "RespHist=True")
        Library(lsFolder, "Letter.DbC", "~~~DOUBLETEXT", "~~~CCTITLE: Letter", "Dear ~@>P/Customer^^Mr Smith<@~,", "%^&", "Bye ~@>P/Customer<@~")
        Clipboard.SetText("before")
        Dim loMain As New F_MDIMain
        loMain.txtLocalPath.Text = lsFolder
        SelectFile(loMain, 0)
        WhenShown(Of F_Prompt)(Sub(f)
                                   f.txtResponse.Text = "Ann"
                                   f.tspOKButton.PerformClick()
                               End Sub)
        loMain.mnuFile_Repeat.PerformClick()
        Assert.Equal("Dear Ann,||Bye Ann|", Lines(Clipboard.GetText))
        Assert.Equal(1, loMain.cmbTimestamps.Items.Count)
        Assert.Contains("Ann", loMain.rtbHistory.Text)
    End Sub

    <Fact>
    Public Sub RepeatToFile_SavesTheTextAndPutsTheClipboardBack()
        Dim lsFolder As String = NewFolder()
        Settings(lsFolder)
        Library(lsFolder, "Note.DbC", "~~~DOUBLETEXT", "Note for ~@>PO/Name<@~", "End")
        Clipboard.SetText("before")
        Dim loMain As New F_MDIMain
        loMain.txtLocalPath.Text = lsFolder
        SelectFile(loMain, 0)
        WhenShown(Of F_Prompt)(Sub(f)
                                   f.txtResponse.Text = "Bob"
                                   f.tspOKButton.PerformClick()
                                   AnswerFileDialog("Repeat To File", IO.Path.Combine(lsFolder, "out.txt"))
                               End Sub)
        loMain.mnuFile_RepeatToFile.PerformClick()
        Assert.Equal("Note for Bob|End|", Lines(IO.File.ReadAllText(IO.Path.Combine(lsFolder, "out.txt"))))
        Assert.Equal("before", Clipboard.GetText)
    End Sub

End Class
