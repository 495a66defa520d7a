' A dialog that collects a filler marker's pad character, pad side and final length, and publishes
' the built marker through M_Common.gtNewMarker. The OK button and the Enter key both call
' BuildMarker and then OKButton, which sets mbOKClicked and closes the form. Closing always runs
' FormClosing, which may build the marker again, saves the window position to the INI file, and
' turns mbOKClicked into the DialogResult. Set Type before the form loads, because Load reads it
' to prefix the caption.
#Region " F_Wizard_Filler "

#Region " Option Statements "

Option Strict On
Option Explicit On
Option Infer Off

#End Region

#Region " Imports "

#End Region

Public Class F_Wizard_Filler

#Region " Constructors "

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#End Region

#Region " Private Storage "

    ''' <summary>
    ''' Defaults to Single. A value set through Type after Load still goes into the marker but no
    ''' longer changes the caption.
    ''' </summary>
    Private meFillerType As M_Enums.FillerType = M_Enums.FillerType.Single

    ''' <summary>
    ''' Lets Activated clear mbDataChanged only once, the first time the form is activated.
    ''' </summary>
    Private mbLoadingForm As Boolean = True
    Private mbDataChanged As Boolean = False

    Private mbOKClicked As Boolean = False

#End Region

#Region " Form Events "

    Private Sub F_Wizard_Filler_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated

        'if this is the first time through since we are loading the form
        If mbLoadingForm Then
            'initialize form-specific variables
            mbDataChanged = False

            'we are done loading the form
            mbLoadingForm = False
        End If

    End Sub

    Private Sub F_Wizard_Filler_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' The result of KeepChangedData decides the close. A result of 0 builds the marker and
        ' counts as OK, 1 closes without building, and 2 cancels the close and skips the INI save.
        ' On the OK path BuildMarker has already cleared mbDataChanged, so False is passed here.
        Select Case CInt(KeepChangedData(Me, mbDataChanged, Nothing))
            Case 0
                BuildMarker()
                mbOKClicked = True
            Case 1
            Case 2
                e.Cancel = True
                Exit Sub
        End Select

        'if the form is not minimized
        If Me.WindowState = FormWindowState.Normal Then
            'store the current top and left
            AppINIValues.FillerWizardTop = Me.Top
            AppINIValues.FillerWizardLeft = Me.Left
        End If

        'write ini settings back out 
        AppINIValues.WriteINI()

        ' Escape and Cancel leave mbOKClicked False, so the result is Cancel unless
        ' KeepChangedData returned 0.
        Select Case mbOKClicked
            Case False
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Case True
                Me.DialogResult = Windows.Forms.DialogResult.OK
        End Select

    End Sub

    Private Sub F_Wizard_Filler_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Select Case e.KeyCode
            Case Windows.Forms.Keys.F1
                DisplayHelp("embeddingfillers")
            ' Enter builds the marker and closes the form the same way the OK button does.
            Case Windows.Forms.Keys.Enter
                BuildMarker()
                OKButton()
            Case Windows.Forms.Keys.Escape
                Me.Close()
        End Select

    End Sub

    Private Sub F_Wizard_Filler_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Me.Top = AppINIValues.FillerWizardTop
        Me.Left = AppINIValues.FillerWizardLeft

        'prefix the caption with the display name of the filler type
        Dim lePresentation As New tgs_enums.C_Enums
        Dim laDisplayNames() As String
        ' Single takes display name 0 and Persistent takes name 1. Any other type leaves the
        ' caption unchanged.
        laDisplayNames = lePresentation.EnumNames(meFillerType, False)
        Select Case meFillerType
            Case M_Enums.FillerType.Single
                Me.Text = laDisplayNames(0) & " " & Me.Text
            Case M_Enums.FillerType.Persistent
                Me.Text = laDisplayNames(1) & " " & Me.Text
        End Select

    End Sub

#End Region

#Region " Control Events "

    Private Sub tspOKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspOKButton.Click

        BuildMarker()

        OKButton()

    End Sub

    Private Sub tspCancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspCancelButton.Click

        Me.Close()

    End Sub

#End Region

#Region " Properties "

    Public Property Type() As M_Enums.FillerType
        Get
            Return meFillerType
        End Get
        Set(ByVal SetTo As M_Enums.FillerType)
            meFillerType = SetTo
        End Set
    End Property

#End Region

#Region " Methods "

    Private Sub BuildMarker()

        'create a marker from the form data
        Dim loMarker As New C_Marker_Filler
        With loMarker
            .Type = meFillerType
            .PadCharacter = txtPadCharacter.Text
            If rdoLeft.Checked Then
                .PadSide = M_Enums.FillerSide.Left
            Else
                .PadSide = M_Enums.FillerSide.Right
            End If
            ' CInt rounds the decimal Value to the nearest integer, with ties going to even, so
            ' 4.5 becomes 4.
            .FinalLength = CInt(nudFinalLength.Value)
            ' The marker leaves this form only through this shared module field, which callers
            ' read after an OK result.
            M_Common.gtNewMarker = .Marker
        End With

        ' Clearing the flag here means KeepChangedData sees no unsaved edits after a build.
        mbDataChanged = False

    End Sub

    Private Sub OKButton()

        mbOKClicked = True

        'close the form
        Me.Close()

    End Sub

    ''' <summary>
    ''' Every input control raises this handler, so any edit marks the data as changed.
    ''' </summary>
    Private Sub TurnOnDataChanged() _
    Handles nudFinalLength.ValueChanged, txtPadCharacter.TextChanged, rdoLeft.CheckedChanged, rdoRight.CheckedChanged

        mbDataChanged = True

    End Sub

#End Region

End Class
#End Region
