''' <summary>
''' New data files, opening, saving and the trial's Save As refusal.
''' </summary>
Public Class FileTests
    ''' <summary>
    ''' With Opt_File1, the Next button asks for a file name and makes a data file there whose
    ''' header and body tables are both empty.
    ''' </summary>
    <Fact>
    Public Sub New_option_of_the_start_screen_copies_the_empty_template()
        Dim f As Form1_Open = StartScreen()
        Dim path As String = Sw_DatPath & "made.mdb"
        ' A leftover file is removed, so the checks see only what this run makes.
        If IO.File.Exists(path) Then IO.File.Delete(path)
        Dim other As String = C_PopPath & C_PathSep & "made3.mdb"
        f.Opt_File1.Checked = True
        Try
            ' Answering types the path into the file dialog and presses its button.
            Answering(Sub() f.Cmd_Next.PerformClick(), path)
            Assert.Equal(path, DB_File_Name)
            Assert.Equal("made.mdb", DB_File_Name_Nm)
            Assert.Equal(0, Query(path, "SELECT * FROM ヘッダファイル").Rows.Count)
            Assert.Equal(0, Query(path, "SELECT * FROM ボディファイル").Rows.Count)

            ' Made outside the data folder: that file is the one opened.
            Answering(Sub() f.Cmd_Next.PerformClick(), other)
            Assert.Equal(other, DB_File_Name)

            ' Cancelled: nothing is opened.
            Editor().Hide()
            Answering(Sub() f.Cmd_Next.PerformClick(), DialogResult.Cancel)
            Assert.False(Editor().Visible)
        Finally
            ' The shared start screen is put back on the option that opens an existing file.
            f.Opt_File2.Checked = True
        End Try
    End Sub

    ''' <summary>
    ''' Menu_New makes a new file and writes the open card into it: the header name 見本 and its four
    ''' items.
    ''' </summary>
    <Fact>
    Public Sub Editor_new_copies_the_template_and_saves_the_open_card_in_it()
        Dim main As Form2_Main = OpenWithNext(CopySample("base.mdb"))
        Dim path As String = Sw_DatPath & "made2.mdb"
        If IO.File.Exists(path) Then IO.File.Delete(path)
        Answering(Sub() main.Menu_New.PerformClick(), path)
        Assert.Equal(path, DB_File_Name)
        Assert.Equal("見本", Query(path, "SELECT POP名 FROM ヘッダファイル").Rows(0)(0))
        Assert.Equal(4, Query(path, "SELECT * FROM ボディファイル").Rows.Count)

        ' The second file lies under C_PopPath, outside the data folder, and still becomes the
        ' open file.
        Dim other As String = C_PopPath & C_PathSep & "made4.mdb"
        Answering(Sub() main.Menu_New.PerformClick(), other)
        Assert.Equal(other, DB_File_Name)
        Assert.Equal(4, Query(other, "SELECT * FROM ボディファイル").Rows.Count)
    End Sub

    <Fact>
    Public Sub Open_menu_opens_the_file_picked_in_the_dialog()
        Dim main As Form2_Main = OpenWithNext(CopySample("first.mdb"))
        ' The second copy gets another name in its header, so the list shows which file was
        ' loaded.
        CopySample("second.mdb")
        Execute(Sw_DatPath & "second.mdb", "UPDATE ヘッダファイル SET POP名 = '二番' WHERE POP番号 = 1")
        Answering(Sub() main.Menu_Open.PerformClick(), Sw_DatPath & "second.mdb")
        ' Listed holds the names the dialog showed, so second.mdb was offered under its filter.
        Assert.Contains("second.mdb", Listed)
        Assert.Equal("second.mdb", DB_File_Name_Nm)
        Assert.Equal(Sw_DatPath & "second.mdb", DB_File_Name)
        Assert.Equal("二番", main.ListView_List.Items(0).SubItems(1).Text)
        Assert.Equal("特売", main.Txt_Moji.Text)

        ' A file outside the data folder is opened where it is.
        Dim other As String = C_PopPath & C_PathSep & "third.mdb"
        ' The sample is copied straight from the build folder rather than with CopySample, so the
        ' file stays outside Sw_DatPath.
        IO.File.Copy(IO.Path.Combine(AppDir, "POP見本.mdb"), other, True)
        Execute(other, "UPDATE ヘッダファイル SET POP名 = '三番' WHERE POP番号 = 1")
        Answering(Sub() main.Menu_Open.PerformClick(), other)
        Assert.Equal(other, DB_File_Name)
        Assert.Equal("三番", main.ListView_List.Items(0).SubItems(1).Text)

        ' A file that is no data file is reported, and the cursor comes back.
        Dim broken As String = C_PopPath & C_PathSep & "broken.mdb"
        ' A text file with an .mdb name makes the open fail with exactly one message box, and the
        ' editor's cursor is back to the default afterwards.
        IO.File.WriteAllText(broken, "no data file")
        Assert.Single(Answering(Sub() main.Menu_Open.PerformClick(), broken, DialogResult.OK))
        Assert.Equal(Cursors.Default, main.Cursor)
    End Sub

    <Fact>
    Public Sub Save_writes_the_items_and_the_header()
        CopySample("save.mdb")
        ' ホッパー is set to 2 before opening, to check that the save keeps that value rather than
        ' rewriting it.
        Execute(Sw_DatPath & "save.mdb", "UPDATE ヘッダファイル SET ホッパー = 2")
        Dim main As Form2_Main = OpenWithNext("save.mdb")
        main.Txt_Moji.Text = "保存テスト"
        ' Editing the text marks the card as changed (Sw_update 1), and the save clears the mark.
        Assert.Equal(1, Sw_update)
        main.Menu_Hozon.PerformClick()
        Assert.Equal(0, Sw_update)
        Dim t As DataTable = Query(DB_File_Name, "SELECT テキスト FROM ボディファイル WHERE ＰＯＰ番号 = 1 ORDER BY 項目番号")
        Assert.Equal(4, t.Rows.Count)
        Assert.Equal("保存テスト", t.Rows(0)(0))
        ' The update date becomes today's date, written as a yyyyMMdd number.
        Assert.Equal(CLng(Format(Now, "yyyyMMdd")), Query(DB_File_Name, "SELECT 更新日 FROM ヘッダファイル").Rows(0)(0))
        Assert.Equal(2L, Query(DB_File_Name, "SELECT ホッパー FROM ヘッダファイル").Rows(0)(0))
    End Sub

    ''' <summary>
    ''' A data file named PopDB.mdb is refused on save with a message naming it, and its body keeps
    ''' 特売.
    ''' </summary>
    <Fact>
    Public Sub Template_is_never_written()
        Dim main As Form2_Main = OpenWithNext(CopySample("PopDB.mdb"))
        main.Txt_Moji.Text = "x"
        Dim shown As List(Of String) = Answering(Sub() main.Menu_Hozon.PerformClick(), DialogResult.OK)
        Assert.Equal("このファイルには書込み禁止です！(PopDB.Mdb)", shown(0))
        Assert.Equal("特売", Query(DB_File_Name, "SELECT テキスト FROM ボディファイル WHERE 項目番号 = 1").Rows(0)(0))
    End Sub

    ''' <summary>
    ''' In the trial build, Save As is answered with a refusal message.
    ''' </summary>
    <Fact>
    Public Sub Trial_refuses_save_as()
        Dim main As Form2_Main = OpenWithNext(CopySample("saveas.mdb"))
        Dim shown As List(Of String) = Answering(Sub() main.Menu_HozonN.PerformClick(), DialogResult.OK)
        Assert.Equal("この機能は試用版ではできません！", shown(0))
    End Sub

    <Fact>
    Public Sub Closing_the_editor_with_changes_asks_and_saves()
        Dim main As Form2_Main = OpenWithNext(CopySample("exit.mdb"))
        main.Txt_Moji.Text = "終了前"
        ' The save question is answered OK, and the edited text is found in the file after the
        ' editor closes.
        Dim shown As List(Of String) = Answering(Sub() main.Close(), DialogResult.OK)
        Assert.Equal("変更データを保存しますか？", shown(0))
        Assert.Equal("終了前", Query(Sw_DatPath & "exit.mdb", "SELECT テキスト FROM ボディファイル WHERE 項目番号 = 1").Rows(0)(0))
    End Sub
End Class
