''' <summary>
''' Turns a string into a fixed-length Base64 text digest: each function encodes the input as UTF-8,
''' hashes those bytes with one .NET algorithm and Base64-encodes the hash. The functions share no
''' state and need no call order, since each builds its own hash object per call. The variants that
''' take Salt use its UTF-8 bytes as the HMAC key, so the same text with a different Salt gives a
''' different result. The output is one-way and cannot be turned back into the input, so callers
''' compare digests rather than decode them.
''' </summary>
Module Security
    ''' <summary>
    ''' MD5 yields 16 bytes, so the result is always 24 Base64 characters ending in '=='. An empty
    ''' string still hashes to a full-length value.
    ''' </summary>
    Function EncryptStringMD5(ByVal PlainTextString As String) As String

        ' A Nothing input makes GetBytes throw ArgumentNullException, and no function here catches
        ' it.
        Dim ByteSourceText As Byte() = System.Text.Encoding.UTF8.GetBytes(PlainTextString)
        Dim Md5 As New System.Security.Cryptography.MD5CryptoServiceProvider()

        Dim ByteHash As Byte() = Md5.ComputeHash(ByteSourceText)

        Return Convert.ToBase64String(ByteHash)

    End Function
    ''' <summary>
    ''' The output depends on both strings together, and like plain MD5 it is 24 characters long.
    ''' </summary>
    Function EncryptStringHMACMD5(ByVal PlainTextString As String, ByVal Salt As String) As String
        Dim ByteSourceText As Byte() = System.Text.Encoding.UTF8.GetBytes(PlainTextString)
        ' A Nothing Salt fails at its own GetBytes call, the same way a Nothing input does.
        Dim Hmacmd5 As New System.Security.Cryptography.HMACMD5(System.Text.Encoding.UTF8.GetBytes(Salt))
        Dim ByteHash As Byte() = Hmacmd5.ComputeHash(ByteSourceText)
        Return Convert.ToBase64String(ByteHash)
    End Function
    ''' <summary>
    ''' HMAC-SHA1 gives a 20-byte hash, which Base64-encodes to 28 characters ending in one '='.
    ''' </summary>
    Function EncryptStringHMACSHA1(ByVal PlainTextString As String, ByVal Salt As String) As String
        Dim ByteSourceText As Byte() = System.Text.Encoding.UTF8.GetBytes(PlainTextString)
        Dim Hmacsha1 As New System.Security.Cryptography.HMACSHA1(System.Text.Encoding.UTF8.GetBytes(Salt))
        Dim ByteHash As Byte() = Hmacsha1.ComputeHash(ByteSourceText)
        Return Convert.ToBase64String(ByteHash)
    End Function
    ''' <summary>
    ''' A 32-byte hash gives 44 Base64 characters.
    ''' </summary>
    Function EncryptStringHMACSHA256(ByVal PlainTextString As String, ByVal Salt As String) As String
        Dim ByteSourceText As Byte() = System.Text.Encoding.UTF8.GetBytes(PlainTextString)
        Dim Hmacsha256 As New System.Security.Cryptography.HMACSHA256(System.Text.Encoding.UTF8.GetBytes(Salt))
        Dim ByteHash As Byte() = Hmacsha256.ComputeHash(ByteSourceText)
        Return Convert.ToBase64String(ByteHash)
    End Function
    ''' <summary>
    ''' A 48-byte hash divides evenly into 3-byte groups, giving 64 Base64 characters with no
    ''' padding.
    ''' </summary>
    Function EncryptStringHMACSHA384(ByVal PlainTextString As String, ByVal Salt As String) As String
        Dim ByteSourceText As Byte() = System.Text.Encoding.UTF8.GetBytes(PlainTextString)
        Dim Hmacsha384 As New System.Security.Cryptography.HMACSHA384(System.Text.Encoding.UTF8.GetBytes(Salt))
        Dim ByteHash As Byte() = Hmacsha384.ComputeHash(ByteSourceText)
        Return Convert.ToBase64String(ByteHash)
    End Function
    ''' <summary>
    ''' A 64-byte hash gives 88 Base64 characters ending in '=='.
    ''' </summary>
    Function EncryptStringHMACSHA512(ByVal PlainTextString As String, ByVal Salt As String) As String
        Dim ByteSourceText As Byte() = System.Text.Encoding.UTF8.GetBytes(PlainTextString)
        Dim Hmacsha512 As New System.Security.Cryptography.HMACSHA512(System.Text.Encoding.UTF8.GetBytes(Salt))
        Dim ByteHash As Byte() = Hmacsha512.ComputeHash(ByteSourceText)
        Return Convert.ToBase64String(ByteHash)
    End Function
    ''' <summary>
    ''' RIPEMD-160 yields 20 bytes, so the result is 28 characters, the same length as the SHA-1
    ''' variants.
    ''' </summary>
    Function EncryptStringHMACRIPEMD160(ByVal PlainTextString As String, ByVal Salt As String) As String
        Dim ByteSourceText As Byte() = System.Text.Encoding.UTF8.GetBytes(PlainTextString)
        Dim HMACRIPEMD160Managed As New System.Security.Cryptography.HMACRIPEMD160(System.Text.Encoding.UTF8.GetBytes(Salt))
        Dim ByteHash As Byte() = HMACRIPEMD160Managed.ComputeHash(ByteSourceText)
        Return Convert.ToBase64String(ByteHash)
    End Function
    ''' <summary>
    ''' The hash is unkeyed, so equal input always gives the same 28-character result. UTF-8
    ''' encoding does not depend on the machine's culture.
    ''' </summary>
    Function EncryptStringSHA1(ByVal PlainTextString As String) As String
        Dim ByteSourceText As Byte() = System.Text.Encoding.UTF8.GetBytes(PlainTextString)
        Dim Sha1 As New System.Security.Cryptography.SHA1Managed
        Dim ByteHash As Byte() = Sha1.ComputeHash(ByteSourceText)
        Return Convert.ToBase64String(ByteHash)
    End Function
    ''' <summary>
    ''' 32 bytes give 44 characters.
    ''' </summary>
    Function EncryptStringSHA256(ByVal PlainTextString As String) As String
        Dim ByteSourceText As Byte() = System.Text.Encoding.UTF8.GetBytes(PlainTextString)
        Dim Sha256 As New System.Security.Cryptography.SHA256Managed
        Dim ByteHash As Byte() = Sha256.ComputeHash(ByteSourceText)
        Return Convert.ToBase64String(ByteHash)
    End Function
    ''' <summary>
    ''' 48 bytes give 64 characters.
    ''' </summary>
    Function EncryptStringSHA384(ByVal PlainTextString As String) As String
        Dim ByteSourceText As Byte() = System.Text.Encoding.UTF8.GetBytes(PlainTextString)
        Dim Sha384 As New System.Security.Cryptography.SHA384Managed
        Dim ByteHash As Byte() = Sha384.ComputeHash(ByteSourceText)
        Return Convert.ToBase64String(ByteHash)
    End Function
    ''' <summary>
    ''' 64 bytes give 88 characters.
    ''' </summary>
    Function EncryptStringSHA512(ByVal PlainTextString As String) As String
        Dim ByteSourceText As Byte() = System.Text.Encoding.UTF8.GetBytes(PlainTextString)
        Dim Sha512 As New System.Security.Cryptography.SHA512Managed
        Dim ByteHash As Byte() = Sha512.ComputeHash(ByteSourceText)
        Return Convert.ToBase64String(ByteHash)
    End Function
End Module
