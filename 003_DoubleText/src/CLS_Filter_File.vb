#Region " IMPORTS "

Imports System.IO
Imports tgs_arrays

#End Region

''' <summary>
''' Loads one filter file. Rows go into moFilterRows as raw strings for Outline filters or as
''' C_Filter_LineByLine_Node objects for LineByLine filters. miRowNodeLevel holds one entry per row
''' at the same index, and for LineByLine filters so do the two one-time-parent arrays.
''' </summary>
Public Class C_Filter_File
#Region " VARIABLES "
    '##########################################################################################'
    'A class to hold the data in a Filter file.                                                '
    '                                                                                         '
    '##########################################################################################'

    Private meFilterType As M_Enums.FilterType = M_Enums.FilterType.Outline
    Private mbHasAParentNode As Boolean = False
    Private mbOneTimeParent() As Boolean = {}
    Private mbOneTimeParentFound() As Boolean = {}
    Private mbValidFilter As Boolean = False
    Private moFilterRows As New ArrayList
    ''' <summary>
    ''' Stays -1 until NormalizeNodeLevels runs; after that it is the largest renumbered level.
    ''' </summary>
    Private miHighestNodeLevel As Integer = -1
    Private miRowNodeLevel() As Integer = {}
#End Region

    Public Sub New(ByVal FilePath As String)
        '*********** CONSTRUCTOR ************
        'This class is designed to load a filter file as quickly as possible, while
        'checking it to make sure that all the data is syntaxically correct.

        'Inputs
        'FilePath                   The full path to the filter file,

        Dim tRowData As String
        Dim fsrFilterFile As StreamReader

        Try
            fsrFilterFile = New StreamReader(FilePath)
        Catch ex As Exception
            M_Common.DisplayError(ex.Message, "Error", False)
            Exit Sub
        End Try

        Try
            tRowData = fsrFilterFile.ReadLine
        Catch ex As Exception
            M_Common.DisplayError(ex.Message, "Error", False)
            fsrFilterFile.Close()
            Exit Sub
        End Try
        If tRowData Is Nothing OrElse tRowData.StartsWith("~~~DOUBLETEXT/FILTER") = False Then
            M_Common.DisplayError("Not a Double Text Filter file", "Error", False)
            fsrFilterFile.Close()
            Exit Sub
        End If

        Try
            tRowData = fsrFilterFile.ReadLine
        Catch ex As Exception
            M_Common.DisplayError(ex.Message, "Error", False)
            fsrFilterFile.Close()
            Exit Sub
        End Try
        If tRowData IsNot Nothing AndAlso tRowData.StartsWith("~~~OUTLINE") Then
            'This is the default value - do nothing.
        ElseIf tRowData IsNot Nothing AndAlso tRowData.StartsWith("~~~LINEBYLINE") Then
            meFilterType = M_Enums.FilterType.LineByLine
        Else
            M_Common.DisplayError("Not a valid Double Text Filter file", "Error", False)
            fsrFilterFile.Close()
            Exit Sub
        End If

        ' Normalizing runs after either reader, even when a LineByLine read stopped at a bad
        ' record.
        Select Case meFilterType
            Case M_Enums.FilterType.Outline
                ReadOutline(fsrFilterFile)
            Case M_Enums.FilterType.LineByLine
                ReadLineByLine(fsrFilterFile)
        End Select

        'Go through the array of filter rows and convert it to a zero-based index.
        NormalizeNodeLevels()

        Try
            fsrFilterFile.Close()
            fsrFilterFile.Dispose()
        Catch ex As Exception
        End Try

    End Sub

