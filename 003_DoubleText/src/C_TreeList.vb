Imports System.IO
Imports beldeza
Imports tgs_folders_and_files

''' <summary>
''' Loads tree-list rows into a TreeView, tagging each node with its key. With a start number, the
''' keys in TreeNodes are renumbered, while the TreeView tags keep the keys read from the file.
''' </summary>
Public Class C_TreeList
    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    '+                                                                 
    '+  LOCAL TREEVIEW "FILE" SYSTEM                                   
    '+  This object contains a list of nodes that are specific to     
    '+  a "tree" structure.
    '+  The structure:                                                 
    '+                                                                 
    '+  Node
    '+  ||Node Type              DbT__NodeType
    '+  ||Node Key               DbT__NodeKey
    '+  ||Node Text              DbT__NodeText
    '+  ||type-specific data     string array containing other node data
    '+                                                                 
    '+  This file is designed to be used by other objects in the system,
    '+  for instance, the menu tree, or the Notes Tree.
    '+                                                                 
    '+  This means that the the treeview can be linked into any other 
    '+  user tree lists independently.                                
    '+                                                                 
    '+  Within the Tree row definitions, there are other parms that
    '+  may or may not be used, depending on the treelist row type;
    '+                                                                 
    '+  ROW TYPE  NOTE TYPE                                            
    '+  00        nothing is added                                     
    '+  01        Menu Item
    '+            ||Menu Type             0 - has subMenu; 1 - has hook
    '+            ||Menu Action           depends on type...
    '+  02        IDEA                                                 
    '+            ||TABS                  Array of tabs: Name,start,end
    '+  04        Topic: No Action as yet                              
    '+  05        Briefcase
    '+            ||TABS                  Array of tabs:
    '+  06        Day-Topic                                            
    '+            ||date                  Start date for the day topic.
    '+  07        Day-Note                                             
    '+  08        Tab                                                  
    '+  09        Note
    '+                                                                 
    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    'Start declaration of Global variables for each object

    Private miNextSeq As Integer = -1
    Private moKeyTable As New Hashtable
    Private moTreeView As TreeView = Nothing
    Private mtAppendParentKey As String = ""
    Private mtDisplayName As String = "Treelist"
    Private mtListPath As String = ""
    Private mtNodeTag As String = ""
    Private mtTreeNodes() As String = {}
    Private mbAnError As Boolean = False
    Private mtErrorMsg As String = ""

    ''' <summary>
    ''' NodesArray is kept by reference, and AddNode overwrites each element with the rebuilt row,
    ''' so the caller's array changes. No renumbering happens here. Loading stops at the first bad
    ''' row, and earlier rows stay in the tree.
    ''' </summary>
    Public Sub New(ByRef TList As TreeView, ByVal NodesArray() As String, Optional ByVal ClearTree As Boolean = True)

        'Add new nodes from a treenode array
        Dim tiNodes As Integer
        moTreeView = TList
        mtTreeNodes = NodesArray

        moTreeView.BeginUpdate()

        ' With ClearTree False, the rows are appended to the existing nodes.
        If ClearTree = True Then moTreeView.Nodes.Clear()

        For tiNodes = 0 To NodesArray.GetUpperBound(0)
            AddNode(NodesArray(tiNodes))
            If mbAnError Then Exit For
        Next

        moTreeView.EndUpdate()

    End Sub

    Public Sub New(ByRef TList As TreeView,
            ByVal ListPath As String,
            Optional ByVal NodeTag As String = "",
            Optional ByVal DisplayName As String = "",
            Optional ByVal StartNodeNumber As Integer = -1,
        Optional ByVal AppendParentKey As String = "")

        '===========================================================
        '## m_sNodeTag is the value of the node that should be     #
        '## "selected" and "ensured"                               #
        '## DisplayName is just that - the name that is displayed  #
        '##           if there is an interrogation for the filename#
        '## StartNodeNum is an optional starting node number       #
        '===========================================================
        Dim tempNode As TreeNode
        Dim toTL As New beldeza.C_Treeview

        'When we start with the start sequence number, this means that all the nodes are to
        'be given a unique sequence number. This has to be added to the treelist.
        'This table contains the NodeKey value initially assigned to the node, with a value
        'which is the NodeKey value assigned to the node.

        moTreeView = TList
        mtListPath = ListPath.Trim()
        mtNodeTag = NodeTag
        mtDisplayName = DisplayName
        miNextSeq = StartNodeNumber
        mtAppendParentKey = AppendParentKey

        'Load the nodes
        'Suppress drawing the treeview to minimize flicker
        moTreeView.BeginUpdate()
        Try
        moTreeView.Nodes.Clear()

        Dim f As New tgs_folders_and_files.C_FileExists(mtListPath)

        ' A path that is given but does not exist or is unavailable loads nothing and sets no
        ' error. Only an empty path opens the file browser.
        If (f.FileExists = True) AndAlso (f.FileAvailable = True) Then
            'File exists - open it and add the nodes
            PopulateTreeviewFromFile()
        ElseIf (mtListPath.Length > 0) Then
        Else
            'No file provided, so let the user search
            PopulateTreeviewFromFile()
        End If

        Finally
            moTreeView.EndUpdate()
        End Try

        ' Selection is by tag, which holds the key read from the file, not the renumbered key.
        tempNode = toTL.FindNodeByTag(moTreeView.Nodes, mtNodeTag)
        If tempNode IsNot Nothing Then
            moTreeView.SelectedNode = tempNode
            tempNode.EnsureVisible()
        End If

    End Sub

    Public ReadOnly Property AnError() As Boolean
        Get
            AnError = mbAnError
        End Get
    End Property

    Public ReadOnly Property ErrorMsg() As String
        Get
            ErrorMsg = mtErrorMsg
        End Get
    End Property

    ''' <summary>
    ''' Counts root nodes only.
    ''' </summary>
    Public ReadOnly Property NodeCount As Integer
        Get
            NodeCount = moTreeView.Nodes.Count
        End Get
    End Property

    Public ReadOnly Property TreeNodes As String()
        Get
            TreeNodes = mtTreeNodes
        End Get
    End Property

    Public ReadOnly Property TreeView As TreeView
        Get
            TreeView = moTreeView
        End Get
    End Property

