Namespace Global.tgs_osinfo

    Public Class C_OS_Info


#Region "Members"


        Public Sub New()


        End Sub

#End Region

#Region "Properties"

        Public ReadOnly Property ComputerName() As String
            Get
                ' Read anew from the environment on each access, with nothing cached here.
                Return Environment.MachineName
            End Get
        End Property

#End Region

    End Class

End Namespace
