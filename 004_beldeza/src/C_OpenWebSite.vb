Namespace Global.tgs_openwebsite

    Public Class C_OpenWebSite


#Region "Members"


        ''' <summary>
        ''' Opens URL in the browser. Every caller passes True for both flags, which change nothing
        ''' here.
        ''' </summary>
        Public Sub New(ByVal URL As String, ByVal Flag1 As Boolean, ByVal Flag2 As Boolean)
            Call New tgs_launch.C_StartProcess().StartProcess(URL, ProcessWindowStyle.Normal, True)
        End Sub

#End Region

    End Class

End Namespace
