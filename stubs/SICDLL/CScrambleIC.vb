''' <summary>
''' Stand-in for the SICDLL library, which can't be had here: a keyed, reversible scramble with
''' just the two calls CFS makes. Each byte of the UTF-8 text is XORed with a SHA-256 keystream
''' drawn from all three keys, and the result is written as Base64, so it stays intact through
''' StreamWriter and StreamReader. Only the same keys give the text back; "" stays "".
''' </summary>
Public Class CScrambleIC

    Public Function Encrypt(ByVal strKey1 As String, ByVal strKey2 As String, ByVal strPrivateKey As String, ByVal strText As String) As String
        If strText = "" Then Return ""
        Return Convert.ToBase64String(Scramble(Encoding.UTF8.GetBytes(strText), strKey1, strKey2, strPrivateKey))
    End Function

    Public Function Decrypt(ByVal strKey1 As String, ByVal strKey2 As String, ByVal strPrivateKey As String, ByVal strText As String) As String
        If strText = "" Then Return ""
        Return Encoding.UTF8.GetString(Scramble(Convert.FromBase64String(strText), strKey1, strKey2, strPrivateKey))
    End Function

    Private Shared Function Scramble(ByVal aData() As Byte, ByVal ParamArray aKeys() As String) As Byte()
        Dim aSeed() As Byte = Encoding.UTF8.GetBytes(String.Join(ChrW(0), aKeys))
        Dim aBlock() As Byte = Nothing

        Using sha As SHA256 = SHA256.Create()
            For i As Integer = 0 To aData.Length - 1
                If i Mod 32 = 0 Then aBlock = sha.ComputeHash(aSeed.Concat(BitConverter.GetBytes(i \ 32)).ToArray())
                aData(i) = aData(i) Xor aBlock(i Mod 32)
            Next
        End Using

        Return aData
    End Function

End Class
