Public Module Module_JK_Funkcje

    ' The library's own key, used where the caller gives none.
    Const _Klucz_Wlasny As String = "JK_Bibliotekax_3_5"

    ' Encrypts the text with AES under a key made from the SHA-256 hash of _Klucz, and returns the
    ' random IV followed by the ciphertext as Base64. The library only ever encrypts.
    Public Function JK_Kr(ByVal _Tekst As String, ByVal _Szyfruj As Boolean, ByVal _Klucz As String) As String

        If _Klucz = "" Then _Klucz = _Klucz_Wlasny

        Using aes As Aes = Aes.Create()
            aes.Key = SHA256.Create().ComputeHash(Encoding.UTF8.GetBytes(_Klucz))
            Dim dane As Byte() = Encoding.UTF8.GetBytes(_Tekst)
            Dim szyfr As Byte() = aes.CreateEncryptor().TransformFinalBlock(dane, 0, dane.Length)
            Return Convert.ToBase64String(aes.IV.Concat(szyfr).ToArray)
        End Using

    End Function

    ' Returns the text ending with _Znak, adding it where it is missing.
    Public Function JK_LastChar(ByVal _Tekst As String, ByVal _Znak As String) As String

        If _Tekst.EndsWith(_Znak) Then Return _Tekst
        Return _Tekst & _Znak

    End Function

End Module
