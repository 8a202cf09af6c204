' 代替品（スタブ）: 販売元のライセンスキー照合はここでは入手できません。
' これはその代わりで、どのキーも常に拒否します。製品版にはなりません。

''' <summary>
''' 販売元のライセンスキー照合の代替品です。
''' </summary>
Public Module LicenceKeyCheck

    ''' <summary>
    ''' PCコードに対するライセンスキーを照合します。（常に False）
    ''' </summary>
    Public Function CheckKey(ByVal PcCode As String, ByVal LicenceKey As String) As Boolean
        Return False
    End Function

End Module
