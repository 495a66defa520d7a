' Collects a displayed name and an optional default value, validates them, and builds an insert
' marker whose result is stored in gtNewMarker. The OK button and the Enter key validate, build
' the marker and close the form, and every close passes through FormClosing. That handler acts on
' the result of KeepChangedData: 0 validates and builds, 1 closes without building, and 2 keeps
' the form open. The window position is restored from AppINIValues on load and written back on
' close. DialogResult is OK only when mbOKClicked has been set.
Imports fenroren.C_Wrap_Text
Class F_Wizard_Insert
    Private mbLoadingForm As Boolean = True
    Private mbDataChanged As Boolean = False
    Private mbOKClicked As Boolean = False

    Private Sub F_Wizard_Insert_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        ' Activated fires every time the form gains focus, so this flag makes the reset run only
        ' on the first activation, and only later edits count as changes.
        If mbLoadingForm Then
            'code you want to get executed once, after after the form is created
            mbDataChanged = False
            mbLoadingForm = False
        End If
    End Sub

    Private Sub F_Wizard_Insert_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Const KBOOLTRUE As Boolean = True

        ' If validation fails in case 0, the close is cancelled so the user can correct the
        ' fields.
        Select Case KeepChangedData(Me, mbDataChanged)
            Case Is = 0
                If EditOK() Then
                    BuildMarker()
                    mbOKClicked = True
                Else
                    e.Cancel = True
                    Exit Sub
                End If
            Case Is = 1
            Case Is = 2
                e.Cancel = True
                Exit Sub

        End Select

        'We are using a dialog to get info, not as a form that remains.
        If Me.WindowState = FormWindowState.Normal Then
            AppINIValues.InsertWizardTop = Me.Top
            AppINIValues.InsertWizardLeft = Me.Left
        End If

        AppINIValues.WriteINI()

        ' DialogResult is set here so that Escape, Cancel and the close box all report Cancel
        ' unless an OK path set mbOKClicked.
        Select Case mbOKClicked
            Case Is = KBOOLTRUE
                Me.DialogResult = Windows.Forms.DialogResult.OK
            Case Else
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End Select

    End Sub

    Private Sub F_Wizard_Insert_Load(sender As Object, e As System.EventArgs) Handles Me.Load

        Me.Top = AppINIValues.InsertWizardTop
        Me.Left = AppINIValues.InsertWizardLeft

    End Sub

    Private Sub F_Wizard_Insert_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Is = Keys.F1
                DisplayHelp("embeddinginserts")
            Case Is = Keys.Enter
                If EditOK() Then
                    BuildMarker()
                    OKButton()
                End If
            Case Is = Keys.Escape
                Me.Close()
        End Select
    End Sub

    Private Sub tspOKButton_Click(sender As Object, e As System.EventArgs) Handles tspOKButton.Click
        If EditOK() Then
            BuildMarker()
            OKButton()
        End If
    End Sub

    Private Sub tspCancelButton_Click(sender As Object, e As System.EventArgs) Handles tspCancelButton.Click
        Me.Close()
    End Sub

    Private Sub BuildMarker()
        Dim lcMarker = New C_Marker_Insert

        With lcMarker
            .DisplayedName = txtDisplayedName.Text
            .DefaultValue = txtDefaultValue.Text
            gtNewMarker = .Marker
        End With

        ' Clearing the flag means the close that follows an OK is not treated as having unsaved
        ' edits.
        mbDataChanged = False
    End Sub

    Private Function EditOK() As Boolean
        Const KSPACES As String = "_"

        'assume failure until passed.
        EditOK = False

        With txtDisplayedName
            .Text = .Text.Trim
            If .TextLength <= 0 Then
                DisplayError("A Displayed Name is required", "Error", False)
                .Focus()
            ElseIf InvalidMarkerCharacter(.Text, False, KSPACES) Then
                MayNotContainMessage("Displayed Name")
                .Focus()
            Else
                With txtDefaultValue
                    .Text = .Text.Trim
                    If .Text.Trim.Length > 0 Then
                        If InvalidMarkerCharacter(.Text, False, KSPACES) Then
                            MayNotContainMessage("Default Name")
                            .Focus()
                            ' Leaving here returns False, since EditOK was set False at the start.
                            Exit Function
                        End If
                    End If
                End With

                'success
                EditOK = True
            End If
        End With

    End Function
    Private Sub OKButton()
        mbOKClicked = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' An edit in either text box marks the data as changed, and FormClosing passes that flag to
    ''' KeepChangedData.
    ''' </summary>
    Private Sub TurnOnDataChanged() Handles txtDisplayedName.TextChanged, txtDefaultValue.TextChanged
        mbDataChanged = True
    End Sub

End Class
