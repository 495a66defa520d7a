Namespace Global.tgs_arrays

    Public Class C_Arrays


#Region "Members"


        Public Sub New()


        End Sub

#End Region

#Region "Public functions"

        Public Sub AddStringToArray(ByRef StringArray() As String, ByVal NewString As String)
            Dim lnNewIndex As Integer = 0
            If StringArray IsNot Nothing Then lnNewIndex = StringArray.Length
            ReDim Preserve StringArray(lnNewIndex)
            StringArray(lnNewIndex) = NewString
        End Sub

        Public Sub AddIntegerToArray(ByRef IntegerArray() As Integer, ByVal NewInteger As Integer)
            Dim lnNewIndex As Integer = 0
            If IntegerArray IsNot Nothing Then lnNewIndex = IntegerArray.Length
            ReDim Preserve IntegerArray(lnNewIndex)
            IntegerArray(lnNewIndex) = NewInteger
        End Sub

        Public Sub AddBooleanToArray(ByRef BooleanArray() As Boolean, ByVal NewBoolean As Boolean)
            Dim lnNewIndex As Integer = 0
            If BooleanArray IsNot Nothing Then lnNewIndex = BooleanArray.Length
            ReDim Preserve BooleanArray(lnNewIndex)
            BooleanArray(lnNewIndex) = NewBoolean
        End Sub

        ''' <summary>
        ''' Swaps the item at Index with the one Offset places away: +1 moves it down, -1 up. A
        ''' move past either end changes nothing.
        ''' </summary>
        Public Sub MoveStringArrayItem(ByRef StringArray() As String, ByVal Index As Integer, ByVal Offset As Integer)
            Dim lnNewIndex As Integer = Index + Offset
            If Index < 0 OrElse Index > StringArray.GetUpperBound(0) Then Exit Sub
            If lnNewIndex < 0 OrElse lnNewIndex > StringArray.GetUpperBound(0) Then Exit Sub

            Dim ltItem As String = StringArray(Index)
            StringArray(Index) = StringArray(lnNewIndex)
            StringArray(lnNewIndex) = ltItem
        End Sub

#End Region

    End Class

End Namespace
