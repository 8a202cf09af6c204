''' <summary>
''' 002_UnProtectFile（複合化プログラム）のテストです。
''' </summary>
Public Class UnProtectFileTests
    Inherits FormTests(Of UnProtectFile.Form1)

    ''' <summary>
    ''' リストのファイルを複合化開始ボタンで Folder に複合化し、表示されたメッセージを返します。
    ''' </summary>
    Private Function Decrypt(ByVal PrcFiles As IEnumerable(Of String), ByVal Folder As String, ByVal ParamArray Before() As Object) As List(Of String)
        For Each FileName As String In PrcFiles
            Form.DataGridView1.Rows.Add(FileName)
        Next
        Form.Txt_Out_File.Text = Folder
        ' The Before answers, such as choosing the password file, are used first. After them come
        ' Yes to the confirmation and OK to the result.
        Using Answer As New ModalAnswer(Before.Concat({DialogResult.Yes, DialogResult.OK}).ToArray())
            ' The password file is opened only when a Before answer is supplied.
            If Before.Length > 0 Then Form.Btn_KeyFileOpen.PerformClick()
            Form.Btn_Start.PerformClick()
            Return Answer.Texts
        End Using
    End Function

    <Fact>
    Public Sub Start_OpensTheWindow()
        Dim Main As UnProtectFile.Form1 = ModalAnswer.StartProgram(GetType(UnProtectFile.Form1).Assembly)

        Assert.Equal("ファイルの複合化 (Ver.1.00)", Main.Text)
        Assert.NotNull(Main.Icon)
    End Sub

    <Fact>
    Public Sub AddFile_TakesPrcFilesOnly_AndOnce()
        ' Empty contents are enough here, because adding a file to the list never decrypts it.
        Dim Prc As String = Path.Combine(Work, "a.txt.prc"), Other As String = Path.Combine(Work, "b.txt")
        File.WriteAllText(Prc, "") : File.WriteAllText(Other, "")

        ' The picks are a .prc file, then a non-.prc file that is rejected, then the same .prc
        ' file, which is a duplicate. Only one row results.
        Using Answer As New ModalAnswer(ModalAnswer.Choose(Prc), ModalAnswer.Choose(Other), ModalAnswer.Choose(Prc))
            For i As Integer = 1 To 3
                Form.Btn_FileOpen.PerformClick()
            Next
        End Using
        Assert.Equal(1, Form.DataGridView1.Rows.Count)
        Assert.Equal(Prc, Form.DataGridView1(0, 0).Value)
    End Sub

    <Fact>
    Public Sub DragAndDrop_TakesExistingPrcFilesOnly_AndOnce()
        Dim Prc As String = Path.Combine(Work, "a.txt.prc"), Other As String = Path.Combine(Work, "b.txt")
        File.WriteAllText(Prc, "") : File.WriteAllText(Other, "")
        ' The helper builds a drop of the given paths in FileDrop format, with Copy allowed and
        ' the effect starting as None.
        Dim Drag As Func(Of String(), DragEventArgs) = Function(Files) New DragEventArgs(New DataObject(DataFormats.FileDrop, Files), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.None)

        Dim Missing As DragEventArgs = Drag({Prc, Path.Combine(Work, "none.prc")})
        Raise(Form.DataGridView1, "OnDragEnter", Missing)
        ' One missing path is enough to refuse the whole drag.
        Assert.Equal(DragDropEffects.None, Missing.Effect)

        ' All paths exist, so the drag is allowed. The drop then adds only the .prc file, and only
        ' once.
        Dim Dropped As DragEventArgs = Drag({Prc, Other, Prc})
        Raise(Form.DataGridView1, "OnDragEnter", Dropped)
        Assert.Equal(DragDropEffects.Copy, Dropped.Effect)
        Raise(Form.DataGridView1, "OnDragDrop", Dropped)
        Assert.Equal(1, Form.DataGridView1.Rows.Count)
        Assert.Equal(Prc, Form.DataGridView1(0, 0).Value)
    End Sub

    <Fact>
    Public Sub DoubleClickRemovesAFile_AndClearEmptiesTheList()
        Form.DataGridView1.Rows.Add("/tmp/a.prc")
        Form.DataGridView1.Rows.Add("/tmp/b.prc")

        ' Removing row 0 moves "b" up into its place.
        Form.DataGridView1.CurrentCell = Form.DataGridView1(0, 0)
        Raise(Form.DataGridView1, "OnDoubleClick", EventArgs.Empty)
        Assert.Equal("/tmp/b.prc", Form.DataGridView1(0, 0).Value)
        Assert.Equal(1, Form.DataGridView1.Rows.Count)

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
    Public Sub StartButton_RefusesMissingInput_AndStopsWhenNotConfirmed()
        Dim Texts As List(Of String)
        ' There are five presses: four errors, then No to the confirmation.
        Using Answer As New ModalAnswer(DialogResult.OK, DialogResult.OK, DialogResult.OK, DialogResult.OK, DialogResult.No)
            Form.Btn_Start.PerformClick()
            Form.DataGridView1.Rows.Add(Path.Combine(Work, "a.txt.prc"))
            Form.Btn_Start.PerformClick()
            Form.Txt_Out_File.Text = Work
            Form.Btn_Start.PerformClick()
            Form.Txt_PassWord.Text = "pass"
            ' The same file name in another folder clashes in the single output folder.
            Form.DataGridView1.Rows.Add(Path.Combine(Work, "別", "a.txt.prc"))
            Form.Btn_Start.PerformClick()
            Form.DataGridView1.Rows.RemoveAt(1)
            Form.Btn_Start.PerformClick()
            Texts = Answer.Texts
        End Using

        Assert.Equal({"エラー:複合化するファイルを追加して下さい。",
                      "エラー:保存先フォルダを選択して下さい。",
                      "エラー:パスワードを入力して下さい。",
                      "エラー:同じ名前のファイルが複数あります。" & vbCrLf & "保存先で上書きされるため、一緒に複合化できません。",
                      "確認:ファイルを複合化しますか？"}, Texts.ToArray())
        ' Because the confirmation was answered No, nothing is decrypted.
        Assert.False(File.Exists(Path.Combine(Work, "a.txt")))
    End Sub

    <Fact>
    Public Sub StartButton_DecryptsWhatProtectFileEncrypted_WithItsPasswordFile()
        ' The originals go into a subfolder, so the .prc files in Work and the decrypted copies in
        ' "out" never overwrite them.
        Dim Files As String() = ProtectFileTests.MakeFiles(Directory.CreateDirectory(Path.Combine(Work, "元")).FullName)
        Dim PasFile As String = Path.Combine(Work, "key.pas")
        Using Protect As New ProtectFile.Form1()
            Protect.Show()
            ProtectFileTests.Encrypt(Protect, Files, Work, "秘密pass", PasFile)
        End Using
        Dim Out As String = Directory.CreateDirectory(Path.Combine(Work, "out")).FullName

        ' The .prc paths follow ProtectFile's naming of the original name plus ".prc" in Work.
        ' Choosing the password file loads the password before Start.
        Dim Texts = Decrypt(Files.Select(Function(f) Path.Combine(Work, Path.GetFileName(f) & ".prc")), Out, ModalAnswer.Choose(PasFile))

        ' This shows the password came from the password file.
        Assert.Equal("秘密pass", Form.Txt_PassWord.Text)
        Assert.Equal("確認:複合化しました。", Texts.Last())
        For Each FileName As String In Files
            ' Every decrypted file must match its original byte for byte.
            Assert.Equal(File.ReadAllBytes(FileName), File.ReadAllBytes(Path.Combine(Out, Path.GetFileName(FileName))))
        Next
    End Sub

    <Fact>
    Public Sub StartButton_RemovesWhatAWrongPasswordGives_AndSaysSo()
        Dim Files As String() = ProtectFileTests.MakeFiles(Work)
        ' Each file is encrypted by its own Form1 with its own password.
        For Each Item In {New With {.FileName = Files(0), .PassWord = "right"}, New With {.FileName = Files(1), .PassWord = "other"}}
            Using Protect As New ProtectFile.Form1()
                Protect.Show()
                ProtectFileTests.Encrypt(Protect, {Item.FileName}, Work, Item.PassWord, "")
            End Using
        Next
        Dim Out As String = Directory.CreateDirectory(Path.Combine(Work, "out")).FullName
        ' This password matches only the first file.
        Form.Txt_PassWord.Text = "right"

        Dim Texts = Decrypt(Files.Select(Function(f) f & ".prc"), Out)

        Assert.Equal("確認:複合化しました。" & vbCrLf & "いくつかのファイルは複合化出来ませんでした。" & vbCrLf & "パスワードが違う可能性が有ります。", Texts.Last())
        Assert.Equal(File.ReadAllBytes(Files(0)), File.ReadAllBytes(Path.Combine(Out, Path.GetFileName(Files(0)))))
        ' The file encrypted with a different password must leave no output in the folder.
        Assert.False(File.Exists(Path.Combine(Out, Path.GetFileName(Files(1)))))
    End Sub

    <Fact>
    Public Sub WaitMessage_IsCentredOverItsOwner()
        Using Msg As New UnProtectFile.frm_msg()
            Msg.Show(Form)
            ' Integer halving of odd sizes can shift the centre by one pixel, so ±1 is allowed.
            Assert.InRange(Msg.Left + Msg.Width \ 2 - (Form.Left + Form.Width \ 2), -1, 1)
            Assert.InRange(Msg.Top + Msg.Height \ 2 - (Form.Top + Form.Height \ 2), -1, 1)
        End Using
    End Sub

End Class
