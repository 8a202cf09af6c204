<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Btn_Start = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Txt_PassWord = New System.Windows.Forms.TextBox()
        Me.Btn_KeyFileOpen = New System.Windows.Forms.Button()
        Me.Txt_Out_File = New System.Windows.Forms.TextBox()
        Me.Btn_FileOpen = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Btn_List_Clear = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Btn_Folder = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Lvl_DragDrop = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Btn_Start
        '
        Me.Btn_Start.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Btn_Start.ForeColor = System.Drawing.Color.Red
        Me.Btn_Start.Location = New System.Drawing.Point(712, 388)
        Me.Btn_Start.Name = "Btn_Start"
        Me.Btn_Start.Size = New System.Drawing.Size(108, 28)
        Me.Btn_Start.TabIndex = 21
        Me.Btn_Start.Text = "複合化開始"
        Me.Btn_Start.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Red
        Me.Label5.Location = New System.Drawing.Point(12, 356)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(529, 12)
        Me.Label5.TabIndex = 25
        Me.Label5.Text = "※暗号化した時にパスワードファイルを保存した場合は、[参照]ボタンを押して保存したファイルを指定して下さい。"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 336)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(106, 12)
        Me.Label3.TabIndex = 24
        Me.Label3.Text = "複合化用パスワード："
        '
        'Txt_PassWord
        '
        Me.Txt_PassWord.BackColor = System.Drawing.SystemColors.HighlightText
        Me.Txt_PassWord.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txt_PassWord.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Txt_PassWord.Location = New System.Drawing.Point(120, 332)
        Me.Txt_PassWord.MaxLength = 15
        Me.Txt_PassWord.Name = "Txt_PassWord"
        Me.Txt_PassWord.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.Txt_PassWord.Size = New System.Drawing.Size(144, 19)
        Me.Txt_PassWord.TabIndex = 23
        Me.ToolTip1.SetToolTip(Me.Txt_PassWord, "暗号化したときのパスワードを入力して下さい。")
        '
        'Btn_KeyFileOpen
        '
        Me.Btn_KeyFileOpen.Location = New System.Drawing.Point(268, 332)
        Me.Btn_KeyFileOpen.Name = "Btn_KeyFileOpen"
        Me.Btn_KeyFileOpen.Size = New System.Drawing.Size(48, 20)
        Me.Btn_KeyFileOpen.TabIndex = 11
        Me.Btn_KeyFileOpen.Text = "参照"
        Me.Btn_KeyFileOpen.UseVisualStyleBackColor = True
        '
        'Txt_Out_File
        '
        Me.Txt_Out_File.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txt_Out_File.Location = New System.Drawing.Point(120, 272)
        Me.Txt_Out_File.Name = "Txt_Out_File"
        Me.Txt_Out_File.ReadOnly = True
        Me.Txt_Out_File.Size = New System.Drawing.Size(700, 19)
        Me.Txt_Out_File.TabIndex = 15
        '
        'Btn_FileOpen
        '
        Me.Btn_FileOpen.Location = New System.Drawing.Point(680, 212)
        Me.Btn_FileOpen.Name = "Btn_FileOpen"
        Me.Btn_FileOpen.Size = New System.Drawing.Size(140, 28)
        Me.Btn_FileOpen.TabIndex = 11
        Me.Btn_FileOpen.Text = "暗号化ファイルの追加"
        Me.Btn_FileOpen.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(-4, 424)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(836, 20)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "Copyright(c) Fenrerio. All Right Reserved."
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
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "ファイルの複合化"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowDrop = True
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToOrderColumns = True
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1})
        Me.DataGridView1.Location = New System.Drawing.Point(8, 56)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.RowTemplate.Height = 21
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(812, 152)
        Me.DataGridView1.TabIndex = 26
        Me.ToolTip1.SetToolTip(Me.DataGridView1, "ダブルクリックで選択したファイルを削除できます。")
        '
        'Column1
        '
        Me.Column1.HeaderText = "複合化するファイル　（*.prc）"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.Width = 780
        '
        'Btn_List_Clear
        '
        Me.Btn_List_Clear.Location = New System.Drawing.Point(568, 212)
        Me.Btn_List_Clear.Name = "Btn_List_Clear"
        Me.Btn_List_Clear.Size = New System.Drawing.Size(108, 28)
        Me.Btn_List_Clear.TabIndex = 34
        Me.Btn_List_Clear.Text = "リストのクリア"
        Me.ToolTip1.SetToolTip(Me.Btn_List_Clear, "ファイルリストをクリアします。")
        Me.Btn_List_Clear.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("ＭＳ 明朝", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(8, 36)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(398, 15)
        Me.Label6.TabIndex = 27
        Me.Label6.Tag = ""
        Me.Label6.Text = "①複合化するファイルをリストに追加して下さい。"
        '
        'Btn_Folder
        '
        Me.Btn_Folder.Location = New System.Drawing.Point(8, 268)
        Me.Btn_Folder.Name = "Btn_Folder"
        Me.Btn_Folder.Size = New System.Drawing.Size(108, 28)
        Me.Btn_Folder.TabIndex = 31
        Me.Btn_Folder.Text = "フォルダ選択"
        Me.Btn_Folder.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("ＭＳ 明朝", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(8, 244)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(296, 15)
        Me.Label7.TabIndex = 30
        Me.Label7.Tag = ""
        Me.Label7.Text = "②保存先フォルダを選択して下さい。"
        '
        'Lvl_DragDrop
        '
        Me.Lvl_DragDrop.ForeColor = System.Drawing.Color.Red
        Me.Lvl_DragDrop.Location = New System.Drawing.Point(8, 212)
        Me.Lvl_DragDrop.Name = "Lvl_DragDrop"
        Me.Lvl_DragDrop.Size = New System.Drawing.Size(592, 16)
        Me.Lvl_DragDrop.TabIndex = 32
        Me.Lvl_DragDrop.Text = "↑エクスプローラーからドラッグ＆ドロップでファイルを追加することが出来ます。"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("ＭＳ 明朝", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 308)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(619, 15)
        Me.Label1.TabIndex = 33
        Me.Label1.Tag = ""
        Me.Label1.Text = "③複合化用パスワードを入力して下さい。（暗号化した時のパスワードです。）"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(828, 443)
        Me.Controls.Add(Me.Btn_List_Clear)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Lvl_DragDrop)
        Me.Controls.Add(Me.Btn_Folder)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.Btn_FileOpen)
        Me.Controls.Add(Me.Txt_Out_File)
        Me.Controls.Add(Me.Btn_KeyFileOpen)
        Me.Controls.Add(Me.Txt_PassWord)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Btn_Start)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ファイルの複合化 (Ver.1.00)"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Btn_Start As System.Windows.Forms.Button
    Friend WithEvents Btn_KeyFileOpen As System.Windows.Forms.Button
    Friend WithEvents Txt_Out_File As System.Windows.Forms.TextBox
    Friend WithEvents Btn_FileOpen As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Txt_PassWord As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Btn_Folder As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Lvl_DragDrop As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Btn_List_Clear As System.Windows.Forms.Button

End Class
