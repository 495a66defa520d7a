Namespace Global.tgs_dateroutines

    Public Class C_DateRoutines


#Region "Members"


        Public Sub New()


        End Sub

#End Region

#Region "Public functions"

        ''' <summary>
        ''' "20240131" gives 31 January 2024.
        ''' </summary>
        Public Function SortDateToDate(ByVal SortDate As String) As Date
            ' Year comes from characters 0-3, month from 4-5, day from 6-7; a shorter string,
            ' non-digits or an impossible month or day throws instead of returning.
            Return New Date(CInt(SortDate.Substring(0, 4)), CInt(SortDate.Substring(4, 2)), CInt(SortDate.Substring(6, 2)))
        End Function

#End Region

    End Class

End Namespace
