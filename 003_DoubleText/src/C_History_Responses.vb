''' <summary>
''' Holds recorded response data as public arrays, grouped into history, block, marker, insert and
''' section fields, plus the Orphans integers. Every array starts empty rather than Nothing, so its
''' Length can be read before anything is assigned.
''' </summary>
Public Class C_History_Responses
    Public HistoryType() As String = {}
    Public HistoryIndex() As Int32 = {}

    Public BlockType() As String = {}
    Public BlockIteration() As Int32 = {}
    Public BlockName() As String = {}
    Public BlockGroupName() As String = {}

    Public MarkerKey() As String = {}
    Public MarkerPromptName() As String = {}
    Public MarkerUsersResponse() As String = {}
    Public MarkerDefaultResponse() As String = {}

    Public InsertKey() As String = {}
    Public InsertPromptName() As String = {}
    Public InsertUsersResponse() As String = {}

    Public SectionType() As String = {}
    Public SectionName() As String = {}
    Public SectionLineNumber() As String = {}
    Public SectionIncrement() As String = {}

    Public Orphans() As Int32 = {}

End Class
