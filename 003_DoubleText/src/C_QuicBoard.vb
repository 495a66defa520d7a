' Keeps an ordered list of strings in an ArrayList. RemoveAt and the Item setter ignore any index
' outside 0 to Count-1, and the getter reads such an index as "", so a bad index never throws
' here.
Option Strict On
Option Explicit On

Public Class C_QuicBoard
    Private moQuicBoard As ArrayList = Nothing

    ' Constructors
    Sub New()
        moQuicBoard = New ArrayList
    End Sub

    ' Methods
    Public Sub Add(ByVal Item As String)
        moQuicBoard.Add(Item)
    End Sub

    Public Sub RemoveAt(ByVal Index As Int32)
        Select Case Index
            Case 0 To moQuicBoard.Count - 1
                moQuicBoard.RemoveAt(Index)
        End Select
    End Sub

    Public Sub RemoveAll()
        ' The old list is replaced with a new empty one rather than cleared.
        moQuicBoard = New ArrayList
    End Sub

    ' Properties
    Public ReadOnly Property Count() As Int32
        Get
            Return moQuicBoard.Count
        End Get
    End Property

    Default Public Property Item(ByVal Index As Int32) As String
        Get
            Select Case Index
                ' With an empty list the range is 0 To -1, which matches nothing, so every index
                ' reads as "".
                Case 0 To moQuicBoard.Count - 1
                    Return CType(moQuicBoard.Item(Index), String)
                Case Else
                    Return ""
            End Select
        End Get
        Set(ByVal Value As String)
            Select Case Index
                Case 0 To moQuicBoard.Count - 1
                    moQuicBoard.Item(Index) = Value
            End Select
        End Set
    End Property
End Class
