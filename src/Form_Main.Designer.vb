<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Main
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Main))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label_InPath = New System.Windows.Forms.Label()
        Me.Button_Input = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Button_Auto = New System.Windows.Forms.Button()
        Me.CheckBox_Watermark = New System.Windows.Forms.CheckBox()
        Me.CheckBox_30fps = New System.Windows.Forms.CheckBox()
        Me.CheckBox_NoAudio = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label_OutPath = New System.Windows.Forms.Label()
        Me.Button_Output = New System.Windows.Forms.Button()
        Me.Button_Go = New System.Windows.Forms.Button()
        Me.RadioButton_0 = New System.Windows.Forms.RadioButton()
        Me.RadioButton_2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton_1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton_3 = New System.Windows.Forms.RadioButton()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label_InPath)
        Me.GroupBox1.Controls.Add(Me.Button_Input)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(600, 100)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "元ファイル"
        '
        'Label_InPath
        '
        Me.Label_InPath.Location = New System.Drawing.Point(6, 21)
        Me.Label_InPath.Name = "Label_InPath"
        Me.Label_InPath.Size = New System.Drawing.Size(588, 40)
        Me.Label_InPath.TabIndex = 2
        Me.Label_InPath.Text = "（入力）"
        '
        'Button_Input
        '
        Me.Button_Input.Location = New System.Drawing.Point(9, 64)
        Me.Button_Input.Name = "Button_Input"
        Me.Button_Input.Size = New System.Drawing.Size(585, 30)
        Me.Button_Input.TabIndex = 1
        Me.Button_Input.Text = "参照"
        Me.Button_Input.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RadioButton_3)
        Me.GroupBox2.Controls.Add(Me.RadioButton_1)
        Me.GroupBox2.Controls.Add(Me.RadioButton_2)
        Me.GroupBox2.Controls.Add(Me.RadioButton_0)
        Me.GroupBox2.Controls.Add(Me.Button_Auto)
        Me.GroupBox2.Controls.Add(Me.CheckBox_Watermark)
        Me.GroupBox2.Controls.Add(Me.CheckBox_30fps)
        Me.GroupBox2.Controls.Add(Me.CheckBox_NoAudio)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label_OutPath)
        Me.GroupBox2.Controls.Add(Me.Button_Output)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 118)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(600, 242)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "出力ファイル"
        '
        'Button_Auto
        '
        Me.Button_Auto.Location = New System.Drawing.Point(301, 64)
        Me.Button_Auto.Name = "Button_Auto"
        Me.Button_Auto.Size = New System.Drawing.Size(293, 30)
        Me.Button_Auto.TabIndex = 4
        Me.Button_Auto.Text = "自動"
        Me.Button_Auto.UseVisualStyleBackColor = True
        '
        'CheckBox_Watermark
        '
        Me.CheckBox_Watermark.AutoSize = True
        Me.CheckBox_Watermark.Location = New System.Drawing.Point(184, 187)
        Me.CheckBox_Watermark.Name = "CheckBox_Watermark"
        Me.CheckBox_Watermark.Size = New System.Drawing.Size(274, 40)
        Me.CheckBox_Watermark.TabIndex = 12
        Me.CheckBox_Watermark.Text = "フォルダのpronama.pngを合成する" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "（回転しない場合のみ）"
        Me.CheckBox_Watermark.UseVisualStyleBackColor = True
        '
        'CheckBox_30fps
        '
        Me.CheckBox_30fps.AutoSize = True
        Me.CheckBox_30fps.Location = New System.Drawing.Point(31, 150)
        Me.CheckBox_30fps.Name = "CheckBox_30fps"
        Me.CheckBox_30fps.Size = New System.Drawing.Size(128, 22)
        Me.CheckBox_30fps.TabIndex = 11
        Me.CheckBox_30fps.Text = "強制30fps化"
        Me.CheckBox_30fps.UseVisualStyleBackColor = True
        '
        'CheckBox_NoAudio
        '
        Me.CheckBox_NoAudio.AutoSize = True
        Me.CheckBox_NoAudio.Location = New System.Drawing.Point(31, 122)
        Me.CheckBox_NoAudio.Name = "CheckBox_NoAudio"
        Me.CheckBox_NoAudio.Size = New System.Drawing.Size(140, 22)
        Me.CheckBox_NoAudio.TabIndex = 10
        Me.CheckBox_NoAudio.Text = "音声なしモード"
        Me.CheckBox_NoAudio.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 101)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(109, 18)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "変換オプション"
        '
        'Label_OutPath
        '
        Me.Label_OutPath.Location = New System.Drawing.Point(6, 21)
        Me.Label_OutPath.Name = "Label_OutPath"
        Me.Label_OutPath.Size = New System.Drawing.Size(588, 40)
        Me.Label_OutPath.TabIndex = 4
        Me.Label_OutPath.Text = "（出力）"
        '
        'Button_Output
        '
        Me.Button_Output.Location = New System.Drawing.Point(9, 64)
        Me.Button_Output.Name = "Button_Output"
        Me.Button_Output.Size = New System.Drawing.Size(286, 30)
        Me.Button_Output.TabIndex = 3
        Me.Button_Output.Text = "参照（手動）"
        Me.Button_Output.UseVisualStyleBackColor = True
        '
        'Button_Go
        '
        Me.Button_Go.Location = New System.Drawing.Point(618, 12)
        Me.Button_Go.Name = "Button_Go"
        Me.Button_Go.Size = New System.Drawing.Size(148, 348)
        Me.Button_Go.TabIndex = 2
        Me.Button_Go.Text = "出力開始"
        Me.Button_Go.UseVisualStyleBackColor = True
        '
        'RadioButton_0
        '
        Me.RadioButton_0.AutoSize = True
        Me.RadioButton_0.Checked = True
        Me.RadioButton_0.Location = New System.Drawing.Point(482, 122)
        Me.RadioButton_0.Name = "RadioButton_0"
        Me.RadioButton_0.Size = New System.Drawing.Size(112, 22)
        Me.RadioButton_0.TabIndex = 13
        Me.RadioButton_0.TabStop = True
        Me.RadioButton_0.Text = "回転しない"
        Me.RadioButton_0.UseVisualStyleBackColor = True
        '
        'RadioButton_2
        '
        Me.RadioButton_2.AutoSize = True
        Me.RadioButton_2.Location = New System.Drawing.Point(482, 149)
        Me.RadioButton_2.Name = "RadioButton_2"
        Me.RadioButton_2.Size = New System.Drawing.Size(101, 22)
        Me.RadioButton_2.TabIndex = 13
        Me.RadioButton_2.Text = "左に90度"
        Me.RadioButton_2.UseVisualStyleBackColor = True
        '
        'RadioButton_1
        '
        Me.RadioButton_1.AutoSize = True
        Me.RadioButton_1.Location = New System.Drawing.Point(482, 177)
        Me.RadioButton_1.Name = "RadioButton_1"
        Me.RadioButton_1.Size = New System.Drawing.Size(101, 22)
        Me.RadioButton_1.TabIndex = 13
        Me.RadioButton_1.Text = "右に90度"
        Me.RadioButton_1.UseVisualStyleBackColor = True
        '
        'RadioButton_3
        '
        Me.RadioButton_3.AutoSize = True
        Me.RadioButton_3.Location = New System.Drawing.Point(482, 205)
        Me.RadioButton_3.Name = "RadioButton_3"
        Me.RadioButton_3.Size = New System.Drawing.Size(78, 22)
        Me.RadioButton_3.TabIndex = 13
        Me.RadioButton_3.Text = "180度"
        Me.RadioButton_3.UseVisualStyleBackColor = True
        '
        'Form_Main
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(10.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(778, 372)
        Me.Controls.Add(Me.Button_Go)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(800, 428)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(800, 428)
        Me.Name = "Form_Main"
        Me.Text = "Twitter用に動画変換するやつ 2019"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Label_InPath As Label
    Friend WithEvents Button_Input As Button
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents Button_Go As Button
    Friend WithEvents CheckBox_Watermark As CheckBox
    Friend WithEvents CheckBox_30fps As CheckBox
    Friend WithEvents CheckBox_NoAudio As CheckBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label_OutPath As Label
    Friend WithEvents Button_Output As Button
    Friend WithEvents Button_Auto As Button
    Friend WithEvents RadioButton_3 As RadioButton
    Friend WithEvents RadioButton_1 As RadioButton
    Friend WithEvents RadioButton_2 As RadioButton
    Friend WithEvents RadioButton_0 As RadioButton
End Class
