' Splits one text row around an embedded marker that opens with ~@> and closes with <@~, and
' parses the text between them into a key and a list of fields held in a C_Marker. The constructor
' that takes a row and FindMarker both run the private ExtractMarker, which fills the fields that
' the properties read back. LeadingText starts as the whole row, so when no valid marker is found
' it still holds the full row and MarkerFound stays False. Setting LibraryFileRow does not parse;
' FindMarker must be called afterwards.
Imports tgs_folders_and_files
Imports tgs_strings
Imports tgs_stringbuilder

Public Class BLL_FindMarker
#Region "Fields"
    Private mtFileRow As String = ""
    Private moMarker As C_Marker = Nothing
    Private mbMarkerFound As Boolean = False
    ''' <summary>
    ''' Position of the first character of the opener, or -1 until a marker is found.
    ''' </summary>
    Private miStartIndex As Integer = -1
    ''' <summary>
    ''' Position of the last character of the closer, counted inclusively, or -1 until a marker is
    ''' found.
    ''' </summary>
    Private miEndIndex As Integer = -1
    ''' <summary>
    ''' Set to the whole row before parsing, so it stays the whole row when parsing stops early.
    ''' </summary>
    Private mtLeadingText As String = ""
    Private mtMarkerText As String = ""
    Private mtTrailingText As String = ""
#End Region 'Fields
#Region "Constructors"

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Parses at once. A Nothing or empty row leaves every field at its default and MarkerFound
    ''' False.
    ''' </summary>
    Public Sub New(ByVal FileRow As String)

        If Not FileRow Is Nothing AndAlso FileRow.Length > 0 Then
            mtFileRow = FileRow
            mtLeadingText = FileRow
            ExtractMarker()
        End If

    End Sub

