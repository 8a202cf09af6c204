<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class licence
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Txt_PcCode = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Txt_LicenceKey = New System.Windows.Forms.TextBox()
        Me.Btn_Regist = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "このPCのPCコード："
        '
        'Txt_PcCode
        '
        Me.Txt_PcCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txt_PcCode.Location = New System.Drawing.Point(120, 12)
        Me.Txt_PcCode.Name = "Txt_PcCode"
        Me.Txt_PcCode.ReadOnly = True
        Me.Txt_PcCode.Size = New System.Drawing.Size(200, 19)
        Me.Txt_PcCode.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 44)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(84, 12)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "ライセンスキー："
        '
        'Txt_LicenceKey
        '
        Me.Txt_LicenceKey.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txt_LicenceKey.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Txt_LicenceKey.Location = New System.Drawing.Point(120, 40)
        Me.Txt_LicenceKey.Name = "Txt_LicenceKey"
        Me.Txt_LicenceKey.Size = New System.Drawing.Size(200, 19)
        Me.Txt_LicenceKey.TabIndex = 3
        '
        'Btn_Regist
        '
        Me.Btn_Regist.Location = New System.Drawing.Point(212, 72)
        Me.Btn_Regist.Name = "Btn_Regist"
        Me.Btn_Regist.Size = New System.Drawing.Size(108, 28)
        Me.Btn_Regist.TabIndex = 4
        Me.Btn_Regist.Text = "登録"
        Me.Btn_Regist.UseVisualStyleBackColor = True
        '
        'licence
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(332, 112)
        Me.Controls.Add(Me.Btn_Regist)
        Me.Controls.Add(Me.Txt_LicenceKey)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Txt_PcCode)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "licence"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ライセンスキー入力"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Txt_PcCode As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Txt_LicenceKey As System.Windows.Forms.TextBox
    Friend WithEvents Btn_Regist As System.Windows.Forms.Button
End Class
