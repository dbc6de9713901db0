''' <summary>
''' Rules the program rests on: width-blind names in the data files and the CSV line splitter.
''' </summary>
Public Class RuleTests
    <Fact>
    Public Sub Full_width_names_match_the_columns_and_quoted_text_stays_as_written()
        CopySample("width.mdb")
        Dim file As String = Sw_DatPath & "width.mdb"
        Execute(file, "UPDATE ヘッダファイル SET ＰＯＰ名 = 'ＡＢＣ１' WHERE ＰＯＰ番号 = 1")
        Dim t As DataTable = Query(file, "SELECT POP名, 色１ FROM ヘッダファイル, ボディファイル WHERE ボディファイル.POP番号 = ヘッダファイル.ＰＯＰ番号 AND 項目番号 = 1")
        Assert.Equal("ＡＢＣ１", t.Rows(0)("POP名"))
        Assert.Equal("ＡＢＣ１", t.Rows(0)("ＰＯＰ名"))
        Assert.Equal(16777215L, t.Rows(0)("色1"))
    End Sub

    <Fact>
    Public Sub Csv_fields_split_on_both_commas_outside_quotes()
        BUF = "12,""a,b""，x"
        Csv_Henkan()
        Assert.Equal({"12", "a,b", "x", ""}, {ON_text(1), ON_text(2), ON_text(3), ON_text(4)})
    End Sub
End Class
