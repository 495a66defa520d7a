Partial Public Class C_Library_File

    ''' <summary>
    ''' Binds the private list box to the rows, and gives the seven block arrays their empty start,
    ''' so that a file without blocks has a block count of 0.
    ''' </summary>
    Private Sub ConfigListbox()
        moExtendedListbox.Bind(moListbox)
        miBlockStart = New Integer() {}
        miBlockEnd = New Integer() {}
        mbBlockEndMarker = New Boolean() {}
        mbBlockRecurring = New Boolean() {}
        mbBlockIncluded = New Boolean() {}
        mtBlockName = New String() {}
        mtBlockGroup = New String() {}
    End Sub

End Class
