''' <summary>
''' Stand-in for DNA_INT, the wrapper of the vendor's licence library (dna.dll), which can't be
''' had. It always refuses: the CDM path, validation and protection all fail with one error code,
''' and an unlicensed copy is an evaluation. MD5File computes a real MD5 of the file.
''' </summary>
Public Module DNA_INT

    Private Const intNOT_LICENSED As Short = 1

    Public Function DNA_SetCDMPathName(ByVal CDMPathName As String) As Short
        Return intNOT_LICENSED
    End Function

    Public Function DNA_Validate(ByVal SerialNumber As String) As Short
        Return intNOT_LICENSED
    End Function

    Public Function DNA_ProtectionOK(ByVal SerialNumber As String, ByVal P1 As Integer, ByVal P2 As Integer) As Short
        Return intNOT_LICENSED
    End Function

    Public Function DNA_Error(ByVal ErrorCode As Short) As String
        Return "Licence check refused (error " & ErrorCode & "): the licence library is not installed."
    End Function

    Public Function DNA_Param(ByVal Name As String) As String
        If Name = "EVAL_CODE" Then Return "1"
        Return ""
    End Function

    Public Function MD5File(ByVal FilePath As String) As String
        Using loMD5 As System.Security.Cryptography.MD5 = System.Security.Cryptography.MD5.Create(),
              loStream As System.IO.FileStream = System.IO.File.OpenRead(FilePath)
            Return BitConverter.ToString(loMD5.ComputeHash(loStream)).Replace("-", "").ToLower
        End Using
    End Function

End Module
