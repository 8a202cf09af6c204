''' <summary>
''' 暗号化・複合化の処理です。（ProtectFile と UnProtectFile で共用します）
''' </summary>
Public Module Crypt

    ''' <summary>
    ''' 複合化できなかった場合に True になります。
    ''' </summary>
    Public Error_Flag As Boolean

    '暗号化ファイルの先頭に暗号化して書き込む目印（パスワードの確認用）
    Private ReadOnly Prc_Mark As Byte() = Encoding.ASCII.GetBytes("PRC1")

    ''' <summary>
    ''' パスワードから鍵と初期化ベクタを作ります。
    ''' </summary>
    Private Function CreateAes(ByVal PassWord As String) As Aes
        ' The key and IV come only from the password, a fixed ASCII salt and 1000 iterations, so
        ' the same password always rebuilds the same pair. That is how DecryptString and
        ' DecryptFile can reverse the encryption with nothing but the password. Successive
        ' GetBytes calls continue one derived stream, so the first 32 bytes are the key and the
        ' next 16 are the IV; swapping the two calls would change both.
        Dim DeriveBytes As New Rfc2898DeriveBytes(PassWord, Encoding.ASCII.GetBytes("ProtectFile"), 1000)
        Dim AesAlg As Aes = Aes.Create()
        ' A 32-byte key selects AES-256, and the 16-byte IV matches the AES block size.
        AesAlg.Key = DeriveBytes.GetBytes(32)
        AesAlg.IV = DeriveBytes.GetBytes(16)
        Return AesAlg
    End Function

    ''' <summary>
    ''' 文字列を暗号化して Base64 の文字列で返します。
    ''' </summary>
    Public Function EncryptString(ByVal Str As String, ByVal Key As String) As String
        ' The default CBC mode with PKCS7 padding pads the text up to a whole 16-byte block. For
        ' example, 10 UTF-8 bytes become 16 cipher bytes, which is 24 Base64 characters; exactly
        ' 16 bytes become 32.
        Dim Bytes As Byte() = Encoding.UTF8.GetBytes(Str)
        Using AesAlg As Aes = CreateAes(Key)
            Return Convert.ToBase64String(AesAlg.CreateEncryptor().TransformFinalBlock(Bytes, 0, Bytes.Length))
        End Using
    End Function

    ''' <summary>
    ''' EncryptString で暗号化した文字列を元に戻します。
    ''' </summary>
    Public Function DecryptString(ByVal Str As String, ByVal Key As String) As String
        ' Bad Base64 throws FormatException. A wrong key typically fails the padding check with a
        ' CryptographicException, and neither exception is caught here.
        Dim Bytes As Byte() = Convert.FromBase64String(Str)
        Using AesAlg As Aes = CreateAes(Key)
            Return Encoding.UTF8.GetString(AesAlg.CreateDecryptor().TransformFinalBlock(Bytes, 0, Bytes.Length))
        End Using
    End Function

    ''' <summary>
    ''' ファイルを暗号化します。
    ''' </summary>
    Public Sub EncryptFile(ByVal InFile As String, ByVal OutFile As String, ByVal PassWord As String)
        ' The Using block disposes in reverse order, so Crypto is disposed first and writes the
        ' final padded block into OutStream before the file closes.
        Using AesAlg As Aes = CreateAes(PassWord), _
              InStream As New FileStream(InFile, FileMode.Open, FileAccess.Read), _
              OutStream As New FileStream(OutFile, FileMode.Create, FileAccess.Write), _
              Crypto As New CryptoStream(OutStream, AesAlg.CreateEncryptor(), CryptoStreamMode.Write)
            ' The marker goes through the encryptor, so it is stored as the first encrypted
            ' plaintext bytes. DecryptFile compares it after decrypting to detect a wrong
            ' password.
            Crypto.Write(Prc_Mark, 0, Prc_Mark.Length)
            InStream.CopyTo(Crypto)
        End Using
    End Sub

    ''' <summary>
    ''' 暗号化したファイルを複合化します。パスワードが違う場合は Error_Flag が True になります。
    ''' </summary>
    Public Sub DecryptFile(ByVal InFile As String, ByVal OutFile As String, ByVal PassWord As String)
        ' The flag is set to True up front, so every early exit keeps it True. That covers a
        ' marker mismatch, a CryptographicException and any other exception. Only a complete copy
        ' reaches the reset.
        Error_Flag = True
        Try
            Using AesAlg As Aes = CreateAes(PassWord), _
                  InStream As New FileStream(InFile, FileMode.Open, FileAccess.Read), _
                  Crypto As New CryptoStream(InStream, AesAlg.CreateDecryptor(), CryptoStreamMode.Read)
                Dim Mark(Prc_Mark.Length - 1) As Byte
                ' A short read counts as a failure just like a wrong marker. Exit Sub still
                ' disposes the streams and returns before the output file is created.
                If Crypto.Read(Mark, 0, Mark.Length) <> Mark.Length OrElse Not Mark.SequenceEqual(Prc_Mark) Then Exit Sub
                Using OutStream As New FileStream(OutFile, FileMode.Create, FileAccess.Write)
                    Crypto.CopyTo(OutStream)
                End Using
            End Using
            Error_Flag = False
        Catch ex As CryptographicException
            'パスワードが違う場合
        End Try
    End Sub

End Module
