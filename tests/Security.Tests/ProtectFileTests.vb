Imports ProtectFile.Regist

''' <summary>
''' 001_ProtectFile（暗号化プログラム）のテストです。
''' </summary>
Public Class ProtectFileTests
    Inherits FormTests(Of ProtectFile.Form1)

    ''' <summary>
    ''' テキストとバイナリの2つのファイルを作ります。
    ''' </summary>
    Friend Shared Function MakeFiles(ByVal Folder As String) As String()
        ' The Japanese file name exercises non-ASCII paths.
        Dim Text As String = Path.Combine(Folder, "メモ.txt")
        Dim Binary As String = Path.Combine(Folder, "data.bin")
        File.WriteAllText(Text, "暗号化のテストです。")
        ' Byte i is i*7 mod 256; for example, i=37 gives 259 mod 256 = 3. The result is a varied
        ' 5000-byte pattern rather than a constant fill.
        File.WriteAllBytes(Binary, Enumerable.Range(0, 5000).Select(Function(i) CByte(i * 7 Mod 256)).ToArray())
        Return {Text, Binary}
    End Function

    ''' <summary>
    ''' 暗号化開始ボタンでファイルを暗号化します。PasFile が "" でなければパスワードも保存します。
    ''' </summary>
    Friend Shared Function Encrypt(ByVal Form As ProtectFile.Form1, ByVal Files As String(), ByVal Folder As String, ByVal PassWord As String, ByVal PasFile As String) As List(Of String)
        For Each FileName As String In Files
            Form.DataGridView1.Rows.Add(FileName)
        Next
        Form.Txt_Out_File.Text = Folder
        Form.Txt_PassWord.Text = PassWord
        ' An empty PasFile leaves the option unticked, so no password file is written.
        Form.ChkPassSave.Checked = PasFile <> ""
        Form.Txt_New_KeyFile.Text = PasFile
        ' The first answer is Yes to the confirmation and the second is OK to the result message.
        ' Texts(1) is therefore the result text.
        Using Answer As New ModalAnswer(DialogResult.Yes, DialogResult.OK)
            Form.Btn_Start.PerformClick()
            ' The Texts list is returned and stays usable after the answerer is disposed.
            Return Answer.Texts
        End Using
    End Function

    <Fact>
    Public Sub Start_OpensTheWindowInTrialMode()
        ' This makes sure the registry key exists with an empty Dummy value. The later non-empty
        ' check shows that startup wrote to it.
        Set_RegistKey("ProtectFile", "Dummy", "")

        ' The whole program is started through Sub Main, not just the form.
        Dim Main As ProtectFile.Form1 = ModalAnswer.StartProgram(GetType(ProtectFile.Form1).Assembly)

        ' CheckKey always returns False, so no licence can be registered and the mode stays 0.
        Assert.Equal(0, PC_Mode)
        Assert.Equal("試用版(1MB以上のファイルは指定できません。)", Main.Lbl_Lest.Text)
        Assert.False(Main.DataGridView1.AllowDrop)
        Assert.True(Main.Button_Regist.Enabled)
        Assert.NotEqual("", Get_RegistKey("ProtectFile", "Dummy"))
        Assert.NotNull(Main.Icon)
        ' This checks the base class's form, not the one started from Sub Main.
        Assert.Equal(2, Form.ImageList1.Images.Count)
    End Sub

    <Fact>
    Public Sub AddFile_RefusesLargeFilesInTrial_AndListsAFileOnce()
        Dim Large As String = Path.Combine(Work, "large.dat")
        Using Stream As New FileStream(Large, FileMode.Create)
            ' 1024*1024+1 = 1048577 bytes is one byte over the trial limit. SetLength creates the
            ' file without writing any data.
            Stream.SetLength(1024 * 1024 + 1)
        End Using
        Dim Small As String = MakeFiles(Work)(0)

        ' The answers run in order: pick the large file, then OK the trial error, then pick the
        ' small file twice. The third pick is a duplicate and adds no row.
        Using Answer As New ModalAnswer(ModalAnswer.Choose(Large), DialogResult.OK, ModalAnswer.Choose(Small), ModalAnswer.Choose(Small))
            For i As Integer = 1 To 3
                Form.Btn_FileOpen.PerformClick()
            Next
            Assert.Equal("エラー:試用版では、1MB(1,024KB)以上のファイルは選択できません。", Answer.Texts(1))
        End Using
        Assert.Equal(1, Form.DataGridView1.Rows.Count)
        Assert.Equal(Small, Form.DataGridView1(0, 0).Value)
    End Sub

    <Fact>
    Public Sub DoubleClickRemovesAFile_AndClearEmptiesTheList()
        Form.DataGridView1.Rows.Add("/tmp/a.txt")
        Form.DataGridView1.Rows.Add("/tmp/b.txt")
        Form.DataGridView1.Rows.Add("/tmp/c.txt")

        ' Row 1 ("b") is made current, and the double-click removes the current row.
        Form.DataGridView1.CurrentCell = Form.DataGridView1(0, 1)
        Raise(Form.DataGridView1, "OnDoubleClick", EventArgs.Empty)
        Assert.Equal({"/tmp/a.txt", "/tmp/c.txt"}, Form.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(0).Value)).ToArray())

        Form.Btn_List_Clear.PerformClick()
        Assert.Equal(0, Form.DataGridView1.Rows.Count)
    End Sub

    <Fact>
    Public Sub FolderButton_SetsTheOutputFolder()
        Using Answer As New ModalAnswer(ModalAnswer.Choose(Work))
            Form.Btn_Folder.PerformClick()
        End Using
        Assert.Equal(Work, Form.Txt_Out_File.Text)
    End Sub

    <Fact>
    Public Sub PasswordFileOption_EnablesItsButton_AndUntickingClearsThePath()
        Dim PasFile As String = Path.Combine(Work, "key.pas")

        Form.ChkPassSave.Checked = True
        Assert.True(Form.Btn_KeyFileMake.Enabled)
        Using Answer As New ModalAnswer(ModalAnswer.Choose(PasFile))
            Form.Btn_KeyFileMake.PerformClick()
        End Using
        Assert.Equal(PasFile, Form.Txt_New_KeyFile.Text)

        Form.ChkPassSave.Checked = False
        Assert.False(Form.Btn_KeyFileMake.Enabled)
        Assert.Equal("", Form.Txt_New_KeyFile.Text)
    End Sub

    <Fact>
    Public Sub StartButton_RefusesMissingInput_AndStopsWhenNotConfirmed()
        Dim Texts As List(Of String)
        ' There are six button presses, and each one stops at the next missing input: five errors,
        ' then No to the final confirmation.
        Using Answer As New ModalAnswer(DialogResult.OK, DialogResult.OK, DialogResult.OK, DialogResult.OK, DialogResult.OK, DialogResult.No)
            Form.Btn_Start.PerformClick()
            Form.DataGridView1.Rows.Add(MakeFiles(Work)(0))
            Form.Btn_Start.PerformClick()
            Form.Txt_Out_File.Text = Work
            Form.Btn_Start.PerformClick()
            Form.Txt_PassWord.Text = "pass"
            Form.ChkPassSave.Checked = True
            Form.Btn_Start.PerformClick()
            Form.ChkPassSave.Checked = False
            ' A file with the same name in another folder would produce the same output name in
            ' the single output folder.
            Form.DataGridView1.Rows.Add(Path.Combine(Work, "別", "メモ.txt"))
            Form.Btn_Start.PerformClick()
            Form.DataGridView1.Rows.RemoveAt(1)
            Form.Btn_Start.PerformClick()
            Texts = Answer.Texts
        End Using

        Assert.Equal({"エラー:暗号化するファイルを追加して下さい。",
                      "エラー:保存先フォルダを選択して下さい。",
                      "エラー:パスワードを入力して下さい。",
                      "エラー:パスワード保存先を選択して下さい。",
                      "エラー:同じ名前のファイルが複数あります。" & vbCrLf & "保存先で上書きされるため、一緒に暗号化できません。",
                      "確認:ファイルを暗号化しますか？"}, Texts.ToArray())
        ' Because the confirmation was answered No, no .prc file may exist.
        Assert.Empty(Directory.GetFiles(Work, "*.prc"))
    End Sub

    <Fact>
    Public Sub StartButton_EncryptsEachFile_AndThePasswordFileGivesThePasswordBack()
        Dim Files As String() = MakeFiles(Work)
        Dim PasFile As String = Path.Combine(Work, "key.pas")

        Dim Texts = Encrypt(Form, Files, Work, "秘密pass", PasFile)

        Assert.StartsWith("確認:暗号化しました。", Texts(1))
        For Each FileName As String In Files
            ' The output name is the original name plus ".prc", written in Work.
            Dim Encrypted As Byte() = File.ReadAllBytes(FileName & ".prc")
            ' Only the first plaintext-length bytes of the output are compared with the original.
            Assert.NotEqual(File.ReadAllBytes(FileName), Encrypted.Take(File.ReadAllBytes(FileName).Length))
        Next
        Assert.True(File.Exists(Files(0)))
        ' The password file must not contain the password as plain text.
        Assert.DoesNotContain("秘密pass", File.ReadAllText(PasFile))

        ' A separate Form1 that loads the password file must fill in the same password.
        Using Other As New ProtectFile.Form1(), Answer As New ModalAnswer(ModalAnswer.Choose(PasFile))
            Other.Show()
            Other.Btn_KeyFileOpen.PerformClick()
            Assert.Equal("秘密pass", Other.Txt_PassWord.Text)
        End Using
    End Sub

    <Fact>
    Public Sub DeleteOption_WarnsAndRemovesTheOriginals()
        Dim Files As String() = MakeFiles(Work)
        ' Ticking the delete option shows a warning, which is answered with OK.
        Using Answer As New ModalAnswer(DialogResult.OK)
            Form.Chk_DeleteFile.Checked = True
            Assert.Equal("確認:暗号化後、元ファイルが削除されます。" & vbCrLf & "パスワードを忘れると元に戻せません。", Answer.Texts(0))
        End Using

        Encrypt(Form, Files, Work, "pass", "")

        ' After encryption each original file is gone and its .prc file exists.
        Assert.All(Files, Sub(f) Assert.False(File.Exists(f)))
        Assert.All(Files, Sub(f) Assert.True(File.Exists(f & ".prc")))
    End Sub

    <Fact>
    Public Sub LicenceDialog_ShowsThePcCode_RefusesKeys_AndTheProgramStaysInTrial()
        Dim Lic As ProtectFile.licence = Nothing
        Dim Texts As List(Of String)
        ' Three replies are given. The first takes the licence dialog itself and clicks Register
        ' with no key. The second answers the empty-key error, types a key and clicks again. The
        ' third answers the invalid-key error and closes the dialog. BeginInvoke posts each click
        ' so it runs after the tick handler returns, from the dialog's own message loop.
        Using Answer As New ModalAnswer(
            Sub(f)
                Lic = DirectCast(f, ProtectFile.licence)
                Lic.BeginInvoke(New MethodInvoker(AddressOf Lic.Btn_Regist.PerformClick))
            End Sub,
            Sub(m)
                m.DialogResult = DialogResult.OK
                Lic.Txt_LicenceKey.Text = "ABCD-1234-EFGH"
                Lic.BeginInvoke(New MethodInvoker(AddressOf Lic.Btn_Regist.PerformClick))
            End Sub,
            Sub(m)
                m.DialogResult = DialogResult.OK
                Lic.BeginInvoke(New MethodInvoker(AddressOf Lic.Close))
            End Sub)
            Form.Button_Regist.PerformClick()
            Texts = Answer.Texts
        End Using

        Assert.Equal(MakePcCode(), Lic.Txt_PcCode.Text)
        Assert.Equal({"ライセンスキー入力:", "エラー:ライセンスキーを入力して下さい。", "エラー:ライセンスキーが正しくありません。"}, Texts.ToArray())
        ' A rejected key must leave PC_Code unwritten.
        Assert.Equal("", Get_RegistKey("ProtectFile", "PC_Code"))
        ' A newly shown Form1 still sets the trial mode.
        Using Again As New ProtectFile.Form1()
            Again.Show()
            Assert.Equal(0, PC_Mode)
        End Using
    End Sub

End Class
