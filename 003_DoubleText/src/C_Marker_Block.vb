' Describes a block marker, single or repeating, with a displayed name and a group, and renders it
' as the marker text written into library content.
Option Compare Binary
Option Explicit On
Option Strict On
Public Class C_Marker_Block
    Private meBlockType As M_Enums.BlockType = M_Enums.BlockType.BlockSingle
    Private mtKey As String = ""
    Private mtDisplayedName As String = ""
    Private mtGroup As String = ""

    Public Property DisplayedName() As String
        Get
            Return mtDisplayedName
        End Get
        Set(ByVal Value As String)
            mtDisplayedName = Value
        End Set
    End Property

    Public Property Group() As String
        Get
            Return mtGroup
        End Get
        Set(ByVal Value As String)
            mtGroup = Value
        End Set
    End Property

    ''' <summary>
    ''' Any block type other than the two listed gives an empty key.
    ''' </summary>
    Public ReadOnly Property Key() As String
        Get
            Select Case meBlockType
                Case M_Enums.BlockType.BlockSingle
                    Return "BB/"
                Case M_Enums.BlockType.BlockRepeating
                    Return "RB/"
            End Select
            Return ""
        End Get
    End Property

    ''' <summary>
    ''' Example: a single block named Intro in group A gives ~@&gt;BB/Intro^^A&lt;@~. The ^^
    ''' separator is written even when the group is empty, giving ~@&gt;BB/Intro^^&lt;@~.
    ''' </summary>
    Public ReadOnly Property Marker() As String
        Get
            Dim loStringBuilder As New tgs_stringbuilder.C_StringBuilder
            With loStringBuilder
                .AppendString("~@>")
                .AppendString(Me.Key)
                .AppendString(mtDisplayedName)
                .AppendString("^^")
                .AppendString(mtGroup)
                .AppendString("<@~")
                Return .FullText
            End With
        End Get
    End Property

    Public Property Type() As M_Enums.BlockType
        Get
            Return meBlockType
        End Get
        Set(ByVal Value As M_Enums.BlockType)
            meBlockType = Value
        End Set
    End Property

End Class
