Namespace Global.tgs_textbox

    Public Class C_Textbox


#Region "Members"

        Private Const EM_SETTABSTOPS As Integer = &HCB

        Private Declare Auto Function SendMessage Lib "user32.dll" ( _
            ByVal hWnd As IntPtr, _
            ByVal wMsg As Integer, _
            ByVal wParam As Integer, _
            ByRef lParam As Integer) As IntPtr


        Public Sub New()


        End Sub

#End Region

#Region "Public functions"

        ''' <summary>
        ''' Sets the tab stops every TabLength characters. EM_SETTABSTOPS counts in dialog units,
        ''' four to an average character.
        ''' </summary>
        Public Sub SetTextboxTabStops(ByVal tb As TextBox, ByVal TabLength As Integer)
            Dim lnTabStop As Integer = TabLength * 4
            SendMessage(tb.Handle, EM_SETTABSTOPS, 1, lnTabStop)
            tb.Invalidate()
        End Sub

#End Region

    End Class

End Namespace
