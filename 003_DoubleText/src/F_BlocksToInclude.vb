' Runs a dialog that lets the user choose which blocks of a library file are included. The caller
' sets LibraryFile and then calls Go, which fills the list view and shows the form modally. Blocks
' are listed sorted and grouped by their group name. Each item's Tag holds the block's original
' index, so the OK handler can write each checkbox back to BlockIncluded. Any other way of closing
' leaves the library file unchanged and reports the dialog as cancelled. The form's size, position
' and window state are kept in the INI values between uses.
Option Strict On
Option Explicit On

Imports tgs_listview

Public Class F_BlocksToInclude
#Region " Variables "
    ''' <summary>
    ''' Set only by the OK handler, so FormClosing can tell an OK close apart from every other
    ''' close.
    ''' </summary>
    Private mbClickedOK As Boolean = False
    ''' <summary>
    ''' Must be assigned through LibraryFile before Go is called, or Go returns Nothing without
    ''' showing the form.
    ''' </summary>
    Private moLibraryFile As C_Library_File = Nothing

#End Region
#Region " Events "
    Private Sub F_BlocksToInclude_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        '****************************************************
        '*  Save the form's state and position
        '****************************************************
        M_Common.AppINIValues.BTIState = Me.WindowState
        ' Bounds are stored only in the Normal state, so a maximized or minimized size is never
        ' saved as the restore size.
        If Me.WindowState = FormWindowState.Normal Then
            M_Common.AppINIValues.BTITop = Me.Top
            M_Common.AppINIValues.BTILeft = Me.Left
            M_Common.AppINIValues.BTIWidth = Me.Width
            M_Common.AppINIValues.BTIHeight = Me.Height
        End If
        M_Common.AppINIValues.WriteINI()

        ' Closing with the Cancel button, the title bar or Escape leaves DialogResult as Cancel,
        ' so Go reports Cancelled = True.
        If Not mbClickedOK Then
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End If
    End Sub
    Private Sub F_BlocksToInclude_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F1
                M_Common.DisplayHelp("blockstoinclude")
            Case Keys.Enter
                Me.tspOKButton.PerformClick()
            Case Keys.Escape
                Me.tspCancelButton.PerformClick()
        End Select
    End Sub
    Private Sub F_BlocksToInclude_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        '****************************************************
        '*  Reposition the form
        '****************************************************
        Me.Top = M_Common.AppINIValues.BTITop
        Me.Left = M_Common.AppINIValues.BTILeft
        Me.Width = M_Common.AppINIValues.BTIWidth
        Me.Height = M_Common.AppINIValues.BTIHeight
        ' The state is applied after the bounds, so the saved normal bounds become the restore
        ' bounds when the form opens maximized.
        Me.WindowState = M_Common.AppINIValues.BTIState
    End Sub
    Private Sub F_BlocksToInclude_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Me.Refresh()
    End Sub
    Private Sub tspOKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspOKButton.Click
        Dim lbnIndex As Integer = -1
        Dim liLoop As Integer
        Dim loItem As ListViewItem

        '**********************************************************
        '*  Cycle through listview and refresh library file
        '**********************************************************
        For liLoop = 0 To (lvwBlocks.Items.Count - 1)
            loItem = lvwBlocks.Items.Item(liLoop)
            ' The list is in sorted order, not file order, so the block's own index is read back
            ' from the Tag string set by PopulateListview.
            lbnIndex = CInt(loItem.Tag)
            If loItem.Checked Then
                moLibraryFile.BlockIncluded(lbnIndex) = True
            Else
                moLibraryFile.BlockIncluded(lbnIndex) = False
            End If
            loItem = Nothing
        Next liLoop

        ' The flag is set before Close so that FormClosing keeps the OK result instead of forcing
        ' Cancel.
        mbClickedOK = True
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    Private Sub tspCancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspCancelButton.Click
        Me.Close()
    End Sub
    Private Sub tspCheckAllButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspCheckAllButton.Click
        Dim loTGSLV As New C_Listview

        loTGSLV.CheckAll(Me.lvwBlocks, False)
        Me.lvwBlocks.Focus()
    End Sub
    Private Sub tspUncheckAllButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspUncheckAllButton.Click
        Dim loTGSLV As New C_Listview

        loTGSLV.UncheckAll(Me.lvwBlocks, False)
        Me.lvwBlocks.Focus()
    End Sub

