''' <summary>
''' Recursively searches WinForms TreeView node collections, depth-first. The Find functions return
''' the first node in pre-order whose Name, Tag text or Text exactly equals the search value, or
''' Nothing if none does. The SearchNodesByText overloads visit every node. They highlight each node
''' whose Text contains the search text, ignoring case, and reset every other node to white. One
''' overload also returns the number of matches.
''' </summary>
Public Class C_Treeview


#Region "Members"


    Public Sub New()


    End Sub

#End Region

#Region "Properties"


#End Region

#Region "Public functions"

    Public Function FindNodeByName(ByVal NodeCollection As TreeNodeCollection, ByVal SearchName As String) As TreeNode

        Dim node As TreeNode
        For Each node In NodeCollection
            If node.Name = SearchName Then Return node
            ' A parent is checked before its children, so a matching ancestor is returned ahead of
            ' a matching descendant.
            Dim SubNode As TreeNode = FindNodeByName(node.Nodes, SearchName)
            If SubNode IsNot Nothing Then Return SubNode
        Next
        Return Nothing
    End Function

    Public Function FindNodeByTag(ByVal NodeCollection As TreeNodeCollection, ByVal SearchTag As String) As TreeNode

        Dim node As TreeNode
        For Each node In NodeCollection
            ' Nodes without a Tag are skipped.
            If node.Tag IsNot Nothing AndAlso node.Tag.ToString = SearchTag Then Return node
            Dim subnode As TreeNode = FindNodeByTag(node.Nodes, SearchTag)
            If subnode IsNot Nothing Then Return subnode
        Next
        Return Nothing
    End Function

    Public Function FindNodeByText(ByVal NodeCollection As TreeNodeCollection, ByVal SearchText As String) As TreeNode

        Dim node As TreeNode
        For Each node In NodeCollection
            If node.Text = SearchText Then Return node
            Dim subnode As TreeNode = FindNodeByText(node.Nodes, SearchText)
            If subnode IsNot Nothing Then Return subnode
        Next
        Return Nothing
    End Function


    Public Sub SearchNodesByText(ByRef NodeCollection As TreeNodeCollection, ByVal SearchText As String)
        ' An empty collection ends the recursion at a leaf's children.
        If NodeCollection.Count <= 0 Then Exit Sub
        Dim lSearchText As String = SearchText.ToLower
        Dim oNode As TreeNode
        For Each oNode In NodeCollection
            If oNode.Text.ToLower.Contains(lSearchText) = True Then
                oNode.BackColor = Color.Yellow
                'expand all parent nodes
                oNode.EnsureVisible()
            Else
                oNode.BackColor = Color.White
            End If
            ' Children are searched whether or not their parent matched, so a stale highlight is
            ' cleared anywhere in the tree.
            SearchNodesByText(oNode.Nodes, SearchText)
        Next
    End Sub

    Public Function SearchNodesByText(ByRef NodeCollection As TreeNodeCollection, ByVal SearchText As String, ByVal HiliteColor As Color) As Integer
        ' Exit Function here returns 0 for an empty collection.
        If NodeCollection.Count <= 0 Then Exit Function
        Dim lSearchText As String = SearchText.ToLower
        Dim oNode As TreeNode
        For Each oNode In NodeCollection
            If oNode.Text.ToLower.Contains(lSearchText) = True Then
                oNode.BackColor = HiliteColor
                SearchNodesByText += 1
                'expand all parent nodes
                oNode.EnsureVisible()
            Else
                oNode.BackColor = Color.White
            End If
            ' The total is summed over the whole subtree. For example, a matching node with two
            ' matching children adds 1 + 2 = 3.
            SearchNodesByText += SearchNodesByText(oNode.Nodes, SearchText, HiliteColor)
        Next
    End Function

#End Region

End Class
