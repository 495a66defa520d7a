Namespace Global.tgs_arrays

    ''' <summary>
    ''' Grows arrays one element at a time and swaps neighbours in place; all three typed adds go
    ''' through the generic Append, so a Nothing array becomes a one-element array.
    ''' </summary>
    Public Class C_Arrays


#Region "Members"


        Public Sub New()


        End Sub

#End Region

#Region "Public functions"

        Public Sub AddStringToArray(ByRef StringArray() As String, ByVal NewString As String)
            Append(StringArray, NewString)
        End Sub

        Public Sub AddIntegerToArray(ByRef IntegerArray() As Integer, ByVal NewInteger As Integer)
            Append(IntegerArray, NewInteger)
        End Sub

        Public Sub AddBooleanToArray(ByRef BooleanArray() As Boolean, ByVal NewBoolean As Boolean)
            Append(BooleanArray, NewBoolean)
        End Sub

        ''' <summary>
        ''' Swaps the item at Index with the one Offset places away: +1 moves it down, -1 up. A
        ''' move past either end changes nothing.
        ''' </summary>
        Public Sub MoveStringArrayItem(ByRef StringArray() As String, ByVal Index As Integer, ByVal Offset As Integer)
            Dim lnNewIndex As Integer = Index + Offset
            ' Index is checked as well as the target, so a bad Index exits instead of throwing;
            ' Index 0 with Offset -1 gives -1 and exits. A Nothing array throws here, at
            ' GetUpperBound.
            If Index < 0 OrElse Index > StringArray.GetUpperBound(0) Then Exit Sub
            If lnNewIndex < 0 OrElse lnNewIndex > StringArray.GetUpperBound(0) Then Exit Sub

            Dim ltItem As String = StringArray(Index)
            StringArray(Index) = StringArray(lnNewIndex)
            StringArray(lnNewIndex) = ltItem
        End Sub

#End Region

#Region "Private functions"

        ''' <summary>
        ''' ByRef is needed because ReDim Preserve builds a new array and copies the old items into
        ''' it, so the caller's reference must be replaced; n adds copy about n squared / 2 items.
        ''' </summary>
        Private Sub Append(Of T)(ByRef Items() As T, ByVal NewItem As T)
            Dim lnNewIndex As Integer = 0
            If Items IsNot Nothing Then lnNewIndex = Items.Length
            ' For an array of length 3 the new upper bound is 3, giving four slots; for Nothing it
            ' is 0, giving one slot.
            ReDim Preserve Items(lnNewIndex)
            Items(lnNewIndex) = NewItem
        End Sub

#End Region

    End Class

End Namespace
