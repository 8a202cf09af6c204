Imports System
Imports System.IO
Imports System.Text
Imports Microsoft.VisualBasic
Imports Microsoft.Win32
Imports System.Security.Cryptography

Public Class Form1
    ''' <summary>
    ''' 登録ボタンクリック時の処理
    ''' </summary>
    Private Sub Btn_FileOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_FileOpen.Click

        Dim Current As System.Reflection.Assembly = System.Reflection.Assembly.GetEntryAssembly()


        With OpenFileDialog1
            .Title = "暗号化するファイルの選択"
            .InitialDirectory = System.IO.Path.GetDirectoryName(Current.Location)
            .CheckFileExists = True
            .CheckPathExists = True
            ' OpenFileDialog1 is shared with the key-file picker, which sets a *.pas filter, so
            ' this resets the filter to empty to show every file and clears the previous
            ' selection.
            .Filter = ""
            .FileName = ""
        End With

        Dim X As Integer

        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Dim FileInfo As New System.IO.FileInfo(OpenFileDialog1.FileName)
            ' Trial mode (PC_Mode 0) rejects files over 1 MB. The division is floating-point, so
            ' 1,048,576 bytes gives exactly 1024 and is allowed, while 1,048,577 bytes gives about
            ' 1024.001 and is rejected with a warning.
            If PC_Mode = 0 And FileInfo.Length / 1024 > 1024 Then
                MessageBox.Show("試用版では、1MB(1,024KB)以上のファイルは選択できません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            ' Paths are compared as exact strings, so picking a path already in the grid just
            ' returns without a message.
            If DataGridView1.Rows.Count > 0 Then
                For X = 0 To DataGridView1.Rows.Count - 1
                    If DataGridView1(0, X).Value = OpenFileDialog1.FileName Then Exit Sub
                Next X
            End If
            DataGridView1.Rows.Add(OpenFileDialog1.FileName)
        End If


    End Sub
    ''' <summary>
    ''' パスワードファイル作成ボタンクリック時
    ''' </summary>
    Private Sub Btn_KeyFileMake_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_KeyFileMake.Click
        Dim Current As System.Reflection.Assembly = System.Reflection.Assembly.GetEntryAssembly()

        With SaveFileDialog1
            .Title = "パスワードの保存先"
            .InitialDirectory = System.IO.Path.GetDirectoryName(Current.Location)
            .Filter = "パスワードファイル|*.pas"
        End With

        ' Cancelling clears the key-file path, which makes the check in the start handler stop the
        ' run when saving the password is ticked.
        If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Txt_New_KeyFile.Text = SaveFileDialog1.FileName
        Else
            Txt_New_KeyFile.Text = ""
        End If

    End Sub

   
    ''' <summary>
    ''' 暗号化開始ボタンクリック時の処理
    ''' </summary>
    Private Sub Btn_Start_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Start.Click
        Dim msgWin As frm_msg

        If DataGridView1.Rows.Count = 0 Then
            MessageBox.Show("暗号化するファイルを追加して下さい。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If Not Trim(Txt_Out_File.Text) = "" Then
        Else
            MessageBox.Show("保存先フォルダを選択して下さい。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If Not Trim(Txt_PassWord.Text) = "" Then
        Else
            MessageBox.Show("パスワードを入力して下さい。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Txt_PassWord.Focus()
            Exit Sub
        End If

        ' Saving the password needs a target path, which only the save dialog or nothing can
        ' supply.
        If ChkPassSave.Checked = True And Txt_New_KeyFile.Text = "" Then
            MessageBox.Show("パスワード保存先を選択して下さい。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Every pair of rows is compared by file name, ignoring case, because each output is
        ' written into one folder as name + ".prc". For example, C:\a\Doc.txt and D:\b\doc.TXT
        ' would both become doc.txt.prc, so the run is refused. With zero or one row the outer
        ' loop does not run.
        For X As Integer = 1 To DataGridView1.Rows.Count - 1
            For Y As Integer = 0 To X - 1
                If LCase(Path.GetFileName(DataGridView1(0, X).Value)) = LCase(Path.GetFileName(DataGridView1(0, Y).Value)) Then
                    MessageBox.Show("同じ名前のファイルが複数あります。" + vbCrLf + "保存先で上書きされるため、一緒に暗号化できません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
            Next Y
        Next X

        If MessageBox.Show("ファイルを暗号化しますか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then Exit Sub

        ' The progress window is shown and the button disabled before the work starts, so a second
        ' click cannot begin another run. DoEvents lets both changes paint before the loop blocks
        ' the UI thread.
        msgWin = New frm_msg
        msgWin.Show(Me)

        Btn_Start.Enabled = False
        System.Windows.Forms.Application.DoEvents()

        Try
            ' The password is encrypted with the fixed string "protectfile" and written in
            ' Shift_JIS, replacing any existing file. Btn_KeyFileOpen reads it back with the same
            ' encoding and the same string, so both sides must change together.
            If ChkPassSave.Checked Then
                Dim Key_Pas As String = ""
                Key_Pas = EncryptString(Txt_PassWord.Text, "protectfile")
                Dim sw As New System.IO.StreamWriter(Txt_New_KeyFile.Text, False, System.Text.Encoding.GetEncoding("shift_jis"))
                'ファイルに書き込む
                sw.Write(Key_Pas)
                sw.Close()
            End If

            Dim newFileName As String = ""
            Dim strPath As String = ""

            If System.IO.File.Exists(Txt_Out_File.Text) = True Then
                System.IO.File.Delete(Txt_Out_File.Text)
            End If

            Dim io_count As Integer

            ' Each row is processed in order. The output name is the last path segment after
            ' splitting on the directory separator, and any existing output with that name is
            ' deleted before EncryptFile writes it.
            For io_count = 0 To DataGridView1.Rows.Count - 1
                System.Windows.Forms.Application.DoEvents()
                Dim aryFile As String() = Split(DataGridView1(0, io_count).Value, Path.DirectorySeparatorChar)
                newFileName = aryFile(aryFile.Length - 1)

                strPath = Txt_Out_File.Text + "\" + newFileName + ".prc"

                If System.IO.File.Exists(strPath) = True Then
                    System.IO.File.Delete(strPath)
                End If

                EncryptFile(DataGridView1(0, io_count).Value, strPath, Txt_PassWord.Text)
                ' The source file is removed only after EncryptFile returns without throwing for
                ' that row.
                If Chk_DeleteFile.Checked = True Then
                    System.IO.File.Delete(DataGridView1(0, io_count).Value)
                End If
            Next io_count
        Catch ex As Exception
            MessageBox.Show("暗号化できませんでした。" + vbCrLf + ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        Finally
            msgWin.Close()
            Btn_Start.Enabled = True
        End Try

        MessageBox.Show("暗号化しました。" + vbCrLf + "パスワードを忘れると元に戻せないので注意して下さい。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    ''' <summary>
    ''' 暗号化後に元ファイルを削除するチェックボックスが変更された時の処理
    ''' </summary>
    Private Sub Chk_DeleteFile_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chk_DeleteFile.CheckedChanged
        ' The warning appears only when the box becomes checked, not when it is cleared.
        If Chk_DeleteFile.Checked = True Then
            MessageBox.Show("暗号化後、元ファイルが削除されます。" + vbCrLf + "パスワードを忘れると元に戻せません。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' 暗号化パスワードを保存するチェックボックスが変更された時
    ''' </summary>
    Private Sub ChkPassSave_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkPassSave.CheckedChanged
        ' The key-file button follows the checkbox. Unchecking it also clears the chosen path, so
        ' an old path is not used later.
        Btn_KeyFileMake.Enabled = ChkPassSave.Checked
        If ChkPassSave.Checked = False Then Txt_New_KeyFile.Text = ""
    End Sub

    ''' <summary>
    ''' パスワードファイルの参照ボタンクリック時
    ''' </summary>
    Private Sub Btn_KeyFileOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_KeyFileOpen.Click

        Dim Current As System.Reflection.Assembly = System.Reflection.Assembly.GetEntryAssembly

        With OpenFileDialog1
            .Title = "パスワードファイルの選択"
            .InitialDirectory = System.IO.Path.GetDirectoryName(Current.Location)
            .CheckFileExists = True
            .CheckPathExists = True
            .Filter = "パスワードファイル|*.pas"
            .FileName = ""
        End With

        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' The chosen .pas file is read whole in Shift_JIS and decrypted with the same fixed
            ' string used when saving. The result replaces whatever was typed in the password box.
            Dim sr As New System.IO.StreamReader(OpenFileDialog1.FileName, System.Text.Encoding.GetEncoding("shift_jis"))
            Dim KeyFile_str As String

            KeyFile_str = sr.ReadToEnd()
            'ファイルを閉じる
            sr.Close()

            Txt_PassWord.Text = DecryptString(KeyFile_str, "protectfile")

        End If
    End Sub

    ''' <summary>
    ''' 起動時
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The form starts in trial mode and switches to full mode only when the registry PC_Code
        ' value equals the code computed by MakePcCode.
        PC_Mode = 0

        Dim Msg As String = ""

        Set_RegistKey("ProtectFile", "Dummy", CStr(Now))

        Reg_PCCode = Get_RegistKey("ProtectFile", "PC_Code")
        Get_PCCode = MakePcCode()

        ' On a match the form enters full mode: the register button is disabled, the trial label
        ' is hidden and drag-and-drop onto the grid is turned on. Exit Sub keeps the trial text
        ' from being set.
        If Reg_PCCode = Get_PCCode Then
            PC_Mode = 1
            Button_Regist.Enabled = False
            Lbl_Lest.Visible = False
            DataGridView1.AllowDrop = True
            Lvl_DragDrop.Text = "↑エクスプローラーからドラッグ＆ドロップでファイルを追加することが出来ます。"
            Exit Sub
        End If
        Lbl_Lest.Text = "試用版(1MB以上のファイルは指定できません。)"

    End Sub

    ''' <summary>
    ''' ライセンス画面表示
    ''' </summary>
    Private Sub Button_Regist_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Regist.Click
        Dim WinLic As New licence()
        WinLic.ShowDialog()
    End Sub

    Private Sub DataGridView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.DoubleClick
        ' Double-clicking removes the row holding the current cell. Clearing CurrentCell
        ' afterwards leaves no row selected.
        If DataGridView1.Rows.Count = 0 Or DataGridView1.CurrentCell Is Nothing Then Exit Sub

        DataGridView1.Rows.RemoveAt(DataGridView1.CurrentCell.RowIndex)
        DataGridView1.CurrentCell = Nothing

    End Sub

    ''' <summary>
    ''' Each dropped path that already matches a row exactly jumps to PassLine, skipping the Add but
    ''' continuing with the next dropped file.
    ''' </summary>
    Private Sub DataGridView1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles DataGridView1.DragDrop
        'ドロップされたすべてのファイル名を取得する
        Dim files As String() = DirectCast(e.Data.GetData(DataFormats.FileDrop), String())
        Dim I, y As Integer

        For I = 0 To files.Length - 1
            If DataGridView1.Rows.Count > 0 Then
                For y = 0 To DataGridView1.Rows.Count - 1
                    If DataGridView1(0, y).Value = files(I) Then GoTo PassLine
                Next y
            End If

            DataGridView1.Rows.Add(files(I))
PassLine:
        Next I
        DataGridView1.CurrentCell = Nothing

    End Sub

    Private Sub DataGridView1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles DataGridView1.DragEnter
        ' The drop effect is set to Copy only when every dropped item exists as a file. A folder
        ' fails File.Exists, so a drop that includes one is refused as a whole.
        If Not e.Data.GetDataPresent(DataFormats.FileDrop) Then
            Exit Sub
        End If

        Dim files As String() = DirectCast(e.Data.GetData(DataFormats.FileDrop), String())
        Dim Z As Integer

        For Z = 0 To files.Length - 1
            If Not System.IO.File.Exists(files(Z)) Then Exit Sub
        Next Z

        e.Effect = DragDropEffects.Copy

    End Sub

    Private Sub Btn_List_Clear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_List_Clear.Click
        DataGridView1.Rows.Clear()
    End Sub

    ''' <summary>
    ''' The output folder text changes only when the user confirms. Cancelling keeps the previous
    ''' folder, unlike the key-file dialog, which clears its path.
    ''' </summary>
    Private Sub Btn_Folder_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Folder.Click
        Dim fbd As New FolderBrowserDialog()

        '上部に表示する説明テキストを指定する
        fbd.Description = "暗号化済みファイルの保存先"
        'ルートフォルダを指定する
        'デフォルトでDesktop
        fbd.RootFolder = Environment.SpecialFolder.Desktop
        '最初に選択するフォルダを指定する
        'RootFolder以下にあるフォルダである必要がある
        'デフォルトでRootFolder
        fbd.SelectedPath = "c:\"
        '新しいフォルダを作成するボタンを表示する
        'デフォルトでTrue
        fbd.ShowNewFolderButton = True

        'ダイアログを表示する
        If fbd.ShowDialog() = DialogResult.OK Then
            '選択したフォルダを保存先に表示する
            Txt_Out_File.Text = fbd.SelectedPath
        End If

        'ダイアログを破棄する
        fbd.Dispose()

    End Sub

End Class
