''' <summary>
''' A form that loads comma-separated text files into two tables of an MDB database: ヘッダファイル, keyed
''' by ＰＯＰ番号, and ボディファイル, keyed by ＰＯＰ番号 plus 項目番号. Choosing a data kind in Cbo_imp fills in a
''' default file name under Sw_DatPath, and the open button can replace it. The import button
''' validates the inputs, sets the shared flags Sw_CSV and Sw_RC, and calls Csv_Head_Rtn or
''' Csv_Body_Rtn. Each routine reads the file line by line into BUF, splits it through Csv_Henkan
''' into ON_text, checks it, and updates or inserts one row. Closing with OK saves the form position
''' that Load restores.
''' </summary>
Public Class Form7_Imp

  Private Sub Form7_Imp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


    Dim MTOP As Integer
    Dim MLEF As Integer

    Me.Cursor = Cursors.WaitCursor

    '****************フォーム位置復元**************************
    MLEF = Val(GetSetting("POPn@vi", "PopImp", "Left", "0"))
    MTOP = Val(GetSetting("POPn@vi", "PopImp", "Top", "0"))
    ' And binds tighter than Or, so this reads as (both zero) Or (sum over 2000). Zero is what the
    ' "0" defaults give before any position was saved. Left 1500 and Top 600 sum to 2100, so the
    ' form is centered.
    If MLEF = 0 And MTOP = 0 Or MLEF + MTOP > 2000 Then
      Me.StartPosition = FormStartPosition.CenterScreen
    Else
      Me.Left = MLEF
      Me.Top = MTOP
    End If
    '=============================================================

    Sw_import = 0
    ' The order of the items fixes the indexes: 0 is the header list and 1 is the detail list.
    ' Cbo_imp_SelectedIndexChanged and Cmd_imp_Text_Click both branch on these indexes.
    Cbo_imp.Items.Clear()
    Cbo_imp.Items.Add("ＰＯＰ一覧データ")
    Cbo_imp.Items.Add("ＰＯＰ明細データ")
    Me.Cursor = Cursors.Default
    Exit Sub
  End Sub

  ''' <summary>
  ''' Lets the user pick one .csv file, starting from the name already in the text box. Cancelling
  ''' leaves Txt_imp_file unchanged.
  ''' </summary>
  Private Sub Cmd_imp_open_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_imp_open.Click
    Dim result As System.Windows.Forms.DialogResult

    'ﾌｧｲﾙの種類
    OpenFileDialog1.Filter = "ﾃｷｽﾄ(.csv)|*.csv"
    OpenFileDialog1.FilterIndex = 1
    If Trim(Txt_imp_file.Text) <> "" Then
      'ファイル名
      OpenFileDialog1.FileName = Trim(Txt_imp_file.Text)
    Else
      OpenFileDialog1.FileName = ""
    End If

    '複数ファイルの選択を不可とする
    OpenFileDialog1.Multiselect = False

    result = OpenFileDialog1.ShowDialog()

    If result = System.Windows.Forms.DialogResult.OK Then
      '選択されたファイル名を表示する
      Txt_imp_file.Text = OpenFileDialog1.FileName
    End If

    Me.Cursor = Cursors.Default
    Exit Sub
  End Sub

  ''' <summary>
  ''' Runs one import. It checks the file name, that the file exists, and the data kind, then calls
  ''' the routine for the selected table. At the end it reports success or error from Sw_RC.
  ''' </summary>
  Private Sub Cmd_imp_Text_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_imp_Text.Click
    Dim ww_kastr As String

    Dim W_ext As Integer


    ' Only an exactly empty text is caught here. A name made only of spaces is left to the
    ' existence check below.
    If Me.Txt_imp_file.Text = "" Then
      MsgBox("テキストファイルが指定されていません。", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "インポート")
      Exit Sub
    End If

    'カレントチェック
    ww_kastr = Dir(Txt_imp_file.Text)
    ' Dir returns "" when nothing matches. Because it accepts wildcards, a pattern such as *.csv
    ' matches a file there, so the name must also be one file that exists.
    If ww_kastr = "" OrElse Not System.IO.File.Exists(Txt_imp_file.Text) Then
      MsgBox("テキストファイルが存在しません。", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "インポート")
      Exit Sub
    End If

    If Cbo_imp.SelectedIndex = -1 Then
      MsgBox("データの種類が指定されていません。", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "インポート")
      Exit Sub
    End If

    '処理条件の設定
    If Me.Opt_Add1.Checked = True Then
      ' With Opt_Add1 checked, Sw_CSV is 0 and existing rows are kept, so matching keys are
      ' updated and new keys inserted. Otherwise Sw_CSV is 1 and the import routine deletes every
      ' row of its table first.
      Sw_CSV = 0
    Else
      Sw_CSV = 1
    End If


    ' Only the last three characters are compared, ignoring case. "POPHEAD.XLS" gives W_ext 1 and
    ' skips the CSV routine, while "a.xlsx" ends in "LSX" and is read as CSV.
    If UCase(Strings.Right(Txt_imp_file.Text, 3)) = "XLS" Then
      W_ext = 1
    Else
      W_ext = 0
    End If

    Me.Cursor = Cursors.WaitCursor

    List1.Items.Clear()
    ' Sw_RC is reset for this run. The blank first-field stop, a rejected line and a failed read
    ' or write set it.
    Sw_RC = 0
    ' The list repaints during the import, so the button stays off until it ends.
    Cmd_imp_Text.Enabled = False


    ' The header case also calls Read_Body_Rtn after the wait. The detail case calls only
    ' Csv_Body_Rtn. Sleep gets ww_MdbTime multiplied by 1000, so a value of 2 passes 2000.
    Select Case Cbo_imp.SelectedIndex
      Case 0 '0:ヘッダ
        If W_ext = 0 Then
          Call Csv_Head_Rtn()
        End If
        Sleep(ww_MdbTime * 1000)
        Call Read_Body_Rtn()

      Case 1 '1:ボディ
        If W_ext = 0 Then
          Call Csv_Body_Rtn()
        End If
        Sleep(ww_MdbTime * 1000)

    End Select

    Cmd_imp_Text.Enabled = True
    Me.Cursor = Cursors.Default
    ' Sw_import is set even when the run failed or the file was skipped, so Cmd_OK_Click will ask
    ' for a restart.
    Sw_import = 1
    ' Sw_RC is 2 when a line's first field was a single space and the run stopped there, so that
    ' case also shows the error message.
    If Sw_RC = 0 Then
      MsgBox("終了しました｡", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "インポート")
    Else
      MsgBox("エラーがありました！", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "インポート")
    End If
    Exit Sub


  End Sub


  ''' <summary>
  ''' Saves Top and Left under the same registry keys that Form7_Imp_Load reads.
  ''' </summary>
  Private Sub Cmd_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_OK.Click

    If Sw_import = 1 Then
      MsgBox("データが変更されました。プログラムを再起動してください。", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "インポート")
    End If
    '****************サイズ、位置を保存**************************
    SaveSetting("POPn@vi", "PopImp", "Top", Me.Top)
    SaveSetting("POPn@vi", "PopImp", "Left", Me.Left)

    Me.Close()
    Exit Sub

  End Sub

  Private Sub Cbo_imp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cbo_imp.SelectedIndexChanged

    ' Appends C_PathSep only when Sw_DatPath does not already end with it, so the file name is
    ' joined without a doubled separator. The shared Sw_DatPath keeps the change.
    If Strings.Right(Sw_DatPath, 1) <> C_PathSep Then
      Sw_DatPath = Sw_DatPath & C_PathSep
    End If

    Select Case Cbo_imp.SelectedIndex
      Case 0 '0:ヘッダ
        Txt_imp_file.Text = Sw_DatPath & "POPHEAD.CSV"

      Case 1 '1:ボディ
        Txt_imp_file.Text = Sw_DatPath & "POPBODY.CSV"

    End Select


    Exit Sub

  End Sub
  ''' <summary>
  ''' Imports the selected file into ヘッダファイル. The reader and the connection are opened first, and
  ''' both the normal end and the error label close them. Fields 1 to 13 of ON_text map in order to
  ''' the table's 13 columns.
  ''' </summary>
  Private Sub Csv_Head_Rtn()


    Dim LC As Integer
    Dim Wstr As String
    Dim W_RC As Integer


    Dim FILENAME As String
    FILENAME = Me.Txt_imp_file.Text
    ' ファイル読込(エンコ－ド指定オ－バ－ロ－ド)
    Dim sr As New System.IO.StreamReader(FILENAME, System.Text.Encoding.GetEncoding("shift_jis"))

    'コネクション設定
    sqlDb(0) = New MDBDB.MDBDB(0, DB_File_Name)
    ' A line that cannot be read or written ends the import as failed.
    On Error GoTo Csv_Head_Err
    '接続
    sqlDb(0).open(0)


    ' LC is a fresh local and already 0, and List1 was cleared by the caller. The delete is the
    ' real effect here, and it is not undone if a later line fails.
    If Sw_CSV <> 0 Then
      ' ヘッダファイルクリア
      strSQL = "DELETE FROM ヘッダファイル "
      'コマンド実行
      sqlCmd = sqlDb(0).sqlExecute(0, strSQL)
      sqlCmd.ExecuteNonQuery()
      ' 一覧を一旦クリアー

      List1.Items.Clear()
      LC = 0
    End If


    ' Peek returns -1 only at end of stream, so a final line without a line break is still read.
    ' BUF and ON_text are shared, and Csv_Henkan fills ON_text from BUF.
    While sr.Peek() >= 0
      LC = LC + 1
      W_RC = 0

      BUF = sr.ReadLine()

      Call Csv_Henkan()

      '------------データ名チェック
      If ON_text(1) = " " Then
        '終了
        Sw_RC = 2
        ' The stop leaves Sw_RC at 2, and the remaining lines are neither written nor listed.
        Exit While
      End If

      '------------INPUT MODE

      If System.Text.Encoding.GetEncoding("Shift_JIS").GetByteCount(ON_text(1)) <> Len(ON_text(1)) Then
        ' When the Shift_JIS byte count differs from the character count, the field holds a
        ' double-byte character. For example, "番号" is 2 characters but 4 bytes. Such a line is
        ' treated as a title row: W_RC is 3, so it is logged, not written, and not counted as an
        ' error.
        Wstr = "第" & LC & "行目 見出し項目です"
        List1.Items.Add(Wstr)
        W_RC = 3

      Else
        '桁数チェック
        If Len(ON_text(1)) > 0 And Len(ON_text(1)) <= 8 Then
        Else
          ' Both length checks run, so one line can log two messages. For example, "123456789" is
          ' 9 characters and fails the 1 to 8 limit.
          Wstr = "第" & LC & "行目[ＰＯＰ番号]" & Chr(34) & ON_text(1) & Chr(34) & "桁数の誤り"
          List1.Items.Add(Wstr)
          W_RC = 1
        End If

        '桁数チェック
        If Len(ON_text(2)) > 0 And Len(ON_text(2)) <= 50 Then
        Else
          Wstr = "第" & LC & "行目[ＰＯＰ名]" & Chr(34) & ON_text(2) & Chr(34) & "桁数の誤り"
          List1.Items.Add(Wstr)
          W_RC = 1
        End If

      End If

      ' Only a line that passed the checks and has a number from 1 to 99999999 is written. Val
      ' takes the leading digits, so "12a" is stored as 12. A rejected line sets Sw_RC, so the
      ' closing message reports an error.
      If W_RC = 1 Then Sw_RC = 1
      ' A line with W_RC 3, or a number outside the range such as "0", is skipped without setting
      ' Sw_RC.
      If W_RC = 0 And Val(ON_text(1)) >= 1 And Val(ON_text(1)) < 100000000 Then
        ' The SELECT only decides between UPDATE and INSERT. Its key is built with Val, while the
        ' UPDATE's WHERE uses SqlNum, and both give the same number.
        strSQL = "SELECT * FROM ヘッダファイル WHERE ＰＯＰ番号 = " & Val(ON_text(1))
        datSet1 = New DataSet("ヘッダファイル")
        datSet1 = sqlDb(0).datasetFetch(0, strSQL, datSet1, "ヘッダファイル")

        If datSet1.Tables("ヘッダファイル").Rows.Count > 0 Then
          strSQL = "UPDATE ヘッダファイル SET "
          ' Text columns are quoted with each single quote doubled, so O'Neil is stored from
          ' 'O''Neil'. Numeric columns go through SqlNum, so a non-numeric field becomes 0.
          strSQL = strSQL & " ＰＯＰ名 = " & "'" & Replace(CNull(ON_text(2), " "), "'", "''") & "',"
          strSQL = strSQL & " プリンタ = " & "'" & Replace(CNull(ON_text(3), " "), "'", "''") & "',"
          strSQL = strSQL & " 用紙サイズ = " & SqlNum(CNull(ON_text(4), 0)) & ","
          strSQL = strSQL & " 縦横 = " & SqlNum(CNull(ON_text(5), 0)) & ","
          strSQL = strSQL & " ホッパー = " & SqlNum(CNull(ON_text(6), 0)) & ","
          strSQL = strSQL & " 倍率 = " & SqlNum(CNull(ON_text(7), 0)) & ","
          strSQL = strSQL & " 列数 = " & SqlNum(CNull(ON_text(8), 0)) & ","
          strSQL = strSQL & " 行数 = " & SqlNum(CNull(ON_text(9), 0)) & ","
          strSQL = strSQL & " 調整横 = " & SqlNum(CNull(ON_text(10), 0)) & ","
          strSQL = strSQL & " 調整縦 = " & SqlNum(CNull(ON_text(11), 0)) & ","
          strSQL = strSQL & " 作成日 = " & SqlNum(CNull(ON_text(12), 0)) & ","
          strSQL = strSQL & " 更新日 = " & SqlNum(CNull(ON_text(13), 0))

          strSQL = strSQL & "  WHERE ＰＯＰ番号 = " & SqlNum(CNull(ON_text(1), 0))

        Else
          ' The column list and the VALUES list below must stay in the same order, one value per
          ' column.
          strSQL = "INSERT INTO ヘッダファイル ("
          strSQL = strSQL & "ＰＯＰ番号,"
          strSQL = strSQL & "ＰＯＰ名,"
          strSQL = strSQL & "プリンタ,"
          strSQL = strSQL & "用紙サイズ,"
          strSQL = strSQL & "縦横,"
          strSQL = strSQL & "ホッパー,"
          strSQL = strSQL & "倍率,"
          strSQL = strSQL & "列数,"
          strSQL = strSQL & "行数,"
          strSQL = strSQL & "調整横,"
          strSQL = strSQL & "調整縦,"
          strSQL = strSQL & "作成日,"
          strSQL = strSQL & "更新日"

          strSQL = strSQL & ") VALUES ("
          strSQL = strSQL & SqlNum(CNull(ON_text(1), 0)) & ","
          strSQL = strSQL & "'" & Replace(CNull(ON_text(2), " "), "'", "''") & "',"
          strSQL = strSQL & "'" & Replace(CNull(ON_text(3), " "), "'", "''") & "',"
          strSQL = strSQL & SqlNum(CNull(ON_text(4), 0)) & ","
          strSQL = strSQL & SqlNum(CNull(ON_text(5), 0)) & ","
          strSQL = strSQL & SqlNum(CNull(ON_text(6), 0)) & ","
          strSQL = strSQL & SqlNum(CNull(ON_text(7), 0)) & ","
          strSQL = strSQL & SqlNum(CNull(ON_text(8), 0)) & ","
          strSQL = strSQL & SqlNum(CNull(ON_text(9), 0)) & ","
          strSQL = strSQL & SqlNum(CNull(ON_text(10), 0)) & ","
          strSQL = strSQL & SqlNum(CNull(ON_text(11), 0)) & ","
          strSQL = strSQL & SqlNum(CNull(ON_text(12), 0)) & ","
          strSQL = strSQL & SqlNum(CNull(ON_text(13), 0))
          strSQL = strSQL & ")"
        End If
        'コマンド実行
        sqlCmd = sqlDb(0).sqlExecute(0, strSQL)
        sqlCmd.ExecuteNonQuery()

      End If

      ' Every line read is echoed to the list, including title rows and rejected lines. DoEvents
      ' handles pending window messages between lines.
      List1.Items.Add(BUF)
      Application.DoEvents()
    End While

    sr.Close()
    'コネクション解放
    sqlDb(0).close(0)

    Exit Sub

' Any runtime error lands here, including a failed SQL statement. Rows already executed stay in
' the table, and the rest of the file is not read.
Csv_Head_Err:
    Sw_RC = 1
    sr.Close()
    sqlDb(0).close(0)
  End Sub
  ''' <summary>
  ''' Imports the selected file into ボディファイル the same way as Csv_Head_Rtn, with 21 fields mapped in
  ''' order. Field 2 is 項目番号: it is part of the key, and it still goes through the 1 to 50 character
  ''' check labelled ＰＯＰ名.
  ''' </summary>
  Private Sub Csv_Body_Rtn()


    Dim LC As Integer
    Dim Wstr As String
    Dim W_RC As Integer


    Dim FILENAME As String
    FILENAME = Me.Txt_imp_file.Text
    ' ファイル読込(エンコ－ド指定オ－バ－ロ－ド)
    Dim sr As New System.IO.StreamReader(FILENAME, System.Text.Encoding.GetEncoding("shift_jis"))

    'コネクション設定
    sqlDb(0) = New MDBDB.MDBDB(0, DB_File_Name)
    On Error GoTo Csv_Body_Err
    '接続
    sqlDb(0).open(0)


    If Sw_CSV <> 0 Then
      ' ボディファイルクリア
      strSQL = "DELETE FROM ボディファイル "
      'コマンド実行
      sqlCmd = sqlDb(0).sqlExecute(0, strSQL)
      sqlCmd.ExecuteNonQuery()
      ' 一覧を一旦クリアー
      List1.Items.Clear()

      LC = 0
    End If

    While sr.Peek() >= 0
      LC = LC + 1
      W_RC = 0

      BUF = sr.ReadLine()

      Call Csv_Henkan()

      '------------データ名チェック
      If ON_text(1) = " " Then
        '終了
        Sw_RC = 2
        Exit While
      End If

      '------------INPUT MODE
      If System.Text.Encoding.GetEncoding("Shift_JIS").GetByteCount(ON_text(1)) <> Len(ON_text(1)) Then
        Wstr = "第" & LC & "行目 見出し項目です"
        List1.Items.Add(Wstr)
        W_RC = 3

      Else
        '桁数チェック
        If Len(ON_text(1)) > 0 And Len(ON_text(1)) <= 8 Then
        Else
          Wstr = "第" & LC & "行目[ＰＯＰ番号]" & Chr(34) & ON_text(1) & Chr(34) & "桁数の誤り"
          List1.Items.Add(Wstr)
          W_RC = 1
        End If

        '桁数チェック
        If Len(ON_text(2)) > 0 And Len(ON_text(2)) <= 50 Then
        Else
          Wstr = "第" & LC & "行目[ＰＯＰ名]" & Chr(34) & ON_text(2) & Chr(34) & "桁数の誤り"
          List1.Items.Add(Wstr)
          W_RC = 1
        End If
      End If

      If W_RC = 1 Then Sw_RC = 1
      If W_RC = 0 And Val(ON_text(1)) >= 1 And Val(ON_text(1)) < 100000000 Then

        ' The key is the pair ＰＯＰ番号 and 項目番号. The same pair with a different 項目番号 inserts a new
        ' row.
        strSQL = "SELECT * FROM ボディファイル WHERE ＰＯＰ番号 = " & SqlNum(CNull(ON_text(1), 0))
        strSQL = strSQL & "  AND   項目番号 = " & SqlNum(CNull(ON_text(2), 0))
        datSet1 = New DataSet("ボディファイル")
        datSet1 = sqlDb(0).datasetFetch(0, strSQL, datSet1, "ボディファイル")

        If datSet1.Tables("ボディファイル").Rows.Count > 0 Then
          strSQL = "UPDATE ボディファイル SET "
          strSQL = strSQL & " テキスト = '" & Replace(CNull(ON_text(3), " "), "'", "''") & "',"
          strSQL = strSQL & " 属性 = " & SqlNum(CNull(ON_text(4), 0)) & ","
          strSQL = strSQL & " 色 = " & SqlNum(CNull(ON_text(5), 0)) & ","
          strSQL = strSQL & " 色１ = " & SqlNum(CNull(ON_text(6), 0)) & ","
          strSQL = strSQL & " フォント = '" & Replace(CNull(ON_text(7), 0), "'", "''") & "',"
          strSQL = strSQL & " 太字 = " & SqlNum(CNull(ON_text(8), 0)) & ","
          strSQL = strSQL & " 斜体 = " & SqlNum(CNull(ON_text(9), 0)) & ","
          strSQL = strSQL & " 打消 = " & SqlNum(CNull(ON_text(10), 0)) & ","
          strSQL = strSQL & " 下線 = " & SqlNum(CNull(ON_text(11), 0)) & ","
          strSQL = strSQL & " 枠左 = " & SqlNum(CNull(ON_text(12), 0)) & ","
          strSQL = strSQL & " 枠上 = " & SqlNum(CNull(ON_text(13), 0)) & ","
          strSQL = strSQL & " 枠幅 = " & SqlNum(CNull(ON_text(14), 0)) & ","
          strSQL = strSQL & " 枠高 = " & SqlNum(CNull(ON_text(15), 0)) & ","
          strSQL = strSQL & " 位置 = " & SqlNum(CNull(ON_text(16), 0)) & ","
          strSQL = strSQL & " 角度 = " & SqlNum(CNull(ON_text(17), 0)) & ","
          strSQL = strSQL & " 影横 = " & SqlNum(CNull(ON_text(18), 0)) & ","
          strSQL = strSQL & " 影縦 = " & SqlNum(CNull(ON_text(19), 0)) & ","
          strSQL = strSQL & " 縁幅 = " & SqlNum(CNull(ON_text(20), 0)) & ","
          strSQL = strSQL & " 画像ファイル = '" & Replace(CNull(ON_text(21), 0), "'", "''") & "'"

          strSQL = strSQL & "  WHERE ＰＯＰ番号 = " & SqlNum(CNull(ON_text(1), 0))
          strSQL = strSQL & "  AND   項目番号 = " & SqlNum(CNull(ON_text(2), 0))

        Else
          strSQL = "INSERT INTO ボディファイル ("
          strSQL = strSQL & "ＰＯＰ番号,"
          strSQL = strSQL & "項目番号,"
          strSQL = strSQL & "テキスト,"
          strSQL = strSQL & "属性,"
          strSQL = strSQL & "色,"
          strSQL = strSQL & "色１,"
          strSQL = strSQL & "フォント,"
          strSQL = strSQL & "太字,"
          strSQL = strSQL & "斜体,"
          strSQL = strSQL & "打消,"
          strSQL = strSQL & "下線,"
          strSQL = strSQL & "枠左,"
          strSQL = strSQL & "枠上,"
          strSQL = strSQL & "枠幅,"
          strSQL = strSQL & "枠高,"
          strSQL = strSQL & "位置,"
          strSQL = strSQL & "角度,"
          strSQL = strSQL & "影横,"
          strSQL = strSQL & "影縦,"
          strSQL = strSQL & "縁幅,"
          strSQL = strSQL & "画像ファイル"
          strSQL = strSQL & ") VALUES ("
          strSQL = strSQL & SqlNum(CNull(ON_text(1), 0)) & ","
          strSQL = strSQL & SqlNum(CNull(ON_text(2), 0)) & ","
          strSQL = strSQL & "'" & Replace(CNull(ON_text(3), " "), "'", "''") & "',"
          strSQL = strSQL & SqlNum(CNull(ON_text(4), 0)) & ","
          strSQL = strSQL & SqlNum(CNull(ON_text(5), 0)) & ","
          strSQL = strSQL & SqlNum(CNull(ON_text(6), 0)) & ","
          strSQL = strSQL & "'" & Replace(CNull(ON_text(7), " "), "'", "''") & "',"
          strSQL = strSQL & SqlNum(CNull(ON_text(8), 0)) & ","
          strSQL = strSQL & SqlNum(CNull(ON_text(9), 0)) & ","
          strSQL = strSQL & SqlNum(CNull(ON_text(10), 0)) & ","
          strSQL = strSQL & SqlNum(CNull(ON_text(11), 0)) & ","
          strSQL = strSQL & SqlNum(CNull(ON_text(12), 0)) & ","
          strSQL = strSQL & SqlNum(CNull(ON_text(13), 0)) & ","
          strSQL = strSQL & SqlNum(CNull(ON_text(14), 0)) & ","
          strSQL = strSQL & SqlNum(CNull(ON_text(15), 0)) & ","
          strSQL = strSQL & SqlNum(CNull(ON_text(16), 0)) & ","
          strSQL = strSQL & SqlNum(CNull(ON_text(17), 0)) & ","
          strSQL = strSQL & SqlNum(CNull(ON_text(18), 0)) & ","
          strSQL = strSQL & SqlNum(CNull(ON_text(19), 0)) & ","
          strSQL = strSQL & SqlNum(CNull(ON_text(20), 0)) & ","
          strSQL = strSQL & "'" & Replace(CNull(ON_text(21), " "), "'", "''") & "'"
          strSQL = strSQL & ")"
        End If
        'コマンド実行
        sqlCmd = sqlDb(0).sqlExecute(0, strSQL)
        sqlCmd.ExecuteNonQuery()
      End If

      List1.Items.Add(BUF)
      Application.DoEvents()
    End While

    sr.Close()
    'コネクション解放
    sqlDb(0).close(0)

    Exit Sub

' Sets Sw_RC to 1 and releases the reader and the connection. Rows written before the failure are
' not undone here.
Csv_Body_Err:
    Sw_RC = 1
    sr.Close()
    sqlDb(0).close(0)
  End Sub

  ''' <summary>
  ''' Turns a field into SQL literal text. After trimming, "true" or "False" in any case becomes
  ''' True or False. Anything else goes through Val, which keeps the leading number, and is
  ''' formatted with the invariant culture, so the decimal point is always a dot. For example, "
  ''' 12.5kg" gives "12.5", and "abc" or "" gives "0".
  ''' </summary>
  Private Function SqlNum(ByVal value As Object) As String
    Dim s As String = Trim(CStr(value))
    Dim b As Boolean
    If Boolean.TryParse(s, b) Then
      Return If(b, "True", "False")
    End If
    Return Val(s).ToString(System.Globalization.CultureInfo.InvariantCulture)
  End Function
End Class