#Region " GETTER / SETTERS "

    Public ReadOnly Property HasParentNode As Boolean
        Get
            HasParentNode = mbHasAParentNode
        End Get
    End Property

    Public ReadOnly Property HighestNodeLevel As Integer
        Get
            HighestNodeLevel = miHighestNodeLevel
        End Get
    End Property

    ''' <summary>
    ''' This is the default property, so filter(i) reads IsOneTimeParent(i). Only LineByLine filters
    ''' fill this array; for an Outline filter it is empty and every index is out of range.
    ''' </summary>
    Default Public ReadOnly Property IsOneTimeParent(ByVal Index As Integer) As Boolean
        Get
            IsOneTimeParent = mbOneTimeParent(Index)
        End Get
    End Property

    ''' <summary>
    ''' Only for LineByLine filters; Outline rows are plain strings.
    ''' </summary>
    Public ReadOnly Property LineByLineRow(ByVal Index As Integer) As C_Filter_LineByLine_Node
        Get
            LineByLineRow = moFilterRows(Index)
        End Get
    End Property

    ''' <summary>
    ''' Set by the caller while filtering; every row starts as False.
    ''' </summary>
    Public Property OneTimeParentFound(ByVal Index As Integer) As Boolean
        Get
            OneTimeParentFound = mbOneTimeParentFound(Index)
        End Get
        Set(ByVal value As Boolean)
            mbOneTimeParentFound(Index) = value
        End Set
    End Property

    ''' <summary>
    ''' Only for Outline filters. The row keeps its leading spaces, and a LineByLine row cannot be
    ''' converted to String.
    ''' </summary>
    Public ReadOnly Property OutlineRow(ByVal Index As Integer) As String
        Get
            OutlineRow = moFilterRows(Index)
        End Get
    End Property

    Public ReadOnly Property RowCount As Integer
        Get
            RowCount = moFilterRows.Count
        End Get

    End Property

    ''' <summary>
    ''' Zero-based after normalizing, with no gaps.
    ''' </summary>
    Public ReadOnly Property RowNodeLevel(ByVal Index As Integer) As Integer
        Get
            RowNodeLevel = miRowNodeLevel(Index)
        End Get
    End Property


    Public ReadOnly Property TypeFilter As M_Enums.FilterType
        Get
            TypeFilter = meFilterType
        End Get
    End Property

    Public ReadOnly Property ValidFilter As Boolean
        Get
            ValidFilter = mbValidFilter
        End Get
    End Property
#End Region

#Region " PRIVATE FUNCTIONS/SUBS "

    ''' <summary>
    ''' Example: raw levels 2, 4, 4, 7 give the sorted distinct list 2, 4, 7 and become 0, 1, 1, 2,
    ''' with HighestNodeLevel 2.
    ''' </summary>
    Private Sub NormalizeNodeLevels()
        '########################################################################
        '## Normalize the node levels - the node levels must start with 0, and  #
        '## are integers, not negative or with gaps. Find all the used levels in#
        '## the list, sort them in ascending order and then go through the array#
        '## and correct everything.                                             #
        '########################################################################
        Dim Levels() As Integer = {}
        Dim LevelCount As Integer = 0
        Dim LastLevel As Integer = 0
        Dim f As Boolean = False
        Dim toA As New tgs_arrays.C_Arrays
        Dim oSort As dradeto.C_Integer_Sort_ASC
        Dim irow As Integer = 0

        ' The linear search keeps Levels free of duplicates. The order of first appearance does
        ' not matter because Levels is sorted next.
        For irow = 0 To miRowNodeLevel.GetUpperBound(0)
            LastLevel = miRowNodeLevel(irow)
            f = False
            If Levels.GetUpperBound(0) <> -1 Then
                '
                'Does it exist?
                '
                For i = 0 To Levels.GetUpperBound(0)
                    If (LastLevel = Levels(i)) Then
                        f = True
                        Exit For
                    End If

                Next i

            End If
            '
            'Doesn't exist - add it to the array.
            '
            If (f = False) Then toA.AddIntegerToArray(Levels, LastLevel)

        Next

        oSort = New dradeto.C_Integer_Sort_ASC
        ' Levels must be ascending here, since a level's position in it becomes the new level.
        oSort.Sort(Levels, Nothing, True)
        oSort = Nothing

        'Set the node level as the index of the node number in the Levels array.
        For i = 0 To miRowNodeLevel.GetUpperBound(0)
            For j = 0 To Levels.GetUpperBound(0)
                If (miRowNodeLevel(i) = Levels(j)) Then

                    miRowNodeLevel(i) = j
                    If j > miHighestNodeLevel Then
                        miHighestNodeLevel = j
                    End If
                    Exit For

                End If
            Next j
        Next i

        ' True when the first row is at the lowest level used in the file.
        If miRowNodeLevel.Length > 0 AndAlso miRowNodeLevel(0) = 0 Then mbHasAParentNode = True

    End Sub

    ''' <summary>
    ''' Each row's level is its count of leading spaces, so "   Name" gives 3. Only the space
    ''' character counts, so a tab-indented line gets 0.
    ''' </summary>
    Private Sub ReadOutline(ByRef fsr As StreamReader)
        '#############################################################
        '## This subroutine will load an "Outline" filter file      #
        '## into the array by row.                                  #
        '#############################################################
        Dim tRowData As String = ""
        Dim i As Integer = 0
        Dim toA As New tgs_arrays.C_Arrays

        While fsr.Peek() <> -1

            tRowData = fsr.ReadLine()
            moFilterRows.Add(tRowData)

            ' When no non-space is found, the loop ends with i equal to the length. An empty line
            ' gives 0 and a line of four spaces gives 4.
            For i = 0 To tRowData.Length - 1
                If tRowData.Substring(i, 1) <> " " Then
                    Exit For
                End If
            Next

            toA.AddIntegerToArray(miRowNodeLevel, i)

        End While

        ' Outline rows are not checked further; any readable body counts as valid.
        mbValidFilter = True

    End Sub

    ''' <summary>
    ''' Each line is one five-field record, as read by C_Filter_LineByLine_Node.LineByLineRecord.
    ''' The first malformed record stops reading with a message; rows before it stay loaded, but
    ''' ValidFilter stays False.
    ''' </summary>
    Private Sub ReadLineByLine(ByRef fsr As StreamReader)
        '#############################################################
        '## This subroutine will load a "Line by Line" filter file #
        '## into a 2-dimensional array                              #
        '## Each array (row) element is built as follows:           #
        '## Row 0  - Starting element                               #
        '## Row 1  - Searching expression                           #
        '## Row 2  - Collecting From                                #
        '## Row 3  - Collecting To                                  #
        '## Row 4  - Node level                                      #
        '#############################################################

        Dim NodeLevel As Integer = 0
        Dim toA As New tgs_arrays.C_Arrays

        While fsr.Peek() <> -1

            Dim lblLine As New C_Filter_LineByLine_Node
            lblLine.LineByLineRecord = fsr.ReadLine()

            If lblLine.AnError Then
                M_Common.DisplayError(lblLine.ErrorMsg, "Error", False)
                Exit Sub
            End If
            moFilterRows.Add(lblLine)

            'Look at the first character of the node level to see if this is a parent node.
            'If it is an integer, this is a normal node at the specified 
            'level. If it is any other characters, then it is a one-time-parent.
            If lblLine.NodeLevel.Length > 0 AndAlso IsNumeric(lblLine.NodeLevel.Substring(0, 1)) Then
                ' Only the first character is read, so a level field "12" gives level 1, and
                ' levels run 0 to 9 before normalizing.
                NodeLevel = CInt(lblLine.NodeLevel.Substring(0, 1))
                toA.AddBooleanToArray(mbOneTimeParent, False)

            Else
                'This is one-time parent.
                NodeLevel = 0
                'Only possible flag is "OTP" anything else is an error.
                If lblLine.NodeLevel = "OTP" Then
                    toA.AddBooleanToArray(mbOneTimeParent, True)
                Else
                    ' A non-numeric level other than exactly "OTP" (case-sensitive) becomes an
                    ' ordinary level-0 row; no error is raised.
                    toA.AddBooleanToArray(mbOneTimeParent, False)
                End If

            End If

            'All filter rows start with the "found" flag assigned as False
            'This flag is used to mark the point either that the filter string has been found
            'in the source file, or that the filter string has been found in the node section.
            toA.AddBooleanToArray(mbOneTimeParentFound, False)

            lblLine = Nothing

            ' Each loop adds one entry to each array per row added to moFilterRows, keeping all of
            ' them index-aligned.
            toA.AddIntegerToArray(miRowNodeLevel, NodeLevel)

        End While

        mbValidFilter = True

    End Sub
