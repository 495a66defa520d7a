''' <summary>
''' Turns an encoded string, or an array of encoded strings, into plain text. Callers set
''' EncryptedString or EncryptedArray, directly or through a constructor, and then read PlainText.
''' Each setter records in _meInputType which kind of input was supplied last, and PlainText uses
''' that to pick one of the two DecryptedString overloads. A string is cut into 28-character chunks,
''' while an array supplies one chunk per element. Every chunk is then decoded by DecryptChunk.
''' </summary>
Public Class C_Decrypt
    Private _mtEncryptedArray As String()
    Private _mtEncryptedString As String
    ''' <summary>
    ''' Tells PlainText which input to decode. The most recent setter call decides, and None makes
    ''' PlainText return an empty string.
    ''' </summary>
    Private Enum InputType
        None = 0
        AsArray = 1
        AsString = 2

    End Enum
    Private _meInputType As InputType
    Public Sub New()
        EncryptedArray = Nothing
        EncryptedString = ""
        _meInputType = InputType.None
    End Sub

    Public Sub New(ByVal EncryptedString As String)
        EncryptedArray = Nothing
        Me.EncryptedString = EncryptedString
        ' Forced to AsString even when the argument is empty; decoding "" simply yields "".
        _meInputType = InputType.AsString

    End Sub

    Public Sub New(ByVal EncryptedArray As String())
        Me.EncryptedArray = EncryptedArray
        EncryptedString = ""
        ' The EncryptedString assignment just above reset the type to None, so AsArray must be
        ' restored here or PlainText would return "" for the array.
        _meInputType = InputType.AsArray
    End Sub

    Public Property EncryptedArray As String()
        Get
            Return _mtEncryptedArray

        End Get
        Set(EncryptedArray As String())
            ' A Nothing array is replaced by an empty one, whose upper bound of -1 makes
            ' DecryptedString loop zero times.
            If EncryptedArray Is Nothing Then
                _mtEncryptedArray = New String() {}
                _meInputType = InputType.None
            Else
                _mtEncryptedArray = EncryptedArray
                _meInputType = InputType.AsArray
            End If
        End Set
    End Property

    Public Property EncryptedString As String
        Get
            Return _mtEncryptedString

        End Get
        Set(EncryptedString As String)
            ' In VB, = treats a Nothing string as equal to "", so both null and empty input end up
            ' in this branch.
            If EncryptedString = Nothing OrElse EncryptedString.Length <= 0 Then
                _mtEncryptedString = ""
                _meInputType = InputType.None
            Else
                _mtEncryptedString = EncryptedString
                _meInputType = InputType.AsString
            End If
        End Set
    End Property

    ReadOnly Property PlainText As String
        Get
            Dim tRV As String = ""

            Select Case _meInputType
                Case InputType.AsArray
                    tRV = DecryptedString(_mtEncryptedArray)
                Case InputType.AsString
                    tRV = DecryptedString(_mtEncryptedString)
            End Select
            Return tRV
        End Get
    End Property

    Private Function DecryptedString(ByVal OldString As String()) As String
        Dim NewString As String = ""
        For hIndex As Int32 = 0 To OldString.GetUpperBound(0)
            NewString = NewString & DecryptChunk(OldString(hIndex))
        Next
        Return NewString
    End Function

    Private Function DecryptedString(ByVal OldString As String) As String
        Dim NewString As String = ""
        ' The length must be a multiple of 28, or the last Substring runs past the end and throws.
        ' For example, a 56-character string decodes as the chunks starting at 0 and 28.
        For intIndex As Int32 = 0 To OldString.Length - 1 Step 28
            NewString = NewString & DecryptChunk(OldString.Substring(intIndex, 28))
        Next
        Return NewString

    End Function
    ''' <summary>
    ''' Decrypts one chunk of an encrypted string.
    ''' </summary>
    ''' <param name="OldString">The encrypted chunk of characters.</param>
    ''' <returns>The chunk of the original string.</returns>
    ''' <remarks>Each chunk holds 28 characters.
    ''' The first character of the chunk gives the length of the decrypted text (its code minus 33).
    ''' Each decrypted character is 159 minus the code of the character at a fixed position in the chunk.</remarks>
    Private Function DecryptChunk(ByVal OldString As String) As String

        Dim NewString As String = ""
        ' For example, a first character of "%" (code 37) gives 4 output characters.
        Dim intLength As Int32 = Asc(OldString.Substring(0, 1)) - 33

        Dim intIndex As Int32
        Dim intIncrement As Int32
        For intIndex = 1 To intLength Step 1
            ' Output characters 1 to 12 are read from the 1-based chunk positions 25, 24, 22, 19,
            ' 18, 16, 13, 12, 10, 7, 6 and 4. No other position is read.
            Select Case intIndex
                Case 1
                    intIncrement = 25
                Case 2
                    intIncrement = 24
                Case 3
                    intIncrement = 22
                Case 4
                    intIncrement = 19
                Case 5
                    intIncrement = 18
                Case 6
                    intIncrement = 16
                Case 7
                    intIncrement = 13
                Case 8
                    intIncrement = 12
                Case 9
                    intIncrement = 10
                Case 10
                    intIncrement = 7
                Case 11
                    intIncrement = 6
                Case 12
                    intIncrement = 4
                Case Else
                    'Code should not get here
            End Select
            ' Subtracting 1 turns the 1-based position into a Substring index. For example, "^"
            ' (code 94) gives Chr(65), "A".
            NewString = NewString & Chr(159 - Asc(OldString.Substring(intIncrement - 1, 1)))
        Next

        Return NewString
    End Function
End Class
