<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form3_Print
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Cmd_Print = New System.Windows.Forms.Button()
        Me.Cmd_OK = New System.Windows.Forms.Button()
        Me.Pic_Page = New System.Windows.Forms.PictureBox()
        Me.Panel1.SuspendLayout()
        CType(Me.Pic_Page, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Cmd_Print)
        Me.Panel1.Controls.Add(Me.Cmd_OK)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(600, 36)
        '
        'Cmd_Print
        '
        Me.Cmd_Print.Location = New System.Drawing.Point(6, 6)
        Me.Cmd_Print.Name = "Cmd_Print"
        Me.Cmd_Print.Size = New System.Drawing.Size(75, 24)
        Me.Cmd_Print.Text = "印刷"
        '
        'Cmd_OK
        '
        Me.Cmd_OK.Location = New System.Drawing.Point(87, 6)
        Me.Cmd_OK.Name = "Cmd_OK"
        Me.Cmd_OK.Size = New System.Drawing.Size(75, 24)
        Me.Cmd_OK.Text = "閉じる"
        '
        'Pic_Page
        '
        Me.Pic_Page.BackColor = System.Drawing.Color.Gray
        Me.Pic_Page.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pic_Page.Name = "Pic_Page"
        Me.Pic_Page.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        '
        'Form3_Print
        '
        Me.ClientSize = New System.Drawing.Size(600, 760)
        Me.Controls.Add(Me.Pic_Page)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "Form3_Print"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "印刷"
        Me.Panel1.ResumeLayout(False)
        CType(Me.Pic_Page, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Cmd_Print As System.Windows.Forms.Button
    Friend WithEvents Cmd_OK As System.Windows.Forms.Button
    Friend WithEvents Pic_Page As System.Windows.Forms.PictureBox
End Class
