Namespace Global.tgs_strings

    Public Class C_Strings


#Region "Members"


        Public Sub New()


        End Sub

#End Region

#Region "Public functions"

        ''' <summary>
        ''' Text with Character at its end; Character is appended only when it is not already there.
        ''' </summary>
        Public Function AddChar(ByVal Text As String, ByVal Character As String) As String
            If Text.EndsWith(Character) Then Return Text
            Return Text & Character
        End Function

        Public Sub AddStringToArray(ByRef StringArray() As String, ByVal NewString As String)
            Call New tgs_arrays.C_Arrays().AddStringToArray(StringArray, NewString)
        End Sub

        ''' <summary>
        ''' Strips every leading repeat of Character: "00010" with "0" gives "10".
        ''' </summary>
        Public Function RemoveLeadingChar(ByVal Text As String, ByVal Character As String) As String
            Dim ltText As String = Text
            Do While Character.Length > 0 AndAlso ltText.StartsWith(Character)
                ltText = ltText.Substring(Character.Length)
            Loop
            Return ltText
        End Function

        ''' <summary>
        ''' Strips one trailing Character, which may be several characters long ("%^&"). Nothing is
        ''' taken as "", as Visual Basic's string functions take it (BLL_History passes an empty
        ''' legacy insert response so).
        ''' </summary>
        Public Function RemoveTrailingChar(ByVal Text As String, ByVal Character As String) As String
            If Text Is Nothing Then Return ""
            If Character.Length > 0 AndAlso Text.EndsWith(Character) Then
                Return Text.Substring(0, Text.Length - Character.Length)
            End If
            Return Text
        End Function

        ''' <summary>
        ''' Strips all carriage returns and line feeds from the end of Text.
        ''' </summary>
        Public Function RemoveTrailingCrLf(ByVal Text As String) As String
            Return Text.TrimEnd(CChar(vbCr), CChar(vbLf))
        End Function

        ''' <summary>
        ''' Splits on a delimiter of one or more characters. RemoveEmptyEntries drops the empty
        ''' parts, so "" gives an empty array; otherwise "" gives one empty element.
        ''' </summary>
        Public Function SplitMultiple(ByVal Text As String, ByVal Delimiter As String, _
                                      Optional ByVal RemoveEmptyEntries As Boolean = False) As String()
            Dim loOptions As StringSplitOptions = StringSplitOptions.None
            If RemoveEmptyEntries Then loOptions = StringSplitOptions.RemoveEmptyEntries
            Return Text.Split(New String() {Delimiter}, loOptions)
        End Function

        ''' <summary>
        ''' Replaces every Find with Replacement. An empty Find (vbNullString) stands for a line
        ''' break: each CrLf, and each lone Cr or Lf, is replaced.
        ''' </summary>
        Public Function ReplaceString(ByVal Text As String, ByVal Find As String, ByVal Replacement As String) As String
            If String.IsNullOrEmpty(Find) Then
                Return Text.Replace(vbCrLf, Replacement).Replace(vbCr, Replacement).Replace(vbLf, Replacement)
            End If
            Return Text.Replace(Find, Replacement)
        End Function

#End Region

    End Class

End Namespace
