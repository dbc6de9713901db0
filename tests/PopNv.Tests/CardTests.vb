''' <summary>
''' Opening a data file, and the cards of the open file.
''' </summary>
Public Class CardTests
    ''' <summary>
    ''' Opens a fresh copy of the sample through the start screen and checks the list, the first
    ''' card's controls and the drawn canvas against each other.
    ''' </summary>
    <Fact>
    Public Sub Next_opens_the_data_file_and_shows_its_first_card()
        Dim main As Form2_Main = OpenWithNext(CopySample("open.mdb"))

        Assert.Equal(Sw_DatPath & "open.mdb", DB_File_Name)
        Assert.Equal(1, main.ListView_List.Items.Count)
        Assert.Equal("見本", main.ListView_List.Items(0).SubItems(1).Text)
        Assert.True(main.ListView_List.Items(0).Selected)
        Assert.Equal(4, Body_Max)
        Assert.Equal("特売", main.Txt_Moji.Text)
        Assert.True(main.rdoBtnZ2.Checked)
        Assert.True(main.rdoBtn5.Checked)
        ' "&HFF" is the colour in Win32 order, where 0xFF alone is pure red, which is why the
        ' canvas check below counts Color.Red pixels.
        Assert.Equal("&HFF", main.Txt_Color.Text)
        Assert.True(main.Shape1.Visible)
        ' Shape1 sits on the first item's rectangle, from (20, 20) to (330, 140), and the red
        ' pixels are counted inside that same rectangle.
        Assert.Equal(New Rectangle(20, 20, 310, 120), New Rectangle(main.Shape1.Location, main.Shape1.Size))
        Dim canvas As Bitmap = CType(main.Pic1.BackgroundImage, Bitmap)
        Assert.Equal(New Size(C_PA_X, C_PA_Y), canvas.Size)
        Assert.True(Pixels(canvas, New Rectangle(20, 20, 310, 120), Color.Red) > 1000)
    End Sub

    <Fact>
    Public Sub New_and_copied_cards_join_the_list_and_the_copy_is_saved()
        Dim main As Form2_Main = OpenWithNext(CopySample("cards.mdb"))
        main.SSTab1.SelectedTab = main.TabPage1
        main.btnPopNew.PerformClick()
        ' The new card becomes the second card, numbered 2, and starts with a single item.
        Assert.Equal(2, main.ListView_List.Items.Count)
        Assert.Equal(2, NOW_POPNo)
        Assert.Equal("新規", main.ListView_List.Items(1).SubItems(1).Text)
        Assert.Equal(1, Body_Max)
        ' Its first item keeps nothing of the first item shown before (stretched, outlined, centred).
        Assert.Equal({0L, 0L, 0L}, {BodyTbl(1).zentai, BodyTbl(1).futi, BodyTbl(1).pos})
        Assert.True(main.Opt2_1.Checked)
        Assert.Equal(New Size(C_LA_X, C_LA_Y), main.Pic1.Size)

        ' Selecting the first row reloads card 1 with its four items, and that card is the one the
        ' copy button then duplicates.
        main.ListView_List.Items(0).Selected = True
        Assert.Equal(1, NOW_POPNo)
        Assert.Equal(4, Body_Max)
        main.btnPopCopy.PerformClick()
        ' The copy gets number 3 and "_コピー" after the name, and its four items are already in the
        ' body table without any save.
        Assert.Equal(3, NOW_POPNo)
        Assert.Equal("見本_コピー", main.ListView_List.Items(2).SubItems(1).Text)
        Assert.Equal(4, Query(DB_File_Name, "SELECT * FROM ボディファイル WHERE POP番号 = 3").Rows.Count)
    End Sub

    <Fact>
    Public Sub Rename_refresh_and_delete()
        Dim main As Form2_Main = OpenWithNext(CopySample("rename.mdb"))
        main.SSTab1.SelectedTab = main.TabPage1
        main.btnPopNew.PerformClick()
        main.Txt_PopName.Text = "改名"
        ' The new name shows in the list at once but reaches the header table only through the
        ' Menu_Hozon save.
        main.btnPopUpd.PerformClick()
        Assert.Equal("改名", main.ListView_List.Items(1).SubItems(1).Text)
        main.Menu_Hozon.PerformClick()
        Assert.Equal("改名", Query(DB_File_Name, "SELECT POP名 FROM ヘッダファイル WHERE POP番号 = 2").Rows(0)(0))

        ' The file is changed behind the editor; the TabPage3 button re-reads it, and card 2 stays
        ' shown with the changed text.
        Execute(DB_File_Name, "UPDATE ボディファイル SET テキスト = '外で変更' WHERE POP番号 = 2")
        main.SSTab1.SelectedTab = main.TabPage3
        main.btnPageNew.PerformClick()
        Assert.Equal("外で変更", main.Txt_Moji.Text)
        main.SSTab1.SelectedTab = main.TabPage1

        ' The confirmation is answered Yes; card 1 then becomes current, and card 2's rows leave
        ' both tables.
        Dim shown As List(Of String) = Answering(Sub() main.btnPopDel.PerformClick(), DialogResult.Yes)
        Assert.Equal("削除しても良いですか？", shown(0))
        Assert.Equal(1, main.ListView_List.Items.Count)
        Assert.Equal(1, NOW_POPNo)
        Assert.Equal(0, Query(DB_File_Name, "SELECT * FROM ボディファイル WHERE POP番号 = 2").Rows.Count)
        Assert.Equal(1, Query(DB_File_Name, "SELECT * FROM ヘッダファイル").Rows.Count)
    End Sub

    <Fact>
    Public Sub Column_click_sorts_numbers_by_value_and_names_by_text()
        Dim main As Form2_Main = OpenWithNext(CopySample("sort.mdb"))
        ' Numbers 10 and 9 get the names あ and ん, so the number order, the name order and plain
        ' text order all differ.
        Execute(DB_File_Name, "INSERT INTO ヘッダファイル (POP番号, POP名) VALUES (10, 'あ')")
        Execute(DB_File_Name, "INSERT INTO ヘッダファイル (POP番号, POP名) VALUES (9, 'ん')")
        main.SSTab1.SelectedTab = main.TabPage3
        main.btnPageNew.PerformClick()
        Raise(main.ListView_List, "OnColumnClick", New ColumnClickEventArgs(0))
        ' Sorted by value, 9 comes before 10, where a text sort would give 1, 10, 9.
        Assert.Equal({"1", "9", "10"}, main.ListView_List.Items.Cast(Of ListViewItem)().Select(Function(x) x.Text).ToArray())
        Raise(main.ListView_List, "OnColumnClick", New ColumnClickEventArgs(1))
        ' The names あ, ん, 見本 put the rows as 10, 9, 1.
        Assert.Equal({"10", "9", "1"}, main.ListView_List.Items.Cast(Of ListViewItem)().Select(Function(x) x.Text).ToArray())
        ' The editor is the shared default instance, so the sorter is removed for the tests that
        ' follow.
        main.ListView_List.ListViewItemSorter = Nothing
    End Sub
End Class
