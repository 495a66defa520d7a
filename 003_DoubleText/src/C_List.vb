' Keeps a named list of strings in an array that grows by one slot for each AddItem call. It also
' builds delimited marker strings for the start of the list, for each item and for the end of the
' list. Every marker opens with "~@>" and closes with "<@~". Reads by a bad index return ""
' instead of throwing.
Option Strict On
Option Explicit On

Imports tgs_strings
Imports tgs_stringbuilder

Public Class C_List

    Private mtName As String = ""
    ''' <summary>
    ''' The array starts with zero length, so ItemCount is 0 and AddItem can grow it from its first
    ''' call.
    ''' </summary>
    Private mtItems() As String = New String() {}

    ' --------------
    ' Properties
    ' --------------
    Public Property Name() As String
        Get
            Return mtName
        End Get
        Set(ByVal Value As String)
            mtName = Value
        End Set
    End Property

    Public ReadOnly Property ItemCount() As Int32
        Get
            ' For the empty starting array GetUpperBound(0) is -1, which gives a count of 0.
            Return mtItems.GetUpperBound(0) + 1
        End Get
    End Property

    Default Public ReadOnly Property ListItem(ByVal Index As Int32) As String
        Get
            Dim tItem As String
            ' An index outside the array reads as "". For example, with 3 items, Index 3 or -1
            ' gives "".
            Try
                tItem = mtItems(Index)
            Catch ex As Exception
                tItem = ""
            End Try
            Return tItem
        End Get
    End Property

    Public ReadOnly Property ListMarker() As String
        Get
            ' The marker is "~@>LB/" followed by the list name and "<@~". For example, Name
            ' "Colors" gives "~@>LB/Colors<@~".
            Dim Result As New C_StringBuilder
            With Result
                .AppendString("~@>")
                .AppendString("LB/")
                .AppendString(mtName)
                .AppendString("<@~")
            End With
            Return Result.FullText
        End Get
    End Property

    Public ReadOnly Property ListEndMarker() As String
        Get
            Dim Result As New C_StringBuilder
            With Result
                ' The end marker carries no name, so every list produces the same end marker.
                .AppendString("~@>")
                .AppendString("LE/")
                .AppendString("<@~")
            End With
            Return Result.FullText
        End Get
    End Property

    Public ReadOnly Property ListItemMarker(ByVal Index As Int32) As String
        Get
            ' An index outside the array makes mtItems(Index) throw, and the whole marker becomes
            ' "".
            Try
                Dim Result As New C_StringBuilder
                With Result
                    .AppendString("~@>")
                    .AppendString("LI/")
                    .AppendString(mtItems(Index))
                    .AppendString("<@~")
                End With
                Return Result.FullText
            Catch ex As Exception
                Return ""
            End Try
        End Get
    End Property

    ' --------------
    ' Methods
    ' --------------
    Public Sub AddItem(ByVal NewItem As String)
        Dim iCount As Int32 = ItemCount
        ' ReDim Preserve to upper bound iCount gives iCount+1 slots and keeps the old items. The
        ' new item goes in the last slot. Each call copies the array.
        ReDim Preserve mtItems(iCount)
        mtItems(iCount) = NewItem
    End Sub

End Class
