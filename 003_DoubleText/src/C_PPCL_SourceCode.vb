' Loads source text from the clipboard or from a plain-text file into a hidden RichTextBox. Each
' line of at least 7 characters must begin with five digits and a tab at column 5; otherwise the
' load stops. Each accepted line is copied into a second box with the placeholder prefix "00010 ",
' and its original number is kept in an array by code-line index. Each number after a GOTO is then
' replaced by a new number, counting down from 32700 by 10, and the target line's prefix gets the
' same number. ValidCode turns True only when this whole pass completes.
Option Explicit On
Option Strict On

Imports tgs_folders_and_files
Imports System.Windows.Forms
Imports System.Drawing
Imports tgs_strings

Public Class C_PPCL_SourceCode
    Private moRTBSource As New System.Windows.Forms.RichTextBox
    Private moRTBText As New System.Windows.Forms.RichTextBox
    ''' <summary>
    ''' It stays False after a load error, a line that fails the check, or a failed selection during
    ''' renumbering.
    ''' </summary>
    Private mbValidCode As Boolean = False
    Public Sub New()
        Try
            moRTBSource.WordWrap = False
            ' If reading the clipboard throws, the error is shown and the constructor returns
            ' before PrepareText, so RTBText is empty and ValidCode is False.
            moRTBSource.Text = System.Windows.Forms.Clipboard.GetText(TextDataFormat.Text)
        Catch ex As System.Exception
            M_Common.DisplayError((ex.Message), "Error", False)
            Return
        End Try
        M_Common.TurnOnHourglass()
        PrepareText("Clipboard")
        M_Common.TurnOnArrow()
    End Sub
    Public Sub New(ByVal TextFilePath As String)
        Dim oFile As New C_FileExists(TextFilePath)
        ' If FileExists or FileAvailable is False, nothing is loaded and no error is shown.
        If oFile.FileExists Then
            If oFile.FileAvailable Then
                Try
                    moRTBSource.WordWrap = False
                    moRTBSource.LoadFile(TextFilePath, System.Windows.Forms.RichTextBoxStreamType.PlainText)
                Catch ex As Exception
                    M_Common.DisplayError((ex.Message), "Error", False)
                    Return
                End Try
                M_Common.TurnOnHourglass()
                PrepareText(TextFilePath)
                M_Common.TurnOnArrow()
            End If
        End If
    End Sub
    Public ReadOnly Property RTBText() As String
        Get
            Return moRTBText.Text
        End Get
    End Property
    Public ReadOnly Property ValidCode() As Boolean
        Get
            Return mbValidCode
        End Get
    End Property
    Private Sub PrepareText(ByVal CodeSource As String)
        ' source code will be loaded into the object's RTB for manipulation
        Dim iPos As Integer, iPos2 As Integer, iPos3 As Integer
        Dim tSourceLine As String = ""
        Dim tAppendLine As String = ""
        Dim lLastLine As Int32
        Dim aLineNumbers() As Integer
        Dim aCodeLines() As String
        Dim lIndex As Int32 = 0
        Dim lCodeLine As Int32 = 0
        Dim cTab As Char = ControlChars.Tab
        Dim bHasPPCL_CodeLineNumbers As Boolean = False
        Dim lOffset As Int32 = 0
        Dim tS1 As String = ""
        Dim tS2 As String = ""
        ' A fixed-width font keeps the columns made by tab expansion lined up.
        moRTBSource.Font = New Font("Courier New", 8.25!)
        moRTBText.Font = moRTBSource.Font
        moRTBText.WordWrap = False
        lLastLine = moRTBSource.Lines.Count - 1
        ' extract PPCL line numbers
        ReDim aLineNumbers(lLastLine)
        Dim oStrings As New C_Strings
        For iPos = 0 To lLastLine
            ' tabs use to be removed here. Now replaced with spaces.
            tSourceLine = moRTBSource.Lines(iPos)
            ' The flag is set only if some tab is found at offset 5, measured after earlier tabs
            ' on the same line have been expanded.
            bHasPPCL_CodeLineNumbers = False
            ' replace tabs with spaces so everything lines up
            lOffset = tSourceLine.IndexOf(cTab)
            Do While lOffset >= 0
                If lOffset = 5 Then
                    bHasPPCL_CodeLineNumbers = True
                End If
                ' This gives the number of spaces to the next multiple of 8. A tab at offset 5
                ' becomes 3 spaces, so the code starts at column 8. A tab at offset 10 becomes 6
                ' spaces.
                lIndex = 8 - lOffset Mod 8
                tS1 = tSourceLine.Substring(0, lOffset)
                tS2 = tSourceLine.Substring(lOffset + 1)
                tSourceLine = tS1.PadRight(tS1.Length + lIndex, " "c) & tS2
                lOffset = tSourceLine.IndexOf(cTab)
            Loop
            ' Lines shorter than 7 characters are skipped: they are not checked and not copied.
            If tSourceLine.Length >= 7 Then
                If IsNumeric(tSourceLine.Substring(0, 5)) AndAlso bHasPPCL_CodeLineNumbers <> False Then
                    ' Substring(8) removes the five digits and the padding up to column 8. Each
                    ' kept line then gets the same placeholder number, and only GOTO targets get a
                    ' new one later.
                    tAppendLine = "00010 " & tSourceLine.Substring(8)
                    ' No line break follows the last source line, so line i of moRTBText lines up
                    ' with aLineNumbers(i).
                    If iPos < lLastLine Then
                        tAppendLine &= vbNewLine
                    End If
                    moRTBText.AppendText(tAppendLine)
                    ' Indexed by code line, not source line, because short lines are skipped.
                    aLineNumbers(lCodeLine) = CInt(tSourceLine.Substring(0, 5))
                    lCodeLine += 1
                Else
                    ' The first line that fails the check ends the whole load, and text already
                    ' copied is discarded.
                    M_Common.DisplayError(("The contents of " & CodeSource & " is not PPCL code"), "Error", False)
                    moRTBSource = Nothing
                    moRTBText.Text = ""
                    Return
                End If
            End If
        Next
        Dim Startpos As Integer
        Dim tCurrentLineNo As String = ""
        Dim tPosChar As String = ""
        ' New numbers count down from 32700 in steps of 10.
        Dim iNewLineNumber As Int32 = 32700
        Dim iNewLIncrement As Int32 = 10
        lOffset = 0
        tCurrentLineNo = ""
        ' Find with WholeWord returns -1 when no further GOTO exists, which ends the loop.
        iPos2 = moRTBText.Find("GOTO", RichTextBoxFinds.WholeWord)
        ' substitute new line numbers for referenced PPCL code lines
        Do While iPos2 > -1
            tCurrentLineNo = ""
            bHasPPCL_CodeLineNumbers = False
            iPos2 += "GOTO".Length
            ' The loop collects the first run of digits after GOTO and skips any non-digits before
            ' it. For example, "GOTO 120)" collects "120", sets Startpos on the "1", and stops at
            ' ")". Reading past the end throws, which also ends the scan.
            For iPos = iPos2 To moRTBText.TextLength
                Try
                    tPosChar = moRTBText.Text.Substring(iPos, 1)
                    If IsNumeric(tPosChar) Then
                        tCurrentLineNo &= tPosChar
                        If bHasPPCL_CodeLineNumbers Then
                            Continue For
                        Else
                            Startpos = iPos
                            bHasPPCL_CodeLineNumbers = True
                            Continue For
                        End If
                    Else
                        If bHasPPCL_CodeLineNumbers Then
                            Exit For
                        Else
                            Continue For
                        End If
                    End If
                Catch ex As Exception
                    Exit For
                End Try
            Next
            If iPos = moRTBText.TextLength Then
                iPos += 1
            End If
            Try
                ' Selecting just the digits lets the later SelectedText assignment swap only the
                ' number.
                moRTBText.SelectionStart = Startpos
                moRTBText.SelectionLength = iPos - Startpos
            Catch ex As Exception
                Return
            End Try
            iPos2 = iPos
            If tCurrentLineNo.Length > 0 Then
                ' If the number matches no saved line number, the GOTO text is left unchanged.
                lOffset = CInt(tCurrentLineNo)
                For iPos3 = 0 To aLineNumbers.GetUpperBound(0)
                    If lOffset = aLineNumbers(iPos3) Then
                        ' A target renumbered by an earlier GOTO keeps that number.
                        aCodeLines = moRTBText.Lines
                        If Not aCodeLines(iPos3).StartsWith("00010") Then
                            moRTBText.SelectedText = CInt(aCodeLines(iPos3).Substring(0, 5)).ToString
                            Exit For
                        End If
                        ' Replaces the number after GOTO. Then it rewrites the first five
                        ' characters of the target line with the same new number, padded to
                        ' five digits. The target line is found by its index among the code lines.
                        moRTBText.SelectedText = (iNewLineNumber).ToString
                        aCodeLines = moRTBText.Lines
                        aCodeLines(iPos3) = (iNewLineNumber).ToString.PadLeft(5, "0"c) & aCodeLines(iPos3).Substring(5)
                        moRTBText.Lines = aCodeLines
                        iNewLineNumber -= iNewLIncrement
                        Exit For
                    End If
                Next
            End If
            If iPos >= moRTBText.TextLength Then
                Exit Do
            End If
            Try
                ' The search resumes from where the digit scan ended, so each GOTO is handled
                ' once.
                iPos2 = moRTBText.Find("GOTO", iPos2, moRTBText.TextLength, RichTextBoxFinds.WholeWord)
            Catch ex As Exception
                Exit Do
            End Try
        Loop
        ' The source box is dropped; only moRTBText is kept for RTBText.
        moRTBSource = Nothing
        mbValidCode = True
    End Sub
End Class
