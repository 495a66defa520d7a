''' <summary>
''' Wraps one WinForms control, or none, and turns its content into printable text. The Text
''' property builds a new RichTextBox each time it is read: first an optional header line, then the
''' control's content. A rich text box is copied with its formatting, a list box or text box gives
''' one line per item or its text, and a tree view gives one line per node, indented by depth. The
''' constructor that was called sets SrcType and the one control field that Text reads. The header
''' can be centred by selecting the characters that AddHeaderText counted.
''' </summary>
Public Class C_Print_Source

    ' Private Variables
    Private _el As dradeto.C_Listbox_Extension
    Private _lb As System.Windows.Forms.ListBox
    ''' <summary>
    ''' This default box only supplies the font for the parameterless and list constructors. The
    ''' RichTextBox constructor replaces it with the caller's own box.
    ''' </summary>
    Private _rtb As New System.Windows.Forms.RichTextBox
    Private _tb As System.Windows.Forms.TextBox
    Private _tv As System.Windows.Forms.TreeView
    Private _centerHeaderText As Boolean = True
    Private _doubleSpaceRootNodes As Boolean = False
    ''' <summary>
    ''' It is reset to 0 on each Text read and set only when a header is written. 0 means there is
    ''' no header to centre.
    ''' </summary>
    Private _headerLength As Int32 = 0
    Private _headerText As String = ""

    Private _sourceType As C_Print_Source.SrcType

    Private _treeviewIndent As Int32 = 4

    ' Constructors
    Public Sub New()
        _rtb.Font = New System.Drawing.Font("Courier New", 8.25!)
        _sourceType = SrcType.None
    End Sub

    Public Sub New(ByVal inListbox As System.Windows.Forms.ListBox)
        _lb = inListbox
        _rtb.Font = inListbox.Font
        _sourceType = SrcType.Listbox
    End Sub

    ''' <summary>
    ''' The extended list box type gives no font here, so the caller passes one separately.
    ''' </summary>
    Public Sub New(ByVal inExtListbox As dradeto.C_Listbox_Extension, ByVal inFont As System.Drawing.Font)
        _el = inExtListbox
        _rtb.Font = inFont
        _sourceType = SrcType.ExtendedListbox
    End Sub

    Public Sub New(ByVal inTreeview As System.Windows.Forms.TreeView)
        _tv = inTreeview
        _rtb.Font = inTreeview.Font
        _sourceType = SrcType.Treeview
    End Sub

    Public Sub New(ByVal inRichtextbox As System.Windows.Forms.RichTextBox)
        ' The caller's box itself is stored, not a copy, so Richtext_Box and ControlFont return
        ' that control.
        _rtb = inRichtextbox
        _rtb.Font = inRichtextbox.Font
        _sourceType = SrcType.Richtextbox
    End Sub

    Public Sub New(ByVal inTextbox As System.Windows.Forms.TextBox)
        _tb = inTextbox
        _rtb.Font = inTextbox.Font
        _sourceType = SrcType.Textbox
    End Sub

    ' Declarations
    Public Enum SrcType
        None
        ExtendedListbox
        Treeview
        Richtextbox
        Textbox
        Listbox
    End Enum

    ' Properties
    Public Property CenterHeaderText() As Boolean
        Get
            Return _centerHeaderText
        End Get
        Set(ByVal Value As Boolean)
            _centerHeaderText = Value
        End Set
    End Property

    Public ReadOnly Property ControlFont() As System.Drawing.Font
        Get
            Return _rtb.Font
        End Get
    End Property

    Public Property DoubleSpaceRootNodes() As Boolean
        Get
            Return _doubleSpaceRootNodes
        End Get
        Set(ByVal Value As Boolean)
            _doubleSpaceRootNodes = Value
        End Set
    End Property

    Public Property HeaderText() As String
        Get
            Return _headerText
        End Get
        Set(ByVal Value As String)
            ' Nothing and "" are both stored as "", so the Length checks elsewhere never meet
            ' Nothing.
            If Value = Nothing OrElse Value.Length <= 0 Then
                _headerText = ""
            Else
                _headerText = Value
            End If
        End Set
    End Property

    Public ReadOnly Property Richtext_Box() As System.Windows.Forms.RichTextBox
        Get
            Return _rtb
        End Get
    End Property

    Public ReadOnly Property SourceType() As C_Print_Source.SrcType
        Get
            Return _sourceType
        End Get
    End Property

    Public Property TreeviewIndent() As Int32
        Get
            Return _treeviewIndent
        End Get
        Set(ByVal Value As Int32)
            ' Only values from 1 to 12 are kept. For example, 0 or 20 resets the indent to 4.
            Select Case Value
                Case 1 To 12
                    _treeviewIndent = Value
                Case Else
                    _treeviewIndent = 4
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Each read returns a new box, and the source control is read again at that moment.
    ''' </summary>
    ReadOnly Property Text() As System.Windows.Forms.RichTextBox
        Get
            Dim rtbText As New System.Windows.Forms.RichTextBox
            rtbText.Font = _rtb.Font
            _headerLength = 0
            Select Case _sourceType
                ' With no source, the result is an empty box with no header, because AddHeaderText
                ' is not called.
                Case SrcType.None

                Case SrcType.Richtextbox
                    rtbText = AddHeaderText(rtbText)
                    rtbText = AppendRTF(rtbText, _rtb)

                Case SrcType.Listbox
                    rtbText = AddHeaderText(rtbText)
                    rtbText.AppendText(ListboxText)

                Case SrcType.ExtendedListbox
                    rtbText = AddHeaderText(rtbText)
                    rtbText.AppendText(ExtendedListboxText)

                Case SrcType.Treeview
                    rtbText = AddHeaderText(rtbText)
                    rtbText.AppendText(TreeviewText.Text)

                Case SrcType.Textbox
                    rtbText = AddHeaderText(rtbText)
                    rtbText.AppendText(_tb.Text)

            End Select
            ' The centred range covers the header and its line break, so the source content keeps
            ' its own alignment.
            If _centerHeaderText AndAlso _headerLength > 0 Then
                With rtbText
                    .SelectionStart = 0
                    .SelectionLength = _headerLength
                    .SelectionAlignment = HorizontalAlignment.Center
                    .DeselectAll()
                End With
            End If
            Return rtbText
        End Get
    End Property

    ' Methods
    Private Function AddHeaderText(ByVal rtbText As System.Windows.Forms.RichTextBox) As System.Windows.Forms.RichTextBox
        ' The local variable refers to the same box, so the header is appended to the box passed
        ' in, and that same box is returned.
        Dim rtb As System.Windows.Forms.RichTextBox = rtbText
        If _headerText.Length > 0 Then
            rtb.AppendText(_headerText)
            rtb.AppendText(vbNewLine)
            ' The box is new and empty when this runs, so the length is exactly the header plus
            ' its line break.
            _headerLength = rtb.TextLength
        End If
        rtb = Nothing
        Return rtbText
    End Function

    Function AppendRTF(ByVal ParentRTB As System.Windows.Forms.RichTextBox, ByVal AppendRTB As System.Windows.Forms.RichTextBox) As RichTextBox

        ' Moving the caret to the end with no selection makes the SelectedRtf assignment insert
        ' after the existing text and keep the appended box's formatting.
        ParentRTB.SelectionStart = ParentRTB.Text.Length
        ParentRTB.SelectionLength = 0
        ' Selecting all of the source box changes its selection; DeselectAll below clears it
        ' again.
        AppendRTB.SelectAll()
        ParentRTB.SelectedRtf = AppendRTB.SelectedRtf
        AppendRTB.DeselectAll()
        Return (ParentRTB)

    End Function

    Private Function ExtendedListboxText() As String
        Dim sbContent As New System.Text.StringBuilder("")
        Dim iIndex As Int32
        With sbContent
            ' The loop includes the item at BottomIndex itself.
            For iIndex = 0 To _el.BottomIndex
                .Append(_el.get_Text(iIndex))
                .Append(vbNewLine)
            Next
            Try
                ' This removes the trailing line break. On an empty builder Remove throws, the
                ' error is ignored, and "" is returned.
                .Remove(.Length - vbNewLine.Length, vbNewLine.Length)
            Catch ex As Exception
            End Try
        End With
        Return sbContent.ToString()
    End Function

    Private Function ListboxText() As String
        Dim sbContent As New System.Text.StringBuilder("")
        Dim iIndex As Int32
        With sbContent
            For iIndex = 0 To _lb.Items.Count - 1
                ' Append(Object) writes each item in its string form.
                .Append(_lb.Items(iIndex))
                .Append(vbNewLine)
            Next
            Try
                .Remove(.Length - vbNewLine.Length, vbNewLine.Length)
            Catch ex As Exception
            End Try
        End With
        Return sbContent.ToString()
    End Function

    Private Function TreeviewText() As System.Windows.Forms.RichTextBox
        ' -- This indenting works with single text strings;
        '       To handle multi-line strings with wordwrap correctly, the text will have to be divided into lines

        Dim tnNode As System.Windows.Forms.TreeNode
        ' It keeps the first root node from getting a blank line before it when root nodes are
        ' double-spaced.
        Dim bFirstLoop As Boolean = True
        Dim sCurrNode As String = ""
        Dim iLevel As Int32 = 0
        ' bNodeRecorded stops a parent from being written again when the walk climbs back to it.
        ' bFromChildNode stops the walk from going down into that parent's children a second time.
        Dim bNodeRecorded As Boolean = False
        Dim bFromChildNode As Boolean = False

        Dim rtbText As New System.Windows.Forms.RichTextBox
        rtbText.Font = _rtb.Font
        rtbText.Text = ""
        ' An empty tree returns an empty box.
        If _tv.Nodes.Count <= 0 Then
            Return rtbText
        End If

        tnNode = New System.Windows.Forms.TreeNode
        tnNode = _tv.Nodes(0)

        Do
            If bNodeRecorded = False Then
                ' Indent child nodes; optionally separate root nodes with a blank line.
                If iLevel > 0 Then
                    ' For example, indent 4 at level 2 gives 8 spaces.
                    rtbText.AppendText(Space(CInt(_treeviewIndent * iLevel)))
                Else
                    If _doubleSpaceRootNodes Then
                        If bFirstLoop Then
                            bFirstLoop = False
                        Else
                            rtbText.AppendText(vbNewLine)
                        End If
                    End If
                End If
                rtbText.AppendText(tnNode.Text)
                rtbText.AppendText(vbNewLine)
                bNodeRecorded = True
            End If

            ' Get number of child nodes under current Node.  If > 0, use that node.
            ' If no child node, try to find next node at current level.
            ' If no child node or next node, find next node at the parent node's level.
            ' If parent node's level is 0, then the loop is complete. All nodes have been processed.
            If tnNode.GetNodeCount(False) > 0 AndAlso bFromChildNode = False Then
                tnNode = tnNode.Nodes(0)
                iLevel += 1
                bNodeRecorded = False
            Else
                bFromChildNode = False
                Try
                    ' When there is no next sibling, NextNode is Nothing and reading .Text throws.
                    ' The Catch treats that as the signal to climb to the parent.
                    sCurrNode = tnNode.NextNode.Text
                    tnNode = tnNode.NextNode
                    bNodeRecorded = False
                Catch
                    ' Back at level 0 with no next root, every node has been written.
                    If iLevel > 0 Then
                        tnNode = tnNode.Parent
                        iLevel -= 1
                        bNodeRecorded = True
                        bFromChildNode = True
                    Else
                        Exit Do
                    End If
                End Try
            End If
        Loop
        Try
            ' This drops the last character, the line break after the final node.
            rtbText.Text = rtbText.Text.Substring(0, rtbText.TextLength - 1)
        Catch ex As Exception

        End Try

        tnNode = Nothing
        Return rtbText

    End Function

End Class