#End Region

End Class

''' <summary>
''' One LineByLine filter rule: where to start (StartAt), what to find (FindString), the range to
''' collect (GetFrom, GetTo) and the node level. Positions in the record are 1-based; the Index
''' properties return them 0-based.
''' </summary>
Public Class C_Filter_LineByLine_Node
    Private mtErrorMsg As String = ""
    Private mtStartAt As String = "" 'Row 0
    Private mtFindString As String = "" 'Row 1
    Private mtGetFrom As String = "" 'Row 2
    Private mtGetFromFindString As String = ""
    Private meGetFromQualifier As M_Enums.GetQualifier = M_Enums.GetQualifier.Include
    Private miGetFromIncludeFromIndex As Integer = 0
    Private mtGetTo As String = "" 'Row 3
    Private mtGetToFindString As String = ""
    Private meGetToQualifier As M_Enums.GetQualifier = M_Enums.GetQualifier.Include
    Private miGetToIncludeToIndex As Integer = 0
    Private mtNodeLevel As String = "" 'Row 4

    Public ReadOnly Property AnError As Boolean
        Get
            ' There is no separate error flag; any non-empty message means the record was
            ' rejected.
            AnError = mtErrorMsg.Length > 0
        End Get
    End Property

    Public ReadOnly Property ErrorMsg As String
        Get
            ErrorMsg = mtErrorMsg
        End Get
    End Property

    Public Property FindString As String
        'This is where the starting point is found.
        Get
            FindString = mtFindString
        End Get
        Set(ByVal value As String)
            mtFindString = value
        End Set
    End Property

    Public Property GetFrom As String
        Get
            GetFrom = mtGetFrom
        End Get
        Set(ByVal value As String)
            mtGetFrom = value
            ' Parsing writes the qualifier, index and find string only for a recognised form, so
            ' values from an earlier parse remain otherwise.
            ParseGetFrom()
        End Set
    End Property

    Public ReadOnly Property GetFromFindString As String
        Get
            GetFromFindString = mtGetFromFindString
        End Get
    End Property

    Public ReadOnly Property GetFromIncludeFromIndex As Integer
        Get
            GetFromIncludeFromIndex = miGetFromIncludeFromIndex
        End Get
    End Property

    ''' <summary>
    ''' "5" gives 4; a non-numeric search form gives -1.
    ''' </summary>
    Public ReadOnly Property GetFromIndex As Integer
        Get
            If IsNumeric(mtGetFrom) Then
                GetFromIndex = CInt(mtGetFrom) - 1
            Else
                Return -1
            End If
        End Get
    End Property

    Public ReadOnly Property GetFromQualifier As M_Enums.GetQualifier
        Get
            GetFromQualifier = meGetFromQualifier
        End Get
    End Property

    Public Property GetTo As String
        Get
            GetTo = mtGetTo
        End Get
        Set(ByVal value As String)
            mtGetTo = value
            ParseGetTo()
        End Set
    End Property

    Public ReadOnly Property GetToFindString As String
        Get
            GetToFindString = mtGetToFindString
        End Get
    End Property

    Public ReadOnly Property GetToIncludeToIndex As Integer
        Get
            GetToIncludeToIndex = miGetToIncludeToIndex
        End Get
    End Property

    Public ReadOnly Property GetToIndex As Integer
        Get
            If IsNumeric(mtGetTo) Then
                GetToIndex = CInt(mtGetTo) - 1
            Else
                Return -1
            End If
        End Get
    End Property

    Public ReadOnly Property GetToQualifier As M_Enums.GetQualifier
        Get
            GetToQualifier = meGetToQualifier
        End Get
    End Property

    ''' <summary>
    ''' Record layout is StartAt, FindString, GetFrom, GetTo and NodeLevel joined by "%^&amp;", e.g.
    ''' "1%^&amp;Total%^&amp;Total(Exc)%^&amp;10%^&amp;OTP". The getter rebuilds the same form.
    ''' </summary>
    Public Property LineByLineRecord() As String

        Get
            '//Returns an entire line by line node as a string
            Dim FilterRecord As New tgs_stringbuilder.C_StringBuilder
            With FilterRecord
                .AppendString(mtStartAt)
                .AppendString("%^&")
                .AppendString(mtFindString)
                .AppendString("%^&")
                .AppendString(mtGetFrom)
                .AppendString("%^&")
                .AppendString(mtGetTo)
                .AppendString("%^&")
                .AppendString(mtNodeLevel)
                Return .FullText
            End With

        End Get

        Set(ByVal value As String)
            'Deconstructs a linebyline record 
            Dim toStr As New tgs_strings.C_Strings
            Dim splitString() As String

            ' Any count other than five leaves all fields unchanged and sets ErrorMsg, which makes
            ' AnError True.
            splitString = toStr.SplitMultiple(value, "%^&", False)

            'Must have five strings only
            If splitString.GetUpperBound(0) = 4 Then
                mtStartAt = splitString(0)
                mtFindString = splitString(1)
                mtGetFrom = splitString(2)
                mtGetTo = splitString(3)
                mtNodeLevel = splitString(4)

                ParseGetFrom()
                ParseGetTo()

            Else
                mtErrorMsg = "Filter record not valid"
            End If

        End Set
    End Property

    ''' <summary>
    ''' Decided by GetFrom alone.
    ''' </summary>
    Public ReadOnly Property NumericGetLimits() As Boolean
        'If the GetFrom and GetTo strings are numeric, then they contain the actual point
        'to start and end the sub-node.
        Get
            NumericGetLimits = IsNumeric(mtGetFrom)
        End Get
    End Property

    Public Property NodeLevel() As String
        Get
            NodeLevel = mtNodeLevel
        End Get
        Set(ByVal value As String)
            mtNodeLevel = value
        End Set
    End Property

    Public Property StartAt() As String
        Get
            'This is either the start character position or a searchstring
            StartAt = mtStartAt
        End Get
        Set(ByVal value As String)
            mtStartAt = value
        End Set
    End Property

    ''' <summary>
    ''' "3" gives 2. A non-numeric StartAt is a search string, so the numeric start is 0.
    ''' </summary>
    Public ReadOnly Property StartIndex() As Integer
        Get
            If IsNumeric(mtStartAt) Then
                StartIndex = CInt(mtStartAt) - 1
            Else
                Return 0
            End If
        End Get
    End Property

