Imports System.Security.Cryptography
Imports System.Text
Imports Microsoft.Win32

''' <summary>
''' Holds the product's registry names and this installation's authorization code, and turns text
''' into short key codes. LoadAuthCode fills StrAuthCode from the registry or creates it, and
''' GenerateKeyCode hashes any string.
''' </summary>
Module mdlkeycode

    Public Const STRPRODUCTGROUPNAME As String = "CydeVex"
    Public Const STRAPPLICATIONNAME As String = "SynergyPDF"
    Public StrAuthCode As String = ""

    Public Function FilterCRLF(ByVal StrText As String) As String
        Return Replace(Replace(StrText, vbCr, ""), vbLf, "")
    End Function

    'This installation's authorization code: made once, then kept in the registry under the product key
    Public Sub LoadAuthCode()
        Dim StrKey As String = "SOFTWARE\" & STRPRODUCTGROUPNAME & "\" & STRAPPLICATIONNAME & "\"
        StrAuthCode = RegValue(RegistryHive.CurrentUser, StrKey, "AuthCode", "")
        If StrAuthCode = "" Then
            ' The N format gives 32 hex digits with no hyphens. The code is stored so that later
            ' runs reuse it.
            StrAuthCode = Guid.NewGuid.ToString("N").ToUpper
            WriteToRegistry(RegistryHive.CurrentUser, StrKey, "AuthCode", StrAuthCode)
        End If
    End Sub

    Public Function GenerateKeyCode(ByVal StrText As String) As String
        Using Sha As SHA256 = SHA256.Create
            ' Only the first 10 of the 32 SHA-256 bytes are kept, written as hex pairs joined by
            ' hyphens, which makes 29 characters. The same text always gives the same code, and a
            ' change of letter case alters it.
            Return BitConverter.ToString(Sha.ComputeHash(Encoding.UTF8.GetBytes(StrText)), 0, 10)
        End Using
    End Function

End Module
