' Lets the user define a PPCL section marker from a section name and either a specific starting
' value or an incremental start of 100, 1000 or 10000, plus an increment. Every input change sets
' a dirty flag. The OK button or Enter runs EditOK to validate, then BuildMarker puts the marker
' in M_Common.gtNewMarker, then OKButton closes the form. On closing, the form consults
' KeepChangedData with the dirty flag, saves its position to the INI settings, and sets
' DialogResult from mbOKClicked.
Option Strict On
Option Explicit On
Option Infer Off

Imports System.Windows.Forms

Public Class F_Wizard_PPCL_Section

    ''' <summary>
    ''' Starts as Begin and is exposed through Type. EditOK overwrites it once validation passes.
    ''' </summary>
    Private mePPCLSectionType As M_Enums.PPCLSectionType = M_Enums.PPCLSectionType.Begin

    ''' <summary>
    ''' Change events can fire before the form is first shown. The first Activated clears
    ''' mbDataChanged so those events do not count as user edits.
    ''' </summary>
    Private mbLoadingForm As Boolean = True
    Private mbDataChanged As Boolean = False

    'A flag to indicate when the OK button was clicked
    'to exit the form
    Private mbOKClicked As Boolean = False

    Private Sub F_Wizard_PPCL_Section_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        If mbLoadingForm Then
            mbDataChanged = False
            mbLoadingForm = False
        End If
    End Sub

    Private Sub F_Wizard_PPCL_Section_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Result 0 validates and builds the marker before closing, and result 2 cancels the close.
        ' Result 1 falls through so the position is still saved without building a marker.
        Select Case M_Common.KeepChangedData(Me, mbDataChanged, Nothing)
            Case 0
                If EditOK() Then
                    BuildMarker()
                    'Resetting this flag MUST follow the call to BuildMarker
                    mbOKClicked = True
                Else
                    ' Keeps the form open on the field EditOK focused, so the user can correct it.
                    e.Cancel = True
                    Exit Sub
                End If

            Case 1
                '-----------------------------------------
                'Simply drop through to save the settings
                '-----------------------------------------
            Case 2
                e.Cancel = True
                Exit Sub
        End Select

        ' Only a normal window's position is stored, so minimized or maximized coordinates are not
        ' restored by the Load handler.
        If Me.WindowState = FormWindowState.Normal Then
            M_Common.AppINIValues.PPCLSectionWizardTop = Me.Top
            M_Common.AppINIValues.PPCLSectionWizardLeft = Me.Left
        End If

        M_Common.AppINIValues.WriteINI()

        ' The caller sees OK only when a marker was built and mbOKClicked was set; every other
        ' close reports Cancel.
        Select Case mbOKClicked
            Case False
                DialogResult = Windows.Forms.DialogResult.Cancel

            Case True
                DialogResult = Windows.Forms.DialogResult.OK
        End Select

    End Sub

    Private Sub F_Wizard_PPCL_Section_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = M_Common.AppINIValues.PPCLSectionWizardTop
        Me.Left = M_Common.AppINIValues.PPCLSectionWizardLeft
    End Sub

    Private Sub F_Wizard_PPCL_Section_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F1
                M_Common.DisplayHelp("embeddingppclsectionmarkers")

            ' Enter mirrors the OK button: validate, build, then close.
            Case Keys.Enter
                If EditOK() Then
                    BuildMarker()
                    OKButton()
                End If

            ' Closing routes through FormClosing, so unsaved changes still go to KeepChangedData.
            Case Keys.Escape
                Me.Close()
        End Select
    End Sub

    Private Sub tspOKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspOKButton.Click
        If EditOK() Then
            BuildMarker()
            OKButton()
        End If
    End Sub

    Private Sub tspCancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspCancelButton.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Switching between the two start modes re-enables the matching inputs and counts as an edit.
    ''' </summary>
    Private Sub rdoSpecificValue_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoSpecificValue.CheckedChanged
        ConfigureControls()
        TurnOnDataChanged()
    End Sub

    Private Sub rdoNextIncrement_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoNextIncrement.CheckedChanged
        ConfigureControls()
        TurnOnDataChanged()
    End Sub

    Public Property Type() As M_Enums.PPCLSectionType
        Get
            Return mePPCLSectionType
        End Get

        Set(ByVal value As M_Enums.PPCLSectionType)
            mePPCLSectionType = value
        End Set
    End Property

    ''' <summary>
    ''' A specific value gives a Begin section with that number. Otherwise the section is
    ''' Incremental and NextValue is 10000 unless rdo100 or rdo1000 is checked. For example, next
    ''' increment with rdo1000 gives Incremental with NextValue 1000. CInt rounds, so "12.6" yields
    ''' 13.
    ''' </summary>
    Private Sub BuildMarker()
        Dim objMarker As New C_Marker_PPCL_Section

        With objMarker
            .SectionName = txtSectionName.Text.Trim

            If rdoSpecificValue.Checked Then
                .SectionType = M_Enums.PPCLSectionType.Begin
                .NextValue = CInt(txtSpecificValue.Text)
            Else
                .SectionType = M_Enums.PPCLSectionType.Incremental
                If rdo100.Checked Then
                    .NextValue = 100

                ElseIf rdo1000.Checked Then
                    .NextValue = 1000

                Else
                    .NextValue = 10000
                End If
            End If

            ' The decimal from the numeric control is converted to Integer for the marker.
            .Increment = Convert.ToInt32(nudIncrement.Value)

            ' The caller reads the marker from this shared global after the form closes.
            M_Common.gtNewMarker = .Marker
        End With

        ' Clearing the flag means the close that follows passes False to KeepChangedData.
        mbDataChanged = False
    End Sub

    ''' <summary>
    ''' Specific-value mode enables only the text box; next-increment mode enables only the three
    ''' step choices.
    ''' </summary>
    Private Sub ConfigureControls()
        Select Case rdoSpecificValue.Checked
            Case False
                txtSpecificValue.Enabled = False
                rdo100.Enabled = True
                rdo1000.Enabled = True
                rdo10000.Enabled = True

            Case True
                txtSpecificValue.Enabled = True
                rdo100.Enabled = False
                rdo1000.Enabled = False
                rdo10000.Enabled = False
        End Select
    End Sub

    ''' <summary>
    ''' A blank section name passes, and only a nonblank name is checked for invalid marker
    ''' characters. The possibly altered text is written back before the result is acted on.
    ''' </summary>
    Private Function EditOK() As Boolean
        Dim bSuccessful As Boolean = False
        Dim bInvalidChar As Boolean
        Dim sTemp As String

        If txtSectionName.Text.Trim.Length > 0 Then
            sTemp = txtSectionName.Text
            bInvalidChar = M_Common.InvalidMarkerCharacter(sTemp, False, "_")
            txtSectionName.Text = sTemp

            If bInvalidChar Then
                M_Common.MayNotContainMessage("Section Name")
                txtSectionName.Focus()
                Return bSuccessful
            End If
        End If

        ' The checks run in order: empty, not numeric, too large. For example, "3000000000" passes
        ' IsNumeric but fails FitsInteger because it exceeds Integer.MaxValue.
        If rdoSpecificValue.Checked Then
            If txtSpecificValue.TextLength <= 0 Then
                M_Common.DisplayError("A numeric Specific Value is required", "Error", False)
                txtSpecificValue.Focus()
                Return bSuccessful
            ElseIf Not IsNumeric(txtSpecificValue.Text) Then
                M_Common.DisplayError("The Specific Value is not numeric", "Error", False)
                txtSpecificValue.Focus()
                Return bSuccessful
            ElseIf Not FitsInteger(txtSpecificValue.Text) Then
                M_Common.DisplayError("The Specific Value is out of range", "Error", False)
                txtSpecificValue.Focus()
                Return bSuccessful
            End If
        End If

        ' The section type is recorded only after every check has passed, so a failed edit leaves
        ' Type unchanged.
        If rdoSpecificValue.Checked Then
            mePPCLSectionType = M_Enums.PPCLSectionType.Begin
        Else
            mePPCLSectionType = M_Enums.PPCLSectionType.Incremental
        End If

        Return True

    End Function

    ''' <summary>
    ''' Relies on CInt throwing OverflowException for out-of-range numbers. It is called only after
    ''' IsNumeric has accepted the text.
    ''' </summary>
    Private Function FitsInteger(ByVal sValue As String) As Boolean
        Try
            Dim iTemp As Integer = CInt(sValue)
            Return True
        Catch ex As OverflowException
            Return False
        End Try
    End Function

    Private Sub OKButton()
        'The value must not be returned to the caller until the form has
        'terminated. Otherwise, the caller will get a NULL value.

        mbOKClicked = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' A single handler marks the form dirty for the name, specific value, increment and each step
    ''' choice.
    ''' </summary>
    Private Sub TurnOnDataChanged() Handles txtSectionName.TextChanged, nudIncrement.ValueChanged, rdo10000.CheckedChanged, rdo1000.CheckedChanged, rdo100.CheckedChanged, txtSpecificValue.TextChanged
        mbDataChanged = True
    End Sub

End Class
