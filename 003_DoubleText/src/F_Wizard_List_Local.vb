Public Class F_Wizard_List_Local


    '****** These variables are for detecting when the data has been changed and the form must be saved
    Private mbLoadingForm As Boolean = True
    Private mbDataChanged As Boolean = False
    Private mbOKClicked As Boolean = False

    Private moEditForm As F_Edit_LibraryFile

    Private Sub F_Wizard_List_Local_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        'this routine is needed to clear the DataChanged flag when this form is activated
        'for the first time.

        If mbLoadingForm = True Then     'this initializes values after the component infrastructure 
            ' This clears the changed flag raised by the trim, the load and the preselection, so
            ' an untouched dialog counts as unchanged.
            mbDataChanged = False        'has been initialized  
            mbLoadingForm = False
        End If
    End Sub

    Private Sub F_Wizard_List_Local_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' BuildMarker clears mbDataChanged before OKButton closes the form, so an OK close reaches
        ' here with the flag False.
        Select Case KeepChangedData(Me, mbDataChanged, Nothing)
            Case 0 'save the data (if any)
                If EditOK() = True Then   'if the edit is successful
                    BuildMarker()
                    mbOKClicked = True     'keep track of how the form closed
                Else
                    e.Cancel = True 'if any errors cancel the close operation
                    Exit Sub
                End If
            Case 1 'changed data is not saved
                'OK 
            Case 2 'cancel requested
                e.Cancel = True
                Exit Sub
        End Select

        'save location and size of form --- put this on forms where WindowState is NOT maximized to been
        If Me.WindowState = FormWindowState.Normal Then
            AppINIValues.LocalListWizardTop = Me.Top 'if the window is not not maximized then save the form's x and y coordinates
            AppINIValues.LocalListWizardLeft = Me.Left
        End If
        AppINIValues.WriteINI()

        Select Case mbOKClicked
            Case False
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Case True
                Me.DialogResult = Windows.Forms.DialogResult.OK
        End Select
    End Sub

    Private Sub F_Wizard_List_Local_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Top = AppINIValues.LocalListWizardTop
        Me.Left = AppINIValues.LocalListWizardLeft

        PopulateListbox()
    End Sub

    Private Sub F_Wizard_List_Local_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F1
                DisplayHelp("embeddinglocallistmarkers")
            Case Keys.Enter
                If EditOK() = True Then
                    BuildMarker()
                    OKButton()
                End If
            Case Keys.Escape
                Me.Close()
        End Select
    End Sub

    Private Sub tspOKButton_Click(sender As Object, e As EventArgs) Handles tspOKButton.Click
        If EditOK() = True Then
            BuildMarker()
            OKButton()
        End If
    End Sub

    Private Sub tspCancelButton_Click(sender As Object, e As EventArgs) Handles tspCancelButton.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Must be set before the form loads, because Load builds the list from this form's rtbText.
    ''' The value has to be an F_Edit_LibraryFile.
    ''' </summary>
    WriteOnly Property EditForm() As Windows.Forms.Form
        Set(ByVal Value As Windows.Forms.Form)
            moEditForm = Value
        End Set
    End Property

    Private Sub BuildMarker()
        'Creates the marker that will be inserted into the library, and thence into the text being edited

        Dim loMarker As New C_Marker_List_Local

        With loMarker
            .DisplayedName = txtDisplayedName.Text
            .LocalListName = lstLocalLists.SelectedItem
            ' The finished marker is handed back to the caller through gtNewMarker.
            gtNewMarker = .Marker
        End With

        mbDataChanged = False
    End Sub
    Private Function EditOK() As Boolean
        'Validates required fields

        EditOK = False

        ' Writing the trimmed text back raises TextChanged and marks the data as changed.
        txtDisplayedName.Text = txtDisplayedName.Text.Trim
        If (txtDisplayedName.TextLength <= 0) Then
            DisplayError("A Displayed Name is required", "Error", False)
            txtDisplayedName.Focus()
            Exit Function
        End If

        If InvalidMarkerCharacter(txtDisplayedName.Text, False, "_") Then
            MayNotContainMessage("Displayed Name")
            txtDisplayedName.Focus()
            Exit Function
        End If

        ' An empty list means the document defines no local lists. This is reported apart from a
        ' missing selection.
        If lstLocalLists.Items.Count <= 0 Then
            DisplayError("A Local List is required", "Error", False)
            lstLocalLists.Focus()
            Exit Function
        End If

        If lstLocalLists.SelectedItems.Count <= 0 Then
            DisplayError("Select a Local List", "Error", False)
            lstLocalLists.Focus()
            Exit Function
        End If

        'all validations successful
        Return True
    End Function

    Private Sub OKButton()
        mbOKClicked = True
        Me.Close()
    End Sub

    Private Sub PopulateListbox()

        Dim loFindMarker As New BLL_FindMarker
        Dim loMarker As New C_Marker

        Me.lstLocalLists.BeginUpdate()

        'Loop through text file looking for Markers
        For liRowCount As Integer = 0 To moEditForm.rtbText.Lines.Length - 1
            loFindMarker.LibraryFileRow = moEditForm.rtbText.Lines(liRowCount)
            loFindMarker.FindMarker()
            loMarker = loFindMarker.Marker 'get reference to first marker in line
            Do While loFindMarker.MarkerFound = True

                ' Only markers with key "LB/" name a local list, and field 0 is taken as the list
                ' name. Names are not deduplicated, so a name defined twice appears twice.
                If loMarker.Key = "LB/" Then
                    Me.lstLocalLists.Items.Add(loMarker.mtMarkerFields(0)) 'add local lists to listbox
                End If

                ' The scan restarts on the text after the marker just found, so every marker on a
                ' line is read. The loop stops when no further marker is found.
                loFindMarker.LibraryFileRow = loFindMarker.TrailingText
                loFindMarker.FindMarker()
                loMarker = loFindMarker.Marker 'get reference to next marker in line
            Loop
        Next


        Me.lstLocalLists.EndUpdate()
        ' Selecting the first list lets validation pass without a click. It also raises
        ' SelectedIndexChanged, which sets mbDataChanged during loading.
        If Me.lstLocalLists.Items.Count > 0 Then Me.lstLocalLists.SelectedIndex = 0
    End Sub

    Private Sub TurnOnDataChanged() Handles txtDisplayedName.TextChanged, _
            lstLocalLists.SelectedIndexChanged
        mbDataChanged = True
    End Sub

End Class
