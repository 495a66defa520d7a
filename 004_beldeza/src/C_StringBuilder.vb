Namespace Global.tgs_stringbuilder

    ''' <summary>
    ''' Wraps one StringBuilder shared by all members; FullText and StringValue return the same
    ''' content, and Clear or setting StringValue empties it before anything else is added.
    ''' </summary>
    Public Class C_StringBuilder


#Region "Members"

        Private moBuilder As New System.Text.StringBuilder


        Public Sub New()


        End Sub

#End Region

#Region "Properties"

        Public ReadOnly Property FullText() As String
            Get
                Return moBuilder.ToString
            End Get
        End Property

        ''' <summary>
        ''' Setting it replaces the whole content.
        ''' </summary>
        Public Property StringValue() As String
            Get
                Return moBuilder.ToString
            End Get
            Set(ByVal value As String)
                ' Setting Length to 0 empties the builder but keeps its capacity, so the Append
                ' below replaces rather than adds.
                moBuilder.Length = 0
                moBuilder.Append(value)
            End Set
        End Property

#End Region

#Region "Public functions"

        Public Sub AppendString(ByVal Text As String)
            moBuilder.Append(Text)
        End Sub

        ''' <summary>
        ''' Appends Character Count times; a Count of 0 appends nothing.
        ''' </summary>
        Public Sub AppendChars(ByVal Character As String, ByVal Count As Integer)
            Dim lnIndex As Integer
            ' A negative Count skips the loop just as 0 does; a Character of several characters is
            ' appended whole each time, so "ab" with 3 gives "ababab".
            For lnIndex = 1 To Count
                moBuilder.Append(Character)
            Next
        End Sub

        Public Sub Clear()
            moBuilder.Length = 0
        End Sub

#End Region

    End Class

End Namespace
