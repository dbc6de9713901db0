Partial Public Class Form2_Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' 1 while the form itself sets its controls (construction, Clr_Property_Rtn and
    ''' Disp_Property_Rtn); the change handlers leave BodyTbl and HeadTbl alone then.
    ''' </summary>
    Private Sw_Disp As Integer = 1
    ''' <summary>
    ''' The design canvas: Disp_Waku_Rtn makes it, Disp_Moji_Rtn draws the items on it.
    ''' </summary>
    Private bmpCanvas As Bitmap

#Region "★表示処理"

    ''' <summary>
    ''' Lists the cards of HeadTbl (番号, 名称, 日付) and selects the open card. The selection is
    ''' made with the list's handler detached, so the card is not read again.
    ''' </summary>
    Sub Disp_PopList_Rtn()
        RemoveHandler ListView_List.SelectedIndexChanged, AddressOf ListView_List_SelectedIndexChanged
        ListView_List.BeginUpdate()
        ListView_List.Items.Clear()
        For i = 1 To Head_Max
            Dim itmx As New ListViewItem(New String() {HeadTbl(i).POPNo, HeadTbl(i).Name, HeadTbl(i).CreateDate})
            ListView_List.Items.Add(itmx)
            itmx.Selected = (HeadTbl(i).POPNo = NOW_POPNo)
        Next i
        ListView_List.EndUpdate()
        AddHandler ListView_List.SelectedIndexChanged, AddressOf ListView_List_SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Empties the item controls.
    ''' </summary>
    Sub Clr_Property_Rtn()
        Sw_Disp = 1
        Txt_Moji.Text = ""
        Txt_Color.Text = ""
        lbl_Color.BackColor = Color.Empty
        Txt_Color1.Text = ""
        lbl_Color1.BackColor = Color.Empty
        For Each rdo As RadioButton In Zokusei_Buttons()
            rdo.Checked = False
        Next
        For Each rdo As RadioButton In Pos_Buttons()
            rdo.Checked = False
        Next
        Txt_Kakudo.Text = ""
        Vsc_kakudo.Value = 0
        Txt_Kage.Text = ""
        Vsc_kage.Value = 0
        chkZentai.Checked = False
        Cbo_Bar.SelectedIndex = 0
        Txt_Image.Text = ""
        ListView_Font.Items.Clear()
        Sw_Disp = 0
    End Sub

    ''' <summary>
    ''' Shows the selected item BodyTbl(ww_BodyIX) in the item controls and the open card
    ''' HeadTbl(NOW_POPIX) in the page controls. Sw_Opt1, Sw_Opt2 and Sw_Bairitu follow the card;
    ''' a card with no scale keeps the current one. The shadow field shows the shadow offset for
    ''' style 5 (影) and the outline width for the other styles.
    ''' </summary>
    Sub Disp_Property_Rtn()
        Sw_Disp = 1
        Try
            With BodyTbl(ww_BodyIX)
                Txt_Moji.Text = .Txt
                Txt_Color.Text = "&H" & Hex(.Iro)
                lbl_Color.BackColor = ColorTranslator.FromWin32(.Iro)
                Txt_Color1.Text = "&H" & Hex(.iro1)
                lbl_Color1.BackColor = ColorTranslator.FromWin32(.iro1)
                ListView_Font.Items.Clear()
                ListView_Font.Items.Add(New ListViewItem(New String() {"フォント", .Font}))
                ListView_Font.Items.Add(New ListViewItem(New String() {"太字", IIf(.Futo, "○", "")}))
                ListView_Font.Items.Add(New ListViewItem(New String() {"斜体", IIf(.Sya, "○", "")}))
                ListView_Font.Items.Add(New ListViewItem(New String() {"下線", IIf(.Sita, "○", "")}))
                ListView_Font.Items.Add(New ListViewItem(New String() {"打消", IIf(.Uchi, "○", "")}))
                chkZentai.Checked = (.zentai = 1)
                Txt_Image.Text = .Pic
                Txt_Kakudo.Text = .kakudo
                Vsc_kakudo.Value = Math.Max(Vsc_kakudo.Minimum, Math.Min(Vsc_kakudo.Maximum, .kakudo))
                Txt_Kage.Text = IIf(.Zokusei = 5, .kageX, .futi)
                Vsc_kage.Value = Math.Max(Vsc_kage.Minimum, Math.Min(Vsc_kage.Maximum, CInt(Txt_Kage.Text)))
                Cbo_Bar.SelectedIndex = .barcd
                Zokusei_Buttons()(.Zokusei).Checked = True
                Pos_Buttons()(.pos).Checked = True
            End With

            Sw_Opt1 = HeadTbl(NOW_POPIX).PaperSize
            Sw_Opt2 = HeadTbl(NOW_POPIX).PaperTate
            If HeadTbl(NOW_POPIX).Ritu > 0 Then
                Sw_Bairitu = HeadTbl(NOW_POPIX).Ritu
            End If
            Txt_PopName.Text = HeadTbl(NOW_POPIX).Name
            Txt_PopName1.Text = HeadTbl(NOW_POPIX).Name
            Opt2_0.Checked = (Sw_Opt2 = 0)
            Opt2_1.Checked = (Sw_Opt2 <> 0)
            Txt_Bairitu.Text = Sw_Bairitu
            Vsc_Bairitu.Value = Math.Max(Vsc_Bairitu.Minimum, Math.Min(Vsc_Bairitu.Maximum, Sw_Bairitu))
            chkWaku.Checked = (Sw_Waku = 1)
            If Sw_Opt1 < Cbo_Paper.Items.Count Then
                Cbo_Paper.SelectedIndex = Sw_Opt1
            End If
        Catch ex As Exception

        Finally
            Sw_Disp = 0
        End Try
    End Sub

    ''' <summary>
    ''' Sizes the canvas to the card's orientation (C_PA_X × C_PA_Y upright, C_LA_X × C_LA_Y
    ''' sideways; the paper size only scales the print) and draws the item frames on a new canvas
    ''' bitmap.
    ''' </summary>
    Sub Disp_Waku_Rtn()
        If Sw_Opt2 = 0 Then
            Pic1.Size = New Size(C_PA_X, C_PA_Y)
        Else
            Pic1.Size = New Size(C_LA_X, C_LA_Y)
        End If
        bmpCanvas = New Bitmap(Pic1.Width, Pic1.Height)
        grph = Graphics.FromImage(bmpCanvas)
        grph.Clear(Color.White)
        Call Moji_Wakuset_Rtn()
    End Sub

    ''' <summary>
    ''' Draws the items on the canvas at design scale; Moji_write_rtn makes the canvas Pic1's
    ''' background.
    ''' </summary>
    Sub Disp_Moji_Rtn()
        Sw_Preview = 0
        Call Ritu_Set_Rtn()
        Call Moji_write_rtn(grph, bmpCanvas)
    End Sub

    ''' <summary>
    ''' Frames the selected item with Shape1, shows its properties and redraws the canvas.
    ''' </summary>
    Private Sub Disp_Select_Rtn()
        Call Clr_Property_Rtn()
        Call Disp_Property_Rtn()
        Shape1.Visible = True
        Shape1.Left = BodyTbl(ww_BodyIX).Left
        Shape1.Top = BodyTbl(ww_BodyIX).Top
        Shape1.Height = BodyTbl(ww_BodyIX).Height
        Shape1.Width = BodyTbl(ww_BodyIX).Width
        Call Disp_Waku_Rtn()
        Call Disp_Moji_Rtn()
    End Sub

    ''' <summary>
    ''' Pic1_Refresh only starts the timer; its tick redraws the canvas once.
    ''' </summary>
    Private Sub Timer_Paint_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer_Paint.Tick
        Timer_Paint.Enabled = False
        Call Disp_Waku_Rtn()
        Call Disp_Moji_Rtn()
    End Sub

    ''' <summary>
    ''' Menu_Insatu_Click leaves printing to this tick until Read_Printer_Rtn has read the paper
    ''' sizes (Sw_Printer = 1).
    ''' </summary>
    Private Sub Timer_Print_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer_Print.Tick
        If Sw_Printer = 1 Then
            Timer_Print.Enabled = False
            Menu_Insatu_Click(sender, e)
        End If
    End Sub

    ' The style buttons in 属性 order (0–12) and the alignment buttons in 位置 order (0–8).
    Private Function Zokusei_Buttons() As RadioButton()
        Return New RadioButton() {rdoBtnZ1, rdoBtnZ2, rdoBtnZ3, rdoBtnZ4, rdoBtnZ5, rdoBtnZ6, rdoBtnZ7, _
                                  rdoBtnZ8, rdoBtnZ9, rdoBtnZ10, rdoBtnZ11, rdoBtnZ12, rdoBtnZ13}
    End Function

    Private Function Pos_Buttons() As RadioButton()
        Return New RadioButton() {rdoBtn1, rdoBtn2, rdoBtn3, rdoBtn4, rdoBtn5, rdoBtn6, rdoBtn7, rdoBtn8, rdoBtn9}
    End Function

#End Region

#Region "★項目・ページの変更"

    ' An item or the card was changed: mark the data as changed and redraw.
    Private Sub Item_Changed()
        Sw_update = 1
        Call Pic1_Refresh()
    End Sub

    Private Sub Txt_Moji_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_Moji.TextChanged
        If Sw_Disp = 0 Then
            BodyTbl(ww_BodyIX).Txt = Txt_Moji.Text
            Item_Changed()
        End If
    End Sub

    Private Sub Txt_Moji_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_Moji.Click, Txt_Moji.Enter, Txt_Image.Click, Txt_Image.Enter
        CType(sender, TextBox).SelectAll()
    End Sub

    Private Sub rdoBtnZ1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoBtnZ1.CheckedChanged, rdoBtnZ2.CheckedChanged, _
      rdoBtnZ3.CheckedChanged, rdoBtnZ4.CheckedChanged, rdoBtnZ5.CheckedChanged, rdoBtnZ6.CheckedChanged, rdoBtnZ7.CheckedChanged, rdoBtnZ8.CheckedChanged, _
      rdoBtnZ9.CheckedChanged, rdoBtnZ10.CheckedChanged, rdoBtnZ11.CheckedChanged, rdoBtnZ12.CheckedChanged, rdoBtnZ13.CheckedChanged
        If Sw_Disp = 0 AndAlso CType(sender, RadioButton).Checked Then
            BodyTbl(ww_BodyIX).Zokusei = Array.IndexOf(Zokusei_Buttons(), sender)
            Item_Changed()
        End If
    End Sub

    ' 形式 and 配置 menu entries Menu_E_K01–K13 and Menu_E_P1–P9 press the button of the same number.
    Private Sub Menu_E_K01_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_E_K01.Click, Menu_E_K02.Click, _
      Menu_E_K03.Click, Menu_E_K04.Click, Menu_E_K05.Click, Menu_E_K06.Click, Menu_E_K07.Click, Menu_E_K08.Click, Menu_E_K09.Click, _
      Menu_E_K10.Click, Menu_E_K11.Click, Menu_E_K12.Click, Menu_E_K13.Click
        Zokusei_Buttons()(Val(Mid(CType(sender, ToolStripItem).Name, 9)) - 1).Checked = True
    End Sub

    Private Sub Menu_E_P1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_E_P1.Click, Menu_E_P2.Click, _
      Menu_E_P3.Click, Menu_E_P4.Click, Menu_E_P5.Click, Menu_E_P6.Click, Menu_E_P7.Click, Menu_E_P8.Click, Menu_E_P9.Click
        Pos_Buttons()(Val(Mid(CType(sender, ToolStripItem).Name, 9)) - 1).Checked = True
    End Sub

    Private Sub Vsc_kakudo_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles Vsc_kakudo.Scroll
        Txt_Kakudo.Text = e.NewValue
        BodyTbl(ww_BodyIX).kakudo = e.NewValue
        Item_Changed()
    End Sub

    Private Sub Vsc_kage_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles Vsc_kage.Scroll
        Txt_Kage.Text = e.NewValue
        If BodyTbl(ww_BodyIX).Zokusei = 5 Then
            BodyTbl(ww_BodyIX).kageX = e.NewValue
            BodyTbl(ww_BodyIX).kageY = e.NewValue
        Else
            BodyTbl(ww_BodyIX).futi = e.NewValue
        End If
        Item_Changed()
    End Sub

    Private Sub chkZentai_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkZentai.CheckedChanged
        If Sw_Disp = 0 Then
            BodyTbl(ww_BodyIX).zentai = IIf(chkZentai.Checked, 1, 0)
            Item_Changed()
        End If
    End Sub

    Private Sub Cbo_Bar_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cbo_Bar.SelectedIndexChanged
        If Sw_Disp = 0 Then
            BodyTbl(ww_BodyIX).barcd = Cbo_Bar.SelectedIndex
            Item_Changed()
        End If
    End Sub

    Private Sub btnGazo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGazo.Click, Menu_E_Gazo.Click
        OpenFileDialog1.Filter = "画像|*.bmp;*.jpg;*.jpeg;*.gif;*.png"
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.InitialDirectory = Sw_GazPath
        OpenFileDialog1.Multiselect = False
        OpenFileDialog1.FileName = ""
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            Txt_Image.Text = OpenFileDialog1.FileName
            BodyTbl(ww_BodyIX).Pic = OpenFileDialog1.FileName
            Item_Changed()
        End If
    End Sub

    Private Sub chkWaku_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkWaku.CheckedChanged
        Sw_Waku = IIf(chkWaku.Checked, 1, 0)
        SaveSetting(REG_KEY, "PopMain", "WAKU", Sw_Waku)
        Call Pic1_Refresh()
    End Sub

    ''' <summary>
    ''' 前面に移動 / 背面に移動: items are drawn in ItemNo order, so the selected item is numbered
    ''' past the others (or before them) and Sort_Body_Rtn moves it to the end (or the start).
    ''' </summary>
    Private Sub Menu_Mae_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_Mae.Click, Menu_Usiro.Click
        If sender Is Menu_Mae Then
            BodyTbl(ww_BodyIX).ItemNo = Long.MaxValue
            Call Sort_Body_Rtn()
            ww_BodyIX = Body_Max
        Else
            BodyTbl(ww_BodyIX).ItemNo = -1
            Call Sort_Body_Rtn()
            ww_BodyIX = 1
        End If
        Sw_update = 1
        Call Disp_Select_Rtn()
    End Sub

    Private Sub Cbo_Paper_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cbo_Paper.SelectedIndexChanged
        If Sw_Disp = 0 Then
            Sw_Opt1 = Cbo_Paper.SelectedIndex
            HeadTbl(NOW_POPIX).PaperSize = Sw_Opt1
            Item_Changed()
        End If
    End Sub

    Private Sub Opt2_0_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Opt2_0.CheckedChanged, Opt2_1.CheckedChanged
        If Sw_Disp = 0 AndAlso CType(sender, RadioButton).Checked Then
            Sw_Opt2 = IIf(Opt2_0.Checked, 0, 1)
            HeadTbl(NOW_POPIX).PaperTate = Sw_Opt2
            Item_Changed()
        End If
    End Sub

    Private Sub Vsc_Bairitu_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles Vsc_Bairitu.Scroll
        Txt_Bairitu.Text = e.NewValue
        Sw_Bairitu = e.NewValue
        HeadTbl(NOW_POPIX).Ritu = Sw_Bairitu
        Item_Changed()
    End Sub

    ''' <summary>
    ''' POP名称変更 + 更新: renames the open card.
    ''' </summary>
    Private Sub btnPopUpd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPopUpd.Click
        HeadTbl(NOW_POPIX).Name = Txt_PopName.Text
        NOW_POPName = Txt_PopName.Text
        Txt_PopName1.Text = NOW_POPName
        Me.Text = "ＰＯＰｎ＠ｖｉ  " & DB_File_Name & " - " & NOW_POPName
        Sw_update = 1
        Call Disp_PopList_Rtn()
    End Sub

    ''' <summary>
    ''' 最新に更新: reads the cards and the open card's items back from the data file.
    ''' </summary>
    Private Sub btnPageNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPageNew.Click
        Call Read_Head_Rtn()
        For i = 1 To Head_Max
            If HeadTbl(i).POPNo = NOW_POPNo Then
                NOW_POPIX = i
            End If
        Next i
        Call Read_Body_Rtn()
        Sw_update = 0
        ww_BodyIX = 1
        Call Disp_PopList_Rtn()
        Call Disp_Select_Rtn()
    End Sub

    Private Sub SSTab1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SSTab1.SelectedIndexChanged
        Call Clr_Property_Rtn()
        Call Disp_Property_Rtn()
    End Sub

    ' A mouse move off the canvas ends a drag, as Pic1_MsMove does when no button is held.
    Private Sub Form2_Main_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove, _
      Panel1.MouseMove, Panel2.MouseMove, Panel3.MouseMove, ToolStrip1.MouseMove, ShapeContainer1.MouseMove
        flgDown = False
    End Sub

#End Region

#Region "★メニュー"

    Private Sub Menu_E_New_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_E_New.Click, Menu_ItemNew.Click
        btnItemadd_Click(sender, e)
    End Sub

    Private Sub Menu_E_Del_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_E_Del.Click, Menu_ItemDel.Click
        btnItemDel_Click(sender, e)
    End Sub

    Private Sub Menu_E_Syosiki_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_E_Syosiki.Click
        btnSyosiki_Click(sender, e)
    End Sub

    Private Sub Menu_E_Iro1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_E_Iro1.Click
        Cmd_iro_Click(sender, e)
    End Sub

    Private Sub Menu_E_Iro2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_E_Iro2.Click
        Cmd_iro1_Click(sender, e)
    End Sub

    Private Sub Menu_Head_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_Head.Click
        Dim ff As New Form51_head
        Call ff.ShowDialog()
    End Sub

    Private Sub Menu_Body_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_Body.Click
        Dim ff As New Form52_body
        Call ff.ShowDialog()
    End Sub

    Private Sub Menu_Export_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_Export.Click
        Dim ff As New Form6_Exp
        Call ff.ShowDialog()
    End Sub

    Private Sub Menu_Import_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_Import.Click
        Dim ff As New Form7_Imp
        Call ff.ShowDialog()
    End Sub

    Private Sub Menu_Folder_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_Folder.Click
        Call MkDir_rtn()
    End Sub

    ''' <summary>
    ''' 初期画面表示: back to the start screen, listed anew; Sw_Kidou_Menu = 1 tells it that it was
    ''' called from the menu.
    ''' </summary>
    Private Sub Menu_Syoki_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_Syoki.Click
        Sw_Kidou_Menu = 1
        Form1_Open.Show()
        Form1_Open.AllRefresh()
        Form1_Open.WindowState = FormWindowState.Normal
        Form1_Open.Activate()
    End Sub

#End Region

End Class
