Public Class C_Wrap_Text

    Private spaceOnly As Boolean = True
    Private unwrappedText As String = ""
    Private wrappedText() As String = {}
    Private maxLineLength As Integer = 30


    Public Sub New()

    End Sub
    'public methods...
    Public Sub WrapText(Optional ByVal RemoveCrLf As Boolean = True)

        Dim workText As String = ""
        Dim CrLf As String
        Dim s As tgs_strings.C_Strings

        'for our purposes here, we will use the form feed...
        'this is an ansi
        'character that we will use as our page break and/or line break...


        CrLf = vbFormFeed

        'if our caller wants to remove all of the page breaks and/or
        'line breaks...they just set RemoveCrLf to true when calling this function...

        If RemoveCrLf Then CrLf = ""

        s = New tgs_strings.C_Strings

        workText = s.ReplaceString(unwrappedText, vbNullString, CrLf)

        s = Nothing

        If (workText.Length <= maxLineLength) And (Not workText.Contains(vbCrLf)) Then

            If workText.Contains(vbFormFeed) Then
                ' A short line holding a form feed still has to be split at the page break.
                GoTo wrapIt
            End If

            ReDim Me.wrappedText(0)
            Me.wrappedText(0) = workText
            Return

        End If

wrapIt:

        'if we get here, then we have some line wrapping tasks to perform...


        Dim lineCount As Integer = -1
        Dim breakCandidateFound As Boolean

        Dim pageBreakFound As Integer
        Dim ch As String


        Do
            lineCount += 1

            ReDim Preserve wrappedText(lineCount)
            wrappedText(lineCount) = workText

            If (wrappedText(lineCount).Length <= maxLineLength) And _
                (Not wrappedText(lineCount).Contains(vbCrLf)) And _
                (Not wrappedText(lineCount).Contains(vbFormFeed)) Then


                'the entire line is less than the requested line size...

                Exit Do

            End If

            'if we get here, then the line is too long..
            ' we will start looking for a place to break the line
            'within one character of the MaxLineLength position.

            'given all of our code above...shouldn't there alway
            'be a space...since this method will check for spaces only???
            'well...what if there were no spaces in the entire line?

            breakCandidateFound = False
            pageBreakFound = wrappedText(lineCount).IndexOf(ControlChars.FormFeed)

            ' A form feed before the width always breaks there, even when spaceOnly is False.
            If (pageBreakFound > -1) And (pageBreakFound < maxLineLength) Then

                'we have found a hard coded line break below the max line break
                'length...we will process this as is regardless of any
                'other settings...

                breakCandidateFound = True




            Else


                'we didn't find a hard coded line break
                'below the max line break length...so
                'see if we can break on the previous space position...
                pageBreakFound = maxLineLength

                ' Scanning starts at index maxLineLength, one past the width, so a space just
                ' after a full-width line still gives a break there. The text must be longer than
                ' maxLineLength, or Substring has nothing to read at that index.
                Do While pageBreakFound >= 0



                    ch = wrappedText(lineCount).Substring(pageBreakFound, 1)

                    Select Case ch

                        Case " "
                            breakCandidateFound = True
                            Exit Do

                        Case vbFormFeed
                            breakCandidateFound = True
                            Exit Do

                        Case "/", "\", "-", "+", "@", "#", "&", ",", "."

                            ' Punctuation counts as a break only when BreakOnSpaceOnly was set to
                            ' False; the default is spaces only.
                            If Not spaceOnly Then
                                breakCandidateFound = True
                                Exit Do
                            End If

                    End Select

                    pageBreakFound = pageBreakFound - 1

                Loop

            End If

            ' The break character itself is left out of both lines, so a punctuation break drops
            ' that character. Example: width 30, space at index 25: the line is characters 0-24,
            ' and the rest starts at index 26.
            If breakCandidateFound Then

                'we have found a position to break the line...
                'simply use the left most portion of the text...
                'minus the break character.

                wrappedText(lineCount) = wrappedText(lineCount).Substring(0, pageBreakFound)

                'now we will adjust the line buffer to remove the line
                'we just put into the wrapped text bufer...

                workText = workText.Substring(wrappedText(lineCount).Length + 1)

            Else
                'nothing found...no spaces.....this might be the case of a very long email address
                'lets force a break here...

                wrappedText(lineCount) = wrappedText(lineCount).Substring(0, maxLineLength)
                ' A forced cut drops no characters; the next line carries on from the exact cut
                ' position.
                workText = workText.Substring(maxLineLength)

            End If
        Loop

    End Sub


    'public properties...


    Public WriteOnly Property BreakOnSpaceOnly() As Boolean
        Set(ByVal value As Boolean)
            spaceOnly = value
        End Set
    End Property

    Public ReadOnly Property LineCount() As Integer
        Get
            ' Before WrapText runs, the array is empty and this returns 0.
            Return wrappedText.GetUpperBound(0) + 1
        End Get
    End Property


    Default Public ReadOnly Property LineOfText(ByVal Index As Integer) As String
        Get

            ' An index out of range returns an empty string instead of throwing.
            If (Index >= 0) AndAlso (Index <= wrappedText.GetUpperBound(0)) Then
                Return wrappedText(Index)
            Else
                Return ""
            End If

        End Get
    End Property


    Public WriteOnly Property MaxLength() As Integer
        Set(ByVal value As Integer)
            maxLineLength = value
        End Set
    End Property

    ''' <summary>
    ''' Setting Text does not rewrap; WrapText must be called again.
    ''' </summary>
    Public WriteOnly Property Text() As String
        Set(ByVal value As String)
            unwrappedText = value
        End Set
    End Property

End Class
