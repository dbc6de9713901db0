Partial Class Form2_Main
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form2_Main))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.Menu_FileX = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_New = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Open = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Syoki = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Hozon = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_HozonN = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.Menu_Insatu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.Menu_End2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Edit = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_E_New = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_E_Del = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_E_Syosiki = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_E_Iro1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_E_Iro2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_E_Keisiki = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_E_K01 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_E_K02 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_E_K03 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_E_K04 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_E_K05 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_E_K06 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_E_K07 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_E_K08 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_E_K09 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_E_K10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_E_K11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_E_K12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_E_K13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_E_haiti = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_E_P1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_E_P2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_E_P3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_E_P4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_E_P5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_E_P6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_E_P7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_E_P8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_E_P9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_E_Gazo = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Data = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Head = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Body = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.Menu_Export = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Import = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Settei = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Opt = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.Menu_Folder = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Helpx = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Help = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.Menu_User = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_User2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.Menu_Version = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_End = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.Menu_New1 = New System.Windows.Forms.ToolStripButton()
        Me.Menu_Open1 = New System.Windows.Forms.ToolStripButton()
        Me.Menu_Hozon1 = New System.Windows.Forms.ToolStripButton()
        Me.Menu_Insatu1 = New System.Windows.Forms.ToolStripButton()
        Me.Menu_Help1 = New System.Windows.Forms.ToolStripButton()
        Me.Pic1 = New System.Windows.Forms.Panel()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.Shape1 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.LineShape2 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.btnSyosiki = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Txt_Moji = New System.Windows.Forms.TextBox()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Menu_Mae = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Usiro = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.Menu_ItemNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_ItemDel = New System.Windows.Forms.ToolStripMenuItem()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnPopDel = New System.Windows.Forms.Button()
        Me.btnPopNew = New System.Windows.Forms.Button()
        Me.btnItemNew = New System.Windows.Forms.Button()
        Me.btnItemDel = New System.Windows.Forms.Button()
        Me.btnPopCopy = New System.Windows.Forms.Button()
        Me.btnPageNew = New System.Windows.Forms.Button()
        Me.Timer_Paint = New System.Windows.Forms.Timer(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Cbo_Bar = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.chkZentai = New System.Windows.Forms.CheckBox()
        Me.Vsc_kage = New System.Windows.Forms.VScrollBar()
        Me.Txt_Kage = New System.Windows.Forms.TextBox()
        Me.Label_Kage = New System.Windows.Forms.Label()
        Me.Vsc_kakudo = New System.Windows.Forms.VScrollBar()
        Me.Txt_Kakudo = New System.Windows.Forms.TextBox()
        Me.Label_Kakudo = New System.Windows.Forms.Label()
        Me.lbl_Color1 = New System.Windows.Forms.Label()
        Me.Label_Iro1 = New System.Windows.Forms.Label()
        Me.Cmd_iro1 = New System.Windows.Forms.Button()
        Me.Txt_Color1 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.HScrollBar1 = New System.Windows.Forms.HScrollBar()
        Me.Panel_Base = New System.Windows.Forms.Panel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.LabelZ13 = New System.Windows.Forms.Label()
        Me.rdoBtnZ13 = New System.Windows.Forms.RadioButton()
        Me.LabelZ12 = New System.Windows.Forms.Label()
        Me.rdoBtnZ12 = New System.Windows.Forms.RadioButton()
        Me.LabelZ11 = New System.Windows.Forms.Label()
        Me.rdoBtnZ11 = New System.Windows.Forms.RadioButton()
        Me.rdoBtnZ10 = New System.Windows.Forms.RadioButton()
        Me.LabelZ10 = New System.Windows.Forms.Label()
        Me.LabelZ7 = New System.Windows.Forms.Label()
        Me.LabelZ8 = New System.Windows.Forms.Label()
        Me.LabelZ6 = New System.Windows.Forms.Label()
        Me.rdoBtnZ9 = New System.Windows.Forms.RadioButton()
        Me.rdoBtnZ8 = New System.Windows.Forms.RadioButton()
        Me.rdoBtnZ7 = New System.Windows.Forms.RadioButton()
        Me.LabelZ9 = New System.Windows.Forms.Label()
        Me.LabelZ5 = New System.Windows.Forms.Label()
        Me.LabelZ4 = New System.Windows.Forms.Label()
        Me.LabelZ3 = New System.Windows.Forms.Label()
        Me.LabelZ2 = New System.Windows.Forms.Label()
        Me.LabelZ1 = New System.Windows.Forms.Label()
        Me.rdoBtnZ6 = New System.Windows.Forms.RadioButton()
        Me.rdoBtnZ5 = New System.Windows.Forms.RadioButton()
        Me.rdoBtnZ4 = New System.Windows.Forms.RadioButton()
        Me.rdoBtnZ3 = New System.Windows.Forms.RadioButton()
        Me.rdoBtnZ2 = New System.Windows.Forms.RadioButton()
        Me.rdoBtnZ1 = New System.Windows.Forms.RadioButton()
        Me.lbl_Color = New System.Windows.Forms.Label()
        Me.Cmd_iro = New System.Windows.Forms.Button()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Txt_Color = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ListView_Font = New System.Windows.Forms.ListView()
        Me.btnGazo = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Txt_Image = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.grpHaiti = New System.Windows.Forms.GroupBox()
        Me.rdoBtn9 = New System.Windows.Forms.RadioButton()
        Me.rdoBtn8 = New System.Windows.Forms.RadioButton()
        Me.rdoBtn7 = New System.Windows.Forms.RadioButton()
        Me.rdoBtn6 = New System.Windows.Forms.RadioButton()
        Me.rdoBtn5 = New System.Windows.Forms.RadioButton()
        Me.rdoBtn4 = New System.Windows.Forms.RadioButton()
        Me.rdoBtn3 = New System.Windows.Forms.RadioButton()
        Me.rdoBtn2 = New System.Windows.Forms.RadioButton()
        Me.rdoBtn1 = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ShapeContainer3 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.RectangleShape1 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.SSTab1 = New System.Windows.Forms.TabControl()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Cbo_Paper = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Vsc_Bairitu = New System.Windows.Forms.VScrollBar()
        Me.Txt_Bairitu = New System.Windows.Forms.TextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Opt2_1 = New System.Windows.Forms.RadioButton()
        Me.Opt2_0 = New System.Windows.Forms.RadioButton()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Txt_PopName1 = New System.Windows.Forms.TextBox()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnPopUpd = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Txt_PopName = New System.Windows.Forms.TextBox()
        Me.ListView_List = New System.Windows.Forms.ListView()
        Me.Pic1_Base = New System.Windows.Forms.Panel()
        Me.ShapeContainer2 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Timer_Print = New System.Windows.Forms.Timer(Me.components)
        Me.chkWaku = New System.Windows.Forms.CheckBox()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.Pic1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel_Base.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.grpHaiti.SuspendLayout()
        Me.SSTab1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Pic1_Base.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_FileX, Me.Menu_Edit, Me.Menu_Data, Me.Menu_Settei, Me.Menu_Helpx, Me.Menu_End})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1016, 26)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'Menu_FileX
        '
        Me.Menu_FileX.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_New, Me.Menu_Open, Me.Menu_Syoki, Me.Menu_Hozon, Me.Menu_HozonN, Me.ToolStripSeparator1, Me.Menu_Insatu, Me.ToolStripSeparator2, Me.Menu_End2})
        Me.Menu_FileX.Name = "Menu_FileX"
        Me.Menu_FileX.Size = New System.Drawing.Size(85, 22)
        Me.Menu_FileX.Text = "ファイル(&F)"
        '
        'Menu_New
        '
        Me.Menu_New.Name = "Menu_New"
        Me.Menu_New.Size = New System.Drawing.Size(192, 22)
        Me.Menu_New.Text = "新規作成(&N)"
        '
        'Menu_Open
        '
        Me.Menu_Open.Name = "Menu_Open"
        Me.Menu_Open.Size = New System.Drawing.Size(192, 22)
        Me.Menu_Open.Text = "開く(&O)"
        '
        'Menu_Syoki
        '
        Me.Menu_Syoki.Name = "Menu_Syoki"
        Me.Menu_Syoki.Size = New System.Drawing.Size(192, 22)
        Me.Menu_Syoki.Text = "初期画面表示(&S)"
        '
        'Menu_Hozon
        '
        Me.Menu_Hozon.Name = "Menu_Hozon"
        Me.Menu_Hozon.Size = New System.Drawing.Size(192, 22)
        Me.Menu_Hozon.Text = "上書き保存(&W)"
        '
        'Menu_HozonN
        '
        Me.Menu_HozonN.Name = "Menu_HozonN"
        Me.Menu_HozonN.Size = New System.Drawing.Size(192, 22)
        Me.Menu_HozonN.Text = "名前を付けて保存(&M)"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(189, 6)
        '
        'Menu_Insatu
        '
        Me.Menu_Insatu.Name = "Menu_Insatu"
        Me.Menu_Insatu.Size = New System.Drawing.Size(192, 22)
        Me.Menu_Insatu.Text = "印刷(&P)"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(189, 6)
        '
        'Menu_End2
        '
        Me.Menu_End2.Name = "Menu_End2"
        Me.Menu_End2.Size = New System.Drawing.Size(192, 22)
        Me.Menu_End2.Text = "終了"
        '
        'Menu_Edit
        '
        Me.Menu_Edit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_E_New, Me.Menu_E_Del, Me.Menu_E_Syosiki, Me.Menu_E_Iro1, Me.Menu_E_Iro2, Me.Menu_E_Keisiki, Me.Menu_E_haiti, Me.Menu_E_Gazo})
        Me.Menu_Edit.Name = "Menu_Edit"
        Me.Menu_Edit.Size = New System.Drawing.Size(61, 22)
        Me.Menu_Edit.Text = "編集(&E)"
        '
        'Menu_E_New
        '
        Me.Menu_E_New.Name = "Menu_E_New"
        Me.Menu_E_New.Size = New System.Drawing.Size(155, 22)
        Me.Menu_E_New.Text = "新しい項目(&N)"
        '
        'Menu_E_Del
        '
        Me.Menu_E_Del.Name = "Menu_E_Del"
        Me.Menu_E_Del.Size = New System.Drawing.Size(155, 22)
        Me.Menu_E_Del.Text = "項目を削除(&D)"
        '
        'Menu_E_Syosiki
        '
        Me.Menu_E_Syosiki.Name = "Menu_E_Syosiki"
        Me.Menu_E_Syosiki.Size = New System.Drawing.Size(155, 22)
        Me.Menu_E_Syosiki.Text = "書式設定(&S)"
        '
        'Menu_E_Iro1
        '
        Me.Menu_E_Iro1.Name = "Menu_E_Iro1"
        Me.Menu_E_Iro1.Size = New System.Drawing.Size(155, 22)
        Me.Menu_E_Iro1.Text = "色１(&C1)"
        '
        'Menu_E_Iro2
        '
        Me.Menu_E_Iro2.Name = "Menu_E_Iro2"
        Me.Menu_E_Iro2.Size = New System.Drawing.Size(155, 22)
        Me.Menu_E_Iro2.Text = "色２(&C2)"
        '
        'Menu_E_Keisiki
        '
        Me.Menu_E_Keisiki.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_E_K01, Me.Menu_E_K02, Me.Menu_E_K03, Me.Menu_E_K04, Me.Menu_E_K05, Me.Menu_E_K06, Me.Menu_E_K07, Me.Menu_E_K08, Me.Menu_E_K09, Me.Menu_E_K10, Me.Menu_E_K11, Me.Menu_E_K12, Me.Menu_E_K13})
        Me.Menu_E_Keisiki.Name = "Menu_E_Keisiki"
        Me.Menu_E_Keisiki.Size = New System.Drawing.Size(155, 22)
        Me.Menu_E_Keisiki.Text = "形式(&K)"
        '
        'Menu_E_K01
        '
        Me.Menu_E_K01.Name = "Menu_E_K01"
        Me.Menu_E_K01.Size = New System.Drawing.Size(167, 22)
        Me.Menu_E_K01.Text = "標準"
        '
        'Menu_E_K02
        '
        Me.Menu_E_K02.Name = "Menu_E_K02"
        Me.Menu_E_K02.Size = New System.Drawing.Size(167, 22)
        Me.Menu_E_K02.Text = "縁取り"
        '
        'Menu_E_K03
        '
        Me.Menu_E_K03.Name = "Menu_E_K03"
        Me.Menu_E_K03.Size = New System.Drawing.Size(167, 22)
        Me.Menu_E_K03.Text = "反転"
        '
        'Menu_E_K04
        '
        Me.Menu_E_K04.Name = "Menu_E_K04"
        Me.Menu_E_K04.Size = New System.Drawing.Size(167, 22)
        Me.Menu_E_K04.Text = "グラデーション1"
        '
        'Menu_E_K05
        '
        Me.Menu_E_K05.Name = "Menu_E_K05"
        Me.Menu_E_K05.Size = New System.Drawing.Size(167, 22)
        Me.Menu_E_K05.Text = "グラデーション2"
        '
        'Menu_E_K06
        '
        Me.Menu_E_K06.Name = "Menu_E_K06"
        Me.Menu_E_K06.Size = New System.Drawing.Size(167, 22)
        Me.Menu_E_K06.Text = "影"
        '
        'Menu_E_K07
        '
        Me.Menu_E_K07.Name = "Menu_E_K07"
        Me.Menu_E_K07.Size = New System.Drawing.Size(167, 22)
        Me.Menu_E_K07.Text = "網掛"
        '
        'Menu_E_K08
        '
        Me.Menu_E_K08.Name = "Menu_E_K08"
        Me.Menu_E_K08.Size = New System.Drawing.Size(167, 22)
        Me.Menu_E_K08.Text = "凸"
        '
        'Menu_E_K09
        '
        Me.Menu_E_K09.Name = "Menu_E_K09"
        Me.Menu_E_K09.Size = New System.Drawing.Size(167, 22)
        Me.Menu_E_K09.Text = "回転"
        '
        'Menu_E_K10
        '
        Me.Menu_E_K10.Name = "Menu_E_K10"
        Me.Menu_E_K10.Size = New System.Drawing.Size(167, 22)
        Me.Menu_E_K10.Text = "回転反転"
        '
        'Menu_E_K11
        '
        Me.Menu_E_K11.Name = "Menu_E_K11"
        Me.Menu_E_K11.Size = New System.Drawing.Size(167, 22)
        Me.Menu_E_K11.Text = "白抜き"
        '
        'Menu_E_K12
        '
        Me.Menu_E_K12.Name = "Menu_E_K12"
        Me.Menu_E_K12.Size = New System.Drawing.Size(167, 22)
        Me.Menu_E_K12.Text = "白縁"
        '
        'Menu_E_K13
        '
        Me.Menu_E_K13.Name = "Menu_E_K13"
        Me.Menu_E_K13.Size = New System.Drawing.Size(167, 22)
        Me.Menu_E_K13.Text = "白抜き縁"
        '
        'Menu_E_haiti
        '
        Me.Menu_E_haiti.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_E_P1, Me.Menu_E_P2, Me.Menu_E_P3, Me.Menu_E_P4, Me.Menu_E_P5, Me.Menu_E_P6, Me.Menu_E_P7, Me.Menu_E_P8, Me.Menu_E_P9})
        Me.Menu_E_haiti.Name = "Menu_E_haiti"
        Me.Menu_E_haiti.Size = New System.Drawing.Size(155, 22)
        Me.Menu_E_haiti.Text = "配置(&P)"
        '
        'Menu_E_P1
        '
        Me.Menu_E_P1.Name = "Menu_E_P1"
        Me.Menu_E_P1.Size = New System.Drawing.Size(112, 22)
        Me.Menu_E_P1.Text = "左上"
        '
        'Menu_E_P2
        '
        Me.Menu_E_P2.Name = "Menu_E_P2"
        Me.Menu_E_P2.Size = New System.Drawing.Size(112, 22)
        Me.Menu_E_P2.Text = "中央上"
        '
        'Menu_E_P3
        '
        Me.Menu_E_P3.Name = "Menu_E_P3"
        Me.Menu_E_P3.Size = New System.Drawing.Size(112, 22)
        Me.Menu_E_P3.Text = "右上"
        '
        'Menu_E_P4
        '
        Me.Menu_E_P4.Name = "Menu_E_P4"
        Me.Menu_E_P4.Size = New System.Drawing.Size(112, 22)
        Me.Menu_E_P4.Text = "左中"
        '
        'Menu_E_P5
        '
        Me.Menu_E_P5.Name = "Menu_E_P5"
        Me.Menu_E_P5.Size = New System.Drawing.Size(112, 22)
        Me.Menu_E_P5.Text = "中央中"
        '
        'Menu_E_P6
        '
        Me.Menu_E_P6.Name = "Menu_E_P6"
        Me.Menu_E_P6.Size = New System.Drawing.Size(112, 22)
        Me.Menu_E_P6.Text = "右中"
        '
        'Menu_E_P7
        '
        Me.Menu_E_P7.Name = "Menu_E_P7"
        Me.Menu_E_P7.Size = New System.Drawing.Size(112, 22)
        Me.Menu_E_P7.Text = "左下"
        '
        'Menu_E_P8
        '
        Me.Menu_E_P8.Name = "Menu_E_P8"
        Me.Menu_E_P8.Size = New System.Drawing.Size(112, 22)
        Me.Menu_E_P8.Text = "中央下"
        '
        'Menu_E_P9
        '
        Me.Menu_E_P9.Name = "Menu_E_P9"
        Me.Menu_E_P9.Size = New System.Drawing.Size(112, 22)
        Me.Menu_E_P9.Text = "右下"
        '
        'Menu_E_Gazo
        '
        Me.Menu_E_Gazo.Name = "Menu_E_Gazo"
        Me.Menu_E_Gazo.Size = New System.Drawing.Size(155, 22)
        Me.Menu_E_Gazo.Text = "画像(&G)"
        '
        'Menu_Data
        '
        Me.Menu_Data.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_Head, Me.Menu_Body, Me.ToolStripSeparator4, Me.Menu_Export, Me.Menu_Import})
        Me.Menu_Data.Name = "Menu_Data"
        Me.Menu_Data.Size = New System.Drawing.Size(75, 22)
        Me.Menu_Data.Text = "データ(&D)"
        '
        'Menu_Head
        '
        Me.Menu_Head.Name = "Menu_Head"
        Me.Menu_Head.Size = New System.Drawing.Size(159, 22)
        Me.Menu_Head.Text = "POP一覧データ"
        '
        'Menu_Body
        '
        Me.Menu_Body.Name = "Menu_Body"
        Me.Menu_Body.Size = New System.Drawing.Size(159, 22)
        Me.Menu_Body.Text = "POP明細データ"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(156, 6)
        '
        'Menu_Export
        '
        Me.Menu_Export.Name = "Menu_Export"
        Me.Menu_Export.Size = New System.Drawing.Size(159, 22)
        Me.Menu_Export.Text = "エクスポート"
        '
        'Menu_Import
        '
        Me.Menu_Import.Name = "Menu_Import"
        Me.Menu_Import.Size = New System.Drawing.Size(159, 22)
        Me.Menu_Import.Text = "インポート"
        '
        'Menu_Settei
        '
        Me.Menu_Settei.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_Opt, Me.ToolStripSeparator8, Me.Menu_Folder})
        Me.Menu_Settei.Name = "Menu_Settei"
        Me.Menu_Settei.Size = New System.Drawing.Size(62, 22)
        Me.Menu_Settei.Text = "設定(&S)"
        '
        'Menu_Opt
        '
        Me.Menu_Opt.Name = "Menu_Opt"
        Me.Menu_Opt.Size = New System.Drawing.Size(182, 22)
        Me.Menu_Opt.Text = "オプション"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(179, 6)
        '
        'Menu_Folder
        '
        Me.Menu_Folder.Name = "Menu_Folder"
        Me.Menu_Folder.Size = New System.Drawing.Size(182, 22)
        Me.Menu_Folder.Text = "POPn@viﾌｫﾙﾀﾞ作成"
        '
        'Menu_Helpx
        '
        Me.Menu_Helpx.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_Help, Me.ToolStripSeparator9, Me.Menu_User, Me.Menu_User2, Me.ToolStripSeparator10, Me.Menu_Version})
        Me.Menu_Helpx.Name = "Menu_Helpx"
        Me.Menu_Helpx.Size = New System.Drawing.Size(75, 22)
        Me.Menu_Helpx.Text = "ヘルプ(&H)"
        '
        'Menu_Help
        '
        Me.Menu_Help.Name = "Menu_Help"
        Me.Menu_Help.Size = New System.Drawing.Size(160, 22)
        Me.Menu_Help.Text = "ヘルプ"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(157, 6)
        '
        'Menu_User
        '
        Me.Menu_User.Name = "Menu_User"
        Me.Menu_User.Size = New System.Drawing.Size(160, 22)
        Me.Menu_User.Text = "ユーザー登録"
        '
        'Menu_User2
        '
        Me.Menu_User2.Name = "Menu_User2"
        Me.Menu_User2.Size = New System.Drawing.Size(160, 22)
        Me.Menu_User2.Text = "ｵﾝﾗｲﾝﾕｰｻﾞｰ登録"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(157, 6)
        '
        'Menu_Version
        '
        Me.Menu_Version.Name = "Menu_Version"
        Me.Menu_Version.Size = New System.Drawing.Size(160, 22)
        Me.Menu_Version.Text = "ﾊﾞｰｼﾞｮﾝ情報"
        '
        'Menu_End
        '
        Me.Menu_End.Name = "Menu_End"
        Me.Menu_End.Size = New System.Drawing.Size(62, 22)
        Me.Menu_End.Text = "終了(&X)"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(48, 48)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_New1, Me.Menu_Open1, Me.Menu_Hozon1, Me.Menu_Insatu1, Me.Menu_Help1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 26)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1016, 55)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'Menu_New1
        '
        Me.Menu_New1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Menu_New1.Image = CType(resources.GetObject("Menu_New1.Image"), System.Drawing.Image)
        Me.Menu_New1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Menu_New1.Name = "Menu_New1"
        Me.Menu_New1.Size = New System.Drawing.Size(52, 52)
        Me.Menu_New1.Text = "新規作成"
        '
        'Menu_Open1
        '
        Me.Menu_Open1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Menu_Open1.Image = CType(resources.GetObject("Menu_Open1.Image"), System.Drawing.Image)
        Me.Menu_Open1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Menu_Open1.Name = "Menu_Open1"
        Me.Menu_Open1.Size = New System.Drawing.Size(52, 52)
        Me.Menu_Open1.Text = "開く"
        '
        'Menu_Hozon1
        '
        Me.Menu_Hozon1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Menu_Hozon1.Image = CType(resources.GetObject("Menu_Hozon1.Image"), System.Drawing.Image)
        Me.Menu_Hozon1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Menu_Hozon1.Name = "Menu_Hozon1"
        Me.Menu_Hozon1.Size = New System.Drawing.Size(52, 52)
        Me.Menu_Hozon1.Text = "上書き保存"
        '
        'Menu_Insatu1
        '
        Me.Menu_Insatu1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Menu_Insatu1.Image = CType(resources.GetObject("Menu_Insatu1.Image"), System.Drawing.Image)
        Me.Menu_Insatu1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Menu_Insatu1.Name = "Menu_Insatu1"
        Me.Menu_Insatu1.Size = New System.Drawing.Size(52, 52)
        Me.Menu_Insatu1.Text = "印刷"
        '
        'Menu_Help1
        '
        Me.Menu_Help1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Menu_Help1.Image = CType(resources.GetObject("Menu_Help1.Image"), System.Drawing.Image)
        Me.Menu_Help1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Menu_Help1.Name = "Menu_Help1"
        Me.Menu_Help1.Size = New System.Drawing.Size(52, 52)
        Me.Menu_Help1.Text = "ヘルプ"
        '
        'Pic1
        '
        Me.Pic1.AllowDrop = True
        Me.Pic1.AutoScroll = True
        Me.Pic1.BackColor = System.Drawing.Color.White
        Me.Pic1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Pic1.Controls.Add(Me.ShapeContainer1)
        Me.Pic1.Location = New System.Drawing.Point(3, 4)
        Me.Pic1.Name = "Pic1"
        Me.Pic1.Size = New System.Drawing.Size(691, 501)
        Me.Pic1.TabIndex = 0
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.Shape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(691, 501)
        Me.ShapeContainer1.TabIndex = 0
        Me.ShapeContainer1.TabStop = False
        '
        'Shape1
        '
        Me.Shape1.BorderColor = System.Drawing.Color.Red
        Me.Shape1.BorderWidth = 2
        Me.Shape1.FillColor = System.Drawing.Color.Transparent
        Me.Shape1.FillGradientColor = System.Drawing.Color.Transparent
        Me.Shape1.Location = New System.Drawing.Point(7, 451)
        Me.Shape1.Name = "Shape1"
        Me.Shape1.Size = New System.Drawing.Size(33, 31)
        Me.Shape1.Visible = False
        '
        'LineShape2
        '
        Me.LineShape2.BorderColor = System.Drawing.Color.Silver
        Me.LineShape2.BorderWidth = 10
        Me.LineShape2.Name = "LineShape2"
        Me.LineShape2.Visible = False
        Me.LineShape2.X1 = 301
        Me.LineShape2.X2 = 592
        Me.LineShape2.Y1 = 568
        Me.LineShape2.Y2 = 568
        '
        'LineShape1
        '
        Me.LineShape1.BorderColor = System.Drawing.Color.Silver
        Me.LineShape1.BorderWidth = 10
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.Visible = False
        Me.LineShape1.X1 = 5
        Me.LineShape1.X2 = 296
        Me.LineShape1.Y1 = 568
        Me.LineShape1.Y2 = 568
        '
        'btnSyosiki
        '
        Me.btnSyosiki.Location = New System.Drawing.Point(52, 79)
        Me.btnSyosiki.Name = "btnSyosiki"
        Me.btnSyosiki.Size = New System.Drawing.Size(64, 22)
        Me.btnSyosiki.TabIndex = 12
        Me.btnSyosiki.Text = "書式設定"
        Me.btnSyosiki.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label1.Location = New System.Drawing.Point(138, 84)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(95, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "書体変更用ラベル"
        Me.Label1.Visible = False
        '
        'Txt_Moji
        '
        Me.Txt_Moji.AcceptsTab = True
        Me.Txt_Moji.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Txt_Moji.Location = New System.Drawing.Point(50, 53)
        Me.Txt_Moji.Name = "Txt_Moji"
        Me.Txt_Moji.Size = New System.Drawing.Size(222, 20)
        Me.Txt_Moji.TabIndex = 12
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_Mae, Me.Menu_Usiro, Me.ToolStripSeparator5, Me.Menu_ItemNew, Me.Menu_ItemDel})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(137, 98)
        '
        'Menu_Mae
        '
        Me.Menu_Mae.Name = "Menu_Mae"
        Me.Menu_Mae.Size = New System.Drawing.Size(136, 22)
        Me.Menu_Mae.Text = "前面に移動"
        '
        'Menu_Usiro
        '
        Me.Menu_Usiro.Name = "Menu_Usiro"
        Me.Menu_Usiro.Size = New System.Drawing.Size(136, 22)
        Me.Menu_Usiro.Text = "背面に移動"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(133, 6)
        '
        'Menu_ItemNew
        '
        Me.Menu_ItemNew.Name = "Menu_ItemNew"
        Me.Menu_ItemNew.Size = New System.Drawing.Size(136, 22)
        Me.Menu_ItemNew.Text = "新しい項目"
        '
        'Menu_ItemDel
        '
        Me.Menu_ItemDel.Name = "Menu_ItemDel"
        Me.Menu_ItemDel.Size = New System.Drawing.Size(136, 22)
        Me.Menu_ItemDel.Text = "項目を削除"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(12, 836)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(80, 24)
        Me.Button1.TabIndex = 30
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'btnPopDel
        '
        Me.btnPopDel.Image = CType(resources.GetObject("btnPopDel.Image"), System.Drawing.Image)
        Me.btnPopDel.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnPopDel.Location = New System.Drawing.Point(179, 3)
        Me.btnPopDel.Name = "btnPopDel"
        Me.btnPopDel.Size = New System.Drawing.Size(75, 44)
        Me.btnPopDel.TabIndex = 86
        Me.btnPopDel.Text = "POPを削除"
        Me.btnPopDel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnPopDel, "選択中の棚段を削除します")
        Me.btnPopDel.UseVisualStyleBackColor = True
        '
        'btnPopNew
        '
        Me.btnPopNew.Image = CType(resources.GetObject("btnPopNew.Image"), System.Drawing.Image)
        Me.btnPopNew.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnPopNew.Location = New System.Drawing.Point(13, 3)
        Me.btnPopNew.Name = "btnPopNew"
        Me.btnPopNew.Size = New System.Drawing.Size(77, 44)
        Me.btnPopNew.TabIndex = 84
        Me.btnPopNew.Text = "新しいPOP"
        Me.btnPopNew.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnPopNew, "選択中の棚段の下に挿入します")
        Me.btnPopNew.UseVisualStyleBackColor = True
        '
        'btnItemNew
        '
        Me.btnItemNew.Image = CType(resources.GetObject("btnItemNew.Image"), System.Drawing.Image)
        Me.btnItemNew.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnItemNew.Location = New System.Drawing.Point(13, 3)
        Me.btnItemNew.Name = "btnItemNew"
        Me.btnItemNew.Size = New System.Drawing.Size(77, 44)
        Me.btnItemNew.TabIndex = 133
        Me.btnItemNew.Text = "新しい項目"
        Me.btnItemNew.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnItemNew, "選択中の棚段の下に挿入します")
        Me.btnItemNew.UseVisualStyleBackColor = True
        '
        'btnItemDel
        '
        Me.btnItemDel.Image = CType(resources.GetObject("btnItemDel.Image"), System.Drawing.Image)
        Me.btnItemDel.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnItemDel.Location = New System.Drawing.Point(99, 3)
        Me.btnItemDel.Name = "btnItemDel"
        Me.btnItemDel.Size = New System.Drawing.Size(75, 44)
        Me.btnItemDel.TabIndex = 135
        Me.btnItemDel.Text = "項目を削除"
        Me.btnItemDel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnItemDel, "選択中の棚段を削除します")
        Me.btnItemDel.UseVisualStyleBackColor = True
        '
        'btnPopCopy
        '
        Me.btnPopCopy.Image = CType(resources.GetObject("btnPopCopy.Image"), System.Drawing.Image)
        Me.btnPopCopy.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnPopCopy.Location = New System.Drawing.Point(96, 3)
        Me.btnPopCopy.Name = "btnPopCopy"
        Me.btnPopCopy.Size = New System.Drawing.Size(77, 44)
        Me.btnPopCopy.TabIndex = 138
        Me.btnPopCopy.Text = "POPを複製"
        Me.btnPopCopy.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnPopCopy, "選択中の棚段の下に挿入します")
        Me.btnPopCopy.UseVisualStyleBackColor = True
        '
        'btnPageNew
        '
        Me.btnPageNew.Location = New System.Drawing.Point(212, 128)
        Me.btnPageNew.Name = "btnPageNew"
        Me.btnPageNew.Size = New System.Drawing.Size(77, 22)
        Me.btnPageNew.TabIndex = 134
        Me.btnPageNew.Text = "最新に更新"
        Me.ToolTip1.SetToolTip(Me.btnPageNew, "選択中の棚段の下に挿入します")
        Me.btnPageNew.UseVisualStyleBackColor = True
        '
        'Timer_Paint
        '
        Me.Timer_Paint.Interval = 600
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.chkWaku)
        Me.Panel1.Controls.Add(Me.Cbo_Bar)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.chkZentai)
        Me.Panel1.Controls.Add(Me.Vsc_kage)
        Me.Panel1.Controls.Add(Me.Txt_Kage)
        Me.Panel1.Controls.Add(Me.Label_Kage)
        Me.Panel1.Controls.Add(Me.btnItemDel)
        Me.Panel1.Controls.Add(Me.btnItemNew)
        Me.Panel1.Controls.Add(Me.Vsc_kakudo)
        Me.Panel1.Controls.Add(Me.Txt_Kakudo)
        Me.Panel1.Controls.Add(Me.Label_Kakudo)
        Me.Panel1.Controls.Add(Me.lbl_Color1)
        Me.Panel1.Controls.Add(Me.Label_Iro1)
        Me.Panel1.Controls.Add(Me.Cmd_iro1)
        Me.Panel1.Controls.Add(Me.Txt_Color1)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.HScrollBar1)
        Me.Panel1.Controls.Add(Me.Panel_Base)
        Me.Panel1.Controls.Add(Me.lbl_Color)
        Me.Panel1.Controls.Add(Me.Cmd_iro)
        Me.Panel1.Controls.Add(Me.Label23)
        Me.Panel1.Controls.Add(Me.Txt_Color)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.ListView_Font)
        Me.Panel1.Controls.Add(Me.btnGazo)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Txt_Image)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.grpHaiti)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Txt_Moji)
        Me.Panel1.Controls.Add(Me.btnSyosiki)
        Me.Panel1.Controls.Add(Me.ShapeContainer3)
        Me.Panel1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(297, 543)
        Me.Panel1.TabIndex = 107
        '
        'Cbo_Bar
        '
        Me.Cbo_Bar.FormattingEnabled = True
        Me.Cbo_Bar.Location = New System.Drawing.Point(65, 459)
        Me.Cbo_Bar.Name = "Cbo_Bar"
        Me.Cbo_Bar.Size = New System.Drawing.Size(168, 21)
        Me.Cbo_Bar.TabIndex = 141
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label8.Location = New System.Drawing.Point(3, 462)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(54, 13)
        Me.Label8.TabIndex = 140
        Me.Label8.Text = "バーコード"
        '
        'chkZentai
        '
        Me.chkZentai.AutoSize = True
        Me.chkZentai.Location = New System.Drawing.Point(51, 386)
        Me.chkZentai.Name = "chkZentai"
        Me.chkZentai.Size = New System.Drawing.Size(62, 17)
        Me.chkZentai.TabIndex = 139
        Me.chkZentai.Text = "枠全体"
        Me.chkZentai.UseVisualStyleBackColor = True
        '
        'Vsc_kage
        '
        Me.Vsc_kage.LargeChange = 30
        Me.Vsc_kage.Location = New System.Drawing.Point(243, 236)
        Me.Vsc_kage.Maximum = 180
        Me.Vsc_kage.Minimum = -180
        Me.Vsc_kage.Name = "Vsc_kage"
        Me.Vsc_kage.Size = New System.Drawing.Size(20, 38)
        Me.Vsc_kage.TabIndex = 138
        '
        'Txt_Kage
        '
        Me.Txt_Kage.AcceptsTab = True
        Me.Txt_Kage.Location = New System.Drawing.Point(205, 241)
        Me.Txt_Kage.Name = "Txt_Kage"
        Me.Txt_Kage.Size = New System.Drawing.Size(35, 20)
        Me.Txt_Kage.TabIndex = 137
        '
        'Label_Kage
        '
        Me.Label_Kage.AutoSize = True
        Me.Label_Kage.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label_Kage.Location = New System.Drawing.Point(175, 246)
        Me.Label_Kage.Name = "Label_Kage"
        Me.Label_Kage.Size = New System.Drawing.Size(31, 13)
        Me.Label_Kage.TabIndex = 136
        Me.Label_Kage.Text = "角度"
        '
        'Vsc_kakudo
        '
        Me.Vsc_kakudo.LargeChange = 30
        Me.Vsc_kakudo.Location = New System.Drawing.Point(243, 200)
        Me.Vsc_kakudo.Maximum = 209
        Me.Vsc_kakudo.Minimum = -180
        Me.Vsc_kakudo.Name = "Vsc_kakudo"
        Me.Vsc_kakudo.Size = New System.Drawing.Size(20, 38)
        Me.Vsc_kakudo.TabIndex = 132
        '
        'Txt_Kakudo
        '
        Me.Txt_Kakudo.AcceptsTab = True
        Me.Txt_Kakudo.Location = New System.Drawing.Point(205, 208)
        Me.Txt_Kakudo.Name = "Txt_Kakudo"
        Me.Txt_Kakudo.Size = New System.Drawing.Size(35, 20)
        Me.Txt_Kakudo.TabIndex = 131
        '
        'Label_Kakudo
        '
        Me.Label_Kakudo.AutoSize = True
        Me.Label_Kakudo.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label_Kakudo.Location = New System.Drawing.Point(175, 211)
        Me.Label_Kakudo.Name = "Label_Kakudo"
        Me.Label_Kakudo.Size = New System.Drawing.Size(31, 13)
        Me.Label_Kakudo.TabIndex = 128
        Me.Label_Kakudo.Text = "角度"
        '
        'lbl_Color1
        '
        Me.lbl_Color1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Color1.ForeColor = System.Drawing.Color.MediumBlue
        Me.lbl_Color1.Location = New System.Drawing.Point(48, 242)
        Me.lbl_Color1.Name = "lbl_Color1"
        Me.lbl_Color1.Size = New System.Drawing.Size(20, 20)
        Me.lbl_Color1.TabIndex = 127
        '
        'Label_Iro1
        '
        Me.Label_Iro1.AutoSize = True
        Me.Label_Iro1.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label_Iro1.Location = New System.Drawing.Point(3, 243)
        Me.Label_Iro1.Name = "Label_Iro1"
        Me.Label_Iro1.Size = New System.Drawing.Size(25, 13)
        Me.Label_Iro1.TabIndex = 126
        Me.Label_Iro1.Text = "色2"
        '
        'Cmd_iro1
        '
        Me.Cmd_iro1.Image = CType(resources.GetObject("Cmd_iro1.Image"), System.Drawing.Image)
        Me.Cmd_iro1.Location = New System.Drawing.Point(140, 238)
        Me.Cmd_iro1.Name = "Cmd_iro1"
        Me.Cmd_iro1.Size = New System.Drawing.Size(29, 29)
        Me.Cmd_iro1.TabIndex = 125
        Me.Cmd_iro1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Cmd_iro1.UseVisualStyleBackColor = True
        '
        'Txt_Color1
        '
        Me.Txt_Color1.AcceptsTab = True
        Me.Txt_Color1.Location = New System.Drawing.Point(74, 243)
        Me.Txt_Color1.Name = "Txt_Color1"
        Me.Txt_Color1.ReadOnly = True
        Me.Txt_Color1.Size = New System.Drawing.Size(64, 20)
        Me.Txt_Color1.TabIndex = 123
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label12.Location = New System.Drawing.Point(3, 277)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(31, 13)
        Me.Label12.TabIndex = 122
        Me.Label12.Text = "形式"
        '
        'HScrollBar1
        '
        Me.HScrollBar1.LargeChange = 150
        Me.HScrollBar1.Location = New System.Drawing.Point(51, 355)
        Me.HScrollBar1.Maximum = 610
        Me.HScrollBar1.Name = "HScrollBar1"
        Me.HScrollBar1.Size = New System.Drawing.Size(205, 16)
        Me.HScrollBar1.SmallChange = 50
        Me.HScrollBar1.TabIndex = 121
        '
        'Panel_Base
        '
        Me.Panel_Base.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_Base.Controls.Add(Me.GroupBox2)
        Me.Panel_Base.Location = New System.Drawing.Point(51, 277)
        Me.Panel_Base.Name = "Panel_Base"
        Me.Panel_Base.Size = New System.Drawing.Size(207, 80)
        Me.Panel_Base.TabIndex = 120
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.LabelZ13)
        Me.GroupBox2.Controls.Add(Me.rdoBtnZ13)
        Me.GroupBox2.Controls.Add(Me.LabelZ12)
        Me.GroupBox2.Controls.Add(Me.rdoBtnZ12)
        Me.GroupBox2.Controls.Add(Me.LabelZ11)
        Me.GroupBox2.Controls.Add(Me.rdoBtnZ11)
        Me.GroupBox2.Controls.Add(Me.rdoBtnZ10)
        Me.GroupBox2.Controls.Add(Me.LabelZ10)
        Me.GroupBox2.Controls.Add(Me.LabelZ7)
        Me.GroupBox2.Controls.Add(Me.LabelZ8)
        Me.GroupBox2.Controls.Add(Me.LabelZ6)
        Me.GroupBox2.Controls.Add(Me.rdoBtnZ9)
        Me.GroupBox2.Controls.Add(Me.rdoBtnZ8)
        Me.GroupBox2.Controls.Add(Me.rdoBtnZ7)
        Me.GroupBox2.Controls.Add(Me.LabelZ9)
        Me.GroupBox2.Controls.Add(Me.LabelZ5)
        Me.GroupBox2.Controls.Add(Me.LabelZ4)
        Me.GroupBox2.Controls.Add(Me.LabelZ3)
        Me.GroupBox2.Controls.Add(Me.LabelZ2)
        Me.GroupBox2.Controls.Add(Me.LabelZ1)
        Me.GroupBox2.Controls.Add(Me.rdoBtnZ6)
        Me.GroupBox2.Controls.Add(Me.rdoBtnZ5)
        Me.GroupBox2.Controls.Add(Me.rdoBtnZ4)
        Me.GroupBox2.Controls.Add(Me.rdoBtnZ3)
        Me.GroupBox2.Controls.Add(Me.rdoBtnZ2)
        Me.GroupBox2.Controls.Add(Me.rdoBtnZ1)
        Me.GroupBox2.Location = New System.Drawing.Point(3, 2)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(673, 71)
        Me.GroupBox2.TabIndex = 119
        Me.GroupBox2.TabStop = False
        '
        'LabelZ13
        '
        Me.LabelZ13.AutoSize = True
        Me.LabelZ13.ForeColor = System.Drawing.Color.Black
        Me.LabelZ13.Location = New System.Drawing.Point(600, 55)
        Me.LabelZ13.Name = "LabelZ13"
        Me.LabelZ13.Size = New System.Drawing.Size(52, 13)
        Me.LabelZ13.TabIndex = 136
        Me.LabelZ13.Text = "白抜き縁"
        '
        'rdoBtnZ13
        '
        Me.rdoBtnZ13.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoBtnZ13.BackgroundImage = CType(resources.GetObject("rdoBtnZ13.BackgroundImage"), System.Drawing.Image)
        Me.rdoBtnZ13.Location = New System.Drawing.Point(603, 11)
        Me.rdoBtnZ13.Name = "rdoBtnZ13"
        Me.rdoBtnZ13.Size = New System.Drawing.Size(45, 45)
        Me.rdoBtnZ13.TabIndex = 135
        Me.rdoBtnZ13.TabStop = True
        Me.rdoBtnZ13.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.rdoBtnZ13.UseVisualStyleBackColor = True
        '
        'LabelZ12
        '
        Me.LabelZ12.AutoSize = True
        Me.LabelZ12.ForeColor = System.Drawing.Color.Black
        Me.LabelZ12.Location = New System.Drawing.Point(562, 55)
        Me.LabelZ12.Name = "LabelZ12"
        Me.LabelZ12.Size = New System.Drawing.Size(31, 13)
        Me.LabelZ12.TabIndex = 134
        Me.LabelZ12.Text = "白縁"
        '
        'rdoBtnZ12
        '
        Me.rdoBtnZ12.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoBtnZ12.BackgroundImage = CType(resources.GetObject("rdoBtnZ12.BackgroundImage"), System.Drawing.Image)
        Me.rdoBtnZ12.Location = New System.Drawing.Point(553, 11)
        Me.rdoBtnZ12.Name = "rdoBtnZ12"
        Me.rdoBtnZ12.Size = New System.Drawing.Size(45, 45)
        Me.rdoBtnZ12.TabIndex = 133
        Me.rdoBtnZ12.TabStop = True
        Me.rdoBtnZ12.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.rdoBtnZ12.UseVisualStyleBackColor = True
        '
        'LabelZ11
        '
        Me.LabelZ11.AutoSize = True
        Me.LabelZ11.ForeColor = System.Drawing.Color.Black
        Me.LabelZ11.Location = New System.Drawing.Point(507, 55)
        Me.LabelZ11.Name = "LabelZ11"
        Me.LabelZ11.Size = New System.Drawing.Size(40, 13)
        Me.LabelZ11.TabIndex = 132
        Me.LabelZ11.Text = "白抜き"
        '
        'rdoBtnZ11
        '
        Me.rdoBtnZ11.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoBtnZ11.BackgroundImage = CType(resources.GetObject("rdoBtnZ11.BackgroundImage"), System.Drawing.Image)
        Me.rdoBtnZ11.Location = New System.Drawing.Point(503, 11)
        Me.rdoBtnZ11.Name = "rdoBtnZ11"
        Me.rdoBtnZ11.Size = New System.Drawing.Size(45, 45)
        Me.rdoBtnZ11.TabIndex = 131
        Me.rdoBtnZ11.TabStop = True
        Me.rdoBtnZ11.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.rdoBtnZ11.UseVisualStyleBackColor = True
        '
        'rdoBtnZ10
        '
        Me.rdoBtnZ10.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoBtnZ10.BackgroundImage = CType(resources.GetObject("rdoBtnZ10.BackgroundImage"), System.Drawing.Image)
        Me.rdoBtnZ10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.rdoBtnZ10.Location = New System.Drawing.Point(453, 11)
        Me.rdoBtnZ10.Name = "rdoBtnZ10"
        Me.rdoBtnZ10.Size = New System.Drawing.Size(45, 45)
        Me.rdoBtnZ10.TabIndex = 130
        Me.rdoBtnZ10.TabStop = True
        Me.rdoBtnZ10.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.rdoBtnZ10.UseVisualStyleBackColor = True
        '
        'LabelZ10
        '
        Me.LabelZ10.AutoSize = True
        Me.LabelZ10.ForeColor = System.Drawing.Color.Black
        Me.LabelZ10.Location = New System.Drawing.Point(445, 55)
        Me.LabelZ10.Name = "LabelZ10"
        Me.LabelZ10.Size = New System.Drawing.Size(55, 13)
        Me.LabelZ10.TabIndex = 129
        Me.LabelZ10.Text = "反転回転"
        '
        'LabelZ7
        '
        Me.LabelZ7.AutoSize = True
        Me.LabelZ7.ForeColor = System.Drawing.Color.Black
        Me.LabelZ7.Location = New System.Drawing.Point(315, 55)
        Me.LabelZ7.Name = "LabelZ7"
        Me.LabelZ7.Size = New System.Drawing.Size(31, 13)
        Me.LabelZ7.TabIndex = 128
        Me.LabelZ7.Text = "網掛"
        '
        'LabelZ8
        '
        Me.LabelZ8.AutoSize = True
        Me.LabelZ8.ForeColor = System.Drawing.Color.Black
        Me.LabelZ8.Location = New System.Drawing.Point(369, 55)
        Me.LabelZ8.Name = "LabelZ8"
        Me.LabelZ8.Size = New System.Drawing.Size(19, 13)
        Me.LabelZ8.TabIndex = 127
        Me.LabelZ8.Text = "凸"
        '
        'LabelZ6
        '
        Me.LabelZ6.AutoSize = True
        Me.LabelZ6.ForeColor = System.Drawing.Color.Black
        Me.LabelZ6.Location = New System.Drawing.Point(267, 55)
        Me.LabelZ6.Name = "LabelZ6"
        Me.LabelZ6.Size = New System.Drawing.Size(19, 13)
        Me.LabelZ6.TabIndex = 126
        Me.LabelZ6.Text = "影"
        '
        'rdoBtnZ9
        '
        Me.rdoBtnZ9.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoBtnZ9.BackgroundImage = CType(resources.GetObject("rdoBtnZ9.BackgroundImage"), System.Drawing.Image)
        Me.rdoBtnZ9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.rdoBtnZ9.Location = New System.Drawing.Point(403, 11)
        Me.rdoBtnZ9.Name = "rdoBtnZ9"
        Me.rdoBtnZ9.Size = New System.Drawing.Size(45, 45)
        Me.rdoBtnZ9.TabIndex = 125
        Me.rdoBtnZ9.TabStop = True
        Me.rdoBtnZ9.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.rdoBtnZ9.UseVisualStyleBackColor = True
        '
        'rdoBtnZ8
        '
        Me.rdoBtnZ8.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoBtnZ8.BackgroundImage = CType(resources.GetObject("rdoBtnZ8.BackgroundImage"), System.Drawing.Image)
        Me.rdoBtnZ8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.rdoBtnZ8.Location = New System.Drawing.Point(353, 11)
        Me.rdoBtnZ8.Name = "rdoBtnZ8"
        Me.rdoBtnZ8.Size = New System.Drawing.Size(45, 45)
        Me.rdoBtnZ8.TabIndex = 124
        Me.rdoBtnZ8.TabStop = True
        Me.rdoBtnZ8.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.rdoBtnZ8.UseVisualStyleBackColor = True
        '
        'rdoBtnZ7
        '
        Me.rdoBtnZ7.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoBtnZ7.BackgroundImage = CType(resources.GetObject("rdoBtnZ7.BackgroundImage"), System.Drawing.Image)
        Me.rdoBtnZ7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.rdoBtnZ7.Location = New System.Drawing.Point(303, 11)
        Me.rdoBtnZ7.Name = "rdoBtnZ7"
        Me.rdoBtnZ7.Size = New System.Drawing.Size(45, 45)
        Me.rdoBtnZ7.TabIndex = 123
        Me.rdoBtnZ7.TabStop = True
        Me.rdoBtnZ7.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.rdoBtnZ7.UseVisualStyleBackColor = True
        '
        'LabelZ9
        '
        Me.LabelZ9.AutoSize = True
        Me.LabelZ9.ForeColor = System.Drawing.Color.Black
        Me.LabelZ9.Location = New System.Drawing.Point(408, 55)
        Me.LabelZ9.Name = "LabelZ9"
        Me.LabelZ9.Size = New System.Drawing.Size(31, 13)
        Me.LabelZ9.TabIndex = 122
        Me.LabelZ9.Text = "回転"
        '
        'LabelZ5
        '
        Me.LabelZ5.AutoSize = True
        Me.LabelZ5.ForeColor = System.Drawing.Color.Black
        Me.LabelZ5.Location = New System.Drawing.Point(201, 55)
        Me.LabelZ5.Name = "LabelZ5"
        Me.LabelZ5.Size = New System.Drawing.Size(60, 13)
        Me.LabelZ5.TabIndex = 121
        Me.LabelZ5.Text = "ｸﾞﾗﾃﾞｰｼｮﾝ"
        '
        'LabelZ4
        '
        Me.LabelZ4.AutoSize = True
        Me.LabelZ4.ForeColor = System.Drawing.Color.Black
        Me.LabelZ4.Location = New System.Drawing.Point(144, 55)
        Me.LabelZ4.Name = "LabelZ4"
        Me.LabelZ4.Size = New System.Drawing.Size(60, 13)
        Me.LabelZ4.TabIndex = 120
        Me.LabelZ4.Text = "ｸﾞﾗﾃﾞｰｼｮﾝ"
        '
        'LabelZ3
        '
        Me.LabelZ3.AutoSize = True
        Me.LabelZ3.ForeColor = System.Drawing.Color.Black
        Me.LabelZ3.Location = New System.Drawing.Point(107, 55)
        Me.LabelZ3.Name = "LabelZ3"
        Me.LabelZ3.Size = New System.Drawing.Size(31, 13)
        Me.LabelZ3.TabIndex = 119
        Me.LabelZ3.Text = "反転"
        '
        'LabelZ2
        '
        Me.LabelZ2.AutoSize = True
        Me.LabelZ2.ForeColor = System.Drawing.Color.Black
        Me.LabelZ2.Location = New System.Drawing.Point(54, 55)
        Me.LabelZ2.Name = "LabelZ2"
        Me.LabelZ2.Size = New System.Drawing.Size(39, 13)
        Me.LabelZ2.TabIndex = 118
        Me.LabelZ2.Text = "縁取り"
        '
        'LabelZ1
        '
        Me.LabelZ1.AutoSize = True
        Me.LabelZ1.ForeColor = System.Drawing.Color.Black
        Me.LabelZ1.Location = New System.Drawing.Point(6, 55)
        Me.LabelZ1.Name = "LabelZ1"
        Me.LabelZ1.Size = New System.Drawing.Size(31, 13)
        Me.LabelZ1.TabIndex = 117
        Me.LabelZ1.Text = "標準"
        '
        'rdoBtnZ6
        '
        Me.rdoBtnZ6.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoBtnZ6.BackgroundImage = CType(resources.GetObject("rdoBtnZ6.BackgroundImage"), System.Drawing.Image)
        Me.rdoBtnZ6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.rdoBtnZ6.Location = New System.Drawing.Point(253, 11)
        Me.rdoBtnZ6.Name = "rdoBtnZ6"
        Me.rdoBtnZ6.Size = New System.Drawing.Size(45, 45)
        Me.rdoBtnZ6.TabIndex = 5
        Me.rdoBtnZ6.TabStop = True
        Me.rdoBtnZ6.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.rdoBtnZ6.UseVisualStyleBackColor = True
        '
        'rdoBtnZ5
        '
        Me.rdoBtnZ5.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoBtnZ5.BackgroundImage = CType(resources.GetObject("rdoBtnZ5.BackgroundImage"), System.Drawing.Image)
        Me.rdoBtnZ5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.rdoBtnZ5.Location = New System.Drawing.Point(203, 10)
        Me.rdoBtnZ5.Name = "rdoBtnZ5"
        Me.rdoBtnZ5.Size = New System.Drawing.Size(45, 45)
        Me.rdoBtnZ5.TabIndex = 4
        Me.rdoBtnZ5.TabStop = True
        Me.rdoBtnZ5.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.rdoBtnZ5.UseVisualStyleBackColor = True
        '
        'rdoBtnZ4
        '
        Me.rdoBtnZ4.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoBtnZ4.BackgroundImage = CType(resources.GetObject("rdoBtnZ4.BackgroundImage"), System.Drawing.Image)
        Me.rdoBtnZ4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.rdoBtnZ4.Location = New System.Drawing.Point(153, 10)
        Me.rdoBtnZ4.Name = "rdoBtnZ4"
        Me.rdoBtnZ4.Size = New System.Drawing.Size(45, 45)
        Me.rdoBtnZ4.TabIndex = 3
        Me.rdoBtnZ4.TabStop = True
        Me.rdoBtnZ4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.rdoBtnZ4.UseVisualStyleBackColor = True
        '
        'rdoBtnZ3
        '
        Me.rdoBtnZ3.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoBtnZ3.BackgroundImage = CType(resources.GetObject("rdoBtnZ3.BackgroundImage"), System.Drawing.Image)
        Me.rdoBtnZ3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.rdoBtnZ3.Location = New System.Drawing.Point(103, 10)
        Me.rdoBtnZ3.Name = "rdoBtnZ3"
        Me.rdoBtnZ3.Size = New System.Drawing.Size(45, 45)
        Me.rdoBtnZ3.TabIndex = 2
        Me.rdoBtnZ3.TabStop = True
        Me.rdoBtnZ3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.rdoBtnZ3.UseVisualStyleBackColor = True
        '
        'rdoBtnZ2
        '
        Me.rdoBtnZ2.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoBtnZ2.BackgroundImage = CType(resources.GetObject("rdoBtnZ2.BackgroundImage"), System.Drawing.Image)
        Me.rdoBtnZ2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.rdoBtnZ2.Location = New System.Drawing.Point(53, 10)
        Me.rdoBtnZ2.Name = "rdoBtnZ2"
        Me.rdoBtnZ2.Size = New System.Drawing.Size(45, 45)
        Me.rdoBtnZ2.TabIndex = 1
        Me.rdoBtnZ2.TabStop = True
        Me.rdoBtnZ2.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.rdoBtnZ2.UseVisualStyleBackColor = True
        '
        'rdoBtnZ1
        '
        Me.rdoBtnZ1.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoBtnZ1.BackgroundImage = CType(resources.GetObject("rdoBtnZ1.BackgroundImage"), System.Drawing.Image)
        Me.rdoBtnZ1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.rdoBtnZ1.Location = New System.Drawing.Point(3, 11)
        Me.rdoBtnZ1.Name = "rdoBtnZ1"
        Me.rdoBtnZ1.Size = New System.Drawing.Size(45, 45)
        Me.rdoBtnZ1.TabIndex = 0
        Me.rdoBtnZ1.TabStop = True
        Me.rdoBtnZ1.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.rdoBtnZ1.UseVisualStyleBackColor = True
        '
        'lbl_Color
        '
        Me.lbl_Color.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Color.ForeColor = System.Drawing.Color.MediumBlue
        Me.lbl_Color.Location = New System.Drawing.Point(48, 210)
        Me.lbl_Color.Name = "lbl_Color"
        Me.lbl_Color.Size = New System.Drawing.Size(20, 20)
        Me.lbl_Color.TabIndex = 118
        '
        'Cmd_iro
        '
        Me.Cmd_iro.Image = CType(resources.GetObject("Cmd_iro.Image"), System.Drawing.Image)
        Me.Cmd_iro.Location = New System.Drawing.Point(140, 203)
        Me.Cmd_iro.Name = "Cmd_iro"
        Me.Cmd_iro.Size = New System.Drawing.Size(29, 29)
        Me.Cmd_iro.TabIndex = 117
        Me.Cmd_iro.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Cmd_iro.UseVisualStyleBackColor = True
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label23.Location = New System.Drawing.Point(3, 211)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(25, 13)
        Me.Label23.TabIndex = 116
        Me.Label23.Text = "色1"
        '
        'Txt_Color
        '
        Me.Txt_Color.AcceptsTab = True
        Me.Txt_Color.Location = New System.Drawing.Point(74, 208)
        Me.Txt_Color.Name = "Txt_Color"
        Me.Txt_Color.ReadOnly = True
        Me.Txt_Color.Size = New System.Drawing.Size(64, 20)
        Me.Txt_Color.TabIndex = 115
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label5.Location = New System.Drawing.Point(3, 84)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(40, 13)
        Me.Label5.TabIndex = 114
        Me.Label5.Text = "フォント"
        '
        'ListView_Font
        '
        Me.ListView_Font.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.ListView_Font.Font = New System.Drawing.Font("MS UI Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ListView_Font.FullRowSelect = True
        Me.ListView_Font.GridLines = True
        Me.ListView_Font.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListView_Font.HideSelection = False
        Me.ListView_Font.HoverSelection = True
        Me.ListView_Font.Location = New System.Drawing.Point(50, 103)
        Me.ListView_Font.Name = "ListView_Font"
        Me.ListView_Font.Size = New System.Drawing.Size(220, 90)
        Me.ListView_Font.TabIndex = 113
        Me.ListView_Font.UseCompatibleStateImageBehavior = False
        Me.ListView_Font.View = System.Windows.Forms.View.Details
        '
        'btnGazo
        '
        Me.btnGazo.Location = New System.Drawing.Point(239, 489)
        Me.btnGazo.Name = "btnGazo"
        Me.btnGazo.Size = New System.Drawing.Size(33, 22)
        Me.btnGazo.TabIndex = 112
        Me.btnGazo.Text = "･･･"
        Me.btnGazo.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label4.Location = New System.Drawing.Point(5, 494)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(31, 13)
        Me.Label4.TabIndex = 111
        Me.Label4.Text = "画像"
        '
        'Txt_Image
        '
        Me.Txt_Image.AcceptsTab = True
        Me.Txt_Image.Location = New System.Drawing.Point(52, 489)
        Me.Txt_Image.Name = "Txt_Image"
        Me.Txt_Image.Size = New System.Drawing.Size(181, 20)
        Me.Txt_Image.TabIndex = 110
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label3.Location = New System.Drawing.Point(3, 387)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(31, 13)
        Me.Label3.TabIndex = 109
        Me.Label3.Text = "配置"
        '
        'grpHaiti
        '
        Me.grpHaiti.Controls.Add(Me.rdoBtn9)
        Me.grpHaiti.Controls.Add(Me.rdoBtn8)
        Me.grpHaiti.Controls.Add(Me.rdoBtn7)
        Me.grpHaiti.Controls.Add(Me.rdoBtn6)
        Me.grpHaiti.Controls.Add(Me.rdoBtn5)
        Me.grpHaiti.Controls.Add(Me.rdoBtn4)
        Me.grpHaiti.Controls.Add(Me.rdoBtn3)
        Me.grpHaiti.Controls.Add(Me.rdoBtn2)
        Me.grpHaiti.Controls.Add(Me.rdoBtn1)
        Me.grpHaiti.Location = New System.Drawing.Point(146, 372)
        Me.grpHaiti.Name = "grpHaiti"
        Me.grpHaiti.Size = New System.Drawing.Size(117, 87)
        Me.grpHaiti.TabIndex = 108
        Me.grpHaiti.TabStop = False
        '
        'rdoBtn9
        '
        Me.rdoBtn9.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoBtn9.AutoSize = True
        Me.rdoBtn9.Location = New System.Drawing.Point(72, 56)
        Me.rdoBtn9.Name = "rdoBtn9"
        Me.rdoBtn9.Size = New System.Drawing.Size(33, 23)
        Me.rdoBtn9.TabIndex = 8
        Me.rdoBtn9.Text = "　　"
        Me.rdoBtn9.UseVisualStyleBackColor = True
        '
        'rdoBtn8
        '
        Me.rdoBtn8.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoBtn8.AutoSize = True
        Me.rdoBtn8.Location = New System.Drawing.Point(39, 56)
        Me.rdoBtn8.Name = "rdoBtn8"
        Me.rdoBtn8.Size = New System.Drawing.Size(33, 23)
        Me.rdoBtn8.TabIndex = 7
        Me.rdoBtn8.Text = "　　"
        Me.rdoBtn8.UseVisualStyleBackColor = True
        '
        'rdoBtn7
        '
        Me.rdoBtn7.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoBtn7.AutoSize = True
        Me.rdoBtn7.Location = New System.Drawing.Point(6, 56)
        Me.rdoBtn7.Name = "rdoBtn7"
        Me.rdoBtn7.Size = New System.Drawing.Size(33, 23)
        Me.rdoBtn7.TabIndex = 6
        Me.rdoBtn7.Text = "　　"
        Me.rdoBtn7.UseVisualStyleBackColor = True
        '
        'rdoBtn6
        '
        Me.rdoBtn6.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoBtn6.AutoSize = True
        Me.rdoBtn6.Location = New System.Drawing.Point(72, 33)
        Me.rdoBtn6.Name = "rdoBtn6"
        Me.rdoBtn6.Size = New System.Drawing.Size(33, 23)
        Me.rdoBtn6.TabIndex = 5
        Me.rdoBtn6.Text = "　　"
        Me.rdoBtn6.UseVisualStyleBackColor = True
        '
        'rdoBtn5
        '
        Me.rdoBtn5.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoBtn5.AutoSize = True
        Me.rdoBtn5.Location = New System.Drawing.Point(39, 33)
        Me.rdoBtn5.Name = "rdoBtn5"
        Me.rdoBtn5.Size = New System.Drawing.Size(33, 23)
        Me.rdoBtn5.TabIndex = 4
        Me.rdoBtn5.Text = "　　"
        Me.rdoBtn5.UseVisualStyleBackColor = True
        '
        'rdoBtn4
        '
        Me.rdoBtn4.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoBtn4.AutoSize = True
        Me.rdoBtn4.Location = New System.Drawing.Point(6, 33)
        Me.rdoBtn4.Name = "rdoBtn4"
        Me.rdoBtn4.Size = New System.Drawing.Size(33, 23)
        Me.rdoBtn4.TabIndex = 3
        Me.rdoBtn4.Text = "　　"
        Me.rdoBtn4.UseVisualStyleBackColor = True
        '
        'rdoBtn3
        '
        Me.rdoBtn3.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoBtn3.AutoSize = True
        Me.rdoBtn3.Location = New System.Drawing.Point(72, 10)
        Me.rdoBtn3.Name = "rdoBtn3"
        Me.rdoBtn3.Size = New System.Drawing.Size(33, 23)
        Me.rdoBtn3.TabIndex = 2
        Me.rdoBtn3.Text = "　　"
        Me.rdoBtn3.UseVisualStyleBackColor = True
        '
        'rdoBtn2
        '
        Me.rdoBtn2.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoBtn2.AutoSize = True
        Me.rdoBtn2.Location = New System.Drawing.Point(39, 10)
        Me.rdoBtn2.Name = "rdoBtn2"
        Me.rdoBtn2.Size = New System.Drawing.Size(33, 23)
        Me.rdoBtn2.TabIndex = 1
        Me.rdoBtn2.Text = "　　"
        Me.rdoBtn2.UseVisualStyleBackColor = True
        '
        'rdoBtn1
        '
        Me.rdoBtn1.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoBtn1.AutoSize = True
        Me.rdoBtn1.Checked = True
        Me.rdoBtn1.Location = New System.Drawing.Point(6, 10)
        Me.rdoBtn1.Name = "rdoBtn1"
        Me.rdoBtn1.Size = New System.Drawing.Size(33, 23)
        Me.rdoBtn1.TabIndex = 0
        Me.rdoBtn1.TabStop = True
        Me.rdoBtn1.Text = "　　"
        Me.rdoBtn1.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label2.Location = New System.Drawing.Point(3, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(31, 13)
        Me.Label2.TabIndex = 107
        Me.Label2.Text = "文字"
        '
        'ShapeContainer3
        '
        Me.ShapeContainer3.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer3.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer3.Name = "ShapeContainer3"
        Me.ShapeContainer3.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.RectangleShape1})
        Me.ShapeContainer3.Size = New System.Drawing.Size(297, 543)
        Me.ShapeContainer3.TabIndex = 142
        Me.ShapeContainer3.TabStop = False
        '
        'RectangleShape1
        '
        Me.RectangleShape1.BackColor = System.Drawing.Color.Plum
        Me.RectangleShape1.BackStyle = Microsoft.VisualBasic.PowerPacks.BackStyle.Opaque
        Me.RectangleShape1.BorderColor = System.Drawing.Color.Plum
        Me.RectangleShape1.Location = New System.Drawing.Point(46, 50)
        Me.RectangleShape1.Name = "RectangleShape1"
        Me.RectangleShape1.Size = New System.Drawing.Size(229, 26)
        '
        'SSTab1
        '
        Me.SSTab1.Controls.Add(Me.TabPage2)
        Me.SSTab1.Controls.Add(Me.TabPage3)
        Me.SSTab1.Controls.Add(Me.TabPage1)
        Me.SSTab1.Location = New System.Drawing.Point(707, 84)
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.SelectedIndex = 0
        Me.SSTab1.Size = New System.Drawing.Size(309, 578)
        Me.SSTab1.TabIndex = 108
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Panel1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(301, 552)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "デザイン"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Panel3)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(301, 552)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "ページ設定"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.btnPageNew)
        Me.Panel3.Controls.Add(Me.Label7)
        Me.Panel3.Controls.Add(Me.Cbo_Paper)
        Me.Panel3.Controls.Add(Me.Label19)
        Me.Panel3.Controls.Add(Me.Label18)
        Me.Panel3.Controls.Add(Me.Vsc_Bairitu)
        Me.Panel3.Controls.Add(Me.Txt_Bairitu)
        Me.Panel3.Controls.Add(Me.GroupBox4)
        Me.Panel3.Controls.Add(Me.Label13)
        Me.Panel3.Controls.Add(Me.Txt_PopName1)
        Me.Panel3.Location = New System.Drawing.Point(2, 4)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(295, 532)
        Me.Panel3.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Tomato
        Me.Label7.Location = New System.Drawing.Point(8, 138)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(52, 13)
        Me.Label7.TabIndex = 130
        Me.Label7.Text = "印刷向き"
        '
        'Cbo_Paper
        '
        Me.Cbo_Paper.FormattingEnabled = True
        Me.Cbo_Paper.Location = New System.Drawing.Point(11, 102)
        Me.Cbo_Paper.Name = "Cbo_Paper"
        Me.Cbo_Paper.Size = New System.Drawing.Size(279, 21)
        Me.Cbo_Paper.TabIndex = 129
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.ForeColor = System.Drawing.Color.Tomato
        Me.Label19.Location = New System.Drawing.Point(8, 86)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(60, 13)
        Me.Label19.TabIndex = 128
        Me.Label19.Text = "用紙サイズ"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.ForeColor = System.Drawing.Color.Tomato
        Me.Label18.Location = New System.Drawing.Point(7, 212)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(87, 13)
        Me.Label18.TabIndex = 127
        Me.Label18.Text = "倍率(10～200%)"
        '
        'Vsc_Bairitu
        '
        Me.Vsc_Bairitu.Location = New System.Drawing.Point(155, 209)
        Me.Vsc_Bairitu.Maximum = 210
        Me.Vsc_Bairitu.Minimum = 10
        Me.Vsc_Bairitu.Name = "Vsc_Bairitu"
        Me.Vsc_Bairitu.Size = New System.Drawing.Size(17, 33)
        Me.Vsc_Bairitu.TabIndex = 126
        Me.Vsc_Bairitu.Value = 10
        '
        'Txt_Bairitu
        '
        Me.Txt_Bairitu.AcceptsTab = True
        Me.Txt_Bairitu.Location = New System.Drawing.Point(112, 209)
        Me.Txt_Bairitu.Name = "Txt_Bairitu"
        Me.Txt_Bairitu.Size = New System.Drawing.Size(40, 20)
        Me.Txt_Bairitu.TabIndex = 125
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Opt2_1)
        Me.GroupBox4.Controls.Add(Me.Opt2_0)
        Me.GroupBox4.ForeColor = System.Drawing.Color.Tomato
        Me.GroupBox4.Location = New System.Drawing.Point(83, 128)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(69, 75)
        Me.GroupBox4.TabIndex = 124
        Me.GroupBox4.TabStop = False
        '
        'Opt2_1
        '
        Me.Opt2_1.AutoSize = True
        Me.Opt2_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Opt2_1.Location = New System.Drawing.Point(16, 42)
        Me.Opt2_1.Name = "Opt2_1"
        Me.Opt2_1.Size = New System.Drawing.Size(37, 17)
        Me.Opt2_1.TabIndex = 1
        Me.Opt2_1.Text = "横"
        Me.Opt2_1.UseVisualStyleBackColor = True
        '
        'Opt2_0
        '
        Me.Opt2_0.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.Opt2_0.AutoSize = True
        Me.Opt2_0.Checked = True
        Me.Opt2_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Opt2_0.Location = New System.Drawing.Point(16, 20)
        Me.Opt2_0.Name = "Opt2_0"
        Me.Opt2_0.Size = New System.Drawing.Size(37, 17)
        Me.Opt2_0.TabIndex = 0
        Me.Opt2_0.TabStop = True
        Me.Opt2_0.Text = "縦"
        Me.Opt2_0.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.Color.Tomato
        Me.Label13.Location = New System.Drawing.Point(8, 37)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(53, 13)
        Me.Label13.TabIndex = 109
        Me.Label13.Text = "POP名称"
        '
        'Txt_PopName1
        '
        Me.Txt_PopName1.AcceptsTab = True
        Me.Txt_PopName1.BackColor = System.Drawing.Color.Beige
        Me.Txt_PopName1.Location = New System.Drawing.Point(10, 53)
        Me.Txt_PopName1.Name = "Txt_PopName1"
        Me.Txt_PopName1.ReadOnly = True
        Me.Txt_PopName1.Size = New System.Drawing.Size(279, 20)
        Me.Txt_PopName1.TabIndex = 108
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Panel2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(301, 552)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "POP一覧"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btnPopCopy)
        Me.Panel2.Controls.Add(Me.btnPopUpd)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.Txt_PopName)
        Me.Panel2.Controls.Add(Me.btnPopDel)
        Me.Panel2.Controls.Add(Me.btnPopNew)
        Me.Panel2.Controls.Add(Me.ListView_List)
        Me.Panel2.Location = New System.Drawing.Point(3, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(295, 543)
        Me.Panel2.TabIndex = 0
        '
        'btnPopUpd
        '
        Me.btnPopUpd.Location = New System.Drawing.Point(244, 507)
        Me.btnPopUpd.Name = "btnPopUpd"
        Me.btnPopUpd.Size = New System.Drawing.Size(46, 22)
        Me.btnPopUpd.TabIndex = 137
        Me.btnPopUpd.Text = "更新"
        Me.btnPopUpd.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label6.Location = New System.Drawing.Point(3, 512)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(77, 13)
        Me.Label6.TabIndex = 136
        Me.Label6.Text = "POP名称変更"
        '
        'Txt_PopName
        '
        Me.Txt_PopName.AcceptsTab = True
        Me.Txt_PopName.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Txt_PopName.Location = New System.Drawing.Point(86, 509)
        Me.Txt_PopName.Name = "Txt_PopName"
        Me.Txt_PopName.Size = New System.Drawing.Size(152, 20)
        Me.Txt_PopName.TabIndex = 135
        '
        'ListView_List
        '
        Me.ListView_List.Location = New System.Drawing.Point(3, 53)
        Me.ListView_List.Name = "ListView_List"
        Me.ListView_List.Scrollable = False
        Me.ListView_List.Size = New System.Drawing.Size(292, 450)
        Me.ListView_List.TabIndex = 5
        Me.ListView_List.UseCompatibleStateImageBehavior = False
        '
        'Pic1_Base
        '
        Me.Pic1_Base.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Pic1_Base.Controls.Add(Me.Pic1)
        Me.Pic1_Base.Controls.Add(Me.ShapeContainer2)
        Me.Pic1_Base.Location = New System.Drawing.Point(0, 84)
        Me.Pic1_Base.Name = "Pic1_Base"
        Me.Pic1_Base.Size = New System.Drawing.Size(701, 578)
        Me.Pic1_Base.TabIndex = 109
        '
        'ShapeContainer2
        '
        Me.ShapeContainer2.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer2.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer2.Name = "ShapeContainer2"
        Me.ShapeContainer2.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape1, Me.LineShape2})
        Me.ShapeContainer2.Size = New System.Drawing.Size(701, 578)
        Me.ShapeContainer2.TabIndex = 1
        Me.ShapeContainer2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(704, 668)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(302, 66)
        Me.PictureBox1.TabIndex = 110
        Me.PictureBox1.TabStop = False
        '
        'Timer_Print
        '
        Me.Timer_Print.Interval = 1000
        '
        'chkWaku
        '
        Me.chkWaku.AutoSize = True
        Me.chkWaku.Location = New System.Drawing.Point(6, 523)
        Me.chkWaku.Name = "chkWaku"
        Me.chkWaku.Size = New System.Drawing.Size(71, 17)
        Me.chkWaku.TabIndex = 143
        Me.chkWaku.Text = "枠を表示"
        Me.chkWaku.UseVisualStyleBackColor = True
        '
        'Form2_Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1016, 746)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Pic1_Base)
        Me.Controls.Add(Me.SSTab1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Form2_Main"
        Me.Text = "POP３Ｄ（未読込み）"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Pic1.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel_Base.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.grpHaiti.ResumeLayout(False)
        Me.grpHaiti.PerformLayout()
        Me.SSTab1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Pic1_Base.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
