' Holds one block's description: its start and end rows, its name and group name, and three flags
' for an end marker, recurrence and inclusion. Every property reads or writes its backing field
' directly, with no validation and no logic of its own.
Option Strict On
Option Explicit On

Public Class C_Block
    ''' <summary>
    ''' StartRow and EndRow are not checked against each other, so an end row below the start row is
    ''' stored as given. Both start at 0.
    ''' </summary>
    Private miBlockStart As Integer
    Private miBlockEnd As Integer
    ''' <summary>
    ''' The three flags start as False until a caller sets them.
    ''' </summary>
    Private mbBlockEndMarker As Boolean
    Private mbBlockRecurring As Boolean
    Private mbBlockIncluded As Boolean
    ''' <summary>
    ''' Name and GroupName start as Nothing, not "", until assigned.
    ''' </summary>
    Private mtBlockName As String
    Private mtBlockGroup As String

    Public Property EndRow() As Int32
        Get
            Return miBlockEnd
        End Get
        Set(ByVal value As Int32)
            miBlockEnd = value
        End Set
    End Property
    Public Property GroupName() As String
        Get
            Return mtBlockGroup
        End Get
        Set(ByVal value As String)
            mtBlockGroup = value
        End Set
    End Property
    Public Property HasEndMarker() As Boolean
        Get
            Return mbBlockEndMarker
        End Get
        Set(ByVal Value As Boolean)
            mbBlockEndMarker = Value
        End Set
    End Property
    Public Property Included() As Boolean
        Get
            Return mbBlockIncluded
        End Get
        Set(ByVal value As Boolean)
            mbBlockIncluded = value
        End Set
    End Property
    Public Property Name() As String
        Get
            Return mtBlockName
        End Get
        Set(ByVal value As String)
            mtBlockName = value
        End Set
    End Property
    Public Property Recurring() As Boolean
        Get
            Return mbBlockRecurring
        End Get
        Set(ByVal Value As Boolean)
            mbBlockRecurring = Value
        End Set
    End Property
    Public Property StartRow() As Int32
        Get
            Return miBlockStart
        End Get
        Set(ByVal value As Int32)
            miBlockStart = value
        End Set
    End Property
End Class
