' Collects child node names typed one per line into a text box and returns them through
' ChildNodes. On OK, each line is trimmed, blank lines are dropped, and the rest are appended to
' the array. Every close path then sets DialogResult: OK only if at least one name was gathered,
' otherwise Cancel.
Option Explicit On
Option Strict On

Public Class F_Build_Treelist_Add

    '-------------------------------------------------------------
    '
    ' Constructor.
    '
    '-------------------------------------------------------------
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    '-------------------------------------------------------------
    '
    ' Form's Properties
    '
    '-------------------------------------------------------------
    Public ReadOnly Property ChildNodes As String()
        Get
            ' Stays an empty array unless OK gathered at least one non-blank line.
            Return mtChildNodes
        End Get
    End Property

    '-------------------------------------------------------------
    '
    '   DECLARATIONS
    '
    '-------------------------------------------------------------
    Private mbOKClicked As Boolean = False
    Private mtChildNodes() As String = {}

    '-------------------------------------------------------------
    '
    '   EVENTS
    '
    '-------------------------------------------------------------
    Private Sub F_Report_Build_Treelist_Add_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Each way of closing passes through here, so Escape, the Cancel button and the window's
        ' close box all end with Cancel.
        Select Case mbOKClicked
            Case True
                DialogResult = DialogResult.OK
            Case False
                DialogResult = DialogResult.Cancel
        End Select
    End Sub

    Private Sub F_Wizard_List_Create_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.F1
                MsgBox("Add link to user guide")
            Case Keys.Escape
                Me.Close()
        End Select
    End Sub
    Private Sub tspOKButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tspOKButton.Click
        ' With an empty text box, OK just closes and leaves the flag False, so the result is
        ' Cancel.
        If Me.txtChildNodes.TextLength > 0 Then
            Dim CArrays As New tgs_arrays.C_Arrays
            Dim sLine As String
            Dim i As Integer
            Dim sChild As String
            sLine = ""
            sChild = ""
            '
            ' Get individual lines from text box
            '
            For i = 0 To Me.txtChildNodes.Lines.Length - 1
                sLine = Me.txtChildNodes.Lines(i)
                sChild = sLine.Trim
                ' Lines of only spaces trim to empty and are skipped.
                If sChild.Length > 0 Then
                    CArrays.AddStringToArray(mtChildNodes, sChild)
                End If
            Next
            ' An empty array has upper bound -1, so input of three blank lines leaves this False
            ' and the dialog reports Cancel.
            If mtChildNodes.GetUpperBound(0) >= 0 Then
                mbOKClicked = True
            End If
        End If
        Me.Close()
    End Sub
    Private Sub tspCancelButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tspCancelButton.Click
        Me.Close()
    End Sub
End Class
