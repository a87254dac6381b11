<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EEP書込み設定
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EEP書込み設定))
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.RadioButton_EEP高速 = New System.Windows.Forms.RadioButton()
        Me.RadioButton_EEP中速 = New System.Windows.Forms.RadioButton()
        Me.RadioButton_EEP低速 = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.RadioButton_ROM高速 = New System.Windows.Forms.RadioButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.RadioButton_ROM中速 = New System.Windows.Forms.RadioButton()
        Me.RadioButton_ROM低速 = New System.Windows.Forms.RadioButton()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(59, 84)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(251, 24)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "書き込む速度は速くなりますが、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "書込みエラー(CRC不一致)になりやすいです。"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(59, 52)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(197, 12)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "通常はこちらに設定してください。"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(59, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(215, 24)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "書込みエラー(CRC不一致)となる場合、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "こちらに設定してください。"
        '
        'RadioButton_EEP高速
        '
        Me.RadioButton_EEP高速.AutoSize = True
        Me.RadioButton_EEP高速.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RadioButton_EEP高速.Location = New System.Drawing.Point(6, 82)
        Me.RadioButton_EEP高速.Name = "RadioButton_EEP高速"
        Me.RadioButton_EEP高速.Size = New System.Drawing.Size(47, 16)
        Me.RadioButton_EEP高速.TabIndex = 2
        Me.RadioButton_EEP高速.Text = "高速"
        Me.RadioButton_EEP高速.UseVisualStyleBackColor = True
        '
        'RadioButton_EEP中速
        '
        Me.RadioButton_EEP中速.AutoSize = True
        Me.RadioButton_EEP中速.Checked = True
        Me.RadioButton_EEP中速.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RadioButton_EEP中速.Location = New System.Drawing.Point(6, 50)
        Me.RadioButton_EEP中速.Name = "RadioButton_EEP中速"
        Me.RadioButton_EEP中速.Size = New System.Drawing.Size(47, 16)
        Me.RadioButton_EEP中速.TabIndex = 3
        Me.RadioButton_EEP中速.TabStop = True
        Me.RadioButton_EEP中速.Text = "中速"
        Me.RadioButton_EEP中速.UseVisualStyleBackColor = True
        '
        'RadioButton_EEP低速
        '
        Me.RadioButton_EEP低速.AutoSize = True
        Me.RadioButton_EEP低速.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RadioButton_EEP低速.Location = New System.Drawing.Point(6, 18)
        Me.RadioButton_EEP低速.Name = "RadioButton_EEP低速"
        Me.RadioButton_EEP低速.Size = New System.Drawing.Size(47, 16)
        Me.RadioButton_EEP低速.TabIndex = 4
        Me.RadioButton_EEP低速.Text = "低速"
        Me.RadioButton_EEP低速.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioButton_EEP低速)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.RadioButton_EEP中速)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.RadioButton_EEP高速)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox1.Location = New System.Drawing.Point(12, 138)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(316, 120)
        Me.GroupBox1.TabIndex = 8
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "EEPROM書き込み設定"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RadioButton_ROM高速)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.RadioButton_ROM中速)
        Me.GroupBox2.Controls.Add(Me.RadioButton_ROM低速)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox2.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(316, 120)
        Me.GroupBox2.TabIndex = 9
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "ROM吸い出し設定"
        '
        'RadioButton_ROM高速
        '
        Me.RadioButton_ROM高速.AutoSize = True
        Me.RadioButton_ROM高速.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RadioButton_ROM高速.Location = New System.Drawing.Point(6, 82)
        Me.RadioButton_ROM高速.Name = "RadioButton_ROM高速"
        Me.RadioButton_ROM高速.Size = New System.Drawing.Size(47, 16)
        Me.RadioButton_ROM高速.TabIndex = 2
        Me.RadioButton_ROM高速.Text = "高速"
        Me.RadioButton_ROM高速.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(59, 84)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(185, 24)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "吸い出す速度は速くなりますが、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "サム不一致になりやすいです。"
        '
        'RadioButton_ROM中速
        '
        Me.RadioButton_ROM中速.AutoSize = True
        Me.RadioButton_ROM中速.Checked = True
        Me.RadioButton_ROM中速.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RadioButton_ROM中速.Location = New System.Drawing.Point(6, 50)
        Me.RadioButton_ROM中速.Name = "RadioButton_ROM中速"
        Me.RadioButton_ROM中速.Size = New System.Drawing.Size(47, 16)
        Me.RadioButton_ROM中速.TabIndex = 1
        Me.RadioButton_ROM中速.TabStop = True
        Me.RadioButton_ROM中速.Text = "中速"
        Me.RadioButton_ROM中速.UseVisualStyleBackColor = True
        '
        'RadioButton_ROM低速
        '
        Me.RadioButton_ROM低速.AutoSize = True
        Me.RadioButton_ROM低速.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RadioButton_ROM低速.Location = New System.Drawing.Point(6, 18)
        Me.RadioButton_ROM低速.Name = "RadioButton_ROM低速"
        Me.RadioButton_ROM低速.Size = New System.Drawing.Size(47, 16)
        Me.RadioButton_ROM低速.TabIndex = 0
        Me.RadioButton_ROM低速.Text = "低速"
        Me.RadioButton_ROM低速.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(59, 52)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(197, 12)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "通常はこちらに設定してください。"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(59, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(161, 24)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "サム不一致となる場合、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "こちらに設定してください。"
        '
        'EEP書込み設定
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(340, 269)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "EEP書込み設定"
        Me.Text = "設定"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents RadioButton_EEP高速 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_EEP中速 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_EEP低速 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton_ROM高速 As System.Windows.Forms.RadioButton
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents RadioButton_ROM中速 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_ROM低速 As System.Windows.Forms.RadioButton
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
