' Button and menu handlers of the main form that edit two in-memory tables: HeadTbl, one row per
' POP layout keyed by POPNo, and BodyTbl, the items of the current layout held in slots 1 to
' Body_Max. NOW_POPNo and NOW_POPIX mark the current layout and its HeadTbl row, and ww_BodyIX
' marks the selected item. Most handlers change the tables, set Sw_update to 1, and then redraw in
' the same order: Clr_Property_Rtn, the cursor fields, Disp_Property_Rtn, Shape1 moved over the
' selected item, Disp_Waku_Rtn and Disp_Moji_Rtn. New POPNo and ItemNo values are always one more
' than the current maximum.
Partial Public Class Form2_Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Duplicates the layout selected in ListView_List as a new HeadTbl row and retags the item
    ''' rows in memory with the new number before writing and rereading them.
    ''' </summary>
    Private Sub btnPopCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPopCopy.Click
        Dim kensaku_str As String = ""
        Dim postr As String = ""  '2015/08/20     Add
        Dim pre_pop As String = "" '2015/08/20     Add
        Dim max_no As Long = 0
        Dim len_Position As Long
        Dim Fm_Pop As Long = 0
        Dim FmIxHead As Long = 0

        Try
            ' The new number is the highest POPNo plus one, so with layouts 1, 3 and 7 the copy
            ' becomes 8, and a gap in the numbering is never reused.
            For i = 1 To Head_Max
                If HeadTbl(i).POPNo > max_no Then
                    max_no = HeadTbl(i).POPNo
                End If
            Next i

            FmIxHead = 0
            ' If several rows are selected, kensaku_str ends as the first column of the last one.
            For Each itmx As ListViewItem In ListView_List.Items
                If itmx.Selected = True Then
                    kensaku_str = itmx.SubItems(0).Text 'ソースとなるPopのPopNo
                ElseIf kensaku_str = "" Then
                    postr = itmx.SubItems(0).Text  '2015/08/20     Add
                ElseIf pre_pop = "" Then     '2015/08/20     Add
                    pre_pop = itmx.SubItems(0).Text  '2015/08/20     Add
                End If
            Next

            Fm_Pop = 0
            len_Position = Len(kensaku_str)
            ' With nothing selected, kensaku_str stays empty and the handler leaves before any
            ' table is changed.
            If len_Position >= 1 Then
                Fm_Pop = CNull(kensaku_str, 0)
            Else
                Exit Sub
            End If

            FmIxHead = 0
            ' The first HeadTbl row whose POPNo matches supplies the settings that are copied.
            For i = 1 To Head_Max
                If HeadTbl(i).POPNo = Fm_Pop Then
                    FmIxHead = i 'コピーもとのHead Ix
                    Exit For
                End If
            Next i

            'HeadTbl情報コピー
            Head_Max = Head_Max + 1
            ' ReDim Preserve keeps rows 1 to Head_Max-1 and adds an empty slot at the new
            ' Head_Max.
            ReDim Preserve HeadTbl(Head_Max)

            max_no = max_no + 1

            HeadTbl(Head_Max).POPNo = max_no
            HeadTbl(Head_Max).Name = HeadTbl(FmIxHead).Name + "_コピー"
            ' The creation date is today's date as yyyyMMdd text, and UpdDate starts at 0 for a
            ' layout that has not been edited.
            HeadTbl(Head_Max).CreateDate = Format(Now, "yyyyMMdd")
            HeadTbl(Head_Max).UpdDate = 0
            HeadTbl(Head_Max).Col = HeadTbl(FmIxHead).Col
            HeadTbl(Head_Max).Hopper = HeadTbl(FmIxHead).Hopper
            HeadTbl(Head_Max).Kbn = HeadTbl(FmIxHead).Kbn
            HeadTbl(Head_Max).PaperSize = HeadTbl(FmIxHead).PaperSize
            HeadTbl(Head_Max).PaperTate = HeadTbl(FmIxHead).PaperTate
            HeadTbl(Head_Max).Printer = HeadTbl(FmIxHead).Printer
            HeadTbl(Head_Max).Row = HeadTbl(FmIxHead).Row
            HeadTbl(Head_Max).TyoX = HeadTbl(FmIxHead).TyoX
            HeadTbl(Head_Max).TyoY = HeadTbl(FmIxHead).TyoY

            ' The current layout becomes the copy, so the write and read that follow use the new
            ' number.
            NOW_POPNo = max_no  'POPNo
            NOW_POPIX = Head_Max  'POPのIX

            BodyTbl(1).POPNo = max_no
            ' Every row from 1 to Body_Max is retagged before Write_rtn runs, so the copy's items
            ' are the items now in memory under the new POPNo.
            For i = 1 To Body_Max
                BodyTbl(i).POPNo = max_no
            Next i
            Call Write_rtn()                                   'Write BodyTbl データ

            Call Read_Body_Rtn()                               'Read BodyTbl データ

            ' The other handlers set Sw_update to 1 after they change a table, but this one clears
            ' it once the tables have been written.
            Sw_update = 0                                      '無条件にAlterフラグはクリア

            Pic1_Refresh()                                     '印刷内容再描画

            '参照対象を　にした時にlistviewにコピーしたものを反映するためPOPの一覧表示lavelと発行場所Lavelをクリアし、再度表示する
            Disp_PopList_Rtn()
            '------------- End

            Clr_Property_Rtn()                                 'プロパティのクリア
            Shape1.Visible = False

            '項目を新規に登録した後、一つ前の表示に戻す
            flgDown = True
            ' The cursor fields and ww_BodyIX = 1 put the selection back on the first item, with
            ' the same values the other handlers use.
            intDirection = 16
            intCursor = 1
            ww_BodyIX = 1

            Call Disp_Property_Rtn()                           'プロパティの表示
            Shape1.Visible = True

            ' Shape1 takes the selected item's bounds, so it frames that item on the preview.
            Shape1.Left = BodyTbl(ww_BodyIX).Left
            Shape1.Top = BodyTbl(ww_BodyIX).Top
            Shape1.Height = BodyTbl(ww_BodyIX).Height
            Shape1.Width = BodyTbl(ww_BodyIX).Width

            Call Disp_Waku_Rtn()                               '枠の表示
            Call Disp_Moji_Rtn()                               '文字の表示

        Catch ex As Exception
            ' Any failure during the copy is shown in a message box instead of being raised.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, " エラー")
        End Try

    End Sub

    ''' <summary>
    ''' Appends a blank item to the current layout and selects it.
    ''' </summary>
    Private Sub btnItemadd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnItemNew.Click
        Dim maxno As Long = 0

        ' The new ItemNo is the highest one plus one, so items numbered 1, 2 and 5 give 6.
        For i = 1 To Body_Max
            If maxno < BodyTbl(i).ItemNo Then
                maxno = BodyTbl(i).ItemNo
            End If
        Next i

        Body_Max = Body_Max + 1
        ' ReDim Preserve keeps the existing items and opens slot Body_Max for the new one.
        ReDim Preserve BodyTbl(Body_Max)

        i = Body_Max
        BodyTbl(i).POPNo = NOW_POPNo     '20131217   追加
        BodyTbl(i).Font = C_Font    '20131217   追加
        ' A new item starts at 10,10 with size 100 by 100, in the font held in C_Font.
        BodyTbl(i).Left = 10         '20131217   追加
        BodyTbl(i).Top = 10         '20131217   追加
        BodyTbl(i).Width = 100         '20131217   追加
        BodyTbl(i).Height = 100         '20131217   追加
        BodyTbl(i).Txt = ""
        BodyTbl(i).Futo = 0        'BodyParts.set1
        ' The colours come from Sw_Color1 and Sw_Color2, whereas btnPopNew_Click starts its first
        ' item with both colours at 0.
        BodyTbl(i).Iro = Sw_Color1  'BodyParts.Set4 20131217
        BodyTbl(i).iro1 = Sw_Color2  'BodyParts.Set4 20131217
        BodyTbl(i).ItemNo = maxno + 1
        BodyTbl(i).kakudo = 0
        BodyTbl(i).Kbn = 0
        BodyTbl(i).Pic = ""
        BodyTbl(i).Sita = 0
        BodyTbl(i).Sya = 0
        BodyTbl(i).Uchi = 0
        BodyTbl(i).Zokusei = 0
        ' A slot left past Body_Max by a delete still holds that row, so these are set too.
        BodyTbl(i).pos = 0
        BodyTbl(i).kageX = 0
        BodyTbl(i).kageY = 0
        ' zentai starts at 1 here but at 0 for the first item of a new layout.
        BodyTbl(i).zentai = 1
        BodyTbl(i).futi = 0
        BodyTbl(i).barcd = 0                               '20131203   追加   2014/03/28
        Sw_update = 1

        Call Clr_Property_Rtn()                           'プロパティのクリア
        Shape1.Visible = False

        '項目を新規に登録した後、一つ前の表示に戻す
        flgDown = True
        intDirection = 16
        intCursor = 1
        ' Setting ww_BodyIX to Body_Max selects the item just added.
        ww_BodyIX = Body_Max

        Call Disp_Property_Rtn()                           'プロパティの表示
        Shape1.Visible = True

        Shape1.Left = BodyTbl(ww_BodyIX).Left
        Shape1.Top = BodyTbl(ww_BodyIX).Top
        Shape1.Height = BodyTbl(ww_BodyIX).Height
        Shape1.Width = BodyTbl(ww_BodyIX).Width

        Call Disp_Waku_Rtn()                               '枠の表示
        Call Disp_Moji_Rtn()                               '文字の表示

    End Sub

    ''' <summary>
    ''' Adds a blank layout with the next free POPNo and gives it a single default item.
    ''' </summary>
    Private Sub btnPopNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPopNew.Click
        Dim max_no As Long = 0

        For i = 1 To Head_Max
            If HeadTbl(i).POPNo > max_no Then
                max_no = HeadTbl(i).POPNo
            End If
        Next i

        Head_Max = Head_Max + 1
        ReDim Preserve HeadTbl(Head_Max)

        max_no = max_no + 1

        HeadTbl(Head_Max).POPNo = max_no
        ' The name starts as 新規, PaperTate is 1, and every other setting is 0 or empty.
        HeadTbl(Head_Max).Name = "新規"
        HeadTbl(Head_Max).CreateDate = Format(Now, "yyyyMMdd")
        HeadTbl(Head_Max).UpdDate = 0
        HeadTbl(Head_Max).Col = 0
        HeadTbl(Head_Max).Hopper = 0
        HeadTbl(Head_Max).Kbn = 0
        HeadTbl(Head_Max).PaperSize = 0
        HeadTbl(Head_Max).PaperTate = 1
        HeadTbl(Head_Max).Printer = ""
        HeadTbl(Head_Max).Row = 0
        HeadTbl(Head_Max).TyoX = 0
        HeadTbl(Head_Max).TyoY = 0

        NOW_POPNo = max_no  'POPNo
        NOW_POPIX = Head_Max  'POPのIX

        ' Cuts the item table down to slot 1, dropping the previous layout's items from memory,
        ' and sets every field of that slot anew; nothing is written here.
        ReDim Preserve BodyTbl(1)
        BodyTbl(1).POPNo = max_no
        BodyTbl(1).Font = C_Font
        BodyTbl(1).Left = 10
        BodyTbl(1).Top = 10
        BodyTbl(1).Width = 100         '20131217   追加
        BodyTbl(1).Height = 100         '20131217   追加
        BodyTbl(1).Txt = ""
        BodyTbl(1).Futo = 0
        BodyTbl(1).Iro = 0
        BodyTbl(1).iro1 = 0
        BodyTbl(1).ItemNo = 1
        BodyTbl(1).kakudo = 0
        BodyTbl(1).Kbn = 0
        BodyTbl(1).Pic = ""
        BodyTbl(1).Sita = 0
        BodyTbl(1).Sya = 0
        BodyTbl(1).Uchi = 0
        BodyTbl(1).Zokusei = 0
        BodyTbl(1).pos = 0
        BodyTbl(1).kageX = 0
        BodyTbl(1).kageY = 0
        BodyTbl(1).futi = 0
        ' zentai is 0 here, unlike the 1 that btnItemadd_Click sets.
        BodyTbl(1).zentai = 0
        BodyTbl(1).barcd = 0

        ' Body_Max must match the single slot left by the ReDim so that the loops over items see
        ' only the new item.
        Body_Max = 1
        Sw_update = 1

        ' The list is rebuilt so that the new HeadTbl row shows up in ListView_List.
        Call Disp_PopList_Rtn()                            'POPのリスト表示（Listview)
        Call Clr_Property_Rtn()                           'プロパティのクリア
        Shape1.Visible = False

        flgDown = True
        intDirection = 16
        intCursor = 1
        ww_BodyIX = 1

        Call Disp_Property_Rtn()                           'プロパティの表示

        Shape1.Visible = True

        Shape1.Left = BodyTbl(ww_BodyIX).Left
        Shape1.Top = BodyTbl(ww_BodyIX).Top
        Shape1.Height = BodyTbl(ww_BodyIX).Height
        Shape1.Width = BodyTbl(ww_BodyIX).Width

        Call Disp_Waku_Rtn()                               '枠の表示
        Call Disp_Moji_Rtn()                               '文字の表示

    End Sub

    ''' <summary>
    ''' Opens a font dialog seeded with the selected item's font and bold, italic, underline and
    ''' strikeout flags, and stores the choices on OK.
    ''' </summary>
    Private Sub btnSyosiki_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSyosiki.Click
        Dim ifStyle As FontStyle = FontStyle.Regular

        i = ww_BodyIX

        ' The four style flags must stay paired with the assignments made after OK.
        If BodyTbl(i).Futo = True Then
            ifStyle = ifStyle Or FontStyle.Bold
        End If
        If BodyTbl(i).Sya = True Then
            ifStyle = ifStyle Or FontStyle.Italic
        End If
        If BodyTbl(i).Sita = True Then
            ifStyle = ifStyle Or FontStyle.Underline
        End If
        If BodyTbl(i).Uchi = True Then
            ifStyle = ifStyle Or FontStyle.Strikeout
        End If

        ' The size 9 only seeds the dialog, because BodyTbl holds a font name and the four flags
        ' but no size.
        Label1.Font = New Font(BodyTbl(ww_BodyIX).Font, 9, ifStyle)
        Try
            FontDialog1.Font = Label1.Font
            Dim ret As DialogResult = FontDialog1.ShowDialog()

            ' Cancel leaves the item and Sw_update as they were.
            If ret = DialogResult.Cancel Then

            ElseIf ret = DialogResult.OK Then

                i = ww_BodyIX
                ' Only the face name and the four flags are kept, so any size picked in the dialog
                ' is dropped.
                BodyTbl(i).Font = FontDialog1.Font.Name
                BodyTbl(i).Futo = FontDialog1.Font.Bold
                BodyTbl(i).Sya = FontDialog1.Font.Italic
                BodyTbl(i).Uchi = FontDialog1.Font.Strikeout
                BodyTbl(i).Sita = FontDialog1.Font.Underline
                Sw_update = 1

                Call Clr_Property_Rtn()                         'プロパティのクリア
                ' The properties are cleared before they are shown again, and the preview is then
                ' redrawn with the new font.
                Call Disp_Property_Rtn()                        '正式なプロパティの表示
                Call Pic1_Refresh()                             '印刷内容再描画

            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Removes the selected item by moving every later row down one slot.
    ''' </summary>
    Private Sub btnItemDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnItemDel.Click


        ' With no items, nothing is shifted or redrawn.
        If Body_Max = 0 Then Exit Sub

        If ww_BodyIX <> Body_Max Then
            ' With Body_Max = 4 and ww_BodyIX = 2, rows 3 and 4 move into slots 2 and 3, and
            ' deleting the last row skips the loop. The copy is field by field, so only the fields
            ' listed here move.
            For i = ww_BodyIX To Body_Max - 1
                BodyTbl(i).Kbn = BodyTbl(i + 1).Kbn
                BodyTbl(i).POPNo = BodyTbl(i + 1).POPNo
                BodyTbl(i).ItemNo = BodyTbl(i + 1).ItemNo
                BodyTbl(i).Txt = BodyTbl(i + 1).Txt
                BodyTbl(i).Zokusei = BodyTbl(i + 1).Zokusei
                BodyTbl(i).Iro = BodyTbl(i + 1).Iro
                BodyTbl(i).iro1 = BodyTbl(i + 1).iro1
                BodyTbl(i).Font = BodyTbl(i + 1).Font
                BodyTbl(i).Futo = BodyTbl(i + 1).Futo
                BodyTbl(i).Sya = BodyTbl(i + 1).Sya
                BodyTbl(i).Uchi = BodyTbl(i + 1).Uchi
                BodyTbl(i).Sita = BodyTbl(i + 1).Sita
                BodyTbl(i).Left = BodyTbl(i + 1).Left
                BodyTbl(i).Top = BodyTbl(i + 1).Top
                BodyTbl(i).Width = BodyTbl(i + 1).Width
                BodyTbl(i).Height = BodyTbl(i + 1).Height
                BodyTbl(i).kakudo = BodyTbl(i + 1).kakudo
                BodyTbl(i).kageX = BodyTbl(i + 1).kageX
                BodyTbl(i).kageY = BodyTbl(i + 1).kageY
                BodyTbl(i).futi = BodyTbl(i + 1).futi
                BodyTbl(i).zentai = BodyTbl(i + 1).zentai
                BodyTbl(i).Pic = BodyTbl(i + 1).Pic
                BodyTbl(i).barcd = BodyTbl(i + 1).barcd
            Next i
        End If

        ' The array keeps its size, so the slot just past the new Body_Max still holds the old
        ' last row.
        Body_Max = Body_Max - 1
        Sw_update = 1

        ' The selection moves to the previous slot, but deleting item 1 keeps it on slot 1, which
        ' now holds the former item 2.
        If ww_BodyIX > 1 Then
            ww_BodyIX = ww_BodyIX - 1
        End If

        Call Clr_Property_Rtn()                           'プロパティのクリア
        Shape1.Visible = False

        '項目を新規に登録した後、一つ前の表示に戻す
        flgDown = True
        intDirection = 16
        intCursor = 1

        ' Once the last item is gone, the handler stops with the properties cleared and Shape1
        ' hidden.
        If Body_Max = 0 Then
            Exit Sub
        End If


        Call Disp_Property_Rtn()                           'プロパティの表示

        Shape1.Visible = True

        Shape1.Left = BodyTbl(ww_BodyIX).Left
        Shape1.Top = BodyTbl(ww_BodyIX).Top
        Shape1.Height = BodyTbl(ww_BodyIX).Height
        Shape1.Width = BodyTbl(ww_BodyIX).Width

        Call Disp_Waku_Rtn()                               '枠の表示
        Call Disp_Moji_Rtn()                               '文字の表示

    End Sub

    ''' <summary>
    ''' Lets the user pick the selected item's first colour and keeps Txt_Color, lbl_Color and
    ''' BodyTbl(ww_BodyIX).Iro in step.
    ''' </summary>
    Private Sub Cmd_iro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_iro.Click
        Dim rgb As Long

        If Trim(Txt_Color.Text) <> "" Then
            ' The "&H…" text in the box is converted to a number when passed to FromWin32, so the
            ' dialog opens on the current colour.
            ColorDialog1.Color = ColorTranslator.FromWin32(Txt_Color.Text)
        End If
        Dim ret As DialogResult = ColorDialog1.ShowDialog()
        If ret = DialogResult.Cancel Then

        ElseIf ret = DialogResult.OK Then
            ' ToWin32 packs the colour as red + green*256 + blue*65536, so pure red gives 255 and
            ' the box shows &HFF.
            rgb = ColorTranslator.ToWin32(ColorDialog1.Color)
            Txt_Color.Text = "&H" & Hex(rgb)
            lbl_Color.BackColor = ColorTranslator.FromWin32(rgb)

            ' Iro is read back from the text just written, so the stored value and the box agree.
            BodyTbl(ww_BodyIX).Iro = (CNull(Txt_Color.Text, 0))
            Sw_update = 1

            Pic1_Refresh()                                     '印刷内容再描画

        End If

    End Sub

    ''' <summary>
    ''' Does the same as Cmd_iro_Click for the second colour, using Txt_Color1, lbl_Color1 and iro1.
    ''' </summary>
    Private Sub Cmd_iro1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_iro1.Click
        Dim rgb As Long

        If Trim(Txt_Color1.Text) <> "" Then
            ColorDialog1.Color = ColorTranslator.FromWin32(Txt_Color1.Text)
        End If

        Dim ret As DialogResult = ColorDialog1.ShowDialog()
        If ret = DialogResult.Cancel Then

        ElseIf ret = DialogResult.OK Then
            rgb = ColorTranslator.ToWin32(ColorDialog1.Color)
            Txt_Color1.Text = "&H" & Hex(rgb)
            lbl_Color1.BackColor = ColorTranslator.FromWin32(rgb)

            ' iro1 is read back from the text just written, so the stored value and the box agree.
            BodyTbl(ww_BodyIX).iro1 = (CNull(Txt_Color1.Text, 0))
            Sw_update = 1

            Pic1_Refresh()                                     '印刷内容再描画

        End If

    End Sub

    Private Sub HScrollBar1_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScrollBar1.Scroll
        ' Moves GroupBox2 left by the scroll amount, so a value of 120 puts its left edge at -120.
        GroupBox2.Left = 0 - HScrollBar1.Value
    End Sub

    Private Sub Menu_Insatu1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_Insatu1.Click
        ' Runs the same print handler as Menu_Insatu.
        Menu_Insatu_Click(sender, e)


    End Sub

    ''' <summary>
    ''' Without a Handles clause, this runs only when attached with AddHandler, and setting
    ''' ListViewItemSorter re-sorts the list by the clicked column.
    ''' </summary>
    Private Sub ListView_List_ColumnClick(ByVal sender As Object, ByVal e As ColumnClickEventArgs)
        Me.ListView_List.ListViewItemSorter = New ListViewItemComparer(e.Column)
    End Sub

    ''' <summary>
    ''' Makes the clicked layout current, reloads its items and selects its first item. A
    ''' deselection gives an empty SelectedItems, so the loop does nothing.
    ''' </summary>
    Private Sub ListView_List_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView_List.SelectedIndexChanged
        Dim kensaku_str As String
        Try
            For Each itmx As ListViewItem In ListView_List.SelectedItems
                kensaku_str = itmx.SubItems(0).Text

                Dim len_Position As Long
                len_Position = Len(kensaku_str)
                If len_Position >= 1 Then
                    NOW_POPNo = CNull(kensaku_str, 0)

                    ' The loop does not stop at a match, so the last matching row sets NOW_POPIX,
                    ' and NOW_POPIX keeps its old value when no row matches.
                    For i = 1 To Head_Max
                        If HeadTbl(i).POPNo = NOW_POPNo Then
                            NOW_POPIX = i
                        End If
                    Next i

                    ' NOW_POPNo is set before the read, so the read uses the chosen layout's
                    ' number.
                    Call Read_Body_Rtn()                               'Read BodyTbl データ

                    Call Clr_Property_Rtn()                           'プロパティのクリア
                    Shape1.Visible = False

                    flgDown = True
                    intDirection = 16
                    intCursor = 1
                    ww_BodyIX = 1
                    Call Disp_Property_Rtn()                           'プロパティの表示

                    Shape1.Visible = True

                    Shape1.Left = BodyTbl(ww_BodyIX).Left
                    Shape1.Top = BodyTbl(ww_BodyIX).Top
                    Shape1.Height = BodyTbl(ww_BodyIX).Height
                    Shape1.Width = BodyTbl(ww_BodyIX).Width

                    Call Disp_Waku_Rtn()                               '枠の表示
                    Call Disp_Moji_Rtn()                               '文字の表示

                End If
            Next
        Catch ex As Exception
            ' Any failure while switching layouts is shown in a message box.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, " エラー")
        End Try

    End Sub

    Private Sub Menu_Version_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_Version.Click
        ' Each click opens a new, modeless Form9_VL.
        Dim f As New Form9_VL
        f.Show()

    End Sub

End Class
