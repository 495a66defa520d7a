''' <summary>
''' A dialog that lists the entries of a C_List and preselects the last response. It returns the
''' chosen text, or an empty text for None. The result is OK for OK and None and Cancel otherwise.
''' It saves its window bounds and state to the ini values on every close.
''' </summary>
Public Class F_List

    ' Used to indicate that the OK button has been clicked

    Private mbClickedOK As Boolean = False


    ' Used to hold the type of list

    Private meListType As M_Enums.ListType = M_Enums.ListType.LocalList


    ' Used to hold the list 

    Private moList As C_List = Nothing


    ' Used to hold the last response text

    Private mtLastResponseText As String = ""


    ' Used to hold the response text

    Private mtResponseText As String = ""


    ' **************************************************************************************
    ' Name       : F_List_KeyDown
    ' Decription : F_List_KeyDown event procedure
    ' Parameters : sender - object that raised the event
    '              e - event arguments
    ' Returns    : None
    ' Notes      : 
    ' ***************************************************************************************
    Private Sub F_List_KeyDown(ByVal sender As Object, _
                               ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' Dertermine which key is pressed
        Select Case e.KeyCode

            ' KeyPreview is on, so the form sees these keys before the list box does. List types
            ' other than local and public show no help.
            Case Keys.F1
                Select Case meListType
                    Case M_Enums.ListType.LocalList
                        ' Display the help file topic or table of contents
                        M_Common.DisplayHelp("locallist")
                    Case M_Enums.ListType.PublicList
                        ' Display the help file topic or table of contents
                        M_Common.DisplayHelp("publiclist")
                End Select

            ' Enter goes through the OK button, so it follows the same path as a click.
            Case Keys.Enter
                Me.tspOKButton.PerformClick()

            ' Escape goes through the Cancel button, so the result is set in FormClosing like any
            ' other close.
            Case Keys.Escape
                Me.tspCancelButton.PerformClick()

        End Select

    End Sub


    ' **************************************************************************************
    ' Name       : F_List_FormClosing
    ' Decription : F_List_FormClosing event procedure
    ' Parameters : sender - object that raised the event
    '              e - event arguments
    ' Returns    : None
    ' Notes      : 
    ' ***************************************************************************************
    Private Sub F_List_FormClosing(ByVal sender As Object, _
                                   ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Update application ini values for the window location
        AppINIValues.ListState = Me.WindowState

        ' Bounds are stored only in the normal state, so a maximized or minimized window does not
        ' overwrite the saved restore size and position.
        If Me.WindowState = FormWindowState.Normal Then
            ' Window is normal state, update position and size
            AppINIValues.ListTop = Me.Top
            AppINIValues.ListLeft = Me.Left
            AppINIValues.ListWidth = Me.Width
            AppINIValues.ListHeight = Me.Height
        End If

        ' Write ini values
        AppINIValues.WriteINI()

        ' This runs on every close, including the title bar close box, so any close not made
        ' through OK or None returns Cancel.
        Select Case mbClickedOK

            Case True
                ' OK was clicked, set result to OK
                Me.DialogResult = Windows.Forms.DialogResult.OK

            Case False
                ' OK was not clicked, set result to Cancel
                Me.DialogResult = Windows.Forms.DialogResult.Cancel

        End Select

    End Sub


    ' **************************************************************************************
    ' Name       : F_List_Load
    ' Decription : F_List_Load event procedure
    ' Parameters : sender - object that raised the event
    '              e - event arguments
    ' Returns    : None
    ' Notes      : 
    ' ***************************************************************************************
    Private Sub F_List_Load(ByVal sender As Object, _
                            ByVal e As System.EventArgs) Handles Me.Load

        ' Fill the list box
        PopulateListbox()

        ' Set form size and location
        Me.Top = AppINIValues.ListTop
        Me.Left = AppINIValues.ListLeft
        Me.Width = AppINIValues.ListWidth
        Me.Height = AppINIValues.ListHeight
        ' The state is applied after the bounds, so the saved bounds become the restore bounds
        ' when the state is maximized.
        Me.WindowState = AppINIValues.ListState

    End Sub


    ' **************************************************************************************
    ' Name       : F_List_Shown
    ' Decription : F_List_Shown event procedure
    ' Parameters : sender - object that raised the event
    '              e - event arguments
    ' Returns    : None
    ' Notes      : Used to paint the form as fast as possible, the paint event was too slow
    ' ***************************************************************************************
    Private Sub F_List_Shown(ByVal sender As Object, _
                             ByVal e As System.EventArgs) Handles Me.Shown

        ' Paint the form
        Me.Refresh()

    End Sub


    ' **************************************************************************************
    ' Name       : tspOKButton_Click
    ' Decription : tspOKButton_Click event procedure
    ' Parameters : sender - object that raised the event
    '              e - event arguments
    ' Returns    : None
    ' Notes      : 
    ' ***************************************************************************************
    Private Sub tspOKButton_Click(ByVal sender As Object, _
                                  ByVal e As System.EventArgs) Handles tspOKButton.Click

        ' Set response text
        If Me.lstList.SelectedItems.Count > 0 Then mtResponseText = Me.lstList.SelectedItems(0).ToString

        ' OK button has been clicked
        mbClickedOK = True

        ' Close the form
        Me.Close()

    End Sub


    ' **************************************************************************************
    ' Name       : tspNoneButton_Click
    ' Decription : tspNoneButton_Click event procedure
    ' Parameters : sender - object that raised the event
    '              e - event arguments
    ' Returns    : None
    ' Notes      : 
    ' ***************************************************************************************
    Private Sub tspNoneButton_Click(ByVal sender As Object, _
                                    ByVal e As System.EventArgs) Handles tspNoneButton.Click

        ' Set response text
        mtResponseText = ""

        ' Note that OK was clicked to execute the code in FormClosing
        mbClickedOK = True

        ' None returns OK with an empty ResponseText, so the caller tells "none" from "cancel" by
        ' the DialogResult, not by the text.
        Me.Close()

    End Sub


    ' **************************************************************************************
    ' Name       : tspCancelButton_Click
    ' Decription : tspCancelButton_Click event procedure
    ' Parameters : sender - object that raised the event
    '              e - event arguments
    ' Returns    : None
    ' Notes      : 
    ' ***************************************************************************************
    Private Sub tspCancelButton_Click(ByVal sender As Object, _
                                      ByVal e As System.EventArgs) Handles tspCancelButton.Click

        ' Close the form
        Me.Close()

    End Sub


    ' **************************************************************************************
    ' Name       : lstList_DoubleClick
    ' Decription : lstList_DoubleClick event procedure
    ' Parameters : sender - object that raised the event
    '              e - event arguments
    ' Returns    : None
    ' Notes      : 
    ' ***************************************************************************************
    Private Sub lstList_DoubleClick(ByVal sender As Object, _
                                    ByVal e As System.EventArgs) Handles lstList.DoubleClick

        ' A double click accepts the item under the selection, the same as OK.
        Me.tspOKButton.PerformClick()

    End Sub


    ' *************************************************************************************
    ' Name       : LastResponseText
    ' Decription : LastResponseText property
    ' Parameters : value - the property being set
    ' Returns    : None
    ' Notes      : 
    ' **************************************************************************************
    WriteOnly Property LastResponseText() As String
        Set(ByVal value As String)
            ' Must be set before the form loads. It is only compared while the list is filled, and
            ' its text must match an entry exactly to be preselected.
            Me.mtLastResponseText = value
        End Set
    End Property


    ' *************************************************************************************
    ' Name       : List
    ' Decription : List property
    ' Parameters : value - the property being set
    ' Returns    : None
    ' Notes      : 
    ' **************************************************************************************
    WriteOnly Property List() As C_List
        Set(ByVal value As C_List)
            ' Must be set before the form loads, because PopulateListbox reads it during Load.
            Me.moList = value
        End Set
    End Property


    ' **************************************************************************************
    ' Name       : PromptName
    ' Decription : Gets or sets the Prompt Name
    ' Parameters : value - the property being set
    '    
    ' Returns    : Gets the Prompt name
    ' Notes      : 
    ' ***************************************************************************************
    Property PromptName() As String
        Set(ByVal value As String)
            lblPromptName.Text = value
        End Set
        Get
            PromptName = lblPromptName.Text
        End Get
    End Property


    ' **************************************************************************************
    ' Name       : ResponseText
    ' Decription : ResponseText read only property
    ' Parameters : value - the property being set
    '    
    ' Returns    : Gets the name of the response
    ' Notes      : 
    ' ***************************************************************************************
    ReadOnly Property ResponseText() As String
        Get
            ' Empty after None and after Cancel, so check the DialogResult first.
            ResponseText = mtResponseText
        End Get
    End Property


    ' *************************************************************************************
    ' Name       : TypeOfList
    ' Decription : TypeOfList property
    ' Parameters : value - the property being set
    ' Returns    : None
    ' Notes      : 
    ' **************************************************************************************
    WriteOnly Property TypeOfList() As M_Enums.ListType
        Set(ByVal value As M_Enums.ListType)
            ' Only chooses the F1 help topic. It defaults to the local list.
            Me.meListType = value
        End Set
    End Property


    ' **************************************************************************************
    ' Name       : PopulateListbox
    ' Decription : Populatesthe Listbox with items in the list
    ' Parameters : None
    ' Returns    : None
    ' Notes      : 
    ' ***************************************************************************************
    Private Sub PopulateListbox()

        Dim liLastSelectedIndex As Integer = 0
        Dim lt As String = ""

        ' Turn on the begin update property for the listbox to buffer the writing
        Me.lstList.BeginUpdate()

        ' Populate the list box 
        For i As Integer = 0 To moList.ItemCount - 1
            ' Entries are added as strings, and OK returns the selected item's text.
            lt = moList(i)
            lstList.Items.Add(lt)

            ' Zero doubles as "not yet found", so with no match the first entry is preselected. A
            ' match at index 0 leaves the search open, so a later equal entry would be chosen
            ' instead.
            If liLastSelectedIndex = 0 AndAlso lt = mtLastResponseText Then
                liLastSelectedIndex = i
            End If
        Next i

        ' Setting SelectedIndex on an empty list box throws, so an empty list is left with no
        ' selection.
        If lstList.Items.Count > 0 Then
            lstList.SelectedIndex = liLastSelectedIndex
        End If

        ' Let listbox again in a moment
        Me.lstList.EndUpdate()

    End Sub

End Class
