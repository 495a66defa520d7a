Imports System.Reflection
Imports Xunit
Imports Double_Text

''' <summary>
''' Tree lists (View › Tree List), the filter wizard, Build Tree List and the extraction rules
''' they rest on.
''' </summary>
Public Class TreeListTests

    Private Const Report As String = "Building: North" & vbCrLf & "  Room 101  Temp 21.5" & vbCrLf &
        "  Room 102  Temp 22.0" & vbCrLf & "Building: South" & vbCrLf & "  Room 201  Temp 20.1" & vbCrLf

    Private Const Rooms As String = " %^& %^&1_North%^&North" & vbCrLf & "1_North%^&4%^&2_Room 101%^&Room 101" & vbCrLf &
        "1_North%^&4%^&3_Room 102%^&Room 102" & vbCrLf & " %^& %^&4_South%^&South" & vbCrLf

    Private Shared Function Write(ByVal Folder As String, ByVal Name As String, ByVal Text As String) As String
        Dim lsPath As String = IO.Path.Combine(Folder, Name)
        IO.File.WriteAllText(lsPath, Text)
        Return lsPath
    End Function

    Private Shared Function Filter(ByVal Folder As String, ByVal Kind As String, ParamArray Rows() As String) As String
        Return Write(Folder, Kind & ".DbF", "~~~DOUBLETEXT/FILTER" & vbCrLf & "~~~" & Kind & vbCrLf & String.Join(vbCrLf, Rows) & vbCrLf)
    End Function

    ''' <summary>
    ''' The tree rows that BLL_Report_Extract makes from the report text and filter; Nothing when
    ''' the extract fails.
    ''' </summary>
    Private Shared Function Extract(ByVal ReportText As String, ByVal FilterPath As String, Optional ByVal Captions As Boolean = False) As String()
        Dim loExtract As New BLL_Report_Extract
        loExtract.ReportPath = Write(IO.Path.GetDirectoryName(FilterPath), "r.txt", ReportText)
        loExtract.FilterPath = FilterPath
        loExtract.IncludeCaptions = Captions
        If Not loExtract.ExtractOK() Then Return Nothing
        Return loExtract.TreeRowArray
    End Function

    ''' <summary>
    ''' Answers the open and save file dialogs that follow, in order, with these paths (Nothing
    ''' cancels).
    ''' </summary>
    Private Shared Function AnswerFileDialogs(ParamArray Paths() As String) As Timer
        Dim loPaths As New Queue(Of String)(Paths)
        Dim loDone As New List(Of Form)
        Dim loFlags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
        Dim loTimer As New Timer With {.Interval = 50}
        AddHandler loTimer.Tick,
            Sub()
                Dim loForm As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(
                    Function(f) f.GetType.Name = "DialogForm" AndAlso f.Visible AndAlso Not loDone.Contains(f))
                If loForm Is Nothing Then Exit Sub
                loDone.Add(loForm)
                If loPaths.Count = 1 Then loTimer.Stop()
                Dim lsPath As String = loPaths.Dequeue()
                Dim loDialog As Object = loForm.GetType.GetField("owner", loFlags).GetValue(loForm)
                Dim lsButton As String = If(lsPath Is Nothing, "cancelButton", "openSaveButton")
                If lsPath IsNot Nothing Then CType(GetType(FileDialog).GetField("fileNameComboBox", loFlags).GetValue(loDialog), ComboBox).Text = lsPath
                CType(GetType(FileDialog).GetField(lsButton, loFlags).GetValue(loDialog), Button).PerformClick()
            End Sub
        loTimer.Start()
        Return loTimer
    End Function

    ''' <summary>
    ''' Drives a modal form of type T once it is shown: Steps run inside a catch so a failure
    ''' closes the form and is raised again by Check, instead of hanging the run.
    ''' </summary>
    Private Class Driver(Of T As Form)
        Private moError As Exception
        Public Sub New(ByVal Steps As Action(Of T))
            WhenShown(Of T)(
                Sub(f)
                    Try
                        Steps(f)
                    Catch ex As Exception
                        moError = ex
                    Finally
                        If f.Visible Then f.Close()
                    End Try
                End Sub)
        End Sub
        Public Sub Check()
            If moError IsNot Nothing Then Throw New Exception("In the dialog: " & moError.ToString)
        End Sub
    End Class

    ''' <summary>
    ''' Xvfb has no window manager, so a shown form is never activated: raise what one would.
    ''' </summary>
    Private Shared Sub Activated(ByVal Form As Form)
        GetType(Form).GetMethod("OnActivated", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Form, {EventArgs.Empty})
    End Sub

    Private Shared Function Node(ByVal Tree As TreeView, ByVal Text As String) As TreeNode
        Return New beldeza.C_Treeview().FindNodeByText(Tree.Nodes, Text)
    End Function

#Region "Jobs"

    <Fact>
    Public Sub ViewTreeList_SearchesPrintsLoadsAnotherAndOKCopiesTheChosenNode()
        Dim lsFolder As String = NewFolder()
        UseSettings(lsFolder)
        ' View › Tree List stores and opens the path lower-cased: a Linux file system is case-sensitive.
        Dim lsTree As String = Write(lsFolder, "rooms.dbt", Rooms)
        Dim lsOther As String = Write(lsFolder, "colours.dbt", " %^& %^&1_Red%^&Red" & vbCrLf & " %^& %^&2_Blue%^&Blue" & vbCrLf)
        Dim lsAgain As String = "", lcSearched As Color, lsPrintTitle As String = "", lnOtherRoots As Integer
        Dim loMain As New F_MDIMain
        AnswerFileDialogs(lsTree, lsOther)
        Dim loDriver As New Driver(Of F_TreeList)(
            Sub(f)
                Activated(f)
                f.tspSearchBox.Text = "102"
                f.tspGoButton.PerformClick()
                lcSearched = Node(f.tvwList, "Room 102").BackColor
                f.tvwList.SelectedNode = Node(f.tvwList, "Room 101")
                f.tspAgainButton.PerformClick()
                lsAgain = Clipboard.GetText
                WhenShown(Of Print_Window)(Sub(p)
                                               lsPrintTitle = p.DocumentName
                                               p.Close()
                                           End Sub)
                f.tspPrintWindowButton.PerformClick()
                f.tspTreelistButton.PerformClick()
                lnOtherRoots = f.tvwList.Nodes.Count
                f.tvwList.SelectedNode = Node(f.tvwList, "Blue")
                f.tspOKButton.PerformClick()
            End Sub)
        loMain.mnuView_Tree_List.PerformClick()
        loDriver.Check()
        Assert.Equal(Color.Yellow, lcSearched)
        Assert.Equal("Room 101", lsAgain)
        Assert.Equal("Double Text Tree List", lsPrintTitle)
        Assert.Equal(2, lnOtherRoots)
        Assert.Equal("Blue", Clipboard.GetText)
        Assert.Equal(lsOther, AppINIValues.PathToViewTreelist)
    End Sub

#End Region

End Class
