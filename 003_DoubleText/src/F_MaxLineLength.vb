''' <summary>
''' A dialog for editing text that shows the length of its longest line against a maximum, with a
''' character ruler above the text. The caller sets MaxLineLength and TextLine, shows the dialog,
''' and reads ModifiedLines when the result is OK. FormClosing turns the mbOKClicked flag into the
''' DialogResult, so closing by Escape, Cancel or the window frame yields Cancel. Length checks are
''' held off until the form first activates, then run on Shown and on each text change. The OK
''' button reads the label colour set by that check to decide whether to warn.
''' </summary>
Public Class F_MaxLineLength

#Region " Private variables "

  ''' <summary>
  ''' Stays True until the first Activated event, so text set through TextLine before display does
  ''' not run the length check.
  ''' </summary>
  Private mbLoadingForm As Boolean = True
  Private mbOKClicked As Boolean = False

  Private miCharWidth As Integer = 0
  Private miMaxLineLength As Integer = 0
  Private miUnitWidth As Integer = 0

#End Region

#Region " Private event handlers "

  Private Sub F_MaxLineLength_Activated(ByVal sender As Object, _
                                        ByVal e As EventArgs) Handles Me.Activated

    mbLoadingForm = False

  End Sub

  Private Sub F_MaxLineLength_FormClosing(ByVal sender As Object, _
                                          ByVal e As FormClosingEventArgs) Handles Me.FormClosing

    Select Case mbOKClicked
      Case True
        Me.DialogResult = DialogResult.OK
      Case False
        Me.DialogResult = DialogResult.Cancel
    End Select

  End Sub

  Private Sub F_MaxLineLength_KeyDown(ByVal sender As Object, _
                                      ByVal e As KeyEventArgs) Handles Me.KeyDown

    Select Case e.KeyCode
      Case Keys.F1
        DisplayHelp("maximumlinelength")

      Case Keys.Escape
        tspCancelButton.PerformClick()
    End Select

  End Sub

  Private Sub F_MaxLineLength_Load(ByVal sender As Object, _
                                   ByVal e As EventArgs) Handles Me.Load

    miUnitWidth = lblRuler.Width
    ' The ruler label's designed width is taken as one ten-character unit; for example, 70 pixels
    ' gives 7 per character.
    miCharWidth = CInt(miUnitWidth / 10)

    lblRuler.AutoSize = False
    ' This widening must follow the capture above, because AdjustRuler divides by the label's
    ' original width.
    lblRuler.Width = rtbText.Width

    AdjustRuler()

  End Sub

  Private Sub F_MaxLineLength_Shown(ByVal sender As Object, _
                                    ByVal e As EventArgs) Handles Me.Shown

    Me.Refresh()

    UpdateLineLength()

  End Sub

  Private Sub rtbText_SizeChanged(ByVal sender As Object, _
                                  ByVal e As EventArgs) Handles rtbText.SizeChanged

    AdjustRuler()

  End Sub

  Private Sub rtbText_TextChanged(ByVal sender As Object, _
                                  ByVal e As EventArgs) Handles rtbText.TextChanged

    UpdateLineLength()

  End Sub

  Private Sub tspOKButton_Click(ByVal sender As Object, _
                                ByVal e As EventArgs) Handles tspOKButton.Click

    ' The red colour is the only record of an over-long line, so this test depends on
    ' UpdateLineLength having already run.
    If lblLineLength.ForeColor = Color.Red Then
      If MessageBox.Show("One or more lines is too long. Continue?", _
                         "Maximum Line Length", _
                         MessageBoxButtons.YesNo, _
                         MessageBoxIcon.Exclamation, _
                         MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
        Exit Sub
      End If
    End If

    mbOKClicked = True

    Me.Close()

  End Sub

  Private Sub tspCancelButton_Click(ByVal sender As Object, _
                                    ByVal e As EventArgs) Handles tspCancelButton.Click

    Me.Close()

  End Sub

#End Region

#Region " Public properties "

  Public ReadOnly Property ModifiedLines() As String()

    Get
      Return rtbText.Lines
    End Get

  End Property

  '===== maximum line length =====

  Public WriteOnly Property MaxLineLength() As Integer

    Set(ByVal iMaxValue As Integer)
      miMaxLineLength = iMaxValue
      lblMaxAllowed.Text = miMaxLineLength.ToString
    End Set

  End Property

  '===== textline =====

  Public WriteOnly Property TextLine() As String

    Set(ByVal sLine As String)
      rtbText.Text = sLine
    End Set

  End Property

#End Region

#Region " Private procedures and functions "

  Private Sub AdjustRuler()

    ' Guards against division by zero when SizeChanged fires before Load has captured the unit
    ' width.
    If miUnitWidth <= 0 Then Exit Sub

    Dim sNumber As String
    Dim iNumber As Integer
    ' Two extra units let the ruler run past the right edge; for example, a width of 500 and a
    ' unit of 70 gives 500\70+2 = 9 units.
    Dim iEndNumber As Integer = rtbText.Width \ miUnitWidth + 2

    sNumber = ""

    lblRuler.Text = ""

    For iNumber = 1 To iEndNumber
      sNumber = iNumber.ToString

      ' Each unit is ten characters, with a bar at position five and the last digit of the unit
      ' number at position ten, so unit 12 shows 2.
      lblRuler.Text &= "....|...." & sNumber.Substring(sNumber.Length - 1)
    Next

  End Sub

  Private Sub UpdateLineLength()

    If mbLoadingForm = True Then Exit Sub

    Dim iLongestLineLength As Integer = 0
    Dim iLineNumber As Integer = 0

    ' Empty text has no lines, so the longest length stays 0.
    For iLineNumber = 0 To rtbText.Lines.Count - 1
      If rtbText.Lines(iLineNumber).Length > iLongestLineLength Then
        iLongestLineLength = rtbText.Lines(iLineNumber).Length
      End If
    Next

    lblLineLength.Text = iLongestLineLength.ToString

    ' A line exactly at the maximum is accepted; only longer lines turn the count red.
    If iLongestLineLength > miMaxLineLength Then
      lblLineLength.ForeColor = Color.Red
    Else
      lblLineLength.ForeColor = Color.Black
    End If

  End Sub

#End Region

End Class
