' Holds one node of a tree list as a text record of four %^&-separated fields: the parent key, a
' second field, the node key and the node text. Each key starts with a number followed by an
' underscore. ParseNodeRecord fills the fields from such a record, SetParentNumber and
' SetNodeNumber renumber a key's prefix, and ParentNode and ChildNode turn the node back into a
' record for a root or a child.
Imports tgs_strings
Imports tgs_stringbuilder

Public Class C_TreeList_Record
#Region "Fields"
    Private mbParseError As Boolean = False
    Private miParentNumber As Integer = -1
    Private miNodeNumber As Integer = -1
    Private mtParentNodeKey As String = ""
    Private mtNodeKey As String = ""
    Private mtNodeText As String = ""
#End Region 'Fields
#Region "Methods"

    ''' <summary>
    ''' Needs exactly four fields, and the second one is ignored. For example,
    ''' "3_a%^&amp;x%^&amp;7_b%^&amp;Text" gives ParentNumber 3, NodeNumber 7 and NodeText "Text". A
    ''' blank parent key leaves ParentNumber unchanged, and a key without an underscore makes
    ''' Substring raise an exception.
    ''' </summary>
    Public Sub ParseNodeRecord(ByRef NodeRecord As String)
        Dim loStrings As New C_Strings
        Dim atFields() As String = Nothing
        ReDim atFields(-1)
        atFields = loStrings.SplitMultiple(NodeRecord, _
                "%^&", _
                False)

        If atFields.GetUpperBound(0) = 3 Then
            mtParentNodeKey = atFields(0)

            If mtParentNodeKey.Trim.Length > 0 Then
                miParentNumber = CInt(mtParentNodeKey.Substring(0, mtParentNodeKey.IndexOf("_")))
            End If

            mtNodeKey = atFields(2)
            miNodeNumber = CInt(mtNodeKey.Substring(0, mtNodeKey.IndexOf("_")))
            mtNodeText = atFields(3)
            mbParseError = False
        Else
            ' Any other field count clears the text fields and sets ParseError; the numbers keep
            ' their previous values.
            mtParentNodeKey = ""
            mtNodeKey = ""
            mtNodeText = ""
            mbParseError = True
        End If

    End Sub

    ''' <summary>
    ''' Replaces only the number before the first underscore, so "3_a" renumbered to 5 becomes
    ''' "5_a". The key must already contain an underscore.
    ''' </summary>
    Public Sub SetParentNumber(ByVal ParentNbr As Integer)
        miParentNumber = ParentNbr
        mtParentNodeKey = miParentNumber.ToString & mtParentNodeKey.Substring(mtParentNodeKey.IndexOf("_"))
    End Sub

    Public Sub SetNodeNumber(ByVal NodeNbr As Integer)
        miNodeNumber = NodeNbr
        mtNodeKey = miNodeNumber.ToString & mtNodeKey.Substring(mtNodeKey.IndexOf("_"))
    End Sub
#End Region 'Methods
#Region "Properties"

    Public Property ParentNodeKey() As String
        Get
            Return mtParentNodeKey
        End Get
        Set(ByVal ParentKey As String)
            mtParentNodeKey = ParentKey
        End Set
    End Property

    Public Property ParentNumber() As Integer
        Get
            Return miParentNumber
        End Get
        Set(ByVal ParentNbr As Integer)
            miParentNumber = ParentNbr
        End Set
    End Property

    Public Property NodeKey() As String
        Get
            Return mtNodeKey
        End Get
        Set(ByVal Key As String)
            mtNodeKey = Key
        End Set
    End Property

    Public Property NodeNumber() As Integer
        Get
            Return miNodeNumber
        End Get
        Set(ByVal Number As Integer)
            miNodeNumber = Number
        End Set
    End Property

    Public Property NodeText() As String
        Get
            Return mtNodeText
        End Get
        Set(ByVal Text As String)
            mtNodeText = Text
        End Set
    End Property

    ''' <summary>
    ''' Builds a root record whose parent key and second field are blank; IsRootNode recognises it
    ''' by the leading space.
    ''' </summary>
    Public ReadOnly Property ParentNode() As String
        Get
            Dim loStringBldr As New C_StringBuilder

            With loStringBldr
                'Root node
                .AppendString(" ")
                .AppendString("%^&")
                .AppendString(" ")
                .AppendString("%^&")
                .AppendString(mtNodeKey)
                .AppendString("%^&")
                .AppendString(mtNodeText)
                ParentNode = .FullText
            End With

        End Get
    End Property

    ''' <summary>
    ''' Builds a child record with "4" in the second field, which ParseNodeRecord skips.
    ''' </summary>
    Public ReadOnly Property ChildNode() As String
        Get
            Dim loStringBldr As New C_StringBuilder

            With loStringBldr
                .AppendString(mtParentNodeKey)
                .AppendString("%^&")
                .AppendString("4")
                .AppendString("%^&")
                .AppendString(mtNodeKey)
                .AppendString("%^&")
                .AppendString(mtNodeText)
                ChildNode = .FullText
            End With

        End Get
    End Property

    Public ReadOnly Property ParseError() As Boolean
        Get
            Return mbParseError
        End Get
    End Property

    ''' <summary>
    ''' A parent key that a parse error has left empty does not count as a root.
    ''' </summary>
    Public ReadOnly Property IsRootNode() As Boolean
        Get
            Return mtParentNodeKey.StartsWith(" ")
        End Get
    End Property
#End Region 'Properties
End Class
