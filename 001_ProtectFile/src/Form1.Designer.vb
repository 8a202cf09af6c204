<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Txt_Out_File = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Btn_KeyFileOpen = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Txt_PassWord = New System.Windows.Forms.TextBox()
        Me.ChkPassSave = New System.Windows.Forms.CheckBox()
        Me.Btn_KeyFileMake = New System.Windows.Forms.Button()
        Me.Txt_New_KeyFile = New System.Windows.Forms.TextBox()
        Me.Button_Regist = New System.Windows.Forms.Button()
        Me.Btn_Start = New System.Windows.Forms.Button()
        Me.Chk_DeleteFile = New System.Windows.Forms.CheckBox()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Btn_FileOpen = New System.Windows.Forms.Button()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Btn_List_Clear = New System.Windows.Forms.Button()
        Me.Lbl_Lest = New System.Windows.Forms.Label()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Lvl_DragDrop = New System.Windows.Forms.Label()
        Me.Btn_Folder = New System.Windows.Forms.Button()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(4, 496)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(824, 20)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Copyright(c) Sample Works. All Right Reserved."
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(8, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(144, 16)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "ファイルの暗号化"
        '
        'Txt_Out_File
        '
        Me.Txt_Out_File.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txt_Out_File.Location = New System.Drawing.Point(120, 280)
        Me.Txt_Out_File.Name = "Txt_Out_File"
        Me.Txt_Out_File.ReadOnly = True
        Me.Txt_Out_File.Size = New System.Drawing.Size(700, 19)
        Me.Txt_Out_File.TabIndex = 2
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Red
        Me.Label5.Location = New System.Drawing.Point(12, 368)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(447, 12)
        Me.Label5.TabIndex = 26
        Me.Label5.Text = "※既存のパスワードファイルを使用する場合は、[参照]ボタンを押してファイルを指定して下さい。"
        '
        'Btn_KeyFileOpen
        '
        Me.Btn_KeyFileOpen.Location = New System.Drawing.Point(268, 344)
        Me.Btn_KeyFileOpen.Name = "Btn_KeyFileOpen"
        Me.Btn_KeyFileOpen.Size = New System.Drawing.Size(48, 20)
        Me.Btn_KeyFileOpen.TabIndex = 4
        Me.Btn_KeyFileOpen.Text = "参照"
        Me.ToolTip1.SetToolTip(Me.Btn_KeyFileOpen, "既存のパスワードファイルを選択します。")
        Me.Btn_KeyFileOpen.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 348)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(106, 12)
        Me.Label3.TabIndex = 22
        Me.Label3.Text = "暗号化用パスワード："
        '
        'Txt_PassWord
        '
        Me.Txt_PassWord.BackColor = System.Drawing.SystemColors.HighlightText
        Me.Txt_PassWord.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txt_PassWord.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Txt_PassWord.Location = New System.Drawing.Point(120, 344)
        Me.Txt_PassWord.MaxLength = 15
        Me.Txt_PassWord.Name = "Txt_PassWord"
        Me.Txt_PassWord.Size = New System.Drawing.Size(144, 19)
        Me.Txt_PassWord.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.Txt_PassWord, "半角15文字以内で任意のパスワードを入力して下さい。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "複合化の時に必要になります。")
        '
        'ChkPassSave
        '
        Me.ChkPassSave.AutoSize = True
        Me.ChkPassSave.Location = New System.Drawing.Point(12, 396)
        Me.ChkPassSave.Name = "ChkPassSave"
        Me.ChkPassSave.Size = New System.Drawing.Size(189, 16)
        Me.ChkPassSave.TabIndex = 20
        Me.ChkPassSave.Text = "入力したパスワードをファイルに保存"
        Me.ChkPassSave.UseVisualStyleBackColor = True
        '
        'Btn_KeyFileMake
        '
        Me.Btn_KeyFileMake.Enabled = False
        Me.Btn_KeyFileMake.Location = New System.Drawing.Point(12, 416)
        Me.Btn_KeyFileMake.Name = "Btn_KeyFileMake"
        Me.Btn_KeyFileMake.Size = New System.Drawing.Size(48, 20)
        Me.Btn_KeyFileMake.TabIndex = 5
        Me.Btn_KeyFileMake.Text = "参照"
        Me.Btn_KeyFileMake.UseVisualStyleBackColor = True
        '
        'Txt_New_KeyFile
        '
        Me.Txt_New_KeyFile.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_New_KeyFile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txt_New_KeyFile.Location = New System.Drawing.Point(64, 416)
        Me.Txt_New_KeyFile.Name = "Txt_New_KeyFile"
        Me.Txt_New_KeyFile.ReadOnly = True
        Me.Txt_New_KeyFile.Size = New System.Drawing.Size(756, 19)
        Me.Txt_New_KeyFile.TabIndex = 6
        '
        'Button_Regist
        '
        Me.Button_Regist.Location = New System.Drawing.Point(8, 460)
        Me.Button_Regist.Name = "Button_Regist"
        Me.Button_Regist.Size = New System.Drawing.Size(108, 28)
        Me.Button_Regist.TabIndex = 8
        Me.Button_Regist.Text = "ライセンスキー入力"
        Me.Button_Regist.UseVisualStyleBackColor = True
        '
        'Btn_Start
        '
        Me.Btn_Start.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Btn_Start.ForeColor = System.Drawing.Color.Red
        Me.Btn_Start.Location = New System.Drawing.Point(712, 460)
        Me.Btn_Start.Name = "Btn_Start"
        Me.Btn_Start.Size = New System.Drawing.Size(108, 28)
        Me.Btn_Start.TabIndex = 9
        Me.Btn_Start.Text = "暗号化開始"
        Me.Btn_Start.UseVisualStyleBackColor = True
        '
        'Chk_DeleteFile
        '
        Me.Chk_DeleteFile.AutoSize = True
        Me.Chk_DeleteFile.Location = New System.Drawing.Point(520, 468)
        Me.Chk_DeleteFile.Name = "Chk_DeleteFile"
        Me.Chk_DeleteFile.Size = New System.Drawing.Size(186, 16)
        Me.Chk_DeleteFile.TabIndex = 7
        Me.Chk_DeleteFile.Text = "暗号化後、元ファイルを削除する。"
        Me.Chk_DeleteFile.UseVisualStyleBackColor = True
        '
        'Btn_FileOpen
        '
        Me.Btn_FileOpen.Location = New System.Drawing.Point(712, 216)
        Me.Btn_FileOpen.Name = "Btn_FileOpen"
        Me.Btn_FileOpen.Size = New System.Drawing.Size(108, 28)
        Me.Btn_FileOpen.TabIndex = 0
        Me.Btn_FileOpen.Text = "ファイルの追加"
        Me.ToolTip1.SetToolTip(Me.Btn_FileOpen, "暗号化するファイルを追加します。")
        Me.Btn_FileOpen.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToOrderColumns = True
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1})
        Me.DataGridView1.Location = New System.Drawing.Point(8, 60)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.RowTemplate.Height = 21
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(812, 152)
        Me.DataGridView1.TabIndex = 13
        Me.ToolTip1.SetToolTip(Me.DataGridView1, "ダブルクリックで選択したファイルを削除できます。")
        '
        'Column1
        '
        Me.Column1.HeaderText = "暗号化するファイル"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.Width = 780
        '
        'Btn_List_Clear
        '
        Me.Btn_List_Clear.Location = New System.Drawing.Point(600, 216)
        Me.Btn_List_Clear.Name = "Btn_List_Clear"
        Me.Btn_List_Clear.Size = New System.Drawing.Size(108, 28)
        Me.Btn_List_Clear.TabIndex = 28
        Me.Btn_List_Clear.Text = "リストのクリア"
        Me.ToolTip1.SetToolTip(Me.Btn_List_Clear, "ファイルリストをクリアします。")
        Me.Btn_List_Clear.UseVisualStyleBackColor = True
        '
        'Lbl_Lest
        '
        Me.Lbl_Lest.Font = New System.Drawing.Font("ＭＳ 明朝", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lbl_Lest.ForeColor = System.Drawing.Color.Red
        Me.Lbl_Lest.Location = New System.Drawing.Point(160, 12)
        Me.Lbl_Lest.Name = "Lbl_Lest"
        Me.Lbl_Lest.Size = New System.Drawing.Size(652, 16)
        Me.Lbl_Lest.TabIndex = 16
        Me.Lbl_Lest.Text = "試用版"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "CLSDFOLD.ICO")
        Me.ImageList1.Images.SetKeyName(1, "OPENFOLD.ICO")
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("ＭＳ 明朝", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(8, 40)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(398, 15)
        Me.Label6.TabIndex = 18
        Me.Label6.Tag = ""
        Me.Label6.Text = "①暗号化するファイルをリストに追加して下さい。"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("ＭＳ 明朝", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(8, 252)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(296, 15)
        Me.Label7.TabIndex = 19
        Me.Label7.Tag = ""
        Me.Label7.Text = "②保存先フォルダを選択して下さい。"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("ＭＳ 明朝", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 320)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(330, 15)
        Me.Label1.TabIndex = 27
        Me.Label1.Tag = ""
        Me.Label1.Text = "③暗号化用パスワードを入力して下さい。"
        '
        'Lvl_DragDrop
        '
        Me.Lvl_DragDrop.ForeColor = System.Drawing.Color.Red
        Me.Lvl_DragDrop.Location = New System.Drawing.Point(8, 216)
        Me.Lvl_DragDrop.Name = "Lvl_DragDrop"
        Me.Lvl_DragDrop.Size = New System.Drawing.Size(592, 16)
        Me.Lvl_DragDrop.TabIndex = 26
        Me.Lvl_DragDrop.Text = "↑ライセンス登録すると、エクスプローラーからドラッグ＆ドロップでファイルを追加することが出来" & _
            "るようになります。"
        '
        'Btn_Folder
        '
        Me.Btn_Folder.Location = New System.Drawing.Point(8, 276)
        Me.Btn_Folder.Name = "Btn_Folder"
        Me.Btn_Folder.Size = New System.Drawing.Size(108, 28)
        Me.Btn_Folder.TabIndex = 29
        Me.Btn_Folder.Text = "フォルダ選択"
        Me.Btn_Folder.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(825, 516)
        Me.Controls.Add(Me.Btn_Folder)
        Me.Controls.Add(Me.Btn_List_Clear)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Lvl_DragDrop)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Btn_KeyFileOpen)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Txt_PassWord)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.ChkPassSave)
        Me.Controls.Add(Me.Btn_FileOpen)
        Me.Controls.Add(Me.Btn_KeyFileMake)
        Me.Controls.Add(Me.Txt_Out_File)
        Me.Controls.Add(Me.Txt_New_KeyFile)
        Me.Controls.Add(Me.Lbl_Lest)
        Me.Controls.Add(Me.Chk_DeleteFile)
        Me.Controls.Add(Me.Button_Regist)
        Me.Controls.Add(Me.Btn_Start)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ファイルの暗号化 (Ver.1.10)"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Txt_Out_File As System.Windows.Forms.TextBox
    Friend WithEvents Txt_New_KeyFile As System.Windows.Forms.TextBox
    Friend WithEvents Button_Regist As System.Windows.Forms.Button
    Friend WithEvents Btn_Start As System.Windows.Forms.Button
    Friend WithEvents Chk_DeleteFile As System.Windows.Forms.CheckBox
    Friend WithEvents Btn_KeyFileMake As System.Windows.Forms.Button
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Txt_PassWord As System.Windows.Forms.TextBox
    Friend WithEvents ChkPassSave As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Btn_KeyFileOpen As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Lest As System.Windows.Forms.Label
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Btn_FileOpen As System.Windows.Forms.Button
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Btn_List_Clear As System.Windows.Forms.Button
    Friend WithEvents Lvl_DragDrop As System.Windows.Forms.Label
    Friend WithEvents Btn_Folder As System.Windows.Forms.Button
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
