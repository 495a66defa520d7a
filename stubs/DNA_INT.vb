''' <summary>
''' Stand-in for DNA_INT, the wrapper of the vendor's licence library (dna.dll), which can't be
''' had. It always refuses: the CDM path is taken, but validation and protection fail with an
''' error code. MD5File computes a real MD5 of the file.
''' </summary>
Public Module DNA_INT

    Private Const intNOT_LICENSED As Short = 1

    Public Function DNA_SetCDMPathName(ByVal CDMPathName As String) As Short
        Return 0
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
        Return ""
    End Function

    Public Function MD5File(ByVal FilePath As String) As String
        Using loMD5 As System.Security.Cryptography.MD5 = System.Security.Cryptography.MD5.Create(), _
              loStream As System.IO.FileStream = System.IO.File.OpenRead(FilePath)
            Return BitConverter.ToString(loMD5.ComputeHash(loStream)).Replace("-", "").ToLower
        End Using
    End Function

End Module
