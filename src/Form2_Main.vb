' Sets up the main editing form and lets the user delete the selected POP. Load configures the two
' list views and the barcode combo, and builds the paper-size combo from PrnTbl, preselecting the
' current POP's size from HeadTbl(NOW_POPIX). When the form is disposed with Sw_update at 1, the
' user is asked to save and Write_rtn runs on OK. The delete button removes the selected POP,
' moves NOW_POPNo and NOW_POPIX to a neighbouring entry, and redraws the list, the properties and
' the selection frame. These steps share module-level state such as HeadTbl, BodyTbl, NOW_POPNo
' and NOW_POPIX.
Partial Public Class Form2_Main
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' この呼び出しは MDI 子フォームデザイナで必要です。
        InitializeComponent()
    End Sub

    Private Sub Form2_Main_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '初期化処理
        Me.Text = "ＰＯＰｎ＠ｖｉ"

        '-----　リストビュー設定　-----
        '選択行幅にする
        Me.ListView_List.HoverSelection = False
        'クリックで選択可能にする
        Me.ListView_List.Activation = System.Windows.Forms.ItemActivation.OneClick
        '表示形式を Details
        Me.ListView_List.View = Windows.Forms.View.Details
        '行全体を選択範囲（青色）にする
        Me.ListView_List.FullRowSelect = True
        '区切り線を表示する
        Me.ListView_List.GridLines = True
        'リストビューをソートしない
        Me.ListView_List.Sorting = System.Windows.Forms.SortOrder.None
        '単一行選択する
        Me.ListView_List.MultiSelect = False

        '--- リストビュー初期化 ---
        'リストビュークリア
        Me.ListView_List.Clear()
        ' Clear has removed the columns as well as the items, so the headers are added again
        ' below.
        Me.ListView_List.Items.Clear()
        'カラムヘッダ作成
        With Me.ListView_List
            'カラムヘッダ作成
            .Columns.Add("番号", 50, System.Windows.Forms.HorizontalAlignment.Left)
            .Columns.Add("名称", 150, System.Windows.Forms.HorizontalAlignment.Left)
            .Columns.Add("日付", 87, System.Windows.Forms.HorizontalAlignment.Center)
        End With
        Me.ListView_Font.Items.Clear()
        'カラムヘッダ作成
        With Me.ListView_Font
            'カラムヘッダ作成
            .Columns.Add("項目名", 80, System.Windows.Forms.HorizontalAlignment.Left)
            .Columns.Add("値", 136, System.Windows.Forms.HorizontalAlignment.Left)
        End With

        Cbo_Bar.Items.Clear()
        Cbo_Bar.Items.Add("－バーコードなし－")
        Cbo_Bar.Items.Add("ＪＡＮ(8桁)")
        Cbo_Bar.Items.Add("ＪＡＮ(13桁)")
        Cbo_Bar.Items.Add("ＣＯＤＥ３９(2～127桁)")
        Cbo_Bar.Items.Add("ＱＲ(2～127桁)")
        Cbo_Bar.SelectedIndex = 0
        SSTab1.SelectedIndex = 0

        Pic1_Base.BackColor = Color.FromArgb(207, 216, 231)
        LineShape1.BorderColor = Color.FromArgb(178, 190, 210)
        LineShape2.BorderColor = Color.FromArgb(178, 190, 210)
        ListView_List.View = Windows.Forms.View.Details
        AddHandler ListView_List.ColumnClick, AddressOf ListView_List_ColumnClick
        Try
            '-----　用紙サイズコンボボックス作成　-----
            Cbo_Paper.Items.Clear()
            Dim wk_Paper As String
            Dim wk_Title As String
            Dim wk_size As String
            '-------------------------------
            For i = 1 To Prn_Max
                ' Table sizes are in hundredths of an inch, so Width 850 becomes "8.5" and Height
                ' 1100 becomes "11".
                wk_size = Format(PrnTbl(i).Width / 100, "##.##")
                wk_Paper = Format(PrnTbl(i).Height / 100, "##.##")
                wk_Title = PrnTbl(i).PaperName + " " + wk_size + " x " + wk_Paper + " ｲﾝﾁ"
                ' A PaperKind starting with "CU", in any letter case, is marked as custom in the
                ' combo text.
                If UCase(Strings.Left(PrnTbl(i).PaperKind, 2)) = "CU" Then
                    wk_Title += "(Custom)"
                End If
                Cbo_Paper.Items.Add(wk_Title)
            Next

            '-----　作成済みならば、用紙サイズコンボボックスのセット　-----
            If Prn_Max > HeadTbl(NOW_POPIX).PaperSize Then
                ' The loop added Prn_Max entries at indexes 0 to Prn_Max-1, so PaperSize is used
                ' as a zero-based index only when it is below Prn_Max.
                Cbo_Paper.SelectedIndex = HeadTbl(NOW_POPIX).PaperSize
            End If
            '-----
            Me.Text = "ＰＯＰｎ＠ｖｉ  " & DB_File_Name & " - " & NOW_POPName

        Catch ex As Exception

        End Try

    End Sub
    Private Sub Form2_Main_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        ' A value of 1 marks unsaved changes; the flag is reset only after Write_rtn has run.
        If Sw_update = 1 Then
            RC = MsgBox("変更データを保存しますか？", MsgBoxStyle.OkCancel + MsgBoxStyle.Question + MsgBoxStyle.Critical + MsgBoxStyle.SystemModal + MsgBoxStyle.MsgBoxSetForeground, "保存")
            If RC = vbOK Then  '保存する
                Call Write_rtn()
                Sw_update = 0
            End If
            If RC = vbCancel Then  '保存しない
                Exit Sub
            End If
        End If

    End Sub
    Private Sub btnPopdel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPopDel.Click
        Dim Now_Text As String = ""
        Dim Pre_Text As String = ""
        Dim Nxt_Text As String = ""
        Try
            '選択時のイベント処理
            For Each sItem As ListViewItem In Me.ListView_List.Items
                ' Items are walked in display order. Pre_Text keeps the last item before the
                ' selection and Nxt_Text the first item after it, so for items 3, 5 and 7 with 5
                ' selected the result is Pre 3, Now 5 and Nxt 7.
                If sItem.Selected Then
                    Now_Text = sItem.SubItems(0).Text
                ElseIf Now_Text = "" Then
                    Pre_Text = sItem.SubItems(0).Text
                ElseIf Nxt_Text = "" Then
                    Nxt_Text = sItem.SubItems(0).Text
                End If
            Next
            ' With no selected row, nothing is deleted and the form is left unchanged.
            If Len(Now_Text) >= 1 Then
                RC = MsgBox("削除しても良いですか？", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, "削除")
                If RC <> vbYes Then Exit Sub
                '---- 選択データを削除する -----
                NOW_POPNo = CNull(Now_Text, 0)
                ' Del_Pop_Rtn works on the NOW_POPNo set just above, and Read_Head_Rtn runs before
                ' the index search so that search scans the reloaded HeadTbl.
                Call Del_Pop_Rtn()
                Call Read_Head_Rtn()

                ' The following item is preferred, and the preceding one is used only when the
                ' deleted POP was last in the list.
                If Nxt_Text <> "" Then
                    NOW_POPNo = CNull(Nxt_Text, 0)
                Else
                    NOW_POPNo = CNull(Pre_Text, 0)
                End If
                '-----　NOW_POPNo を目印に、テーブルINDEXを求める　-----
                NOW_POPIX = 0
                ' The last matching entry wins; if none matches, NOW_POPIX stays 0 and HeadTbl(0)
                ' supplies the paper settings.
                For i = 1 To Head_Max
                    If HeadTbl(i).POPNo = NOW_POPNo Then
                        NOW_POPIX = i
                    End If
                Next
                '   リストボックス、コンボボックスを選択されているPOPのデータを設定する
                Sw_Opt1 = HeadTbl(NOW_POPIX).PaperSize
                Sw_Opt2 = HeadTbl(NOW_POPIX).PaperTate
                Call Read_Body_Rtn()
                Call Disp_PopList_Rtn()
                '=== 項目欄のクリア ==========
                Call Clr_Property_Rtn()
                '-----　選択枠の描画　-----
                Me.Shape1.Visible = False
                flgDown = True
                intDirection = 16
                intCursor = 1
                ' The selection is reset to body entry 1, which sizes Shape1 below.
                ww_BodyIX = 1

                '----  画面の項目表示の書き替え ------
                If NOW_POPNo = 0 Then Exit Sub
                ' These steps run only when a POP remains to show, since NOW_POPNo of 0 exits
                ' first.
                Call Disp_Property_Rtn()

                '-----　選択枠の描画　-----
                Me.Shape1.Visible = True
                Me.Shape1.Left = BodyTbl(ww_BodyIX).Left
                Me.Shape1.Top = BodyTbl(ww_BodyIX).Top
                Me.Shape1.Height = BodyTbl(ww_BodyIX).Height
                Me.Shape1.Width = BodyTbl(ww_BodyIX).Width
                '---- 文字の書き直し処理 ------
                Call Disp_Waku_Rtn()  '枠囲み
                Call Disp_Moji_Rtn()  '文字
                '---- 表示中のPOPを選択状態にする ----
                For Each sItem As ListViewItem In Me.ListView_List.Items
                    Now_Text = sItem.SubItems(0).Text
                    ' The row text is compared with the numeric NOW_POPNo, which reselects the row
                    ' of the POP now displayed.
                    If Now_Text = NOW_POPNo Then
                        sItem.Selected = True
                    End If
                Next
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, " エラー")
        End Try
        ' This is reached after success or an error, but not after either Exit Sub.
        Me.Cursor = Cursors.Default
    End Sub
End Class
