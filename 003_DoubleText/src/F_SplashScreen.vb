Public Class F_SplashScreen

  Public Sub New()
    InitializeComponent()
  End Sub

  Private Sub F_SplashScreen_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Dim loAppCodes As C_AppCodes

    With My.Application.Info
      lblProduct.Text = .Title & " (" & .Version.ToString() & ")"
      lblCopyright.Text = .Copyright & " All rights reserved."
    End With

    loAppCodes = New C_AppCodes
    ' End stops the whole application at once, so a failed check never reaches the rest of the
    ' program.
    If Not loAppCodes.DNAFileValid() Then
      End
    End If
    If Not loAppCodes.AppCanRun() Then
      End
    End If

    Me.Visible = True

    If loAppCodes.AppActivated Then
      M_Common.geAppMode = M_Enums.AppMode.Activation
    Else
      M_Common.geAppMode = M_Enums.AppMode.Evaluation
    End If
  End Sub

  Private Sub tmrTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrTimer.Tick
    Me.Close()
  End Sub

  Private Sub CloseForm() Handles Me.Click, picLogo.Click, lblCopyright.Click, picIcon.Click, lblProduct.Click
    Me.Close()
  End Sub

End Class
