<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form7_Imp
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form7_Imp))
    Me.Label1 = New System.Windows.Forms.Label
    Me.Cbo_imp = New System.Windows.Forms.ComboBox
    Me.Label2 = New System.Windows.Forms.Label
    Me.Txt_imp_file = New System.Windows.Forms.TextBox
    Me.Cmd_imp_open = New System.Windows.Forms.Button
    Me.Cmd_OK = New System.Windows.Forms.Button
    Me.Cmd_imp_Text = New System.Windows.Forms.Button
    Me.grpSijyo = New System.Windows.Forms.GroupBox
    Me.Opt_Add2 = New System.Windows.Forms.RadioButton
    Me.Opt_Add1 = New System.Windows.Forms.RadioButton
    Me.List1 = New System.Windows.Forms.ListBox
    Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
    Me.grpSijyo.SuspendLayout()
    Me.SuspendLayout()
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.ForeColor = System.Drawing.Color.MediumBlue
    Me.Label1.Location = New System.Drawing.Point(29, 23)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(69, 13)
    Me.Label1.TabIndex = 7
    Me.Label1.Text = "データの種類"
    '
    'Cbo_imp
    '
    Me.Cbo_imp.FormattingEnabled = True
    Me.Cbo_imp.Location = New System.Drawing.Point(102, 20)
    Me.Cbo_imp.Name = "Cbo_imp"
    Me.Cbo_imp.Size = New System.Drawing.Size(160, 21)
    Me.Cbo_imp.TabIndex = 10
    '
    'Label2
    '
    Me.Label2.AutoSize = True
    Me.Label2.ForeColor = System.Drawing.Color.MediumBlue
    Me.Label2.Location = New System.Drawing.Point(29, 50)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(165, 13)
    Me.Label2.TabIndex = 59
    Me.Label2.Text = "入力テキストファイル名(CSV/XLS)"
    '
    'Txt_imp_file
    '
    Me.Txt_imp_file.AcceptsTab = True
    Me.Txt_imp_file.Location = New System.Drawing.Point(102, 66)
    Me.Txt_imp_file.Name = "Txt_imp_file"
    Me.Txt_imp_file.Size = New System.Drawing.Size(298, 20)
    Me.Txt_imp_file.TabIndex = 60
    '
    'Cmd_imp_open
    '
    Me.Cmd_imp_open.Image = CType(resources.GetObject("Cmd_imp_open.Image"), System.Drawing.Image)
    Me.Cmd_imp_open.ImageAlign = System.Drawing.ContentAlignment.TopCenter
    Me.Cmd_imp_open.Location = New System.Drawing.Point(406, 50)
    Me.Cmd_imp_open.Name = "Cmd_imp_open"
    Me.Cmd_imp_open.Size = New System.Drawing.Size(56, 44)
    Me.Cmd_imp_open.TabIndex = 61
    Me.Cmd_imp_open.Text = "開く"
    Me.Cmd_imp_open.TextAlign = System.Drawing.ContentAlignment.BottomCenter
    Me.Cmd_imp_open.UseVisualStyleBackColor = True
    '
    'Cmd_OK
    '
    Me.Cmd_OK.Image = CType(resources.GetObject("Cmd_OK.Image"), System.Drawing.Image)
    Me.Cmd_OK.ImageAlign = System.Drawing.ContentAlignment.TopCenter
    Me.Cmd_OK.Location = New System.Drawing.Point(482, 20)
    Me.Cmd_OK.Name = "Cmd_OK"
    Me.Cmd_OK.Size = New System.Drawing.Size(56, 44)
    Me.Cmd_OK.TabIndex = 62
    Me.Cmd_OK.Text = "戻る"
    Me.Cmd_OK.TextAlign = System.Drawing.ContentAlignment.BottomCenter
    Me.Cmd_OK.UseVisualStyleBackColor = True
    '
    'Cmd_imp_Text
    '
    Me.Cmd_imp_Text.Image = CType(resources.GetObject("Cmd_imp_Text.Image"), System.Drawing.Image)
    Me.Cmd_imp_Text.ImageAlign = System.Drawing.ContentAlignment.TopCenter
    Me.Cmd_imp_Text.Location = New System.Drawing.Point(482, 77)
    Me.Cmd_imp_Text.Name = "Cmd_imp_Text"
    Me.Cmd_imp_Text.Size = New System.Drawing.Size(56, 44)
    Me.Cmd_imp_Text.TabIndex = 63
    Me.Cmd_imp_Text.Text = "実行"
    Me.Cmd_imp_Text.TextAlign = System.Drawing.ContentAlignment.BottomCenter
    Me.Cmd_imp_Text.UseVisualStyleBackColor = True
    '
    'grpSijyo
    '
    Me.grpSijyo.Controls.Add(Me.Opt_Add2)
    Me.grpSijyo.Controls.Add(Me.Opt_Add1)
    Me.grpSijyo.Location = New System.Drawing.Point(31, 100)
    Me.grpSijyo.Name = "grpSijyo"
    Me.grpSijyo.Size = New System.Drawing.Size(414, 47)
    Me.grpSijyo.TabIndex = 64
    Me.grpSijyo.TabStop = False
    Me.grpSijyo.Text = "処理条件"
    '
    'Opt_Add2
    '
    Me.Opt_Add2.AutoSize = True
    Me.Opt_Add2.Location = New System.Drawing.Point(177, 20)
    Me.Opt_Add2.Name = "Opt_Add2"
    Me.Opt_Add2.Size = New System.Drawing.Size(194, 17)
    Me.Opt_Add2.TabIndex = 1
    Me.Opt_Add2.Text = "既存データを全部削除し、追加する"
    Me.Opt_Add2.UseVisualStyleBackColor = True
    '
    'Opt_Add1
    '
    Me.Opt_Add1.AutoSize = True
    Me.Opt_Add1.Checked = True
    Me.Opt_Add1.Location = New System.Drawing.Point(16, 20)
    Me.Opt_Add1.Name = "Opt_Add1"
    Me.Opt_Add1.Size = New System.Drawing.Size(138, 17)
    Me.Opt_Add1.TabIndex = 0
    Me.Opt_Add1.TabStop = True
    Me.Opt_Add1.Text = "既存データに上書きする"
    Me.Opt_Add1.UseVisualStyleBackColor = True
    '
    'List1
    '
    Me.List1.FormattingEnabled = True
    Me.List1.Location = New System.Drawing.Point(31, 160)
    Me.List1.Name = "List1"
    Me.List1.Size = New System.Drawing.Size(490, 381)
    Me.List1.TabIndex = 65
    '
    'OpenFileDialog1
    '
    Me.OpenFileDialog1.FileName = "OpenFileDialog1"
    '
    'Form7_Imp
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(552, 569)
    Me.Controls.Add(Me.List1)
    Me.Controls.Add(Me.grpSijyo)
    Me.Controls.Add(Me.Cmd_imp_Text)
    Me.Controls.Add(Me.Cmd_OK)
    Me.Controls.Add(Me.Cmd_imp_open)
    Me.Controls.Add(Me.Txt_imp_file)
    Me.Controls.Add(Me.Label2)
    Me.Controls.Add(Me.Cbo_imp)
    Me.Controls.Add(Me.Label1)
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.Name = "Form7_Imp"
    Me.Text = "インポート"
    Me.grpSijyo.ResumeLayout(False)
    Me.grpSijyo.PerformLayout()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents Cbo_imp As System.Windows.Forms.ComboBox
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents Txt_imp_file As System.Windows.Forms.TextBox
  Friend WithEvents Cmd_imp_open As System.Windows.Forms.Button
  Friend WithEvents Cmd_OK As System.Windows.Forms.Button
  Friend WithEvents Cmd_imp_Text As System.Windows.Forms.Button
  Friend WithEvents grpSijyo As System.Windows.Forms.GroupBox
  Friend WithEvents Opt_Add2 As System.Windows.Forms.RadioButton
  Friend WithEvents Opt_Add1 As System.Windows.Forms.RadioButton
  Friend WithEvents List1 As System.Windows.Forms.ListBox
  Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
End Class
