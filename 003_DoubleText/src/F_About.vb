Public Class F_About

#Region " Event Handlers "

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Close()
    End Sub

    Private Sub F_About_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '*) Simply get the data we need from the application info.
        With My.Application.Info
            lblProduct.Text = .Title & " (" & .Version.ToString & ")"
            lblCopyright.Text = .Copyright & " All rights reserved."
        End With

    End Sub

    ''' <summary>Handles link clicked events.</summary>
    ''' <param name="sender">The sender.</param>
    ''' <param name="e">The <see cref="System.Windows.Forms.LinkLabelLinkClickedEventArgs"/> instance containing the event data.</param>
    Private Sub lnkWebSite_LinkClicked(ByVal sender As Object, _
                                       ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) _
            Handles lnkWebSite.LinkClicked
        Dim site As String
        Dim website As String

        ' Only the link area's characters are used, so any other text on the label is left out.
        site = lnkWebSite.Text.Substring(e.Link.Start, e.Link.Length)

        With New tgs_stringbuilder.C_StringBuilder
            .AppendString("http://")
            .AppendString(site)
            website = .FullText
        End With

        With New tgs_launch.C_StartProcess
            ' If the check returns False, nothing is launched and no message is shown.
            If .WebSiteIsAvailable(website, True) Then
                .StartProcess(website, ProcessWindowStyle.Normal, True)
            End If
        End With

    End Sub

    ''' <summary>Handles technical support link clicked events.</summary>
    ''' <param name="sender">The sender.</param>
    ''' <param name="e">The <see cref="System.Windows.Forms.LinkLabelLinkClickedEventArgs"/> instance containing the event data.</param>
    Private Sub lnkTechSupport_LinkClicked(ByVal sender As Object, _
                                           ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) _
            Handles lnkTechSupport.LinkClicked
        Dim startSupport As String

        With New tgs_stringbuilder.C_StringBuilder
            .AppendString("mailto:")
            .AppendString(lnkTechSupport.Text.Substring(e.Link.Start, e.Link.Length))
            .AppendString("?Subject=")
            .AppendString(My.Application.Info.Title)
            .AppendString(" ")
            .AppendString("(")
            .AppendString(My.Application.Info.Version.ToString)
            .AppendString(")")
            startSupport = .FullText
        End With

        With New tgs_launch.C_StartProcess
            ' The mail address is started directly, with no availability check.
            .StartProcess(startSupport, ProcessWindowStyle.Normal, True)
        End With

    End Sub

#End Region

End Class
