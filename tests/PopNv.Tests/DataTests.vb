''' <summary>
''' The data menu: the two grids that rewrite the tables, CSV export and import.
''' </summary>
Public Class DataTests
    <Fact>
    Public Sub Card_grid_rewrites_the_header_table()
        Dim main As Form2_Main = OpenWithNext(CopySample("grid1.mdb"))
        ww_MdbTime = 0
        Dim grid As New Form51_head
        grid.Show()
        Assert.Equal("見本", grid.DataGridView1(1, 0).Value)
        Raise(grid.DataGridView1, "OnEnter", EventArgs.Empty)
        grid.DataGridView1(1, 0).Value = "一覧で変更"
        grid.DataGridView1(0, 1).Value = 7
        grid.DataGridView1(1, 1).Value = "追加"
        grid.Cmd_OK.PerformClick()
        Dim t As DataTable = Query(DB_File_Name, "SELECT POP番号, POP名 FROM ヘッダファイル ORDER BY POP番号")
        Assert.Equal(2, t.Rows.Count)
        Assert.Equal("一覧で変更", t.Rows(0)(1))
        Assert.Equal(7L, t.Rows(1)(0))

        ' Text in a number column: the error is shown, the table stays as it was and the grid
        ' stays open with the edit.
        grid = New Form51_head
        grid.Show()
        Raise(grid.DataGridView1, "OnEnter", EventArgs.Empty)
        grid.DataGridView1(3, 0).Value = "A4"
        Assert.Single(Answering(Sub() grid.Cmd_OK.PerformClick(), DialogResult.OK))
        Assert.False(grid.IsDisposed)
        Assert.Equal(2, Query(DB_File_Name, "SELECT * FROM ヘッダファイル").Rows.Count)
        grid.Close()
    End Sub

    <Fact>
    Public Sub Item_grid_rewrites_the_body_table()
        Dim main As Form2_Main = OpenWithNext(CopySample("grid2.mdb"))
        ww_MdbTime = 0
        Dim grid As New Form52_body
        grid.Show()
        Assert.Equal("本日限り", grid.DataGridView1.Item(2, 1).Value)
        Raise(grid.DataGridView1, "OnEnter", EventArgs.Empty)
        grid.DataGridView1.Item(2, 1).Value = "明細で変更"
        grid.DataGridView1.Item(0, 2).Value = Nothing
        grid.Cmd_OK.PerformClick()
        Dim t As DataTable = Query(DB_File_Name, "SELECT テキスト FROM ボディファイル ORDER BY 項目番号")
        Assert.Equal(3, t.Rows.Count)
        Assert.Equal("明細で変更", t.Rows(1)(0))
        Assert.Equal("明細で変更", BodyTbl(2).Txt)
        ' The barcode item, which the grid has no column for, keeps its barcode type.
        Assert.Equal(2L, Query(DB_File_Name, "SELECT バーコード FROM ボディファイル WHERE 項目番号 = 4").Rows(0)(0))

        ' Text in a number column: the error is shown, the table stays as it was and the grid
        ' stays open with the edit.
        grid = New Form52_body
        grid.Show()
        Raise(grid.DataGridView1, "OnEnter", EventArgs.Empty)
        grid.DataGridView1.Item(3, 0).Value = "太"
        Assert.Single(Answering(Sub() grid.Cmd_OK.PerformClick(), DialogResult.OK))
        Assert.False(grid.IsDisposed)
        Assert.Equal(3, Query(DB_File_Name, "SELECT * FROM ボディファイル").Rows.Count)
        grid.Close()
    End Sub

    <Fact>
    Public Sub Export_writes_both_tables_and_import_adds_and_overwrites()
        Dim main As Form2_Main = OpenWithNext(CopySample("csv.mdb"))
        ww_MdbTime = 0
        Dim sjis As Text.Encoding = Text.Encoding.GetEncoding("shift_jis")
        Dim exp As New Form6_Exp
        exp.Show()
        exp.Cbo_exp.SelectedIndex = 0
        exp.Check_Head.Checked = True
        Assert.Equal({"正常終了しました｡"}, Answering(Sub() exp.Cmd_exp_Text.PerformClick(), DialogResult.OK).ToArray())
        exp.Cbo_exp.SelectedIndex = 1
        Answering(Sub() exp.Cmd_exp_Text.PerformClick(), DialogResult.OK)
        ' A file that cannot be made ends the export with its failure message.
        exp.Txt_exp_file.Text = C_PopPath & C_PathSep & "nofolder" & C_PathSep & "POPBODY.CSV"
        Assert.Equal({"エクスポートに失敗しました！"}, Answering(Sub() exp.Cmd_exp_Text.PerformClick(), DialogResult.OK).ToArray())
        exp.Close()
        Dim head As String() = IO.File.ReadAllLines(Sw_DatPath & "POPHEAD.CSV", sjis)
        Assert.Equal(2, head.Length)
        Assert.Equal("1,""見本"","""",8,0,0,100,0,0,0,0,20261215,0", head(1))
        Dim body As String() = IO.File.ReadAllLines(Sw_DatPath & "POPBODY.CSV", sjis)
        Assert.Equal(5, body.Length)
        Assert.StartsWith("1,2,""本日限り"",0,16711680,0,""MS UI Gothic""", body(2))

        ' Add/overwrite: line 1 (a heading) is skipped, card 1 is updated and card 5 is added.
        IO.File.WriteAllLines(Sw_DatPath & "POPHEAD.CSV", {head(0), "1,""取込で変更"","" "",8,0,0,100,0,0,0,0,20261215,0", "5,""取込で追加"","" "",8,1,0,100,0,0,0,0,20261216,0"}, sjis)
        Dim imp As New Form7_Imp
        imp.Show()
        imp.Cbo_imp.SelectedIndex = 0
        imp.Opt_Add1.Checked = True
        Assert.Equal({"終了しました｡"}, Answering(Sub() imp.Cmd_imp_Text.PerformClick(), DialogResult.OK).ToArray())
        Dim t As DataTable = Query(DB_File_Name, "SELECT POP番号, POP名 FROM ヘッダファイル ORDER BY POP番号")
        Assert.Equal({"取込で変更", "取込で追加"}, {t.Rows(0)(1), t.Rows(1)(1)})

        ' Delete all and add: the body table is rebuilt from the exported file.
        Execute(DB_File_Name, "INSERT INTO ボディファイル (POP番号, 項目番号, テキスト) VALUES (9, 1, '消える')")
        imp.Cbo_imp.SelectedIndex = 1
        imp.Opt_Add2.Checked = True
        Answering(Sub() imp.Cmd_imp_Text.PerformClick(), DialogResult.OK)
        imp.Close()
        t = Query(DB_File_Name, "SELECT テキスト FROM ボディファイル ORDER BY POP番号, 項目番号")
        Assert.Equal(4, t.Rows.Count)
        Assert.Equal("本日限り", t.Rows(1)(0))
    End Sub
End Class
