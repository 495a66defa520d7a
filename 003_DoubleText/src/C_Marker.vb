' Holds one parsed marker, made of a key and its field values, and answers questions about it from
' fixed per-key tables. These give its display name, how many fields are required and optional,
' what each field is called and whether the stored fields fit those rules. Callers set Key and
' MarkerFields, plus MarkerText if needed, and then read the derived properties. Key comparisons
' are case-sensitive because of Option Compare Binary, so "bb/" matches no entry.
Option Strict On
Option Compare Binary
Option Infer Off

Public Class C_Marker
    ''' <summary>
    ''' These fields are public as well as exposed through properties, so other code can change them
    ''' directly.
    ''' </summary>
    Public mtKey As String = ""
    Public mtMarkerFields() As String = New String() {}
    Public mtMarkerText As String = ""

    Public Property Key() As String
        Get
            Return mtKey
        End Get
        Set(ByVal Value As String)
            mtKey = Value
        End Set
    End Property

    Public ReadOnly Property KeyName() As String
        Get
            Return Me.NameOfKey
        End Get
    End Property

    ''' <summary>
    ''' An empty array has upper bound -1, which gives 0.
    ''' </summary>
    Public ReadOnly Property FieldCount() As Integer
        Get
            Return (mtMarkerFields.GetUpperBound(0) + 1)
        End Get
    End Property

    ''' <summary>
    ''' Any exception while reading, such as an index past the last field, yields an empty string
    ''' instead. Callers can therefore probe positions without checking FieldCount.
    ''' </summary>
    Default Public ReadOnly Property MarkerField(ByVal Index As Integer) As String
        Get
            Dim ltResult As String
            Try
                ltResult = mtMarkerFields(Index)

            Catch ex As Exception
                ltResult = ""
            End Try
            Return ltResult
        End Get
    End Property

    ''' <summary>
    ''' Keys not listed here, including ones NameOfKey knows such as BE/ or DATE, need no fields.
    ''' </summary>
    Public ReadOnly Property MarkerRequiredFieldCount() As Integer
        Get
            Dim liResult As Integer = 0
            Select Case mtKey
                Case "BB/", "RB/", "I/", "P/", "PO/", "LB/", "LI/", "G/"
                    liResult = 1
                Case "LL/", "PR/", "CB/", "CI/"
                    liResult = 2
                Case "F/", "FP/"
                    liResult = 3
            End Select
            Return liResult
        End Get
    End Property

    ''' <summary>
    ''' Together with the required count, this sets the allowed number of fields. Example: I/ takes
    ''' 1 or 2 fields, LT/ and LP/ take 0 to 2, and F/ takes exactly 3.
    ''' </summary>
    Public ReadOnly Property MarkerOptionalFieldCount() As Integer
        Get
            Dim liResult As Integer = 0
            Select Case mtKey
                Case "BB/", "RB/", "I/", "P/", "PO/", "CB/", "CI/"
                    liResult = 1
                Case "LT/", "LP/"
                    liResult = 2
            End Select
            Return liResult
        End Get
    End Property

    ''' <summary>
    ''' Returns an empty string for any key or index without an entry. For P/, PO/ and PR/ the same
    ''' name is returned whatever the index.
    ''' </summary>
    Public ReadOnly Property MarkerFieldName(ByVal Index As Integer) As String
        Get
            Dim ltResult As String = ""
            Select Case mtKey
                Case "BB/", "RB/"
                    Select Case Index
                        Case 0
                            Return "Displayed Name"
                        Case 1
                            Return "Group"
                    End Select
                Case "I/"
                    Select Case Index
                        Case 0
                            Return "Displayed Name"
                        Case 1
                            Return "Default Value"
                    End Select
                Case "LL/"
                    Select Case Index
                        Case 0
                            Return "List Name"
                    End Select
                Case "LP/"
                    Select Case Index
                        Case 0
                            Return "Library File"
                        Case 1
                            Return "Displayed Name"
                    End Select
                Case "LT/"
                    Select Case Index
                        Case 0
                            Return "Tree File"
                        Case 1
                            Return "Displayed Name"
                    End Select
                Case "P/"
                    Return "Prompt Required"
                Case "PO/"
                    Return "Prompt Optional"
                Case "PR/"
                    Return "Prompt Repeating"
                Case "LB/"
                    Select Case Index
                        Case 0
                            Return "Displayed Name"
                    End Select
                Case "LI/"
                    Select Case Index
                        Case 0
                            Return "Item"
                    End Select
                Case "F/", "FP/"
                    Select Case Index
                        Case 0
                            Return "Pad Side"
                        Case 1
                            Return "Pad Character"
                        Case 2
                            Return "Final Length"
                    End Select
                Case "G/"
                    Select Case Index
                        Case 0
                            Return "Line Length"
                    End Select
                Case "CB/"
                    Select Case Index
                        Case 0
                            Return "Specific Value"
                        Case 1
                            Return "Increment Thereafter"
                        Case 2
                            Return "Section Name"
                    End Select
                Case "CI/"
                    Select Case Index
                        Case 0
                            Return "Next Increment"
                        Case 1
                            Return "Increment Thereafter"
                        Case 2
                            Return "Section Name"
                    End Select
            End Select
            Return ltResult
        End Get
    End Property

    Public WriteOnly Property MarkerFields() As String()
        Set(ByVal Value As String())
            mtMarkerFields = Value
        End Set
    End Property

    Public Property MarkerText() As String
        Get
            Return mtMarkerText
        End Get
        Set(ByVal Value As String)
            mtMarkerText = Value
        End Set
    End Property

    ''' <summary>
    ''' A marker is valid when its key has a display name, its field count lies between the required
    ''' count and the required plus optional count, and none of the required positions is empty.
    ''' Example: key I/ with fields {"Name"} or {"Name", ""} is valid, because only the first field
    ''' is required. {"", "x"} fails on the blank first field, and three fields fail on the count.
    ''' </summary>
    Public ReadOnly Property MarkerValid() As Boolean
        Get
            Dim lbResult As Boolean = False
            Dim liMarkerRequiredFields As Integer = Me.MarkerRequiredFieldCount
            Dim lbKeyOK As Boolean = False
            If Me.KeyName.Length > 0 Then
                If Me.FieldCount >= liMarkerRequiredFields AndAlso Me.FieldCount <= (liMarkerRequiredFields + Me.MarkerOptionalFieldCount) Then lbKeyOK = True
            End If
            Dim lbBlankFields As Boolean = False
            ' Math.Min keeps the loop inside the array when fewer fields than required were
            ' supplied. That case is already invalid through the count check.
            For i As Integer = 0 To Math.Min(liMarkerRequiredFields, Me.FieldCount) - 1
                If mtMarkerFields(i).Length <= 0 Then
                    lbBlankFields = True
                    Exit For
                End If
            Next
            If lbKeyOK = True AndAlso lbBlankFields = False Then lbResult = True
            Return lbResult
        End Get
    End Property

    ''' <summary>
    ''' Maps each known key to a user-facing name and returns an empty string for any other key,
    ''' which MarkerValid treats as unknown. Besides the command keys ending in a slash, it covers
    ''' the date and time tokens and ACTRVW and RESHST, the tokens written as ~@&gt;ACTRVW&lt;@~ and
    ''' ~@&gt;RESHST&lt;@~ into library files. LONG_DATE/LONGDATE and FRML_DATE/FRMLDATE are each
    ''' accepted in both spellings.
    ''' </summary>
    Friend Function NameOfKey() As String
        Dim ltResult As String = ""
        Select Case mtKey
            Case "BB/"
                Return "Block Single"
            Case "RB/"
                Return "Block Repeating"
            Case "BE/"
                Return "Block End"
            Case "I/"
                Return "Insert"
            Case "LL/"
                Return "List Local"
            Case "LP/"
                Return "List Public"
            Case "LT/"
                Return "Tree List"
            Case "P/"
                Return "Prompt Required"
            Case "PO/"
                Return "Prompt Optional"
            Case "PR/"
                Return "Prompt Repeating"
            Case "|"
                Return "Comment"
            Case "LB/"
                Return "List Begin"
            Case "LI/"
                Return "List Item"
            Case "LE/"
                Return "List End"
            Case "MM/"
                Return "Message Begin"
            Case "ME/"
                Return "Message End"
            Case "F/"
                Return "Fill One-Time"
            Case "FP/"
                Return "Fill Persistent"
            Case "FE/"
                Return "Fill End"
            Case "AN/"
                Return "Auto Insert On"
            Case "AF/"
                Return "Auto Insert Off"
            Case "G/"
                Return "Line Length"
            Case "GE/"
                Return "Line Length End"
            Case "CB/"
                Return "Section Begin"
            Case "CE/"
                Return "Section End"
            Case "CI/"
                Return "Section Incremental"
            Case "ACTRVW"
                Return "Repetition Review"
            Case "RESHST"
                Return "Response History"
            Case "DATE"
                Return "Fixed Date (m/d/yyyy)"
            Case "HH:MM"
                Return "hh:mm"
            Case "HH:MM:SS"
                Return "hh:mm:ss"
            Case "LONG_DATE", "LONGDATE"
                Return "Fixed Date (mm/dd/yyyy)"
            Case "FRML_DATE", "FRMLDATE"
                Return "Fixed Date (mmmm d, yyyy)"
            Case "WDAY"
                Return "Weekday Abbreviated"
            Case "WEEKDAY"
                Return "Weekday"
            Case "LAGD"
                Return "Local Aware Date & Time"
            Case "LALD"
                Return "Local Aware Weekday & Date"
            Case "LAMD"
                Return "Local Aware Medium Date"
            Case "LASD"
                Return "Local Aware Short Date"
            Case "LALT"
                Return "Local Aware Long Time"
            Case "LAMT"
                Return "Local Aware Medium Time"
            Case "LAST"
                Return "Local Aware Short Time"
        End Select
        Return ltResult
    End Function

End Class
