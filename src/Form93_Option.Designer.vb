Imports System.Data.OleDb
Imports Microsoft.VisualBasic.ControlChars
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form93_Option
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form93_Option))
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.lbl_Color2 = New System.Windows.Forms.Label
        Me.Cmd_iro2 = New System.Windows.Forms.Button
        Me.Txt_Color2 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Chk_Jikai = New System.Windows.Forms.CheckBox
        Me.Chk_Barchar = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.lbl_Color = New System.Windows.Forms.Label
        Me.Cmd_Font = New System.Windows.Forms.Button
        Me.Cmd_Ref = New System.Windows.Forms.Button
        Me.Cmd_Pic = New System.Windows.Forms.Button
        Me.Cmd_iro = New System.Windows.Forms.Button
        Me.Txt_Color = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Txt_FontName = New System.Windows.Forms.TextBox
        Me.Txt_GazPath = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Txt_DatPath = New System.Windows.Forms.TextBox
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Txt_MdbTime = New System.Windows.Forms.TextBox
        Me.Cmd_OK = New System.Windows.Forms.Button
        Me.Cmd_Syoki = New System.Windows.Forms.Button
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.Cmd_CAN = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.FontDialog1 = New System.Windows.Forms.FontDialog
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Location = New System.Drawing.Point(29, 27)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(559, 426)
        Me.TabControl1.TabIndex = 12
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.lbl_Color2)
        Me.TabPage1.Controls.Add(Me.Cmd_iro2)
        Me.TabPage1.Controls.Add(Me.Txt_Color2)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.Chk_Jikai)
        Me.TabPage1.Controls.Add(Me.Chk_Barchar)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.lbl_Color)
        Me.TabPage1.Controls.Add(Me.Cmd_Font)
        Me.TabPage1.Controls.Add(Me.Cmd_Ref)
        Me.TabPage1.Controls.Add(Me.Cmd_Pic)
        Me.TabPage1.Controls.Add(Me.Cmd_iro)
        Me.TabPage1.Controls.Add(Me.Txt_Color)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.Txt_FontName)
        Me.TabPage1.Controls.Add(Me.Txt_GazPath)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.Txt_DatPath)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(551, 400)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "標準値"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'lbl_Color2
        '
        Me.lbl_Color2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Color2.ForeColor = System.Drawing.Color.MediumBlue
        Me.lbl_Color2.Location = New System.Drawing.Point(231, 175)
        Me.lbl_Color2.Name = "lbl_Color2"
        Me.lbl_Color2.Size = New System.Drawing.Size(20, 20)
        Me.lbl_Color2.TabIndex = 129
        '
        'Cmd_iro2
        '
        Me.Cmd_iro2.Image = CType(resources.GetObject("Cmd_iro2.Image"), System.Drawing.Image)
        Me.Cmd_iro2.Location = New System.Drawing.Point(343, 166)
        Me.Cmd_iro2.Name = "Cmd_iro2"
        Me.Cmd_iro2.Size = New System.Drawing.Size(29, 29)
        Me.Cmd_iro2.TabIndex = 127
        Me.Cmd_iro2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Cmd_iro2.UseVisualStyleBackColor = True
        '
        'Txt_Color2
        '
        Me.Txt_Color2.AcceptsTab = True
        Me.Txt_Color2.Location = New System.Drawing.Point(260, 175)
        Me.Txt_Color2.Name = "Txt_Color2"
        Me.Txt_Color2.ReadOnly = True
        Me.Txt_Color2.Size = New System.Drawing.Size(77, 20)
        Me.Txt_Color2.TabIndex = 128
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label6.Location = New System.Drawing.Point(236, 159)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(65, 13)
        Me.Label6.TabIndex = 126
        Me.Label6.Text = "新項目の色"
        '
        'Chk_Jikai
        '
        Me.Chk_Jikai.AutoSize = True
        Me.Chk_Jikai.Location = New System.Drawing.Point(36, 312)
        Me.Chk_Jikai.Name = "Chk_Jikai"
        Me.Chk_Jikai.Size = New System.Drawing.Size(126, 17)
        Me.Chk_Jikai.TabIndex = 125
        Me.Chk_Jikai.Text = "起動画面を表示する"
        Me.Chk_Jikai.UseVisualStyleBackColor = True
        '
        'Chk_Barchar
        '
        Me.Chk_Barchar.AutoSize = True
        Me.Chk_Barchar.Location = New System.Drawing.Point(36, 289)
        Me.Chk_Barchar.Name = "Chk_Barchar"
        Me.Chk_Barchar.Size = New System.Drawing.Size(168, 17)
        Me.Chk_Barchar.TabIndex = 124
        Me.Chk_Barchar.Text = "バーコードに文字を表示しない"
        Me.Chk_Barchar.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label1.Location = New System.Drawing.Point(145, 229)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(95, 13)
        Me.Label1.TabIndex = 123
        Me.Label1.Text = "書体変更用ラベル"
        Me.Label1.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label5.Location = New System.Drawing.Point(38, 229)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(86, 13)
        Me.Label5.TabIndex = 122
        Me.Label5.Text = "新項目のフォント"
        '
        'lbl_Color
        '
        Me.lbl_Color.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Color.ForeColor = System.Drawing.Color.MediumBlue
        Me.lbl_Color.Location = New System.Drawing.Point(36, 175)
        Me.lbl_Color.Name = "lbl_Color"
        Me.lbl_Color.Size = New System.Drawing.Size(20, 20)
        Me.lbl_Color.TabIndex = 119
        '
        'Cmd_Font
        '
        Me.Cmd_Font.Image = CType(resources.GetObject("Cmd_Font.Image"), System.Drawing.Image)
        Me.Cmd_Font.Location = New System.Drawing.Point(401, 241)
        Me.Cmd_Font.Name = "Cmd_Font"
        Me.Cmd_Font.Size = New System.Drawing.Size(38, 24)
        Me.Cmd_Font.TabIndex = 112
        Me.Cmd_Font.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Cmd_Font.UseVisualStyleBackColor = True
        '
        'Cmd_Ref
        '
        Me.Cmd_Ref.Image = CType(resources.GetObject("Cmd_Ref.Image"), System.Drawing.Image)
        Me.Cmd_Ref.Location = New System.Drawing.Point(401, 51)
        Me.Cmd_Ref.Name = "Cmd_Ref"
        Me.Cmd_Ref.Size = New System.Drawing.Size(38, 24)
        Me.Cmd_Ref.TabIndex = 111
        Me.Cmd_Ref.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Cmd_Ref.UseVisualStyleBackColor = True
        '
        'Cmd_Pic
        '
        Me.Cmd_Pic.Image = CType(resources.GetObject("Cmd_Pic.Image"), System.Drawing.Image)
        Me.Cmd_Pic.Location = New System.Drawing.Point(401, 111)
        Me.Cmd_Pic.Name = "Cmd_Pic"
        Me.Cmd_Pic.Size = New System.Drawing.Size(38, 24)
        Me.Cmd_Pic.TabIndex = 110
        Me.Cmd_Pic.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Cmd_Pic.UseVisualStyleBackColor = True
        '
        'Cmd_iro
        '
        Me.Cmd_iro.Image = CType(resources.GetObject("Cmd_iro.Image"), System.Drawing.Image)
        Me.Cmd_iro.Location = New System.Drawing.Point(148, 166)
        Me.Cmd_iro.Name = "Cmd_iro"
        Me.Cmd_iro.Size = New System.Drawing.Size(29, 29)
        Me.Cmd_iro.TabIndex = 2
        Me.Cmd_iro.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Cmd_iro.UseVisualStyleBackColor = True
        '
        'Txt_Color
        '
        Me.Txt_Color.AcceptsTab = True
        Me.Txt_Color.Location = New System.Drawing.Point(65, 175)
        Me.Txt_Color.Name = "Txt_Color"
        Me.Txt_Color.ReadOnly = True
        Me.Txt_Color.Size = New System.Drawing.Size(77, 20)
        Me.Txt_Color.TabIndex = 32
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label7.Location = New System.Drawing.Point(38, 159)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(65, 13)
        Me.Label7.TabIndex = 31
        Me.Label7.Text = "新項目の色"
        '
        'Txt_FontName
        '
        Me.Txt_FontName.AcceptsTab = True
        Me.Txt_FontName.Location = New System.Drawing.Point(36, 245)
        Me.Txt_FontName.Name = "Txt_FontName"
        Me.Txt_FontName.Size = New System.Drawing.Size(359, 20)
        Me.Txt_FontName.TabIndex = 3
        '
        'Txt_GazPath
        '
        Me.Txt_GazPath.AcceptsTab = True
        Me.Txt_GazPath.Location = New System.Drawing.Point(36, 111)
        Me.Txt_GazPath.Name = "Txt_GazPath"
        Me.Txt_GazPath.Size = New System.Drawing.Size(359, 20)
        Me.Txt_GazPath.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label4.Location = New System.Drawing.Point(38, 95)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(211, 13)
        Me.Label4.TabIndex = 27
        Me.Label4.Text = "画像ファイル(○○○.JPG等)の標準フォルダ"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label3.Location = New System.Drawing.Point(38, 36)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(207, 13)
        Me.Label3.TabIndex = 26
        Me.Label3.Text = "データファイル(○○○.MDB)の標準フォルダ"
        '
        'Txt_DatPath
        '
        Me.Txt_DatPath.AcceptsTab = True
        Me.Txt_DatPath.Location = New System.Drawing.Point(36, 51)
        Me.Txt_DatPath.Name = "Txt_DatPath"
        Me.Txt_DatPath.Size = New System.Drawing.Size(359, 20)
        Me.Txt_DatPath.TabIndex = 0
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.GroupBox7)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(551, 400)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "その他"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label13)
        Me.GroupBox7.Controls.Add(Me.Label2)
        Me.GroupBox7.Controls.Add(Me.Txt_MdbTime)
        Me.GroupBox7.Location = New System.Drawing.Point(24, 23)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(491, 123)
        Me.GroupBox7.TabIndex = 10
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "その他"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label13.Location = New System.Drawing.Point(130, 25)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(49, 13)
        Me.Label13.TabIndex = 131
        Me.Label13.Text = "1～10秒"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label2.Location = New System.Drawing.Point(18, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(79, 13)
        Me.Label2.TabIndex = 130
        Me.Label2.Text = "MDB遅延時間"
        '
        'Txt_MdbTime
        '
        Me.Txt_MdbTime.Location = New System.Drawing.Point(102, 22)
        Me.Txt_MdbTime.Name = "Txt_MdbTime"
        Me.Txt_MdbTime.Size = New System.Drawing.Size(22, 20)
        Me.Txt_MdbTime.TabIndex = 0
        '
        'Cmd_OK
        '
        Me.Cmd_OK.Image = CType(resources.GetObject("Cmd_OK.Image"), System.Drawing.Image)
        Me.Cmd_OK.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Cmd_OK.Location = New System.Drawing.Point(594, 50)
        Me.Cmd_OK.Name = "Cmd_OK"
        Me.Cmd_OK.Size = New System.Drawing.Size(71, 48)
        Me.Cmd_OK.TabIndex = 112
        Me.Cmd_OK.Text = "更新・戻る"
        Me.Cmd_OK.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Cmd_OK.UseVisualStyleBackColor = True
        '
        'Cmd_Syoki
        '
        Me.Cmd_Syoki.Image = CType(resources.GetObject("Cmd_Syoki.Image"), System.Drawing.Image)
        Me.Cmd_Syoki.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Cmd_Syoki.Location = New System.Drawing.Point(594, 381)
        Me.Cmd_Syoki.Name = "Cmd_Syoki"
        Me.Cmd_Syoki.Size = New System.Drawing.Size(71, 44)
        Me.Cmd_Syoki.TabIndex = 113
        Me.Cmd_Syoki.Text = "初期値"
        Me.Cmd_Syoki.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Cmd_Syoki.UseVisualStyleBackColor = True
        '
        'Cmd_CAN
        '
        Me.Cmd_CAN.Image = CType(resources.GetObject("Cmd_CAN.Image"), System.Drawing.Image)
        Me.Cmd_CAN.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Cmd_CAN.Location = New System.Drawing.Point(594, 120)
        Me.Cmd_CAN.Name = "Cmd_CAN"
        Me.Cmd_CAN.Size = New System.Drawing.Size(71, 48)
        Me.Cmd_CAN.TabIndex = 114
        Me.Cmd_CAN.Text = "取消"
        Me.Cmd_CAN.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Cmd_CAN.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Form93_Option
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(671, 480)
        Me.Controls.Add(Me.Cmd_CAN)
        Me.Controls.Add(Me.Cmd_Syoki)
        Me.Controls.Add(Me.Cmd_OK)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form93_Option"
        Me.Text = "オプション"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents Txt_Color As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Txt_FontName As System.Windows.Forms.TextBox
    Friend WithEvents Txt_GazPath As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Txt_DatPath As System.Windows.Forms.TextBox
    Friend WithEvents Cmd_iro As System.Windows.Forms.Button
    Friend WithEvents Cmd_Ref As System.Windows.Forms.Button
    Friend WithEvents Cmd_Pic As System.Windows.Forms.Button
    Friend WithEvents Cmd_Font As System.Windows.Forms.Button
    Friend WithEvents Cmd_OK As System.Windows.Forms.Button
    Friend WithEvents Cmd_Syoki As System.Windows.Forms.Button
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents Cmd_CAN As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Txt_MdbTime As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents lbl_Color As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Chk_Barchar As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_Jikai As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_Color2 As System.Windows.Forms.Label
    Friend WithEvents Cmd_iro2 As System.Windows.Forms.Button
    Friend WithEvents Txt_Color2 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class
