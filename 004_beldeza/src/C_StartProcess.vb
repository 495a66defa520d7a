Namespace Global.tgs_launch

    Public Class C_StartProcess


#Region "Members"


        Public Sub New()


        End Sub

#End Region

#Region "Public functions"

        ''' <summary>
        ''' Starts Target (a program, document, URL or mailto:) and returns True, or False when it
        ''' cannot be started.
        ''' </summary>
        Public Function StartProcess(ByVal Target As String, ByVal WindowStyle As ProcessWindowStyle, _
                                     ByVal UseShellExecute As Boolean) As Boolean
            Dim loInfo As New ProcessStartInfo(Target)
            ' Mono hands no URL or mailto: to the desktop itself; xdg-open, the desktop's opener, does.
            If Environment.OSVersion.Platform = PlatformID.Unix Then loInfo = New ProcessStartInfo("xdg-open", """" & Target & """")
            loInfo.WindowStyle = WindowStyle
            loInfo.UseShellExecute = UseShellExecute
            Try
                Process.Start(loInfo)
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        ''' <summary>
        ''' True when an HTTP HEAD request for URL gets an answer within a few seconds. Every
        ''' caller passes True as Flag, which changes nothing here.
        ''' </summary>
        Public Function WebSiteIsAvailable(ByVal URL As String, ByVal Flag As Boolean) As Boolean
            Try
                Dim loRequest As System.Net.HttpWebRequest = CType(System.Net.WebRequest.Create(URL), System.Net.HttpWebRequest)
                loRequest.Method = "HEAD"
                loRequest.Timeout = 3000
                Using loResponse As System.Net.WebResponse = loRequest.GetResponse()
                End Using
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

#End Region

    End Class

End Namespace
