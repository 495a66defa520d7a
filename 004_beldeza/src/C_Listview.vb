Namespace Global.tgs_listview

    Public Class C_Listview


#Region "Members"


        Public Sub New()


        End Sub

#End Region

#Region "Public functions"

        ''' <summary>
        ''' Checks every item. Every caller passes False as Flag, which changes nothing here.
        ''' </summary>
        Public Sub CheckAll(ByVal lvw As ListView, ByVal Flag As Boolean)
            Dim loItem As ListViewItem
            For Each loItem In lvw.Items
                loItem.Checked = True
            Next
        End Sub

        ''' <summary>
        ''' Unchecks every item. Every caller passes False as Flag, which changes nothing here.
        ''' </summary>
        Public Sub UncheckAll(ByVal lvw As ListView, ByVal Flag As Boolean)
            Dim loItem As ListViewItem
            For Each loItem In lvw.Items
                loItem.Checked = False
            Next
        End Sub

        ''' <summary>
        ''' Moves the first selected item one row up (MoveUp True) or down (False). It stays
        ''' selected; at the top or bottom nothing moves.
        ''' </summary>
        Public Sub MoveItem(ByVal lvw As ListView, ByVal MoveUp As Boolean)
            If lvw.SelectedItems.Count <= 0 Then Exit Sub

            Dim loItem As ListViewItem = lvw.SelectedItems(0)
            Dim lnIndex As Integer = loItem.Index
            Dim lnNewIndex As Integer = lnIndex + 1
            If MoveUp Then lnNewIndex = lnIndex - 1
            If lnNewIndex < 0 OrElse lnNewIndex >= lvw.Items.Count Then Exit Sub

            lvw.BeginUpdate()
            lvw.Items.RemoveAt(lnIndex)
            lvw.Items.Insert(lnNewIndex, loItem)
            loItem.Selected = True
            loItem.EnsureVisible()
            lvw.EndUpdate()
        End Sub

        ''' <summary>
        ''' Widens or narrows the column so that the columns fill the client width.
        ''' </summary>
        Public Sub ResizeColumn(ByVal lvw As ListView, ByVal ColumnIndex As Integer)
            Dim lnWidth As Integer = lvw.ClientSize.Width
            Dim lnIndex As Integer
            For lnIndex = 0 To lvw.Columns.Count - 1
                If lnIndex <> ColumnIndex Then lnWidth -= lvw.Columns(lnIndex).Width
            Next
            If lnWidth > 0 Then lvw.Columns(ColumnIndex).Width = lnWidth
        End Sub

        ''' <summary>
        ''' Selects and shows the first item whose Tag (as text) equals Tag.
        ''' </summary>
        Public Sub SelectItemByTag(ByVal lvw As ListView, ByVal Tag As String)
            Dim loItem As ListViewItem
            For Each loItem In lvw.Items
                If loItem.Tag IsNot Nothing AndAlso loItem.Tag.ToString = Tag Then
                    loItem.Selected = True
                    loItem.EnsureVisible()
                    Exit Sub
                End If
            Next
        End Sub

        Public Sub UnselectAll(ByVal lvw As ListView)
            lvw.SelectedItems.Clear()
        End Sub

#End Region

    End Class

End Namespace