#Region " PRIVATE SUBS "
    ''' <summary>
    ''' A non-numeric GetFrom must look like "text(Qualifier)". "Total(Fm3)" sets IncludeFrom with
    ''' index 2, "Total(Inc)" sets Include and "Total(Exc)" sets Exclude, each with find string
    ''' "Total". Splitting on "(" must give exactly two parts, so the text may not contain "(".
    ''' </summary>
    Private Sub ParseGetFrom()
        If IsNumeric(mtGetFrom) Then Exit Sub
        '*************************************************
        'Going to "GetFrom"
        Dim fromLine As String = mtGetFrom
        Dim fSplit() As String = fromLine.Split(New Char() {"("c})
        Dim toS As New tgs_strings.C_Strings

        'There must be two parts to the fromLine
        If fSplit.GetUpperBound(0) = 1 Then

            If fSplit(1).EndsWith(")") = True Then

                fSplit(1) = toS.RemoveTrailingChar(fSplit(1), ")")
                toS = Nothing

                ' Qualifiers match by prefix, so "Include" and "Exclude" written in full also
                ' match. A bare "Fm" or an unknown qualifier returns before the find string is
                ' stored.
                If fSplit(1).StartsWith("Fm") Then

                    If fSplit(1).Length > 2 AndAlso IsNumeric(fSplit(1).Substring(2)) Then
                        meGetFromQualifier = M_Enums.GetQualifier.IncludeFrom
                        miGetFromIncludeFromIndex = CInt(fSplit(1).Substring(2)) - 1
                    Else
                        '//Defined as to include from start of starting location
                        Exit Sub
                    End If

                ElseIf fSplit(1).StartsWith("Inc") Then
                    meGetFromQualifier = M_Enums.GetQualifier.Include

                ElseIf fSplit(1).StartsWith("Exc") Then
                    meGetFromQualifier = M_Enums.GetQualifier.Exclude

                Else
                    '//Not a valid value, default to "Included" and finish
                    Exit Sub
                End If

                mtGetFromFindString = fSplit(0)

            End If

        End If

    End Sub

    ''' <summary>
    ''' Same format and rules as ParseGetFrom; an "Fm&lt;n&gt;" qualifier sets GetToIncludeToIndex
    ''' to n - 1.
    ''' </summary>
    Private Sub ParseGetTo()
        If IsNumeric(mtGetTo) Then Exit Sub
        '*************************************************
        'Going to "GetTo"
        Dim fromLine As String = mtGetTo
        Dim fSplit() As String = fromLine.Split(New Char() {"("c})
        Dim toS As New tgs_strings.C_Strings

        'There must be two parts to the fromLine
        If fSplit.GetUpperBound(0) = 1 Then

            If fSplit(1).EndsWith(")") = True Then

                fSplit(1) = toS.RemoveTrailingChar(fSplit(1), ")")
                toS = Nothing

                If fSplit(1).StartsWith("Fm") Then

                    If fSplit(1).Length > 2 AndAlso IsNumeric(fSplit(1).Substring(2)) Then
                        meGetToQualifier = M_Enums.GetQualifier.IncludeFrom
                        miGetToIncludeToIndex = CInt(fSplit(1).Substring(2)) - 1
                    Else
                        '//Defined as to include from start of starting location
                        Exit Sub
                    End If

                ElseIf fSplit(1).StartsWith("Inc") Then
                    meGetToQualifier = M_Enums.GetQualifier.Include

                ElseIf fSplit(1).StartsWith("Exc") Then
                    meGetToQualifier = M_Enums.GetQualifier.Exclude

                Else
                    '//Not a valid value, default to "Included" and finish
                    Exit Sub
                End If

                mtGetToFindString = fSplit(0)

            End If

        End If
    End Sub
#End Region

End Class
