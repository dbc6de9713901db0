''' <summary>
''' Edits the body records in a grid and writes them back to the database. On load, the form
''' restores its saved window position and fills the grid from BodyAllTbl after Read_BodyAll_Rtn,
''' leaving blank rows below for new records. Sw_Body_update is cleared on load and set when the
''' grid is entered, and OK rewrites the table only when it is set. The rewrite deletes every row,
''' then inserts each grid row that has a POP number, all in one transaction, and then calls
''' Read_Body_Rtn. Finally the position is saved, Form2_Main.Pic1_Refresh is called and the form
''' closes; a failure shows a message instead.
''' </summary>
Public Class Form52_body

    Private Sub Form52_body_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim L As Integer
        Dim ix As Integer

        '位置の設定
        ix = Val(GetSetting("POPn@vi", "Body", "Left", "0"))
        L = Val(GetSetting("POPn@vi", "Body", "Top", "0"))
        ' Zero for both values, or a sum above 2000, centers the form; for example Left 1500 and
        ' Top 600 sum to 2100, so the stored position is ignored.
        If (ix = 0 And L = 0) Or (ix + L) > 2000 Then
            Me.StartPosition = FormStartPosition.CenterScreen
        Else
            Me.Left = ix
            Me.Top = L
        End If

        ' The flag is cleared before the grid is built so that filling it is not taken as an edit;
        ' only DataGridView1_Enter1 sets it to 1.
        Sw_Body_update = 0

        Me.Cursor = Cursors.Default

        'データグリッド
        With Me.DataGridView1
            .EnableHeadersVisualStyles = False
            .MultiSelect = False
            .BorderStyle = BorderStyle.Fixed3D
            .AlternatingRowsDefaultCellStyle.BackColor = Color.Lavender
            .Columns("Column1").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("Column2").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            ' Since users cannot add rows, the blank rows added below are the only room for new
            ' records.
            .AllowUserToAddRows = False 'デフォルトの行を消す
        End With

        Read_BodyAll_Rtn()
        ' This adds 50 spare rows; for example 12 records give 62 rows, and the last 50 stay
        ' empty.
        Me.DataGridView1.RowCount = BodyAll_Max + 50

        ' BodyAllTbl is read from index 1, so record ix lands in grid row ix - 1.
        For ix = 1 To BodyAll_Max
            Me.DataGridView1.Item(0, ix - 1).Value = CNull(BodyAllTbl(ix).POPNo, 0)
            Me.DataGridView1.Item(1, ix - 1).Value = CNull(BodyAllTbl(ix).ItemNo, 0)
            Me.DataGridView1.Item(2, ix - 1).Value = CNull(BodyAllTbl(ix).Txt, "")
            Me.DataGridView1.Item(3, ix - 1).Value = CNull(BodyAllTbl(ix).Zokusei, 0)
            Me.DataGridView1.Item(4, ix - 1).Value = CNull(BodyAllTbl(ix).Iro, 0)
            Me.DataGridView1.Item(5, ix - 1).Value = CNull(BodyAllTbl(ix).iro1, 0)
            Me.DataGridView1.Item(6, ix - 1).Value = CNull(BodyAllTbl(ix).Font, "")
            Me.DataGridView1.Item(7, ix - 1).Value = CNull(BodyAllTbl(ix).Futo, 0)
            Me.DataGridView1.Item(8, ix - 1).Value = CNull(BodyAllTbl(ix).Sya, 0)
            Me.DataGridView1.Item(9, ix - 1).Value = CNull(BodyAllTbl(ix).Uchi, 0)
            Me.DataGridView1.Item(10, ix - 1).Value = CNull(BodyAllTbl(ix).Sita, 0)
            Me.DataGridView1.Item(11, ix - 1).Value = CNull(BodyAllTbl(ix).Left, 0)
            Me.DataGridView1.Item(12, ix - 1).Value = CNull(BodyAllTbl(ix).Top, 0)
            Me.DataGridView1.Item(13, ix - 1).Value = CNull(BodyAllTbl(ix).Width, 0)
            Me.DataGridView1.Item(14, ix - 1).Value = CNull(BodyAllTbl(ix).Height, 0)
            Me.DataGridView1.Item(15, ix - 1).Value = CNull(BodyAllTbl(ix).pos, 0)
            Me.DataGridView1.Item(16, ix - 1).Value = CNull(BodyAllTbl(ix).kakudo, 0)
            Me.DataGridView1.Item(17, ix - 1).Value = CNull(BodyAllTbl(ix).kageX, 0)
            Me.DataGridView1.Item(18, ix - 1).Value = CNull(BodyAllTbl(ix).kageY, 0)
            Me.DataGridView1.Item(19, ix - 1).Value = CNull(BodyAllTbl(ix).futi, 0)
            Me.DataGridView1.Item(20, ix - 1).Value = CNull(BodyAllTbl(ix).zentai, 0)
            Me.DataGridView1.Item(21, ix - 1).Value = CNull(BodyAllTbl(ix).Pic, "")
            ' The barcode type has no column; the row keeps it, so saving writes it back.
            Me.DataGridView1.Rows(ix - 1).Tag = BodyAllTbl(ix).barcd
        Next ix

        ' The flag is cleared again after filling, so a freshly loaded form counts as unchanged.
        Sw_Body_update = 0

        Me.DataGridView1.Focus()

    End Sub

    Private Sub Cmd_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_OK.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            ' The flag is set on entering the grid, not on an actual edit, so merely visiting the
            ' grid is enough to trigger the full rewrite.
            If Sw_Body_update = 1 Then
                ' A new connection is opened for each save; it is committed and closed below
                ' before the table is read again.
                sqlDb(0) = New MDBDB.MDBDB(0, DB_File_Name)
                sqlDb(0).open(0)
                sqlDb(0).BeginTransaction(0)   'トランザクション開始

                ' The table is emptied and then rebuilt from every grid row in grid order, in one
                ' transaction. Rows cleared in the grid are dropped from the database.
                strSQL = "DELETE FROM ボディファイル"
                sqlCmd = sqlDb(0).sqlExecute(0, strSQL)
                sqlCmd.ExecuteNonQuery()

                Dim i As Integer
                For i = 1 To Me.DataGridView1.RowCount
                    ' The 999999 fallback marks rows without a POP number, and those rows,
                    ' including untouched spare rows, are not inserted.
                    If CNull(Me.DataGridView1.Item(0, i - 1).Value, 999999) <> 999999 Then
                        strSQL = "INSERT INTO ボディファイル ("
                        strSQL += "ＰＯＰ番号,"
                        strSQL += "項目番号,"
                        strSQL += "テキスト,"
                        strSQL += "属性,"
                        strSQL += "色,"
                        strSQL += "色1,"
                        strSQL += "フォント,"
                        strSQL += "太字,"
                        strSQL += "斜体,"
                        strSQL += "打消,"
                        strSQL += "下線,"
                        strSQL += "枠左,"
                        strSQL += "枠上,"
                        strSQL += "枠幅,"
                        strSQL += "枠高,"
                        strSQL += "位置,"
                        strSQL += "角度,"
                        strSQL += "影横,"
                        strSQL += "影縦,"
                        strSQL += "縁幅,"
                        strSQL += "全体,"
                        strSQL += "画像ファイル,"
                        strSQL += "バーコード"
                        strSQL += ") VALUES ("
                        ' Numeric cells pass through SqlNumber, which hands CNull a default of 0
                        ' for empty values.
                        strSQL &= SqlNumber(Me.DataGridView1.Item(0, i - 1).Value) & ","     'ＰＯＰ番号Ｌｏｎｇ
                        strSQL &= SqlNumber(Me.DataGridView1.Item(1, i - 1).Value) & ","     '項目番号Ｉｎｔｅｇｅｒ 
                        ' Single quotes are doubled so the SQL literal stays valid, for example
                        ' O'Neil becomes 'O''Neil'; an empty cell falls back to a single space.
                        strSQL &= "'" & Replace(CStr(CNull(Me.DataGridView1.Item(2, i - 1).Value, " ")), "'", "''") & "',"  'テキストＴｅｘｔ(50)
                        strSQL &= SqlNumber(Me.DataGridView1.Item(3, i - 1).Value) & ","     '属性Ｉｎｔｅｇｅｒ
                        strSQL &= SqlNumber(Me.DataGridView1.Item(4, i - 1).Value) & ","     '色Ｉｎｔｅｇｅｒ
                        strSQL &= SqlNumber(Me.DataGridView1.Item(5, i - 1).Value) & ","     '色1Ｓｍａｌｌｉｎｔｅｇｅｒ
                        strSQL &= "'" & Replace(CStr(CNull(Me.DataGridView1.Item(6, i - 1).Value, " ")), "'", "''") & "',"  'フォントＴｅｘｔ(50)
                        strSQL &= SqlNumber(Me.DataGridView1.Item(7, i - 1).Value) & ","     '太字Ｉｎｔｅｇｅｒ   
                        strSQL &= SqlNumber(Me.DataGridView1.Item(8, i - 1).Value) & ","     '斜体Ｉｎｔｅｇｅｒ  
                        strSQL &= SqlNumber(Me.DataGridView1.Item(9, i - 1).Value) & ","     '打消Ｉｎｔｅｇｅｒ  
                        strSQL &= SqlNumber(Me.DataGridView1.Item(10, i - 1).Value) & ","    '下線Ｉｎｔｅｇｅｒ  
                        strSQL &= SqlNumber(Me.DataGridView1.Item(11, i - 1).Value) & ","    '枠左Ｓｉｎｇｌｅ
                        strSQL &= SqlNumber(Me.DataGridView1.Item(12, i - 1).Value) & ","    '枠上Ｓｉｎｇｌｅ
                        strSQL &= SqlNumber(Me.DataGridView1.Item(13, i - 1).Value) & ","    '枠幅Ｓｉｎｇｌｅ
                        strSQL &= SqlNumber(Me.DataGridView1.Item(14, i - 1).Value) & ","    '枠高Ｓｉｎｇｌｅ
                        strSQL &= SqlNumber(Me.DataGridView1.Item(15, i - 1).Value) & ","    '位置Ｉｎｔｅｇｅｒ
                        strSQL &= SqlNumber(Me.DataGridView1.Item(16, i - 1).Value) & ","    '角度Ｓｉｎｇｌｅ
                        strSQL &= SqlNumber(Me.DataGridView1.Item(17, i - 1).Value) & ","    '影横Ｓｍａｌｌｉｎｔｅｇｅｒ
                        strSQL &= SqlNumber(Me.DataGridView1.Item(18, i - 1).Value) & ","    '影縦Ｓｍａｌｌｉｎｔｅｇｅｒ
                        strSQL &= SqlNumber(Me.DataGridView1.Item(19, i - 1).Value) & ","    '縁幅Ｓｍａｌｌｉｎｔｅｇｅｒ  
                        strSQL &= SqlNumber(Me.DataGridView1.Item(20, i - 1).Value) & ","    '全体Ｓｍａｌｌｉｎｔｅｇｅｒ  
                        strSQL &= "'" & Replace(CStr(CNull(Me.DataGridView1.Item(21, i - 1).Value, " ")), "'", "''") & "',"  '画像ファイルＴｅｘｔ（７５） 
                        ' The barcode value comes from the row Tag set during load; rows added in
                        ' the spare space have no Tag and go through the same 0 default.
                        strSQL &= SqlNumber(Me.DataGridView1.Rows(i - 1).Tag)
                        strSQL += ")"

                        sqlCmd = sqlDb(0).sqlExecute(0, strSQL)
                        sqlCmd.ExecuteNonQuery()
                    End If
                Next
                ' The commit is reached only after every insert has succeeded; an exception in any
                ' statement jumps straight to the Catch.
                sqlDb(0).CommitTransaction(0)
                sqlDb(0).close(0) 'ＤＢクローズ

                ' ＤＢ書き込み処理を確認するまで一時停止
                Sleep(ww_MdbTime * 1000)

                ' The table is read back only after a rewrite, and only after the pause above.
                Read_Body_Rtn()

            End If

            ' The position is saved on every successful OK, even when nothing changed, and the
            ' Load handler reads it back next time.
            SaveSetting("POPn@vi", "Body", "Top", Me.Top)
            SaveSetting("POPn@vi", "Body", "Left", Me.Left)

            Form2_Main.Pic1_Refresh()

            Me.Cursor = Cursors.Default

        Catch ex As Exception
            ' Closing the connection rolls the rewrite back; the form stays open with the edits.
            sqlDb(0).close(0)
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "ＰＯＰ明細データ")
            Exit Sub
        End Try

        Me.Cursor = Cursors.Default
        ' The form closes only when the Try block ran to its end.
        Me.Close()

    End Sub

    Private Sub DataGridView1_Enter1(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.Enter
        ' Any focus entering the grid, by mouse or keyboard, marks the data as changed.
        Sw_Body_update = 1
    End Sub

    ''' <summary>
    ''' Numbers are formatted with the invariant culture so the decimal separator is always a dot,
    ''' for example 12.5 gives "12.5" where a comma culture would give "12,5". A cell that is not
    ''' numeric makes CDbl throw, and Cmd_OK_Click reports that in its Catch.
    ''' </summary>
    Private Function SqlNumber(ByVal value As Object) As String
        Return CDbl(CNull(value, 0)).ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

End Class
