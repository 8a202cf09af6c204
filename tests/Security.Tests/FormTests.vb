''' <summary>
''' テスト用: 各テストで作業フォルダを作り、プログラムのメイン フォームを表示します。
''' </summary>
Public MustInherit Class FormTests(Of TForm As {Form, New})
    Implements IDisposable

    ''' <summary>
    ''' Each test instance gets a new random folder under the temp path, so tests never share files.
    ''' </summary>
    Protected ReadOnly Work As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
    Protected ReadOnly Form As New TForm()

    Public Sub New()
        Form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Form.Close()
        ' The form is closed first, and then the folder is deleted recursively along with
        ' everything the test wrote into it.
        Directory.Delete(Work, True)
    End Sub

    ''' <summary>
    ''' コントロールのイベントを、利用者の操作と同じ On～ メソッドから起こします。
    ''' </summary>
    Protected Shared Sub Raise(ByVal Target As Control, ByVal Method As String, ByVal e As EventArgs)
        ' The protected On… method is found by name on Control. Any exception it throws comes back
        ' wrapped in TargetInvocationException.
        GetType(Control).GetMethod(Method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Target, {e})
    End Sub

End Class
