''' <summary>
''' ライセンス（試用版・製品版）の判定に使う値と処理です。
''' </summary>
Public Module Regist

    ''' <summary>
    ''' 0:試用版 1:製品版
    ''' </summary>
    Public PC_Mode As Integer

    ''' <summary>
    ''' レジストリに登録されているPCコード
    ''' </summary>
    Public Reg_PCCode As String

    ''' <summary>
    ''' このPCのPCコード
    ''' </summary>
    Public Get_PCCode As String

    ''' <summary>
    ''' HKEY_CURRENT_USER\Software\(アプリ名) に値を書き込みます。
    ''' </summary>
    Public Sub Set_RegistKey(ByVal App As String, ByVal Name As String, ByVal Value As String)
        ' CreateSubKey opens the key or creates it if needed. A String value is stored as REG_SZ.
        Using Key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\" & App)
            Key.SetValue(Name, Value)
        End Using
    End Sub

    ''' <summary>
    ''' HKEY_CURRENT_USER\Software\(アプリ名) の値を読み込みます。無い場合は "" を返します。
    ''' </summary>
    Public Function Get_RegistKey(ByVal App As String, ByVal Name As String) As String
        ' The key is opened read-only. A missing key returns "", and a missing value name returns
        ' "" through the GetValue default.
        Using Key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\" & App)
            If Key Is Nothing Then Return ""
            Return CStr(Key.GetValue(Name, ""))
        End Using
    End Function

    ''' <summary>
    ''' コンピュータ名とユーザー名からこのPCのPCコードを作ります。
    ''' </summary>
    Public Function MakePcCode() As String
        Using Md5 As MD5 = MD5.Create()
            ' The machine name and user name are joined with a backslash, so two users on one
            ' machine get different codes. Only the first 8 of the 16 MD5 bytes are kept.
            ' BitConverter gives uppercase hex such as "0A-1B-…", and removing the dashes leaves
            ' 16 characters.
            Dim Hash As Byte() = Md5.ComputeHash(Encoding.UTF8.GetBytes(Environment.MachineName & "\" & Environment.UserName))
            Return BitConverter.ToString(Hash, 0, 8).Replace("-", "")
        End Using
    End Function

End Module
