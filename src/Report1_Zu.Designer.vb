<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Class Report1_Zu
    Inherits DataDynamics.ActiveReports.ActiveReport3

#Region " ActiveReports 設計画面で生成されたコード "

    Public Sub New()
        MyBase.New()

        'この呼び出しは、ActiveReports デザイナで必要です。
        InitializeComponent()

    End Sub

    'お使いの環境で必要な場合、Dispose をオーバーライドすることができます。
    'MyBase.Dispose を呼び出すコードは既存のままにしておいてください。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            grph.Dispose()
            bmp_prt.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Private WithEvents PageHeader As DataDynamics.ActiveReports.PageHeader
    Private WithEvents Detail As DataDynamics.ActiveReports.Detail
    Private WithEvents PageFooter As DataDynamics.ActiveReports.PageFooter
    'メモ: 以下のプロシージャは ActiveReports デザイナで必要です。
    'デザイナを使用して変更できます。
    'コード エディタを使用して変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Report1_Zu))
        Me.PageHeader = New DataDynamics.ActiveReports.PageHeader
        Me.Detail = New DataDynamics.ActiveReports.Detail
        Me.Pic1 = New DataDynamics.ActiveReports.Picture
        Me.PageFooter = New DataDynamics.ActiveReports.PageFooter
        Me.GroupHeader1 = New DataDynamics.ActiveReports.GroupHeader
        Me.TxtGonno = New DataDynamics.ActiveReports.TextBox
        Me.GroupFooter1 = New DataDynamics.ActiveReports.GroupFooter
        CType(Me.Pic1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtGonno, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'PageHeader
        '
        Me.PageHeader.Height = 0.0!
        Me.PageHeader.Name = "PageHeader"
        '
        'Detail
        '
        Me.Detail.ColumnSpacing = 0.0!
        Me.Detail.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Pic1})
        Me.Detail.Height = 12.25!
        Me.Detail.Name = "Detail"
        '
        'Pic1
        '
        Me.Pic1.Border.BottomColor = System.Drawing.Color.Black
        Me.Pic1.Border.BottomStyle = DataDynamics.ActiveReports.BorderLineStyle.None
        Me.Pic1.Border.LeftColor = System.Drawing.Color.Black
        Me.Pic1.Border.LeftStyle = DataDynamics.ActiveReports.BorderLineStyle.None
        Me.Pic1.Border.RightColor = System.Drawing.Color.Black
        Me.Pic1.Border.RightStyle = DataDynamics.ActiveReports.BorderLineStyle.None
        Me.Pic1.Border.TopColor = System.Drawing.Color.Black
        Me.Pic1.Border.TopStyle = DataDynamics.ActiveReports.BorderLineStyle.None
        Me.Pic1.Height = 12.25!
        Me.Pic1.Image = Nothing
        Me.Pic1.ImageData = Nothing
        Me.Pic1.Left = 0.0!
        Me.Pic1.LineWeight = 0.0!
        Me.Pic1.Name = "Pic1"
        Me.Pic1.PictureAlignment = DataDynamics.ActiveReports.PictureAlignment.TopLeft
        Me.Pic1.Top = 0.0!
        Me.Pic1.Width = 14.5!
        '
        'PageFooter
        '
        Me.PageFooter.Height = 0.0!
        Me.PageFooter.Name = "PageFooter"
        '
        'GroupHeader1
        '
        Me.GroupHeader1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.TxtGonno})
        Me.GroupHeader1.Height = 0.0!
        Me.GroupHeader1.Name = "GroupHeader1"
        '
        'TxtGonno
        '
        Me.TxtGonno.Border.BottomColor = System.Drawing.Color.Black
        Me.TxtGonno.Border.BottomStyle = DataDynamics.ActiveReports.BorderLineStyle.None
        Me.TxtGonno.Border.LeftColor = System.Drawing.Color.Black
        Me.TxtGonno.Border.LeftStyle = DataDynamics.ActiveReports.BorderLineStyle.None
        Me.TxtGonno.Border.RightColor = System.Drawing.Color.Black
        Me.TxtGonno.Border.RightStyle = DataDynamics.ActiveReports.BorderLineStyle.None
        Me.TxtGonno.Border.TopColor = System.Drawing.Color.Black
        Me.TxtGonno.Border.TopStyle = DataDynamics.ActiveReports.BorderLineStyle.None
        Me.TxtGonno.DataField = "GONNO"
        Me.TxtGonno.Height = 0.1875!
        Me.TxtGonno.Left = 0.3125!
        Me.TxtGonno.Name = "TxtGonno"
        Me.TxtGonno.Style = ""
        Me.TxtGonno.SummaryGroup = "GroupHeader1"
        Me.TxtGonno.SummaryRunning = DataDynamics.ActiveReports.SummaryRunning.Group
        Me.TxtGonno.Text = "TxtGonno"
        Me.TxtGonno.Top = 0.0625!
        Me.TxtGonno.Width = 1.125!
        '
        'GroupFooter1
        '
        Me.GroupFooter1.Height = 0.0!
        Me.GroupFooter1.Name = "GroupFooter1"
        '
        'Report1_Zu
        '
        Me.MasterReport = False
        Me.PageSettings.Margins.Bottom = 0.1!
        Me.PageSettings.Margins.Left = 0.1!
        Me.PageSettings.Margins.Right = 0.11!
        Me.PageSettings.Margins.Top = 0.1!
        Me.PageSettings.PaperHeight = 11.69!
        Me.PageSettings.PaperWidth = 8.27!
        Me.PrintWidth = 14.51042!
        Me.Sections.Add(Me.PageHeader)
        Me.Sections.Add(Me.GroupHeader1)
        Me.Sections.Add(Me.Detail)
        Me.Sections.Add(Me.GroupFooter1)
        Me.Sections.Add(Me.PageFooter)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-style: normal; text-decoration: none; font-weight: normal; font-size: 10p" & _
                    "t; color: Black; font-family: MS UI Gothic; ddo-char-set: 128; ", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold; ", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 14pt; font-weight: bold; ", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold; ", "Heading3", "Normal"))
        CType(Me.Pic1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtGonno, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Friend WithEvents Pic1 As DataDynamics.ActiveReports.Picture
    Friend WithEvents GroupHeader1 As DataDynamics.ActiveReports.GroupHeader
    Friend WithEvents TxtGonno As DataDynamics.ActiveReports.TextBox
    Friend WithEvents GroupFooter1 As DataDynamics.ActiveReports.GroupFooter

#End Region

    Dim xDpi As Single
    Dim yDpi As Single
    Dim bmp_prt As New System.Drawing.Bitmap(5800, 5800)
    Dim grph As Object = System.Drawing.Graphics.FromImage(bmp_prt)

    Private Sub Report1_Zu_DataInitialize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.DataInitialize

        'メニュー(オプション設定)から設定した印刷の設定でレポートの設定を行う作業をしている
        Select Case Sw_Opt2
            Case 0
                Detail.Height = (PrnTbl(Sw_Opt1 + 1).Height - 10) / 100
                PrintWidth = (PrnTbl(Sw_Opt1 + 1).Width - 10) / 100

            Case Else
                Detail.Height = (PrnTbl(Sw_Opt1 + 1).Width - 10) / 100
                PrintWidth = (PrnTbl(Sw_Opt1 + 1).Height - 10) / 100
        End Select

        '印刷範囲の設定をしている
        Select Case Sw_Opt2
            Case 0
                Pic1.Height = (PrnTbl(Sw_Opt1 + 1).Height - 10) / 100
                Pic1.Width = (PrnTbl(Sw_Opt1 + 1).Width - 10) / 100

            Case Else
                Pic1.Height = (PrnTbl(Sw_Opt1 + 1).Width - 10) / 100
                Pic1.Width = (PrnTbl(Sw_Opt1 + 1).Height - 10) / 100
        End Select

        '解像度の設定をしている
        xDpi = 192
        yDpi = 192
        bmp_prt.SetResolution(xDpi, yDpi)
        '作成したビットマップを表示している
        Pic1.Image = bmp_prt

        '印刷する目盛り設定をオブジェクトに代入しているModule_Popで設定している
        Call Ritu_Set_Rtn()

        Sw_Preview = 1
    End Sub

    '文字の書き込み
    Public Sub Detail_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail.Format

        'ビットマップをクリアしている
        grph.Clear(System.Drawing.Color.White)

        '文字の描画
        Moji_write_rtn(grph, bmp_prt)
    End Sub
End Class
