Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What the tests share: answering a dialog or message box the way a user would, and a fresh
''' folder with its own settings file.
''' </summary>
Friend Module TestSupport

    ''' <summary>
    ''' Starts a timer, before the call that shows the dialog, which waits for an open form that
    ''' Found picks and hands it to Answer once.
    ''' </summary>
    Friend Function WhenShown(ByVal Found As Func(Of Form, Boolean), ByVal Answer As Action(Of Form)) As Timer
        Dim loTimer As New Timer With {.Interval = 50}
        AddHandler loTimer.Tick,
            Sub()
                Dim loForm As Form = Application.OpenForms.Cast(Of Form).ToList().FirstOrDefault(Found)
                If loForm Is Nothing Then Exit Sub
                loTimer.Stop()
                Answer(loForm)
            End Sub
        loTimer.Start()
        Return loTimer
    End Function

    Friend Function WhenShown(Of T As Form)(ByVal Answer As Action(Of T)) As Timer
        Return WhenShown(Function(f) TypeOf f Is T, Sub(f) Answer(CType(f, T)))
    End Function

    ''' <summary>
    ''' Answers the next message box with the button of that caption; its text is added to Texts.
    ''' </summary>
    Friend Function AnswerMessageBox(ByVal ButtonText As String, Optional ByVal Texts As List(Of String) = Nothing) As Timer
        Return WhenShown(Function(f) f.GetType.Name = "MessageBoxForm",
            Sub(f)
                If Texts IsNot Nothing Then
                    Texts.Add(CStr(f.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)))
                End If
                f.Controls.OfType(Of Button).First(Function(b) b.Text = ButtonText).PerformClick()
            End Sub)
    End Function

    ''' <summary>
    ''' Xvfb has no window manager, so a shown form is never activated: this raises its Activated
    ''' event as a window manager would (the tree list and print windows fill themselves then).
    ''' </summary>
    Friend Sub Activate(ByVal Window As Form)
        GetType(Form).GetMethod("OnActivated", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Window, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Answers Mono's open or save dialog of that title with the file Path.
    ''' </summary>
    Friend Function AnswerFileDialog(ByVal Title As String, ByVal Path As String) As Timer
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

    ''' <summary>
    ''' A new empty folder under the temporary folder.
    ''' </summary>
    Friend Function NewFolder() As String
        Dim lsFolder As String = IO.Path.Combine(IO.Path.GetTempPath, "dt_" & Guid.NewGuid.ToString("N"))
        IO.Directory.CreateDirectory(lsFolder)
        Return lsFolder
    End Function

    ''' <summary>
    ''' Points the program's settings file into Folder and reads it, as the main window's start does.
    ''' </summary>
    Friend Sub UseSettings(ByVal Folder As String)
        Double_Text.M_Common.gtApp_INI_Path = IO.Path.Combine(Folder, "dt_ini.txt")
        Double_Text.M_Common.AppINIValues.ReadINI()
    End Sub

End Module
