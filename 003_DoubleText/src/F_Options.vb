Option Explicit On
Option Infer Off
Option Strict On

Imports System.Windows.Forms

Public Class F_Options

    Private mbOKClicked As Boolean = False  'Was the OK button clicked?

    'Constructor:
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Private Sub F_Options_FormClosing(sender As Object, _
                                      e As System.Windows.Forms.FormClosingEventArgs) _
      Handles Me.FormClosing
        'When our Options Form closes...
        'We set our form closing result.
        'We set our result so that our calling form will act accordingly.
        'Either the OK or Cancel was clicked...
        'Or our escape key or close button was pressed...
        If mbOKClicked = True Then
            ' Escape, the Cancel button and the close box all arrive here with the flag still
            ' False, so only a finished OKButton returns OK.
            Me.DialogResult = DialogResult.OK   'Return OK as a result
        Else
            Me.DialogResult = DialogResult.Cancel   'Return Cancel as a result.
        End If
    End Sub

    Private Sub F_Options_Load(sender As System.Object, _
                               e As System.EventArgs) _
      Handles Me.Load
        'Set our controls:
        rdoMaximized.Checked = AppINIValues.MaximizeAtStartup
        ' Checking a radio button clears its siblings, so if the INI holds more than one true flag
        ' the last one set wins, Minimized over Normal; if all are false, none is checked.
        rdoNormal.Checked = AppINIValues.NormalAtStartup
        rdoMinimized.Checked = AppINIValues.MinimizeAtStartup
        chkLibViewAlwaysOnTop.Checked = AppINIValues.LibViewAlwaysOnTop
        chkLibViewAtStartup.Checked = AppINIValues.LibViewAtStartup
        chkCheckAutomatically.Checked = AppINIValues.AutoUpdateCheck
        chkDisplayMessages.Checked = AppINIValues.ShowMessages
        chkDisplayReminders.Checked = AppINIValues.ShowReminders
        chkHideMainWindow.Checked = AppINIValues.HideMainWindow
        chkResponseHistory.Checked = AppINIValues.ResponseHistory
        ' NumericUpDown throws if the stored length is outside the 1 to 20 range set in the
        ' designer, so an out-of-range INI value stops the form from loading.
        nudTabLength.Value = AppINIValues.InsertTabLength
    End Sub

    Private Sub F_Options_KeyDown(sender As Object, _
                                  e As System.Windows.Forms.KeyEventArgs) _
      Handles Me.KeyDown
        'Handles keystrokes for this form
        Select Case e.KeyCode
            Case Keys.F1    'Display Help
                'Display our Options help:
                DisplayHelp("options")
            ' This needs KeyPreview set to True in the designer, or a focused control would take
            ' Enter and Escape first.
            Case Keys.Enter 'OK button
                'Resolve OK button:
                OKButton()
            Case Keys.Escape    'Close button
                'Close this form:
                Me.Close()
        End Select
    End Sub

    Private Sub tspOKButton_Click(sender As System.Object, _
                                  e As System.EventArgs) _
      Handles tspOKButton.Click
        'Resolve OK button:
        OKButton()
    End Sub

    Private Sub tspCancelButton_Click(sender As System.Object, _
                                      e As System.EventArgs) _
      Handles tspCancelButton.Click
        'Close this form:
        Me.Close()
    End Sub

    ''' <summary>
    ''' The flag must be set after WriteINI and before Close, because FormClosing reads it to choose
    ''' the result.
    ''' </summary>
    Private Sub OKButton()
        'Resolve OK button:
        'Set, resolve and save our values:
        'We will re-resolve the following values as well...
        'despite the fact that they were acted on immediate...
        'So our ini file matches our behavior in terms of our values...
        AppINIValues.MaximizeAtStartup = rdoMaximized.Checked
        AppINIValues.NormalAtStartup = rdoNormal.Checked
        AppINIValues.MinimizeAtStartup = rdoMinimized.Checked
        AppINIValues.LibViewAlwaysOnTop = chkLibViewAlwaysOnTop.Checked
        AppINIValues.LibViewAtStartup = chkLibViewAtStartup.Checked
        AppINIValues.AutoUpdateCheck = chkCheckAutomatically.Checked
        AppINIValues.ShowMessages = chkDisplayMessages.Checked
        AppINIValues.ShowReminders = chkDisplayReminders.Checked
        AppINIValues.HideMainWindow = chkHideMainWindow.Checked
        AppINIValues.ResponseHistory = chkResponseHistory.Checked
        AppINIValues.InsertTabLength = CInt(nudTabLength.Value)
        'Write our ini file:
        AppINIValues.WriteINI()
        'Set our ok clicked: 
        mbOKClicked = True
        'Close this form:
        Me.Close()
    End Sub
End Class
