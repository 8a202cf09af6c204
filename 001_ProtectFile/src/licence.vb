''' <summary>
''' ライセンスキー入力画面です。
''' </summary>
Public Class licence

    ''' <summary>
    ''' 起動時にこのPCのPCコードを表示します。
    ''' </summary>
    Private Sub licence_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' CheckKey is later given this displayed text as the PC code.
        Txt_PcCode.Text = MakePcCode()
    End Sub

    ''' <summary>
    ''' 登録ボタンクリック時の処理
    ''' </summary>
    Private Sub Btn_Regist_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Regist.Click
        ' Trim makes a key of only spaces count as empty.
        If Trim(Txt_LicenceKey.Text) = "" Then
            MessageBox.Show("ライセンスキーを入力して下さい。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Txt_LicenceKey.Focus()
            Exit Sub
        End If

        ' The key is trimmed here the same way as in the empty check above.
        If Not CheckKey(Txt_PcCode.Text, Trim(Txt_LicenceKey.Text)) Then
            MessageBox.Show("ライセンスキーが正しくありません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' This runs only when CheckKey accepts the key. It writes a freshly computed code, not the
        ' textbox value, as PC_Code under HKCU\Software\ProtectFile.
        Set_RegistKey("ProtectFile", "PC_Code", MakePcCode())
        MessageBox.Show("ライセンスを登録しました。" + vbCrLf + "プログラムを再起動して下さい。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Me.Close()
    End Sub

End Class
