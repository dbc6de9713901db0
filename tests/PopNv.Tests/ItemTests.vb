Imports ZXing

''' <summary>
''' The items on the canvas.
''' </summary>
Public Class ItemTests
    ''' <summary>
    ''' Item 2's frame starts at y 160, so a click at (100, 200) selects it; (50, 50) lies both in
    ''' item 1, spanning (20, 20) to (330, 140), and in the new item 5, and repeated clicks there
    ''' alternate, with the third click landing back on the first.
    ''' </summary>
    <Fact>
    Public Sub Clicks_select_items_and_repeated_clicks_cycle_overlapping_ones()
        Dim main As Form2_Main = OpenWithNext(CopySample("click.mdb"))
        ClickCanvas(main, 100, 200)
        Assert.Equal(2, ww_BodyIX)
        Assert.Equal("本日限り", main.Txt_Moji.Text)
        Assert.Equal(160, main.Shape1.Top)

        main.btnItemNew.PerformClick()
        Assert.Equal(5, ww_BodyIX)
        ClickCanvas(main, 50, 50)
        Dim first As Integer = ww_BodyIX
        ClickCanvas(main, 50, 50)
        Dim second As Integer = ww_BodyIX
        ClickCanvas(main, 50, 50)
        ' Sorted, so the two hits may come in either order.
        Assert.Equal({1, 5}, {first, second}.OrderBy(Function(x) x).ToArray())
        Assert.Equal(first, ww_BodyIX)
    End Sub

    ''' <summary>
    ''' Item 1 starts at (20, 20) with size 310 x 120; a press inside it at (100, 60) dragged by
    ''' (30, 40) moves it to (50, 60) without changing its size.
    ''' </summary>
    <Fact>
    Public Sub Dragging_the_frame_moves_and_resizes_the_item()
        Dim main As Form2_Main = OpenWithNext(CopySample("drag.mdb"))
        Drag(main, 100, 60, 30, 40)
        Assert.Equal(New Rectangle(50, 60, 310, 120), New Rectangle(BodyTbl(1).Left, BodyTbl(1).Top, BodyTbl(1).Width, BodyTbl(1).Height))
        ' Its bottom edge now lies at 60 + 120 = 180, and pulling it up 30 leaves a height of 90.
        Drag(main, 150, 180, 0, -30)
        Assert.Equal(90, BodyTbl(1).Height)
        ' An edge drag starts on its second move, so the left edge follows 59 of the 60 pixels.
        Drag(main, 50, 100, 60, 0)
        ' Left 50 + 59 = 109 and width 310 - 59 = 251, so the right edge stays at 360.
        Assert.Equal(New Rectangle(109, 60, 251, 90), New Rectangle(BodyTbl(1).Left, BodyTbl(1).Top, BodyTbl(1).Width, BodyTbl(1).Height))
        main.Menu_Hozon.PerformClick()
        Dim t As DataTable = Query(DB_File_Name, "SELECT 枠左, 枠上, 枠幅, 枠高 FROM ボディファイル WHERE 項目番号 = 1")
        Assert.Equal({109.0, 60.0, 251.0, 90.0}, t.Rows(0).ItemArray.Select(Function(x) CDbl(x)).ToArray())
    End Sub

    <Fact>
    Public Sub Items_are_added_and_deleted_by_button_and_menu()
        Dim main As Form2_Main = OpenWithNext(CopySample("addel.mdb"))
        ' The new item goes after the last one, numbered 5, with the rectangle (10, 10, 100, 100)
        ' that Shape1 then frames.
        main.Menu_E_New.PerformClick()
        Assert.Equal(5, Body_Max)
        Assert.Equal(5, BodyTbl(5).ItemNo)
        Assert.Equal(New Rectangle(10, 10, 100, 100), New Rectangle(main.Shape1.Location, main.Shape1.Size))
        main.Menu_ItemNew.PerformClick()
        Assert.Equal(6, Body_Max)
        ClickCanvas(main, 100, 200)
        ' Deleting item 2 moves the later items down one slot, so slot 2 now holds ¥198.
        main.btnItemDel.PerformClick()
        Assert.Equal(5, Body_Max)
        Assert.Equal("特売", BodyTbl(1).Txt)
        Assert.Equal("¥198", BodyTbl(2).Txt)
        main.Menu_E_Del.PerformClick()
        Assert.Equal(4, Body_Max)

        ' An item added where the last one was deleted does not take its alignment (¥198, centred).
        main.Menu_Mae.PerformClick()
        ' Menu_Mae moves the selected item to the last slot, so this delete frees slot 4 for the
        ' next new item.
        main.btnItemDel.PerformClick()
        main.btnItemNew.PerformClick()
        Assert.Equal(4, Body_Max)
        Assert.Equal(0, BodyTbl(4).pos)
    End Sub

    ''' <summary>
    ''' Changes made through radio buttons, menus and scroll bars are written straight into
    ''' BodyTbl(1) and checked before any save.
    ''' </summary>
    <Fact>
    Public Sub Style_alignment_angle_shadow_and_stretch_go_into_the_item()
        Dim main As Form2_Main = OpenWithNext(CopySample("props.mdb"))
        main.rdoBtnZ6.Checked = True
        ' In both pairs here, the stored value is one below the number in the control's name:
        ' rdoBtnZ6 gives "5", Menu_E_K09 gives "8" and rdoBtn9 gives 8.
        Assert.Equal("5", BodyTbl(1).Zokusei)
        main.Menu_E_K09.PerformClick()
        Assert.Equal("8", BodyTbl(1).Zokusei)
        Assert.True(main.rdoBtnZ9.Checked)
        main.rdoBtn9.Checked = True
        Assert.Equal(8, BodyTbl(1).pos)
        main.Menu_E_P1.PerformClick()
        Assert.Equal(0, BodyTbl(1).pos)
        ' Raise passes an end-of-scroll event whose new value, 30, becomes both the angle and the
        ' text in its box.
        Raise(main.Vsc_kakudo, "OnScroll", New ScrollEventArgs(ScrollEventType.EndScroll, 30))
        Assert.Equal(30, BodyTbl(1).kakudo)
        Assert.Equal("30", main.Txt_Kakudo.Text)
        Raise(main.Vsc_kage, "OnScroll", New ScrollEventArgs(ScrollEventType.EndScroll, 4))
        Assert.Equal(4, BodyTbl(1).futi)
        ' After Menu_E_K06, the same scroll bar sets both shadow offsets to -3 and leaves the
        ' border width at 4.
        main.Menu_E_K06.PerformClick()
        Raise(main.Vsc_kage, "OnScroll", New ScrollEventArgs(ScrollEventType.EndScroll, -3))
        Assert.Equal({-3L, -3L, 4L}, {BodyTbl(1).kageX, BodyTbl(1).kageY, BodyTbl(1).futi})
        main.chkZentai.Checked = False
        Assert.Equal(0, BodyTbl(1).zentai)

        ' Selecting another item shows its own values and changes nothing.
        ClickCanvas(main, 100, 200)
        Assert.True(main.rdoBtnZ1.Checked)
        Assert.Equal("5", BodyTbl(1).Zokusei)
        Assert.Equal(0, BodyTbl(2).kakudo)
        ' The saved columns read back in query order as 5, 0, 30, -3, 4, 0.
        main.Menu_Hozon.PerformClick()
        Dim t As DataTable = Query(DB_File_Name, "SELECT 属性, 位置, 角度, 影横, 縁幅, 全体 FROM ボディファイル WHERE 項目番号 = 1")
        Assert.Equal({5.0, 0.0, 30.0, -3.0, 4.0, 0.0}, t.Rows(0).ItemArray.Select(Function(x) CDbl(x)).ToArray())
    End Sub

    <Fact>
    Public Sub Font_and_colour_dialogs_set_the_item()
        Dim main As Form2_Main = OpenWithNext(CopySample("dialogs.mdb"))
        ' The action runs on the font dialog before Answering presses OK; italic and underline
        ' come back as Sya and Sita True, with Futo False.
        Answering(Sub() main.Menu_E_Syosiki.PerformClick(),
                  New Action(Of CommonDialog)(Sub(d) CType(d, FontDialog).Font = New Font("IPAGothic", 9, FontStyle.Italic Or FontStyle.Underline)))
        Assert.Equal({"IPAGothic", "False", "True", "True"}, {BodyTbl(1).Font, BodyTbl(1).Futo.ToString(), BodyTbl(1).Sya.ToString(), BodyTbl(1).Sita.ToString()})
        Answering(Sub() main.Menu_E_Iro2.PerformClick(), New Action(Of CommonDialog)(Sub(d) CType(d, ColorDialog).Color = Color.Lime))
        ' Lime is 0x00FF00 in Win32 colour order, shown in the text box as "&HFF00".
        Assert.Equal(ColorTranslator.ToWin32(Color.Lime), BodyTbl(1).iro1)
        Assert.Equal("&HFF00", main.Txt_Color1.Text)
    End Sub

    <Fact>
    Public Sub Barcode_items_draw_symbols_that_read_back_as_their_text()
        Dim main As Form2_Main = OpenWithNext(CopySample("bar.mdb"))
        Dim texts As String() = {"49123456", "4901234567894", "POP-128", "QRのテスト"}
        Dim points As Point() = {New Point(100, 100), New Point(100, 200), New Point(100, 300), New Point(150, 470)}
        ' Each kind from 1 to 4 goes into a different item: the click selects the item, its text
        ' is set, and then Cbo_Bar takes the kind.
        For kind As Integer = 1 To 4
            ClickCanvas(main, points(kind - 1).X, points(kind - 1).Y)
            main.Txt_Moji.Text = texts(kind - 1)
            main.Cbo_Bar.SelectedIndex = kind
        Next
        ' Frames are hidden and the paint timer is run, so the decoder sees the symbols alone.
        main.chkWaku.Checked = False
        Redraw(main)
        Dim canvas As Bitmap = CType(main.Pic1.BackgroundImage, Bitmap)
        Dim reader As New BarcodeReader()
        reader.Options.TryHarder = True
        For kind As Integer = 1 To 3
            ' Each strip spans the canvas width of 350, from 10 pixels above the item to 10 pixels
            ' below it.
            Assert.Equal(texts(kind - 1), reader.Decode(canvas.Clone(New Rectangle(0, BodyTbl(kind).Top - 10, 350, BodyTbl(kind).Height + 20), canvas.PixelFormat)).Text)
        Next
        Dim qr As Result = reader.Decode(canvas.Clone(New Rectangle(0, 410, 350, 130), canvas.PixelFormat))
        Assert.Equal(texts(3), qr.Text)

        ' A JAN-8 item of 7 digits stops the drawing there: the items after it stay blank.
        ClickCanvas(main, 100, 100)
        ' Item 1 gets seven digits, and no black pixel remains in the two rectangles checked
        ' around the second and fourth items.
        main.Txt_Moji.Text = "4912345"
        Redraw(main)
        canvas = CType(main.Pic1.BackgroundImage, Bitmap)
        Assert.Equal(0, Pixels(canvas, New Rectangle(20, 165, 310, 70), Color.Black))
        Assert.Equal(0, Pixels(canvas, New Rectangle(60, 425, 230, 90), Color.Black))
        ' The frame setting is kept in the registry, as the WAKU check further down shows, so it
        ' is turned back on.
        main.chkWaku.Checked = True
    End Sub

    <Fact>
    Public Sub Picture_file_front_back_and_frames()
        Dim main As Form2_Main = OpenWithNext(CopySample("pic.mdb"))
        Dim picture As String = Sw_GazPath & "red.png"
        ' A 40 x 40 red picture is written to the picture folder and then chosen for item 2
        ' through the file dialog.
        Using bmp As New Bitmap(40, 40)
            Graphics.FromImage(bmp).Clear(Color.Red)
            bmp.Save(picture)
        End Using
        ClickCanvas(main, 100, 200)
        Answering(Sub() main.Menu_E_Gazo.PerformClick(), picture)
        Assert.Equal(picture, BodyTbl(2).Pic)
        Assert.Equal(picture, main.Txt_Image.Text)
        Redraw(main)
        ' More than 5000 red pixels exceeds the 1600 of the 40 x 40 picture, so the picture is
        ' drawn enlarged over item 2's area.
        Assert.True(Pixels(CType(main.Pic1.BackgroundImage, Bitmap), New Rectangle(20, 160, 80, 80), Color.Red) > 5000)

        ' Menu_Mae moves the selected item to slot 4 and Menu_Usiro moves it to slot 1, and the
        ' item numbers stay 1 to 4 in slot order.
        main.Menu_Mae.PerformClick()
        Assert.Equal(4, ww_BodyIX)
        Assert.Equal(picture, BodyTbl(4).Pic)
        Assert.Equal({1L, 2L, 3L, 4L}, {BodyTbl(1).ItemNo, BodyTbl(2).ItemNo, BodyTbl(3).ItemNo, BodyTbl(4).ItemNo})
        main.Menu_Usiro.PerformClick()
        Assert.Equal(1, ww_BodyIX)
        Assert.Equal(picture, BodyTbl(1).Pic)

        Dim frame As Color = Color.LightSteelBlue
        main.chkWaku.Checked = False
        Redraw(main)
        ' With frames off, no LightSteelBlue pixel is drawn and WAKU is stored as "0"; with frames
        ' on, more than 100 such pixels appear.
        Assert.Equal(0, Pixels(CType(main.Pic1.BackgroundImage, Bitmap), New Rectangle(0, 0, C_PA_X, C_PA_Y), frame))
        Assert.Equal("0", GetSetting(REG_KEY, "PopMain", "WAKU", ""))
        main.chkWaku.Checked = True
        Redraw(main)
        Assert.True(Pixels(CType(main.Pic1.BackgroundImage, Bitmap), New Rectangle(0, 0, C_PA_X, C_PA_Y), frame) > 100)
    End Sub
End Class
