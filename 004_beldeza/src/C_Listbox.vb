Namespace Global.tgs_listbox

    Public Class C_Listbox


#Region "Members"


        Public Sub New()


        End Sub

#End Region

#Region "Public functions"

        ''' <summary>
        ''' Checks every item. Every caller passes False as Flag, which changes nothing here.
        ''' </summary>
        Public Sub CheckedListboxSelectAll(ByVal clb As CheckedListBox, ByVal Flag As Boolean)
            Dim lnIndex As Integer
            For lnIndex = 0 To clb.Items.Count - 1
                clb.SetItemChecked(lnIndex, True)
            Next
        End Sub

        ''' <summary>
        ''' Unchecks every item. Every caller passes False as Flag, which changes nothing here.
        ''' </summary>
        Public Sub CheckedListboxUnselectAll(ByVal clb As CheckedListBox, ByVal Flag As Boolean)
            Dim lnIndex As Integer
            For lnIndex = 0 To clb.Items.Count - 1
                clb.SetItemChecked(lnIndex, False)
            Next
        End Sub

#End Region

    End Class

End Namespace
