Imports System.IO
Imports System.Text


''' <summary>
''' プロテクトした物を元に戻すプログラムです。
''' </summary>
Public Class Form1


    ''' <summary>
    ''' ファイルを選択して追加します。
    ''' </summary>
    Private Sub Btn_FileOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_FileOpen.Click

        'アプリケーションのあるフォルダのパスを取得
        Dim Current As System.Reflection.Assembly
        Current = System.Reflection.Assembly.GetEntryAssembly()

        ' OpenFileDialog1 is shared with the key-file button, so every property is reset here.
        ' Otherwise the Title, Filter and FileName set by the other handler would carry over. The
        ' entry assembly's location makes the dialog open in the folder of the running executable.
        With OpenFileDialog1
            .Title = "複合化するファイルの選択"

            '初期表示するディレクトリの指定 
            .InitialDirectory = System.IO.Path.GetDirectoryName(Current.Location)

            'ユーザーが存在しないファイルを指定したときに警告を表示するか.
            .CheckFileExists = True

            'ユーザーが存在しないパスを指定したとき警告を表示するか.
            .CheckPathExists = True

            'ユーザーが選択できるファイルの種類を、"すべてのファイル(*.*)|*.*"のように、前の数字がファイル種類の説明、後の数字は検索パターンである。 
            'ユーザーが選択できるファイルの種類を゛|゛で区切って複数指定することもできる。 
            .Filter = "複合化ファイル|*.prc"

            '初期表示するファイル名を指定
            .FileName = ""

        End With


        'ダイアログを表示する 
        If (OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK) Then

            ' The last four characters are compared without regard to case, so "DATA.PRC" passes.
            ' A name typed past the *.prc filter, such as "a.txt", is dropped without a message.
            If LCase(Strings.Right(OpenFileDialog1.FileName, 4)) = ".prc" Then

                '重複をチェックする
                If DataGridView1.Rows.Count > 0 Then

                    ' Column 0 holds the full path. An exact match against any row ends the
                    ' handler, so the same path is never listed twice. Paths that differ only in
                    ' letter case count as different.
                    For i As Integer = 0 To DataGridView1.Rows.Count - 1
                        If DataGridView1.Item(0, i).Value = OpenFileDialog1.FileName Then
                            '重複している場合
                            Exit Sub
                        End If
                    Next
                End If

                '重複していない場合は追加
                DataGridView1.Rows.Add(OpenFileDialog1.FileName)

            Else
            End If

        Else

        End If

    End Sub
    ''' <summary>
    ''' 複合化用パスワードファイルを探して開きます。（暗号化したときにパスワードファイルを保存した場合）
    ''' </summary>
    Private Sub Btn_KeyFileOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_KeyFileOpen.Click

        '複合化用パスワードファイルをセット
        Dim Current As System.Reflection.Assembly
        Current = System.Reflection.Assembly.GetEntryAssembly()

        ' Uses the same starting folder as the file dialog. The properties below overwrite
        ' whatever the file-selection handler left on the shared dialog.
        With OpenFileDialog1
            .Title = "パスワードファイルの選択"

            '初期表示するディレクトリの指定 
            .InitialDirectory = System.IO.Path.GetDirectoryName(Current.Location)

            'ユーザーが存在しないファイルを指定したときに警告を表示するか.
            .CheckFileExists = True

            'ユーザーが存在しないパスを指定したとき警告を表示するか.
            .CheckPathExists = True

            'ユーザーが選択できるファイルの種類を、"すべてのファイル(*.*)|*.*"のように、前の数字がファイル種類の説明、後の数字は検索パターンである。 
            'ユーザーが選択できるファイルの種類を゛|゛で区切って複数指定することもできる。 
            .Filter = "パスワードファイル|*.pas"

            '初期表示するファイル名を指定
            .FileName = ""

        End With

        'ダイアログを表示する 
        If (OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK) Then

            ' The whole key file is read as Shift_JIS text and passed to DecryptString with the
            ' fixed key "protectfile". The result fills the password box, and the start button
            ' then uses it just as it would a typed password.
            Dim KeyFile_str As String
            Dim sr As StreamReader = New StreamReader(OpenFileDialog1.FileName, System.Text.Encoding.GetEncoding("shift_jis"))
            KeyFile_str = sr.ReadToEnd()
            sr.Close()

            '複合化処理～
            Txt_PassWord.Text = DecryptString(KeyFile_str, "protectfile")

        End If

    End Sub
    ''' <summary>
    ''' 複合化処理
    ''' </summary>
    Private Sub Btn_Start_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Start.Click

        ' File_Name and File_FullPath are rewritten on each pass of the loop. Flg stays True once
        ' any file fails, and it picks the final message.
        Dim File_Name As String = ""    'ファイル名
        Dim File_FullPath As String = ""    'フルパス
        Dim Flg As Boolean = False      '複合化できないファイルが有った場合にtrueになります。

        ' The checks run in order: file list, output folder, then password. The first failure
        ' shows a warning and stops, so nothing is written until all three hold. Because of Trim,
        ' text of only spaces counts as empty.
        If DataGridView1.Rows.Count = 0 Then
            '複合化するファイルがない場合
            MessageBox.Show("複合化するファイルを追加して下さい。", "エラー", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Warning)
            Exit Sub
        End If
        If Trim(Txt_Out_File.Text) = "" Then
            '保存先フォルダが選択されていない場合
            MessageBox.Show("保存先フォルダを選択して下さい。", "エラー", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Warning)
            Exit Sub
        End If

        If Trim(Txt_PassWord.Text) = "" Then
            'パスワードが未入力の場合
            MessageBox.Show("パスワードを入力して下さい。", "エラー", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Warning)
            Txt_PassWord.Focus()
            Exit Sub
        End If

        ' Each row is compared with every earlier row by file name only, ignoring case, because
        ' all output goes into one folder. For example, C:\a\Doc.prc and D:\b\doc.PRC would both
        ' become "doc" there, so the batch is refused before anything is written.
        For i As Integer = 1 To DataGridView1.Rows.Count - 1
            For k1 As Integer = 0 To i - 1
                If LCase(Path.GetFileName(DataGridView1.Item(0, i).Value)) = LCase(Path.GetFileName(DataGridView1.Item(0, k1).Value)) Then
                    '同じ名前のファイルが複数ある場合（保存先で上書きされる）
                    MessageBox.Show("同じ名前のファイルが複数あります。" & vbCrLf & "保存先で上書きされるため、一緒に複合化できません。", "エラー", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Warning)
                    Exit Sub
                End If
            Next
        Next

        ' Answering No leaves everything untouched, since the status form has not been shown yet.
        If MessageBox.Show("ファイルを複合化しますか？", "確認", Windows.Forms.MessageBoxButtons.YesNo, Windows.Forms.MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
            '複合化しない場合
            Exit Sub
        End If

        ' The status form is shown modeless with this form as owner. The start button is disabled
        ' so a second click cannot start another run while DoEvents lets the UI repaint.
        Dim frm1 As New frm_msg
        frm1.Show(Me)

        Btn_Start.Enabled = False
        Application.DoEvents()

        Try
            For i As Integer = 0 To DataGridView1.Rows.Count - 1

                ' Calling DoEvents for each file keeps the windows responsive during a long batch.
                Application.DoEvents()

                'フルパスからファイル名を分離
                Dim _split() As String
                ' The name is the last segment after the separator, with its final extension
                ' removed. C:\in\report.xlsx.prc gives "report.xlsx", written as <output
                ' folder>\report.xlsx.
                _split = Split(DataGridView1.Item(0, i).Value, Path.DirectorySeparatorChar)
                File_Name = Path.GetFileNameWithoutExtension(_split(_split.Length - 1))

                'フルパス
                File_FullPath = Txt_Out_File.Text & "\" & File_Name

                '複合化先ファイルが存在する場合は削除する
                If System.IO.File.Exists(File_FullPath) Then
                    ' An existing output file is deleted first, so the result replaces it.
                    File.Delete(File_FullPath)
                End If

                '正常に複合化ができない場合
                DecryptFile(DataGridView1.Item(0, i).Value, File_FullPath, Txt_PassWord.Text)
                ' Error_Flag is read after each DecryptFile call. On failure, any output file is
                ' deleted and the loop moves on to the next file instead of stopping.
                If Error_Flag Then
                    'エラーの場合
                    Flg = True
                    If System.IO.File.Exists(File_FullPath) Then
                        File.Delete(File_FullPath)
                    End If
                End If

            Next
        Catch ex As Exception
            ' An exception ends the rest of the batch, and files already finished stay in the
            ' output folder. Exit Sub skips the summary below, but Finally still closes the status
            ' form and enables the button again.
            MessageBox.Show("複合化できませんでした。" & vbCrLf & ex.Message, "エラー", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Warning)
            Exit Sub
        Finally
            frm1.Close()

            Btn_Start.Enabled = True
        End Try

        ' Flg reflects only the Error_Flag results, so this message covers files that failed
        ' without raising an exception.
        If Flg Then
            'パスワードが異っている場合
            MessageBox.Show("複合化しました。" & vbCrLf & "いくつかのファイルは複合化出来ませんでした。" & vbCrLf & "パスワードが違う可能性が有ります。", "確認", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Information)
        Else
            MessageBox.Show("複合化しました。", "確認", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Information)
        End If

    End Sub
    ''' <summary>
    ''' ファイルリストをダブルクリックしたら削除する
    ''' </summary>
    Private Sub DataGridView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.DoubleClick

        '何も選択されていない場合はなにもしない
        If DataGridView1.Rows.Count = 0 Or DataGridView1.CurrentCell Is Nothing Then
        Else
            ' Removes the row that holds the current cell. Clearing CurrentCell afterwards takes
            ' away the selection highlight.
            DataGridView1.Rows.RemoveAt(DataGridView1.CurrentCell.RowIndex)

            '通常表示に戻す
            DataGridView1.CurrentCell = Nothing
        End If

    End Sub
    ''' <summary>
    ''' Dropped files go through the same extension check and exact-path duplicate check as the file
    ''' button. Names not ending in .prc are skipped silently. GoTo NextFile skips only the current
    ''' duplicate, not the files after it.
    ''' </summary>
    Private Sub DataGridView1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles DataGridView1.DragDrop

        'ドラッグ＆ドロップされたすべてのファイル名を取得する
        Dim fileName As String() = _
            DirectCast(e.Data.GetData(DataFormats.FileDrop), String())

        For i As Integer = 0 To fileName.Length - 1

            If Not LCase(Strings.Right(fileName(i), 4)) = ".prc" Then
                '拡張子が「prc」以外の場合
                Continue For
            End If

            '重複をチェックする
            If DataGridView1.Rows.Count > 0 Then
                For k1 As Integer = 0 To DataGridView1.Rows.Count - 1
                    If DataGridView1.Item(0, k1).Value = fileName(i) Then
                        '重複している場合
                        GoTo NextFile
                    End If
                Next
            End If

            '重複していない場合は追加
            DataGridView1.Rows.Add(fileName(i))
NextFile:
        Next

        '通常表示に戻す
        DataGridView1.CurrentCell = Nothing

    End Sub
    ''' <summary>
    ''' A drop is accepted only when every dropped item is an existing file. Leaving Effect unset
    ''' refuses the drop, so one dragged folder blocks the whole drop, not just itself.
    ''' </summary>
    Private Sub DataGridView1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles DataGridView1.DragEnter

        If Not e.Data.GetDataPresent(DataFormats.FileDrop) Then
            'ドラッグされているデータがファイルでない時は受け入れない
            Exit Sub
        End If

        'ドラッグされたすべてのファイル名を取得する
        Dim fileName As String() = _
            DirectCast(e.Data.GetData(DataFormats.FileDrop), String())

        'すべてのファイルが存在するか調べる
        Dim i As Integer
        For i = 0 To fileName.Length - 1
            If Not System.IO.File.Exists(fileName(i)) Then
                'ファイルでない時は受け入れない
                Exit Sub
            End If
        Next

        'すべてOKならば受け入れる
        e.Effect = DragDropEffects.Copy

    End Sub
    ''' <summary>
    ''' 保存先フォルダを指定します。
    ''' </summary>
    Private Sub Btn_Folder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Folder.Click

        ' A new dialog is created on each click and disposed at the end of the handler.
        Dim FolderBrowserDialog1 As FolderBrowserDialog = New FolderBrowserDialog

        '説明の表示
        FolderBrowserDialog1.Description = "複合化されたファイルの保存先"

        '初期表示するパス
        'デスクトップフォルダ（マイドキュメントは FolderBrowserDialog.MyDocuments 
        FolderBrowserDialog1.RootFolder = Environment.SpecialFolder.Desktop

        '初期表示するパス
        FolderBrowserDialog1.SelectedPath = "c:\"
        '[新しいフォルダー]ボタンを表示する 
        FolderBrowserDialog1.ShowNewFolderButton = True

        ' Cancel leaves the previous output folder as it was.
        If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

            '選択されたパス 
            Me.Txt_Out_File.Text = FolderBrowserDialog1.SelectedPath

        Else

        End If

        FolderBrowserDialog1.Dispose()

    End Sub
    ''' <summary>
    ''' ファイルリストをクリアします。
    ''' </summary>
    Private Sub Btn_List_Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_List_Clear.Click

        ' Removes all queued files but keeps the output folder and password.
        DataGridView1.Rows.Clear()

    End Sub

End Class
