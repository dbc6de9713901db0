''' <summary>
''' Exports one of two database tables to a Shift_JIS CSV file that the user picks. On load the form
''' restores its saved position and offers two data kinds in the combo. Picking a kind proposes a
''' default file name under Sw_DatPath. The export button checks the inputs, sets the shared Sw_Head
''' flag from the checkbox and calls Exp_Text_Rtn. That routine clears Sw_RC, runs the header or
''' body routine by combo index, and reports the outcome from Sw_RC. Each routine opens sqlDb(0),
''' fetches ordered rows into datSet1, writes one line per row, and sets Sw_RC to 1 on any error.
''' </summary>
Public Class Form6_Exp
    Private Sub Form6_Exp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Cursor = Cursors.WaitCursor

        Dim sw_X As Integer
        Dim sw_Y As Integer

        ' Val turns a missing or non-numeric setting into 0, so a first run falls into the centred
        ' case below.
        sw_X = Val(GetSetting("POPn@vi", "Export", "Left", "0"))
        sw_Y = Val(GetSetting("POPn@vi", "Export", "Top", "0"))

        ' Both zero means no position was saved. A sum above 2000 is treated as off-screen, so
        ' Left 1800 and Top 300 give 2100 and the form is centred instead.
        If (sw_X = 0 And sw_Y = 0) Or (sw_X + sw_Y > 2000) Then
            'マルチ時
            Me.StartPosition = FormStartPosition.CenterScreen
        Else
            Me.Left = sw_X
            Me.Top = sw_Y
        End If

        Cbo_exp.Items.Clear()
        Cbo_exp.Items.Add("ＰＯＰ一覧データ")
        Cbo_exp.Items.Add("ＰＯＰ明細データ")

        Me.Cursor = System.Windows.Forms.Cursors.Default

    End Sub

    Private Sub Exp_Text_Rtn()
        Me.Cursor = Cursors.WaitCursor

        ' Sw_RC is shared with both export routines, which only ever set it to 1. It must be
        ' cleared here, or an earlier failure would be reported again.
        Sw_RC = 0

        ' Index 0 and 1 follow the order in which Load adds the two items, so reordering those
        ' items changes which table is exported.
        Select Case Cbo_exp.SelectedIndex
            Case Is = 0
                Exp_Head_Rtn()
            Case Is = 1
                Exp_Body_Rtn()
        End Select

        Me.Cursor = System.Windows.Forms.Cursors.Default

        If Sw_RC = 0 Then
            MsgBox("正常終了しました｡", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "エクスポート")
        Else
            MsgBox("エクスポートに失敗しました！", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "エクスポート")
        End If

    End Sub

    Private Sub Cbo_exp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cbo_exp.SelectedIndexChanged
        ' The separator is appended only when it is missing, so the names below come out as, for
        ' example, the data folder followed by \POPHEAD.CSV. This also rewrites the shared
        ' Sw_DatPath itself.
        If Strings.Right(Sw_DatPath, 1) <> C_PathSep Then Sw_DatPath = Sw_DatPath & C_PathSep

        Select Case Cbo_exp.SelectedIndex
            Case Is = 0
                Txt_exp_file.Text = Sw_DatPath & "POPHEAD" & ".CSV"
            Case Is = 1
                Txt_exp_file.Text = Sw_DatPath & "POPBODY" & ".CSV"
        End Select

    End Sub

    Private Sub Cmd_exp_open_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_exp_open.Click

        OpenFileDialog1.Filter = "テキスト(.csv)|*.csv"
        OpenFileDialog1.FilterIndex = 1

        ' The trimmed current path seeds the dialog, so the user starts from the proposed or
        ' previously chosen file.
        If Trim(Txt_exp_file.Text) <> "" Then
            OpenFileDialog1.FileName = Trim(Txt_exp_file.Text)
        Else
            OpenFileDialog1.FileName = ""
        End If

        OpenFileDialog1.Multiselect = False
        ' The export may go to a new file, so the name need not exist yet.
        OpenFileDialog1.CheckFileExists = False

        Dim ret As System.Windows.Forms.DialogResult = OpenFileDialog1.ShowDialog()
        If ret = Windows.Forms.DialogResult.OK Then
            Txt_exp_file.Text = OpenFileDialog1.FileName
        End If

        Me.Cursor = System.Windows.Forms.Cursors.Default

    End Sub

    Private Sub Cmd_exp_Text_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_exp_Text.Click
        If Txt_exp_file.Text = "" Then
            MsgBox("テキストファイルが指定されていません。", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "エクスポート")
            Exit Sub
        End If

        If Cbo_exp.SelectedIndex = -1 Then
            MsgBox("データの種類が指定されていません。", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "エクスポート")
            Exit Sub
        End If

        ' Sw_Head is reset on every click so an earlier run's header choice does not carry over.
        ' The export routines read it to decide whether to write the column-name line first.
        Sw_Head = 0

        If Txt_exp_file.Text <> "" Then
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            If Check_Head.Checked = True Then
                Sw_Head = 1
            End If
            Exp_Text_Rtn()
        End If

        Me.Cursor = System.Windows.Forms.Cursors.Default

    End Sub

    Private Sub Cmd_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_OK.Click

        ' The position is saved only through this button, so closing the form another way keeps
        ' the previously stored values.
        SaveSetting("POPn@vi", "Export", "Top", Me.Top)
        SaveSetting("POPn@vi", "Export", "Left", Me.Left)

        Me.Close()

    End Sub

    Private Sub Exp_Head_Rtn()
        Dim objWrite As System.IO.StreamWriter = Nothing
        ' A file that cannot be written or a row that cannot be read ends the export as failed.
        On Error GoTo Exp_Head_Err
        ' sqlDb(0) and datSet1 are shared slots. Each export routine creates a fresh connection in
        ' slot 0 and closes it on both the normal and the error path.
        sqlDb(0) = New MDBDB.MDBDB(0, DB_File_Name)
        sqlDb(0).open(0)

        strSQL = "SELECT * FROM ヘッダファイル ORDER BY ＰＯＰ番号"
        datSet1 = New DataSet("ヘッダファイル")
        datSet1 = sqlDb(0).datasetFetch(0, strSQL, datSet1, "ヘッダファイル")

        Dim filePath As String = Txt_exp_file.Text
        ' Passing False for append overwrites any existing file, so each export replaces the
        ' previous contents.
        objWrite = New System.IO.StreamWriter(filePath, False, System.Text.Encoding.GetEncoding("shift_jis"))

        If Sw_Head = 1 Then
            BUF = """ＰＯＰ番号"",""ＰＯＰ名"",""プリンタ"",""用紙サイズ"",""縦横"",""ホッパー"",""倍率"",""列数"",""行数"",""調整横"",""調整縦"",""作成日"",""更新日"""
            objWrite.WriteLine(BUF)
        End If
        ' Rows arrive sorted by ＰＯＰ番号 from the query, so the CSV lines follow that order. An empty
        ' table produces a file with at most the header line.
        For j = 0 To datSet1.Tables("ヘッダファイル").Rows.Count - 1
            ' Text fields are wrapped in double quotes, with their own quotes doubled, and numbers
            ' are not; a null becomes 0 or an empty string, so no field is left blank.
            BUF = CNull(datSet1.Tables("ヘッダファイル").Rows(j).Item("ＰＯＰ番号"), 0)
            BUF = BUF & ",""" & Replace(CNull(datSet1.Tables("ヘッダファイル").Rows(j).Item("ＰＯＰ名"), ""), """", """""") & """"
            BUF = BUF & ",""" & Replace(CNull(datSet1.Tables("ヘッダファイル").Rows(j).Item("プリンタ"), ""), """", """""") & """"
            BUF = BUF & "," & CNull(datSet1.Tables("ヘッダファイル").Rows(j).Item("用紙サイズ"), 0)
            BUF = BUF & "," & CNull(datSet1.Tables("ヘッダファイル").Rows(j).Item("縦横"), 0)
            BUF = BUF & "," & CNull(datSet1.Tables("ヘッダファイル").Rows(j).Item("ホッパー"), 0)
            BUF = BUF & "," & CNull(datSet1.Tables("ヘッダファイル").Rows(j).Item("倍率"), 0)
            BUF = BUF & "," & CNull(datSet1.Tables("ヘッダファイル").Rows(j).Item("列数"), 0)
            BUF = BUF & "," & CNull(datSet1.Tables("ヘッダファイル").Rows(j).Item("行数"), 0)
            BUF = BUF & "," & CNull(datSet1.Tables("ヘッダファイル").Rows(j).Item("調整横"), 0)
            BUF = BUF & "," & CNull(datSet1.Tables("ヘッダファイル").Rows(j).Item("調整縦"), 0)
            BUF = BUF & "," & CNull(datSet1.Tables("ヘッダファイル").Rows(j).Item("作成日"), 0)
            BUF = BUF & "," & CNull(datSet1.Tables("ヘッダファイル").Rows(j).Item("更新日"), 0)

            objWrite.WriteLine(BUF)
        Next

        objWrite.Close()

        datSet1 = Nothing

        sqlDb(0).close(0)
        Exit Sub

' The writer is closed only if it was created, so a failure while opening the database or fetching
' rows skips it. Lines already written before the error stay in the file.
Exp_Head_Err:
        Sw_RC = 1
        If objWrite IsNot Nothing Then objWrite.Close()
        sqlDb(0).close(0)
    End Sub

    Private Sub Exp_Body_Rtn()
        Dim objWrite As System.IO.StreamWriter = Nothing
        On Error GoTo Exp_Body_Err
        sqlDb(0) = New MDBDB.MDBDB(0, DB_File_Name)
        sqlDb(0).open(0)

        ' Ordering by ＰＯＰ番号 and then 項目番号 keeps each POP's items together and in item order in the
        ' output.
        strSQL = "SELECT * FROM ボディファイル ORDER BY ＰＯＰ番号,項目番号"
        datSet1 = New DataSet("ボディファイル")
        datSet1 = sqlDb(0).datasetFetch(0, strSQL, datSet1, "ボディファイル")

        Dim filePath As String = Txt_exp_file.Text
        objWrite = New System.IO.StreamWriter(filePath, False, System.Text.Encoding.GetEncoding("shift_jis"))

        If Sw_Head = 1 Then
            ' There are 21 quoted column names here, matching the 21 fields built for each row
            ' below. Adding a field means changing both places.
            BUF = """ＰＯＰ番号"",""項目番号"",""テキスト"",""属性"",""色"",""色１"",""フォント"",""太字"",""斜体"",""打消"",""下線"",""枠左"",""枠上"",""枠幅"",""枠高"",""位置"",""角度"",""影横"",""影縦"",""縁幅"",""画像ファイル名"""
            objWrite.WriteLine(BUF)
        End If
        For j = 0 To datSet1.Tables("ボディファイル").Rows.Count - 1
            BUF = CNull(datSet1.Tables("ボディファイル").Rows(j).Item("ＰＯＰ番号"), 0)
            BUF = BUF & "," & CNull(datSet1.Tables("ボディファイル").Rows(j).Item("項目番号"), 0)
            ' Embedded quotes are doubled before wrapping, so a text 5"x3" is written as
            ' "5""x3""".
            BUF = BUF & ",""" & Replace(CNull(datSet1.Tables("ボディファイル").Rows(j).Item("テキスト"), ""), """", """""") & """"
            BUF = BUF & "," & CNull(datSet1.Tables("ボディファイル").Rows(j).Item("属性"), 0)
            BUF = BUF & "," & CNull(datSet1.Tables("ボディファイル").Rows(j).Item("色"), 0)
            BUF = BUF & "," & CNull(datSet1.Tables("ボディファイル").Rows(j).Item("色１"), 0)
            BUF = BUF & ",""" & Replace(CNull(datSet1.Tables("ボディファイル").Rows(j).Item("フォント"), ""), """", """""") & """"
            BUF = BUF & "," & CNull(datSet1.Tables("ボディファイル").Rows(j).Item("太字"), 0)
            BUF = BUF & "," & CNull(datSet1.Tables("ボディファイル").Rows(j).Item("斜体"), 0)
            BUF = BUF & "," & CNull(datSet1.Tables("ボディファイル").Rows(j).Item("打消"), 0)
            BUF = BUF & "," & CNull(datSet1.Tables("ボディファイル").Rows(j).Item("下線"), 0)
            BUF = BUF & "," & CNull(datSet1.Tables("ボディファイル").Rows(j).Item("枠左"), 0)
            BUF = BUF & "," & CNull(datSet1.Tables("ボディファイル").Rows(j).Item("枠上"), 0)
            BUF = BUF & "," & CNull(datSet1.Tables("ボディファイル").Rows(j).Item("枠幅"), 0)
            BUF = BUF & "," & CNull(datSet1.Tables("ボディファイル").Rows(j).Item("枠高"), 0)
            BUF = BUF & "," & CNull(datSet1.Tables("ボディファイル").Rows(j).Item("位置"), 0)
            BUF = BUF & "," & CNull(datSet1.Tables("ボディファイル").Rows(j).Item("角度"), 0)
            BUF = BUF & "," & CNull(datSet1.Tables("ボディファイル").Rows(j).Item("影横"), 0)
            BUF = BUF & "," & CNull(datSet1.Tables("ボディファイル").Rows(j).Item("影縦"), 0)
            BUF = BUF & "," & CNull(datSet1.Tables("ボディファイル").Rows(j).Item("縁幅"), 0)
            BUF = BUF & ",""" & Replace(CNull(datSet1.Tables("ボディファイル").Rows(j).Item("画像ファイル"), ""), """", """""") & """"

            objWrite.WriteLine(BUF)
        Next

        objWrite.Close()

        datSet1 = Nothing

        sqlDb(0).close(0)
        Exit Sub

' This handler works like the header routine's: it marks failure in Sw_RC, closes the writer if
' one was opened, and closes the connection.
Exp_Body_Err:
        Sw_RC = 1
        If objWrite IsNot Nothing Then objWrite.Close()
        sqlDb(0).close(0)
    End Sub

End Class
