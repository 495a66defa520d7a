Public Class F_LibView_Add

    Private mbClickedOK As Boolean = False
    Private moHashTable As New Hashtable

    'IN: CloseReason
    'RET: CancelEventArgs
    Private Sub F_LibView_List_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'Logic: OK
        Select Case mbClickedOK
            ' Every close that did not pass through OK, including the title-bar X, returns Cancel.
            Case False
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Case True
                Me.DialogResult = Windows.Forms.DialogResult.OK
        End Select
    End Sub
    'ENDFUNCDOCEntries for Hash Table into Check List Box
    Private Sub F_LibView_List_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Purpose: 
        'Entries for Hash Table into Check List Box
        For Each moEntry As DictionaryEntry In moHashTable
            ' The list is sorted, so item order need not match table order. Items start unchecked.
            lstFiles.Items.Add(moEntry.Key)
        Next
    End Sub
    ''' <summary>
    ''' This runs before the focused control because KeyPreview is set.
    ''' </summary>
    Private Sub F_LibView_List_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F1
                M_Common.DisplayHelp("libview")
            Case Keys.Enter
                tspOKButton.PerformClick()
            Case Keys.Escape
                tspCancelButton.PerformClick()
        End Select
    End Sub
    Private Sub tspOKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspOKButton.Click
        'Purpose: Set Hash Table from Check List Box
        'If Nothing checked, then clicked OK, then quit; otherwise, Unchecked = Remove from hash table
        If lstFiles.CheckedItems.Count <= 0 Then
            ' With nothing checked, the table is left unchanged and the dialog closes as Cancel.
            tspCancelButton.PerformClick()
            Exit Sub
        End If
        For nCounter As Int32 = 0 To lstFiles.Items.Count - 1 Step 1
            If lstFiles.GetItemCheckState(nCounter) = CheckState.Unchecked Then
                ' Removal is by the item's text, so this only drops an entry whose key is a string
                ' equal to its ToString. It edits the same Hashtable the caller assigned.
                moHashTable.Remove(lstFiles.Items(nCounter).ToString)
            End If
        Next
        'This if the load will get all the files, but have to make this bool true, so can ignore FormClosing logic
        mbClickedOK = True
        Close()
    End Sub

    Private Sub tspCancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspCancelButton.Click
        Close()
    End Sub

    Private Sub tspSelectAllButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspSelectAllButton.Click
        Dim oTGS_ListBox As New tgs_listbox.C_Listbox
        oTGS_ListBox.CheckedListboxSelectAll(lstFiles, False)
    End Sub

    Private Sub tspUnselectAllButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspUnselectAllButton.Click
        Dim oTGS_ListBox As New tgs_listbox.C_Listbox
        oTGS_ListBox.CheckedListboxUnselectAll(lstFiles, False)
    End Sub

    ''' <summary>
    ''' Assign this before the form loads, because Load fills the list from it.
    ''' </summary>
    Public Property FilesTable As Hashtable
        Get
            Return moHashTable
        End Get
        Set(ByVal value As Hashtable)
            moHashTable = value
        End Set
    End Property

End Class