#End Region 'Constructors
#Region "Methods"

    ''' <summary>
    ''' Clears the found flag, the indexes, the marker text and the trailing text before parsing
    ''' LibraryFileRow again, so stale results from an earlier row are not reported.
    ''' </summary>
    Public Sub FindMarker()
        mbMarkerFound = False
        miStartIndex = -1
        miEndIndex = -1
        mtTrailingText = ""
        mtMarkerText = ""

        If Not mtFileRow Is Nothing AndAlso mtFileRow.Length > 0 Then
            mtLeadingText = mtFileRow
            ExtractMarker()
        Else
            mtLeadingText = ""
        End If

    End Sub

    ''' <summary>
    ''' Works in three steps: locate the opener and the closer, cut out the text between them, then
    ''' split that text at the first "/" into a key that keeps the slash and the remaining fields.
    ''' For example, with the opener at 2 and the closer at 12 in "ab~@&gt;F/12345&lt;@~cd",
    ''' MarkerText is "F/12345", StartIndex is 2, EndIndex is 14, LeadingText is "ab", TrailingText
    ''' is "cd", the key is "F/" and the fields are "1", "2" and "345".
    ''' </summary>
    Private Sub ExtractMarker()
        Dim loFolder_And_Files As C_Folders_And_Files
        Dim liSepPos As Integer
        Dim atMarkerFields() As String
        Dim ltMarkerKey As String
        Dim liKeyLen As Integer
        Dim liStartIndex As Integer = -1

        loFolder_And_Files = New C_Folders_And_Files
        liStartIndex = loFolder_And_Files.IndexOfMultiple(mtFileRow, _
                "~@>", _
                True)

        ' Any early exit leaves MarkerFound False and LeadingText holding the whole row.
        If liStartIndex < 0 Then
            Exit Sub
        End If

        Dim liEndIndex As Integer = -1
        liEndIndex = loFolder_And_Files.IndexOfMultiple(mtFileRow, _
                "<@~", _
                True)

        If liEndIndex < 0 Then
            Exit Sub
        End If

        liKeyLen = "~@>".Length

        ' The closer must begin at least one character after the opener ends. For example,
        ' "~@><@~" gives start 0 and end 3, holds no marker text and is rejected.
        If liEndIndex <= liStartIndex + liKeyLen Then
            Exit Sub
        End If

        Try
            mtMarkerText = mtFileRow.Substring(liStartIndex + liKeyLen, liEndIndex - (liStartIndex + liKeyLen))
        Catch err As Exception
            mtMarkerText = ""
            Exit Sub
        End Try

        If mtMarkerText.Length <= 0 Then
            Exit Sub
        End If

        miStartIndex = liStartIndex
        ' Turns the closer's start into the index of its last character, so EndIndex + 1 is where
        ' the trailing text begins.
        miEndIndex = liEndIndex + "<@~".Length - 1

        liSepPos = mtMarkerText.IndexOf("/")
        ltMarkerKey = ""
        ' A marker with no "/", or with nothing after it, carries this empty field array.
        ReDim atMarkerFields(-1)

        Select Case liSepPos
            Case -1
                ltMarkerKey = mtMarkerText
            Case Else
                ' The key keeps the slash, so keys are compared as "F/", "CB/" and so on.
                ltMarkerKey = mtMarkerText.Substring(0, liSepPos + 1)

                If liSepPos = mtMarkerText.Length - 1 Then
                    Exit Select
                ElseIf mtMarkerText.Substring(liSepPos + 1) = "^^" Then
                    ReDim atMarkerFields(1)
                    atMarkerFields(0) = ""
                    atMarkerFields(1) = ""
                Else
                    ReDim atMarkerFields(0)
                    atMarkerFields(0) = mtMarkerText.Substring(liSepPos + 1)

                    ' Fields separated by "^^" are split by SplitMultiple and skip the
                    ' key-specific layouts below.
                    If atMarkerFields(0).Contains("^^") Then
                        Dim loStrings As New C_Strings
                        atMarkerFields = loStrings.SplitMultiple(atMarkerFields(0), "^^", False)
                        Exit Select
                    End If

                    If ltMarkerKey = "F/" _
                            OrElse ltMarkerKey = "FP/" Then
                        Dim ltMarkerField As String = atMarkerFields(0)

                        ' An F/ or FP/ field of exactly five characters becomes one character, one
                        ' character and the last three. For example, "12345" gives "1", "2" and
                        ' "345". Any other length stays a single field.
                        If ltMarkerField.Length = 5 Then
                            ReDim atMarkerFields(2)
                            atMarkerFields(0) = ltMarkerField.Substring(0, 1)
                            atMarkerFields(1) = ltMarkerField.Substring(1, 1)
                            atMarkerFields(2) = ltMarkerField.Substring(2)
                        End If

                        Exit Select
                    End If

                    If ltMarkerKey = "CB/" _
                            OrElse ltMarkerKey = "CI/" Then
                        Dim ltMarkerField As String = atMarkerFields(0)

                        ' A CB/ or CI/ field of nine or more characters becomes five characters,
                        ' four characters and the rest. For example, "123456789xyz" gives "12345",
                        ' "6789" and "xyz". At exactly nine characters the rest is empty.
                        If ltMarkerField.Length >= 9 Then
                            ReDim atMarkerFields(2)
                            atMarkerFields(0) = ltMarkerField.Substring(0, 5)
                            atMarkerFields(1) = ltMarkerField.Substring(5, 4)

                            Try
                                atMarkerFields(2) = ltMarkerField.Substring(9)
                            Catch err As Exception
                                atMarkerFields(2) = ""
                            End Try

                        End If

                        Exit Select
                    End If

                End If

        End Select

        moMarker = New C_Marker
        With moMarker
            .Key = ltMarkerKey
            .MarkerFields = atMarkerFields
            .MarkerText = mtMarkerText
        End With

        ' When C_Marker rejects the marker, MarkerText is cleared, LeadingText stays the whole row
        ' and MarkerFound stays False.
        If moMarker.MarkerValid = False Then
            mtMarkerText = ""
            Exit Sub
        End If

        ' Leading and trailing text are cut from the row only after the marker has been accepted.
        Select Case miStartIndex
            Case 0
                mtLeadingText = ""
            Case Else
                mtLeadingText = mtFileRow.Substring(0, miStartIndex)
        End Select

        Select Case miEndIndex
            Case mtFileRow.Length - 1
                mtTrailingText = ""
            Case Else
                mtTrailingText = mtFileRow.Substring(miEndIndex + 1)
        End Select

        mbMarkerFound = True
    End Sub

#End Region 'Methods
#Region "Properties"

    ''' <summary>
    ''' Setting this only stores the row; call FindMarker to parse it.
    ''' </summary>
    Public Property LibraryFileRow() As String
        Get
            Return mtFileRow
        End Get
        Set(ByVal LibRow As String)
            mtFileRow = LibRow
        End Set
    End Property

    Public ReadOnly Property MarkerFound() As Boolean
        Get
            Return mbMarkerFound
        End Get
    End Property

    Public ReadOnly Property Marker() As C_Marker
        Get
            Return moMarker
        End Get
    End Property

    Public ReadOnly Property MarkerText() As String
        Get
            Return mtMarkerText
        End Get
    End Property

    Public ReadOnly Property StartIndex() As Integer
        Get
            Return miStartIndex
        End Get
    End Property

    Public ReadOnly Property EndIndex() As Integer
        Get
            Return miEndIndex
        End Get
    End Property

    ''' <summary>
    ''' Callers can write this to replace the text before the marker; the next FindMarker overwrites
    ''' it.
    ''' </summary>
    Public Property LeadingText() As String
        Get
            Return mtLeadingText
        End Get
        Set(ByVal LeadText As String)
            mtLeadingText = LeadText
        End Set
    End Property

    Public ReadOnly Property TrailingText() As String
        Get
            Return mtTrailingText
        End Get
    End Property

#End Region 'Properties
End Class
