Namespace My

    ''' <summary>
    ''' The start: the default instance of F_MDIMain is the main form. F_MDIMain shows the splash
    ''' screen itself, so none is set here.
    ''' </summary>
    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Double_Text.F_MDIMain
        End Sub

    End Class

End Namespace
