''' <summary>
''' Loads the stored POP header rows into an editable grid and, on OK, rewrites the header table in
''' the MDB database from that grid. The window position is restored from and saved to the registry
''' under POPn@vi/Head. Sw_Head_update links the three handlers: Load clears it, entering the grid
''' sets it, and OK rewrites the table only when it is 1. After a rewrite, OK commits, waits,
''' reloads body data and refreshes the main form's picture before closing.
''' </summary>
Public Class Form51_head

    Private Sub Form51_head_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim X, Y As Integer
        Dim ii As Integer
        Me.Cursor = Cursors.WaitCursor

        Me.Cursor = Windows.Forms.Cursors.Default

        ' The saved position is read as text and passed through Val, so a missing or non-numeric
        ' value gives 0.
        X = Val(GetSetting("POPn@vi", "Head", "Left", "0"))
        Y = Val(GetSetting("POPn@vi", "Head", "Top", "0"))

        ' A saved position of 0,0, or one whose coordinates sum past 2000, is treated as unusable
        ' and the form is centred. For example, Left 1800 and Top 300 sum to 2100 and are centred,
        ' while 100,50 is placed there.
        If (X = 0 And Y = 0) Or (X + Y) > 2000 Then
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Else
            Me.Left = X
            Me.Top = Y
        End If

        ' Cleared before the grid is filled, so that loading alone does not count as an edit.
        Sw_Head_update = 0
        Me.Cursor = Cursors.Default
        With Me.DataGridView1
            .EnableHeadersVisualStyles = False
            .MultiSelect = False
            .BorderStyle = _
                    System.Windows.Forms.BorderStyle.Fixed3D
            .AlternatingRowsDefaultCellStyle.BackColor = _
                System.Drawing.Color.Lavender

            '各列ごとのテキスト配置を指定する
            .Columns("Column1").DefaultCellStyle.Alignment = _
                DataGridViewContentAlignment.MiddleLeft
            .Columns("Column2").DefaultCellStyle.Alignment = _
                DataGridViewContentAlignment.MiddleLeft
            'ヘッダーの列と行のテキスト配置を指定する
            .RowHeadersDefaultCellStyle.Alignment = _
                DataGridViewContentAlignment.MiddleCenter
            .ColumnHeadersDefaultCellStyle.Alignment = _
                DataGridViewContentAlignment.MiddleCenter
            '個別に変える
            .Columns(0).HeaderCell.Style.Alignment = _
                DataGridViewContentAlignment.MiddleCenter

            .Columns(1).HeaderCell.Style.Alignment = _
                DataGridViewContentAlignment.MiddleCenter

            '行の追加禁止
            .AllowUserToAddRows = False
        End With

        ' Must run before the sizing and copy loop below, which read Head_Max and HeadTbl.
        Read_Head_Rtn()

        ' With user row adding switched off, the 50 spare rows are the only room for new headers.
        ' With Head_Max 3 the grid gets 53 rows, and rows 0 to 2 hold data.
        DataGridView1.RowCount = Head_Max + 50

        ' HeadTbl is indexed from 1 while grid rows start at 0, hence ii - 1. Columns 0 to 12
        ' follow the same order as the INSERT column list in Cmd_OK_Click.
        For ii = 1 To Head_Max

            DataGridView1(0, ii - 1).Value() = CNull(HeadTbl(ii).POPNo, 0)
            DataGridView1(1, ii - 1).Value() = CNull(HeadTbl(ii).Name, "")
            DataGridView1(2, ii - 1).Value() = CNull(HeadTbl(ii).Printer, "")

            DataGridView1(3, ii - 1).Value() = CNull(HeadTbl(ii).PaperSize, 0)
            DataGridView1(4, ii - 1).Value() = CNull(HeadTbl(ii).PaperTate, 0)
            DataGridView1(5, ii - 1).Value() = CNull(HeadTbl(ii).Hopper, 0)
            DataGridView1(6, ii - 1).Value() = CNull(HeadTbl(ii).Ritu, 0)
            DataGridView1(7, ii - 1).Value() = CNull(HeadTbl(ii).Col, 0)
            DataGridView1(8, ii - 1).Value() = CNull(HeadTbl(ii).Row, 0)
            DataGridView1(9, ii - 1).Value() = CNull(HeadTbl(ii).TyoX, 0)
            DataGridView1(10, ii - 1).Value() = CNull(HeadTbl(ii).TyoY, 0)
            DataGridView1(11, ii - 1).Value() = CNull(HeadTbl(ii).CreateDate, 0)
            DataGridView1(12, ii - 1).Value() = CNull(HeadTbl(ii).UpdDate, 0)

        Next ii
        Sw_Head_update = 0
        DataGridView1.Focus()
    End Sub

    Private Sub Cmd_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_OK.Click
        Dim i As Integer
        Try
            Me.Cursor = Cursors.WaitCursor

            ' The delete-and-insert rewrite happens only if the grid has been entered since
            ' loading; otherwise only the window position is saved.
            If Sw_Head_update = 1 Then
                sqlDb(0) = New MDBDB.MDBDB(0, DB_File_Name)

                sqlDb(0).open(0)
                sqlDb(0).BeginTransaction(0)
                ' Every stored header is deleted in the same transaction as the inserts, so the
                ' table is rebuilt only from the grid rows, or stays as it was if one fails.
                strSQL = "DELETE FROM ヘッダファイル"
                sqlCmd = sqlDb(0).sqlExecute(0, strSQL)
                sqlCmd.ExecuteNonQuery()

                '追加
                For i = 1 To DataGridView1.RowCount
                    ' Rows for which CNull of the first cell yields 999999 are skipped and get no
                    ' INSERT.
                    If CNull(DataGridView1(0, i - 1).Value, 999999) <> 999999 Then

                        strSQL = "INSERT INTO ヘッダファイル ("

                        strSQL += "ＰＯＰ番号,"
                        strSQL += "ＰＯＰ名,"
                        strSQL += "プリンタ,"
                        strSQL += "用紙サイズ,"
                        strSQL += "縦横,"
                        strSQL += "ホッパー,"
                        strSQL += "倍率,"
                        strSQL += "列数,"
                        strSQL += "行数,"
                        strSQL += "調整横,"
                        strSQL += "調整縦,"
                        strSQL += "作成日,"
                        strSQL += "更新日"

                        strSQL += ") VALUES ("

                        ' Numeric cells are joined into the SQL unquoted. The two text cells below
                        ' are wrapped in single quotes with any embedded quote doubled, so a name
                        ' like O'Neil is stored as written.
                        strSQL += CNull(DataGridView1(0, i - 1).Value, 0) & ","
                        strSQL += "'" & Replace(CStr(CNull(DataGridView1(1, i - 1).Value, " ")), "'", "''") & "',"
                        strSQL += "'" & Replace(CStr(CNull(DataGridView1(2, i - 1).Value, " ")), "'", "''") & "',"

                        strSQL += CNull(DataGridView1(3, i - 1).Value, 0) & ","
                        strSQL += CNull(DataGridView1(4, i - 1).Value, 0) & ","
                        strSQL += CNull(DataGridView1(5, i - 1).Value, 0) & ","
                        strSQL += CNull(DataGridView1(6, i - 1).Value, 0) & ","

                        strSQL += CNull(DataGridView1(7, i - 1).Value, 0) & ","
                        strSQL += CNull(DataGridView1(8, i - 1).Value, 0) & ","
                        strSQL += CNull(DataGridView1(9, i - 1).Value, 0) & ","
                        strSQL += CNull(DataGridView1(10, i - 1).Value, 0) & ","
                        strSQL += CNull(DataGridView1(11, i - 1).Value, 0) & ","
                        strSQL &= CNull(DataGridView1(12, i - 1).Value, 0)
                        strSQL += ")"

                        sqlCmd = sqlDb(0).sqlExecute(0, strSQL)
                        sqlCmd.ExecuteNonQuery()

                    End If
                Next i
                sqlDb(0).CommitTransaction(0)

                ' ww_MdbTime is in seconds and Sleep takes milliseconds, so a value of 2 pauses
                ' 2000 ms after the commit before the body data is read again.
                Sleep(ww_MdbTime * 1000)
                Read_Body_Rtn()
                sqlDb(0).close(0)
            End If
            ' The position is saved whether or not the table was rewritten, and Form51_head_Load
            ' reads it back next time.
            SaveSetting("POPn@vi", "Head", "Top", CStr(Me.Top))
            SaveSetting("POPn@vi", "Head", "Left", CStr(Me.Left))
            ' Runs after any commit, so the main form redraws from the data just saved.
            Form2_Main.Pic1_Refresh()
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            ' Closing the connection rolls the rewrite back; the window stays open with the edits.
            sqlDb(0).close(0)
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "ＰＯＰ一覧データ")
            Exit Sub
        End Try
        Me.Cursor = Cursors.Default
        Me.Close()

    End Sub

    Private Sub DataGridView1_Enter1(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.Enter
        ' Any focus on the grid marks the headers as changed, even if no cell is edited, so OK
        ' will then rewrite the whole table.
        Sw_Head_update = 1
    End Sub
End Class