#Region "Private Subroutines"
    ''' <summary>
    ''' A row's parent must already be in the tree, so parents must come before their children;
    ''' otherwise the Add fails and AnError is set with "Treeview error". TreeRow is rewritten at
    ''' the end.
    ''' </summary>
    Private Sub AddNode(ByRef TreeRow As String)

        Dim CurrentNode As TreeNode
        Dim lsOldNodeKey As String
        Dim RecordError As Boolean
        Dim tNodes As New C_TreeList_Record

        '1. Parse the link string into the linkstring object
        tNodes.ParseNodeRecord(TreeRow)
        RecordError = tNodes.ParseError()

        If RecordError = True Then
            mbAnError = True
            mtErrorMsg = "Tree list file corrupt"
            Exit Sub
        End If

        '2. Save the old node key, in case we change it.
        lsOldNodeKey = tNodes.NodeKey

        'If the sequence number is set to -1 then this is provisional treenode data
        'that will be replaced by an actual database node upon save.
        'The number which is replaced is zero, so the first new node that will be
        'added will be 1.
        If miNextSeq > -1 Then
            ' Incremented before use, so StartNodeNumber 0 gives keys 1, 2, 3 and so on.
            miNextSeq += 1
            tNodes.SetNodeNumber(miNextSeq)
            ' A repeated key in the file makes Hashtable.Add throw, and that is not caught here.
            moKeyTable.Add(lsOldNodeKey, tNodes.NodeKey)
            ' The file key is restored so that the node is tagged with it, and later rows, whose
            ' parent keys still use file keys, can find it.
            tNodes.NodeKey = lsOldNodeKey
        End If

        CurrentNode = New TreeNode

        With CurrentNode
            .Tag = tNodes.NodeKey
            ' Chr(12) in the stored text is shown as a double quote.
            .Text = tNodes.NodeText.Replace(Chr(12), CChar(""""))
        End With

        '2. Get the parent.

        Dim NewTreeview As New beldeza.C_Treeview
        Dim WorkNode As TreeNode

        If tNodes.IsRootNode = False Then

            WorkNode = NewTreeview.FindNodeByTag(moTreeView.Nodes, tNodes.ParentNodeKey)
            Try
                WorkNode.Nodes.Add(CurrentNode)
            Catch ex As Exception
                mbAnError = True
                mtErrorMsg = "Treeview error"
                Exit Sub
            End Try
            WorkNode = Nothing

        ElseIf tNodes.IsRootNode = True Then

            moTreeView.Nodes.Add(CurrentNode)

        End If
        If tNodes.IsRootNode = True Then

            TreeRow = tNodes.ParentNode()

        Else

            TreeRow = tNodes.ChildNode

        End If

    End Sub


    Private Sub PopulateTreeviewFromFile()
        '#################################################################
        '## When the nodes are populated from a file, then those file   #
        '## readings take precedence over the provided sequentially     #
        '## assigned values. This is the corrective procedure.          #
        '#################################################################
        Dim toA As New tgs_arrays.C_Arrays
        Dim tNodes As C_TreeList_Record
        Dim tChild As String
        Dim tParent As String
        Dim iNode As Integer
        Dim tw As StreamReader

        If mtListPath.Length <= 0 Then
            Dim toF As New tgs_folders_and_files.C_Folders_And_Files
            If toF.BrowseForFile(".DbT", "Treelist Files (*.DbT)|*.DbT", mtDisplayName, mtListPath) = False Then
                ' Cancelling sets ErrorMsg but leaves AnError False.
                mtErrorMsg = "User cancelled"
                Exit Sub
            End If
        End If

        Try
            tw = File.OpenText(mtListPath)
        Catch ex As Exception
            mbAnError = True
            mtErrorMsg = ex.Message
            Exit Sub
        End Try

        iNode = 0
        tChild = ""
        Dim readLine As String = ""

        Try
        Do While tw.Peek() <> -1
            readLine = tw.ReadLine()
            ' readLine is passed ByRef, so the stored row is the one AddNode rebuilt, still using
            ' file keys.
            AddNode(readLine)
            ' A failed row is not added to mtTreeNodes.
            If mbAnError = True Then Exit Do
            toA.AddStringToArray(mtTreeNodes, readLine)

        Loop

        Finally
            tw.Close()
            tw.Dispose()
        End Try

        ' This second pass uses moKeyTable to swap file keys for renumbered ones, in both the node
        ' key and the parent key of every stored row.
        If miNextSeq > -1 Then
            tNodes = New C_TreeList_Record

            'Convert the keys that were issued in sequential order to the node keys assigned in the database
            tParent = ""
            tChild = ""

            For iNode = 0 To mtTreeNodes.GetUpperBound(0)
                tNodes.ParseNodeRecord(mtTreeNodes(iNode))
                tChild = tNodes.NodeKey

                If moKeyTable.Contains(tChild) = True Then tNodes.NodeKey = CStr(moKeyTable(tChild))

                If tNodes.IsRootNode = False Then

                    tParent = tNodes.ParentNodeKey
                    ' A parent key that is not in the table stays as read.
                    If moKeyTable.Contains(tParent) Then tNodes.ParentNodeKey = CStr(moKeyTable(tParent))

                End If

                Select Case tNodes.IsRootNode
                    Case True
                        mtTreeNodes(iNode) = tNodes.ParentNode

                    Case False
                        mtTreeNodes(iNode) = tNodes.ChildNode

                End Select

            Next

        End If

    End Sub

#End Region

End Class
