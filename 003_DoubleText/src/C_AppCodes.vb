Option Strict On
Option Explicit On

Imports tgs_strings
Imports tgs_stringbuilder

''' <summary>
''' Holds the limits for codes, e-mail addresses, passwords and info tags, and the paths in the
''' common application data folder. It also wraps the DNA_INT activation calls.
''' </summary>
Public Class C_AppCodes
    Private mhCodeLength As Int16 'Determines the total length of the Activation/Evaluation Code
    Private mhMaxEmailLength As Int16 'The maximum length allowed for the Email Address
    Private mhMaxInfoTagLength As Int16

    Private mtAppCommonPath As String
    Private mtAppName As String
    Private mtHelpFileName As String

    Private Const strBaseChar As String =
        "0123456789abcdefghijklmnopqrstuvwzyzABCDEFGHIJKLMNOPQRSTUVWXYZ-"
    Private Const strExtraChar As String = ",@"

    Private Const mtEmailError As String = "The email address is not formatted correctly"

    Private Const aLxw As String =
        "-,ul" & ChrW(60) & "jj" & ChrW(43) & "xh3g]F'o&^imm\A\kPg" & ChrW(60) _
        & "-_9jelo'=j([m#vi9ih4]Y@ZiS^W)XiU5.,qHle[iBMfph^~kfGhn>?" & ChrW(60)
    Private Const anNn As String = "<ENCRYPTED_PRODUCT_KEY>"

    Sub New()
        mhCodeLength = 16
        mhMaxEmailLength = 60
        mhMaxInfoTagLength = 500

        mtAppCommonPath = ""
        mtAppName = "Double Text"
        mtHelpFileName = "Double Text"

        ' This must run before any path is built. Once mtAppCommonPath is non-empty, later
        ' SetCommonPath calls leave it unchanged.
        SetCommonPath()
    End Sub

    ''' <summary>
    ''' Any existing .CDM file is moved aside before the check. On failure, the .CDM written during
    ''' the check is removed and the earlier one is restored. On success, the .CDM is deleted and
    ''' the earlier copy stays as .oldCDM.
    ''' </summary>
    Public Function ActivationOK() As Boolean
        Dim tAppCDM As String
        Dim ltPFile As String

        Dim tCDM As String
        Dim blnCanRun As Boolean
        Dim tOldCDM As String

        tAppCDM = mtAppCommonPath & mtAppName

        tCDM = tAppCDM & ".CDM"
        tOldCDM = tAppCDM & ".oldCDM"

        'Delete the old file, if any
        If System.IO.File.Exists(tOldCDM) Then
            ' File.Move throws if the target exists, so any earlier .oldCDM must be removed before
            ' the rename below.
            System.IO.File.Delete(tOldCDM)
        End If

        'Rename the cdm file, if it exists
        If System.IO.File.Exists(tCDM) Then
            System.IO.File.Move(tCDM, tOldCDM)
        End If

        ltPFile = tAppCDM & ".BAK"

        'Delete the backup file
        Try
            ' File.Delete does not throw for a missing file, so the Try only absorbs errors such
            ' as locked or read-only files.
            System.IO.File.Delete(ltPFile)
        Catch ex As Exception
            'No action required
        End Try

        'Check to see if app runs with cdm
        blnCanRun = AppCanRun()

        If Not blnCanRun Then 'Don't run app
            'Delete new cdm 
            If System.IO.File.Exists(tCDM) Then
                ' The new .CDM must be gone before the Move below, because Move fails when the
                ' target exists.
                System.IO.File.Delete(tCDM)
            End If
            'Restore old cdm
            If System.IO.File.Exists(tOldCDM) Then
                System.IO.File.Move(tOldCDM, tCDM)
            End If

        ElseIf blnCanRun = True Then 'Run app and delete new cdm
            Try
                System.IO.File.Delete(tCDM)
            Catch ex As Exception
                'No action required
            End Try
        End If

        Return blnCanRun
    End Function

    ''' <summary>
    ''' Returns False if the CDM path is rejected or ProtectionOK returns a positive result.
    ''' Otherwise it returns True, including when Validate returns zero and ProtectionOK is never
    ''' called.
    ''' </summary>
    Public Function AppCanRun() As Boolean
        Dim tMySerialNumber As String
        Dim bytResult As Int16
        Dim tMyCDMFilePath As String
        Dim bytSetResult As Int16
        Dim bytProtOK As Int16

        Const bytEvaluationEnded As Int16 = 4

        Dim blnRV As Boolean = False

        'Check if already OK
        tMyCDMFilePath = CDMFilePath
        bytResult = DNA_INT.DNA_SetCDMPathName(tMyCDMFilePath)
        tMyCDMFilePath = CDMFilePath
        ' Only the result of this second call is tested.
        bytSetResult = DNA_INT.DNA_SetCDMPathName(tMyCDMFilePath)

        If bytSetResult <> 0 Then

            M_Common.DisplayError(DNA_INT.DNA_Error(bytResult).Trim, "Error", False)
            Return blnRV

        End If

        tMySerialNumber = ProductKey
        bytProtOK = DNA_INT.DNA_Validate(tMySerialNumber)

        ' Nothing compared with an Int16 is zero, so this branch runs for any non-zero validation
        ' result.
        If bytProtOK <> Nothing Then

            ShowHelpTopic("activation")

            'Display Activation/Evaluation form
            F_SplashScreen.Hide()

            bytResult = DNA_INT.DNA_ProtectionOK(tMySerialNumber, 2, 1)

            Select Case bytResult
                ' Zero or negative results fall through to the True return below.
                Case Is > 0
                    ' When the evaluation has ended, the call still returns False, but no error
                    ' box is shown.
                    If bytResult <> bytEvaluationEnded Then
                        M_Common.DisplayError(DNA_INT.DNA_Error(bytResult).Trim, "Error", False)
                    End If
                    Return blnRV
            End Select
        End If

        Return Not blnRV


    End Function

    Public Sub CheckForUpdateNow(ByVal AppPath As String)
        CheckForUpdate("checknow", AppPath)
    End Sub

    Public Sub CheckForUpdateSilent(ByVal AppPath As String)
        CheckForUpdate("silent", AppPath)
    End Sub

    ''' <summary>
    ''' Keeps only the accepted characters in their original order, then cuts the result to
    ''' mhMaxInfoTagLength. For example, "a b!c" becomes "abc", and 620 accepted characters become
    ''' the first 500. InfoTag must not be Nothing.
    ''' </summary>
    Public Function CleanInfoTag(InfoTag As String) As String
        If InfoTag.Length <= 0 Then Return ""

        Dim AcceptedCharacters As String
        Dim strCleanedTag As String = ""
        Dim hCount As Int16
        Dim strFoundChar As String = ""
        Dim intIndex As Int32

        'Clean Info Tag, only valid characters are kept
        AcceptedCharacters =
            "0123456789abcdefghijklmnopqrstuvwzyzABCDEFGHIJKLMNOPQRSTUVWXYZ-" &
            ",@"

        For intIndex = 0 To InfoTag.Length - 1
            strFoundChar = InfoTag.Substring(intIndex, 1)

            If AcceptedCharacters.Contains(strFoundChar) Then
                strCleanedTag = strCleanedTag & strFoundChar
            End If
        Next

        hCount = CType(strCleanedTag.Length, Int16)

        If hCount > mhMaxInfoTagLength Then
            hCount = mhMaxInfoTagLength
        End If

        Return strCleanedTag.Substring(0, hCount)

    End Function

    ''' <summary>
    ''' The code must be exactly mhCodeLength (16) characters, all taken from strBaseChar.
    ''' IsActivationCode changes only the wording of the error message.
    ''' </summary>
    Public Function CodeOK(ByVal TestCode As String,
                           ByRef ErrorMsg As String,
                           Optional ByVal IsActivationCode As Boolean = True) _
                           As Boolean

        Dim tActEval As String
        Dim blnRV As Boolean = False

        If TestCode.Length <> mhCodeLength Then
            ErrorMsg = "The code must be " & mhCodeLength.ToString & " characters"
        Else
            'Deal with evaluation string
            tActEval = ""
            If Not IsActivationCode Then
                tActEval = "evaluation"
            ElseIf IsActivationCode Then
                tActEval = "activation"
            End If
            tActEval = tActEval & " code"

            ' CharactersOK clears ErrorMsg, so a valid code returns True with an empty ErrorMsg.
            If CharactersOK(TestCode, tActEval, strBaseChar, ErrorMsg) _
               Then Return True

        End If

        Return blnRV

    End Function

    ''' <summary>
    ''' Hashes dna.dll in the startup folder and compares the result with the decrypted MD5HashCode.
    ''' A missing file or a mismatch shows the reinstall message and returns False.
    ''' </summary>
    Public Function DNAFileValid() As Boolean

        Dim tDNA_DLL As String
        Dim tMD5Hash As String
        Dim blnRV As Boolean = False

        'Get dna.dll path
        tDNA_DLL = Application.StartupPath & "\dna.dll"

        'Check if exists
        If Not (System.IO.File.Exists(tDNA_DLL)) Then

            ReinstallMsg("License validation file DNA.DLL not found")

        Else
            'Calculate MD5 hash
            tMD5Hash = DNA_INT.MD5File(tDNA_DLL)

            'Compare with value stored here by vendor
            If tMD5Hash <> MD5HashCode Then

                ReinstallMsg("File DNA.DLL is not valid")

            Else
                'Everything OK
                Return True
            End If
        End If
        Return blnRV
    End Function

    Public Function EmailOK(ByVal TestEmail As String,
                            ByRef ErrorMsg As String,
                            Optional EmailRequired As Boolean = False) _
                            As Boolean

        'Test to see if email is required but missing
        Dim blnRV As Boolean = False

        If EmailRequired AndAlso TestEmail.Length <= 0 Then
            ErrorMsg = "An email address is requied"

        ElseIf TestEmail.Length > mhMaxEmailLength Then
            ErrorMsg =
                "The email address cannot exceed " _
                & mhMaxEmailLength.ToString & " characters"

        Else
            If CharactersOK(TestEmail, "email address", strBaseChar & strExtraChar, ErrorMsg) Then

                Dim EmailSplit() As String
                'Test to see if valid email address format
                EmailSplit = TestEmail.Split("@"c)

                'Must be exactly one at sign
                If EmailSplit.GetUpperBound(0) <> 1 Then
                    ErrorMsg = mtEmailError
                Else
                    EmailSplit = EmailSplit(1).Split("."c)
                    ' "user@host" gives a domain with one part, so the upper bound is 0.
                    If EmailSplit.GetUpperBound(0) <= 0 Then
                        'There must be at least one dot after the @ sign
                        ErrorMsg = mtEmailError
                    Else
                        Return True
                    End If
                End If
            End If
        End If
        Return blnRV

    End Function

    ''' <summary>
    ''' Allows 1 to 16 characters from the base set plus comma and at-sign. This literal is longer
    ''' than strBaseChar, so the error text also names the comma and the at-sign.
    ''' </summary>
    Public Function PasswordOK(ByVal TestPassword As String, ByRef ErrorMsg As String) _
        As Boolean

        Dim blnRV As Boolean = False

        If TestPassword.Length < 1 OrElse TestPassword.Length > 16 _
            Then

            ErrorMsg = "The password must be 1-16 characters"

        ElseIf CharactersOK(TestPassword, "password", "0123456789abcdefghijklmnopqrstuvwzyzABCDEFGHIJKLMNOPQRSTUVWXYZ-,@", ErrorMsg) _
        Then

            Return True

        End If

        Return blnRV

    End Function

    Public Sub ShowHelpTopic(ByVal TopicName As String)
        DisplayHelp(mtHelpFileName, TopicName)
    End Sub


    ''' <summary>
    ''' Only an EVAL_CODE of "1" counts as evaluation. Any other value, including an empty one,
    ''' reports the application as activated.
    ''' </summary>
    Public ReadOnly Property AppActivated() As Boolean
        Get
            Dim tApp_Eval As String

            tApp_Eval = DNA_INT.DNA_Param("EVAL_CODE")

            If tApp_Eval = "1" Then
                Return False
            End If

            Return True

        End Get
    End Property

    ''' <summary>
    ''' AppName only has an effect if the common path is still empty. After the constructor has run,
    ''' this property always returns the path that was set first.
    ''' </summary>
    Public ReadOnly Property AppCommonPath(Optional ByVal AppName As String = "") As String
        Get
            SetCommonPath(AppName)
            Return mtAppCommonPath
        End Get
    End Property

    Public ReadOnly Property AppName() As String
        Get
            Return mtAppName
        End Get
    End Property

    ''' <summary>
    ''' This path, like the one built in ActivationOK, relies on mtAppCommonPath having been set in
    ''' the constructor.
    ''' </summary>
    Public ReadOnly Property CDMFilePath() As String
        Get
            Return mtAppCommonPath & mtAppName & ".CDM"
        End Get
    End Property

    Public ReadOnly Property CodeLength() As Int16

        Get
            Return mhCodeLength
        End Get
    End Property


    Public ReadOnly Property HelpFile() As String
        Get
            Return mtHelpFileName & ".CHM"
        End Get
    End Property

    ''' <summary>
    ''' The value is decrypted again on every read.
    ''' </summary>
    Public ReadOnly Property MD5HashCode() As String
        Get
            'MD5 signature of dna.dll
            Dim myDecryptor As New C_Decrypt()
            myDecryptor.EncryptedString = aLxw
            Return myDecryptor.PlainText
        End Get

    End Property

    Public ReadOnly Property MaxEmailLength() As Int16

        Get
            Return mhMaxEmailLength
        End Get
    End Property
    Public ReadOnly Property MaxInfoTagLength() As Int16

        Get
            Return mhMaxInfoTagLength
        End Get
    End Property
    Public ReadOnly Property ProductKey() As String
        Get
            'This is the unique key for the application, stored encrypted
            Dim myDecryptor As New C_Decrypt()
            myDecryptor.EncryptedString = anNn
            Return myDecryptor.PlainText
        End Get
    End Property

    Private Function CharactersOK(ByVal TestString As String,
                ByVal StringName As String,
                ByVal CharString As String,
                ByRef ErrorMsg As String) _
                As Boolean

        'This function checks the input string to be sure each character
        '   is included in CharString. If validation fails, the function returns
        '   False and ErrorMsg describes the allowed characters.
        '   Otherwise ErrorMsg is cleared. If the function
        '   returns True, no error occurred

        'Check if the string contains invalid characters

        Dim intNdx As Int32
        Dim blnRV As Boolean = False
        ErrorMsg = ""

        For intNdx = 0 To TestString.Length - 1

            'Check next character
            If Not CharString.Contains(TestString.Substring(intNdx, 1)) Then

                'Invalid character found
                With New System.Text.StringBuilder
                    'Base error message
                    .Append("The ")
                    .Append(StringName)
                    .Append(" may contain")
                    .Append(vbCrLf)
                    .Append("only 0-9, a-z, A-Z plus dash (-)")
                    'Check if more characters allowed
                    If CharString.Length > strBaseChar.Length Then

                        'comma and @ sign plus
                        .Append(",")
                        .Append(vbCrLf)
                        .Append("comma (,) and at-sign (@)")
                    End If

                    'Display message
                    ErrorMsg = .ToString
                End With

                Return blnRV
            End If
        Next
        'No unacceptable characters present

        Return True

    End Function

    ''' <summary>
    ''' Runs "&lt;AppPath&gt;\&lt;mtAppName&gt; Update.exe" with "/" plus CheckType. For example,
    ''' "silent" passes "/silent". The process is started and not waited for.
    ''' </summary>
    Private Sub CheckForUpdate(ByVal CheckType As String, ByVal AppPath As String)
        'CheckType should contain:
        'checknow - it will check to see if NewVersion.exe needs to be run or not.
        '               Depending if the user wants to check for dual text update daily or not this will run
        '               automatically on startup or if told to manually from the help menu.
        'silent - Simply start NewVersion.exe without showing the form

        Dim OUFO As New tgs_strings.C_Strings

        Dim myProcess As New System.Diagnostics.ProcessStartInfo
        With myProcess
            .FileName = OUFO.AddChar(AppPath, "\") _
                & mtAppName & " Update.exe"
            .Arguments = "/" & CheckType
        End With
        OUFO = Nothing

        If System.IO.File.Exists(myProcess.FileName) Then
            'Start Update app
            System.Diagnostics.Process.Start(myProcess)
        Else
            ReinstallMsg("Update application not found")
        End If

    End Sub

    ''' <summary>
    ''' Looks for the help file only in the common data folder and returns without a message if it
    ''' is absent. A topic of "activation" opens "activation.htm".
    ''' </summary>
    Private Sub DisplayHelp(ByVal HelpFilename As String, ByVal TopicName As String)

        Dim TaskPane As Control
        Dim strCommonHelpFile As String

        'Help file in the common application data folder
        strCommonHelpFile = mtAppCommonPath & HelpFilename & ".chm"

        If Not System.IO.File.Exists(strCommonHelpFile) Then
            Exit Sub
        End If

        'Begin Help
        TaskPane = New Control
        ' A bare Control serves as the parent because this class has no form of its own.
        Help.ShowHelp(TaskPane, strCommonHelpFile,
                      HelpNavigator.Topic, TopicName & ".htm")

    End Sub

    Private Sub ReinstallMsg(ByVal ErrMsg As String)

        With New C_StringBuilder
            .AppendString(ErrMsg)
            .AppendString(vbCrLf)
            .AppendString(vbCrLf)
            .AppendString("To fix, try reinstalling ")
            .AppendString(mtAppName)

            M_Common.DisplayError(.FullText, "Error", False)
        End With

    End Sub


    ''' <summary>
    ''' For example, "C:\ProgramData" becomes "C:\ProgramData\Double Text\". The trailing backslash
    ''' lets callers append file names directly.
    ''' </summary>
    Private Sub SetCommonPath(Optional ByVal AppName As String = "")
        If mtAppCommonPath.Length > 0 Then Exit Sub

        mtAppCommonPath = Environment.GetFolderPath(
                            Environment.SpecialFolder.CommonApplicationData)


        If Not mtAppCommonPath.EndsWith("\") Then

            mtAppCommonPath = mtAppCommonPath & "\"

        End If

        If AppName.Length <= 0 Then
            mtAppCommonPath = mtAppCommonPath & "Double Text"
        Else
            mtAppCommonPath = mtAppCommonPath & AppName
        End If

        mtAppCommonPath = mtAppCommonPath & "\"

    End Sub

End Class