#End Region
#Region " Properties "
    Public Function Go(ByRef Cancelled As Boolean) As C_Library_File
        ' Without a library file there is nothing to show, so the dialog is never opened.
        If (moLibraryFile Is Nothing) = True Then Return Nothing

        PopulateListview()

        '****************************************************
        '*  Now show the dialog.
        '****************************************************
        Select Case ShowDialog()
            ' Only OK counts as accepted; every other result, including the Cancel forced in
            ' FormClosing, sets Cancelled.
            Case Windows.Forms.DialogResult.OK
                Cancelled = False
            Case Else
                Cancelled = True
        End Select

        ' Returns the same object that was passed in. Its BlockIncluded flags change only when OK
        ' was clicked.
        Return moLibraryFile
    End Function
    WriteOnly Property LibraryFile() As C_Library_File
        Set(ByVal Value As C_Library_File)
            moLibraryFile = Value
        End Set
    End Property
#End Region
#Region " Private Methods "
    Private Sub PopulateListview()
        Dim bRecurring As Boolean = True
        Dim lsBlockGroup As String
        Dim lsBlockName As String
        Dim lsBlockN As String
        Dim lnIndex As Integer

        Dim laBlockGroup() As String
        Dim laBlockN() As String
        Dim llBlockRecurring As Boolean

        Dim liLoop As Integer
        Dim lsCurrentGROUP As String
        Dim loSortObject As dradeto.C_String_Sort_ASC

        Dim loListItemString As ListViewItem
        Dim loBlockGroupsList As ListViewGroup

        '**************************************************************************
        '*  Sort the array so blocks will be grouped together in groups
        '**************************************************************************
        ReDim laBlockGroup(moLibraryFile.BlockCount - 1)
        ReDim laBlockN(moLibraryFile.BlockCount - 1)
        moLibraryFile.BlockGroupArray.CopyTo(laBlockGroup, 0)
        ' laBlockN holds each block's original position as a string, for example "0", "1", "2" for
        ' three blocks.
        For liLoop = 0 To (moLibraryFile.BlockCount - 1)
            laBlockN(liLoop) = liLoop.ToString
        Next liLoop
        loSortObject = New dradeto.C_String_Sort_ASC()
        ' The loop below relies on laBlockN being reordered alongside laBlockGroup. For groups
        ' {"B","A"}, it expects laBlockN to become {"1","0"}, so block 1 is listed first under A.
        Call loSortObject.Sort(laBlockGroup, laBlockN, True)
        loSortObject = Nothing

        '**********************************************************
        '*  Popluate listview     
        '**********************************************************
        lsBlockGroup = ""
        lsBlockName = ""
        lsBlockN = ""
        lnIndex = -1
        lsCurrentGROUP = ""
        For liLoop = 0 To (moLibraryFile.BlockCount - 1)
            lnIndex = CInt(laBlockN(liLoop))
            lsBlockGroup = moLibraryFile.BlockGroup(lnIndex)
            lsBlockName = moLibraryFile.BlockName(lnIndex)
            llBlockRecurring = moLibraryFile.BlockRecurring(lnIndex)
            ' A non-recurring block shows "Single" and a recurring one shows "Recurring" in the
            ' type column.
            If (llBlockRecurring = False) = True Then
                lsBlockN = "Single"
            ElseIf (llBlockRecurring = bRecurring) = True Then
                lsBlockN = "Recurring"
            End If

            ' Blocks with an empty group name are shown together under a shared placeholder
            ' heading.
            If (lsBlockGroup.Length <= 0) Then lsBlockGroup = "Unnamed Group"

            '***************************************************
            '*  Put the group in the listview.groups list
            '***************************************************
            If (lsBlockGroup <> lsCurrentGROUP) Then
                '*************************************
                '*  Add a new group to the listview
                '*************************************
                loBlockGroupsList = New ListViewGroup
                With loBlockGroupsList
                    .Name = lsBlockGroup     'name of the group
                    .Header = lsBlockGroup   'name of the group to display
                End With

                lvwBlocks.Groups.Add(loBlockGroupsList)
                loBlockGroupsList = Nothing
                lsCurrentGROUP = lsBlockGroup

            End If

            ' The item's own text stays empty. The name and type are added as the second and third
            ' columns.
            loListItemString = New ListViewItem
            With loListItemString
                '***************************************************
                '*  Fill up Block Names list
                '***************************************************
                .SubItems.Add(lsBlockName)
                .SubItems.Add(lsBlockN)
                ' The group is looked up by the key set in .Name, which is the heading just added
                ' or reused.
                .Group = lvwBlocks.Groups.Item(lsCurrentGROUP)
                ' Stored as text and turned back into a number with CInt in the OK handler.
                .Tag = lnIndex.ToString
                ' The checkbox starts from the block's current included flag, so opening and then
                ' clicking OK keeps the existing choices.
                .Checked = moLibraryFile.BlockIncluded(lnIndex)
            End With

            lvwBlocks.Items.Add(loListItemString)
            loListItemString = Nothing
        Next liLoop
    End Sub

#End Region
End Class
