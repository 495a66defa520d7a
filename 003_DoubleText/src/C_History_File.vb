''' <summary>
''' A serializable holder for the timestamp and repeat-response lists.
''' </summary>
<Serializable> Public Class C_History_File
    Public TimeStamps As New List(Of C_History_Timestamp)
    Public RepeatResponses As New List(Of C_History_Responses)
End Class
