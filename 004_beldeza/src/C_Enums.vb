Namespace Global.tgs_enums

    ''' <summary>
    ''' The first argument only supplies the enum type; its value is not used.
    ''' </summary>
    Public Class C_Enums


#Region "Members"


        Public Sub New()


        End Sub

#End Region

#Region "Public functions"

        ''' <summary>
        ''' The name of Value in the type of EnumType. SplitWords puts a space before each capital
        ''' that follows a small letter: "BlockSingle" gives "Block Single".
        ''' </summary>
        Public Function EnumNameFromValue(ByVal EnumType As [Enum], ByVal Value As Integer, _
                                          Optional ByVal SplitWords As Boolean = False) As String
            Dim ltName As String = [Enum].GetName(EnumType.GetType, Value)
            If SplitWords Then ltName = SplitName(ltName)
            Return ltName
        End Function

        ''' <summary>
        ''' All names of the type of EnumType, in value order.
        ''' </summary>
        Public Function EnumNames(ByVal EnumType As [Enum], Optional ByVal SplitWords As Boolean = False) As String()
            Dim ltNames() As String = [Enum].GetNames(EnumType.GetType)
            Dim lnIndex As Integer
            If SplitWords Then
                For lnIndex = 0 To ltNames.GetUpperBound(0)
                    ltNames(lnIndex) = SplitName(ltNames(lnIndex))
                Next
            End If
            Return ltNames
        End Function

#End Region

#Region "Private functions"

        Private Function SplitName(ByVal Name As String) As String
            Dim loBuilder As New System.Text.StringBuilder
            Dim lnIndex As Integer
            For lnIndex = 0 To Name.Length - 1
                If lnIndex > 0 AndAlso Char.IsUpper(Name(lnIndex)) AndAlso Char.IsLower(Name(lnIndex - 1)) Then
                    loBuilder.Append(" ")
                End If
                loBuilder.Append(Name(lnIndex))
            Next
            Return loBuilder.ToString
        End Function

#End Region

    End Class

End Namespace
