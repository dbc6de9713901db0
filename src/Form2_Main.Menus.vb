' Handles the main form's menu commands and the mouse events of the Pic1 drawing area. The file
' commands (save, save-as, new, open) check module-level switches such as SW_Otameshi and Sw_Read
' first. They then set DB_File_Name, DB_File_Name_Nm, NOW_FileName and sqlDb(0) and call Write_Rtn
' and/or Read_Head_Rtn. When Head_Max > 0 they take paper settings from HeadTbl(1) and call
' Read_Body_Rtn. Mouse-down hit-tests BodyTbl rectangles to choose the selected item and fit
' Shape1 around it, and mouse-up copies Shape1's geometry back into BodyTbl and sets Sw_update to
' 1. Redrawing is requested through Pic1_Refresh, which only enables Timer_Paint, and saving
' clears Sw_update back to 0.
Partial Public Class Form2_Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Registration is refused only when SW_Otameshi is exactly "No"; any other value, including an
    ''' empty string, opens Form91_key modally.
    ''' </summary>
    Private Sub Menu_User_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_User.Click
        If SW_Otameshi = "No" Then
            MsgBox("既に登録済みです！", MsgBoxStyle.Exclamation, " ﾕｰｻﾞｰ登録")
            Exit Sub
        Else
            Dim ff As Object = New Form91_key
            Call ff.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Form92_key2 is shown modeless with no switch check, so each click creates another instance.
    ''' </summary>
    Private Sub Menu_User2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_User2.Click
        Dim ff As New Form92_key2
        Call ff.Show()
    End Sub

    ''' <summary>
    ''' The new Control is only a throwaway parent for ShowHelp; the wait cursor covers the call and
    ''' is reset afterwards.
    ''' </summary>
    Private Sub Menu_Help_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_Help.Click
        Me.Cursor = Cursors.WaitCursor
        Help.ShowHelp(New Control(), "POPHelp.chm")
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub Menu_Help1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_Help1.Click
        Menu_Help_Click(sender, e)
    End Sub

    Private Sub Menu_End_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_End.Click
        ' Close raises this form's closing events first; Application.Exit then ends the message
        ' loops, so modeless forms opened from these menus close too.
        Me.Close()
        System.Windows.Forms.Application.Exit()
    End Sub

    ''' <summary>
    ''' Same shutdown sequence as Menu_End_Click.
    ''' </summary>
    Private Sub Menu_End2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_End2.Click
        Me.Close()
        System.Windows.Forms.Application.Exit()
    End Sub

    Private Sub Menu_Hozon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_Hozon.Click

        ' Sw_Read = 0 means no database has been loaded, and saving is refused; only zero is
        ' treated as unloaded.
        If Sw_Read = 0 Then
            MsgBox("ファイルが読み込まれていません！", MsgBoxStyle.Exclamation, " エラー")
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        ' Sw_update is cleared only after Write_Rtn returns, so an exception in the write leaves
        ' the form marked as changed.
        Call Write_Rtn()
        Sw_update = 0
        Call Pic1_Refresh()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub Menu_HozonN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_HozonN.Click
        Dim wwDir As String
        Dim wwFileName As String
        Dim wwResult As System.Windows.Forms.DialogResult
        Dim selectedPath As String
        Dim ww_Ntdir As String
        Dim wwx As Integer

        ' Save-as is blocked only for the exact value "Yes", so a value that is neither "Yes" nor
        ' "No" passes both this check and the registration check.
        If SW_Otameshi = "Yes" Then
            MsgBox("この機能は試用版ではできません！", MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.SystemModal Or MsgBoxStyle.MsgBoxSetForeground)
            Exit Sub
        End If

        If Sw_Read = 0 Then
            MsgBox("ファイルが読み込まれていません！", MsgBoxStyle.Exclamation, " エラー")
            Exit Sub
        End If

        wwx = 0

        wwFileName = DB_File_Name  'openファイル名を取得する
        ' i is not declared in this method, so this loop counter overwrites a variable shared with
        ' the rest of the form.
        i = Len(wwFileName)

        wwDir = wwFileName


        ' Working from the last character back, this blanks each character until a separator is
        ' hit, so RTrim leaves the folder part, e.g. "C:\pop\a.mdb" becomes "C:\pop\".
        While Not (i = 0 Or wwx = 1)
            If Mid(wwDir, i, 1) = C_PathSep Then 'ディレクトリセパレータ(\)を返す。ﾌｧｲﾙ名前を取られると出てこない
                wwx = 1
            Else
                Mid(wwDir, i, 1) = " " 'ファイル名の一字を削除
            End If
            i = i - 1
        End While

        wwDir = RTrim(wwDir)

        SaveFileDialog1.Filter = "データベース(.mdb)" + "|*.mdb"
        SaveFileDialog1.FilterIndex = 1                          '最初に表示するファイルの最初に表示するファイル
        ' The dialog is pre-filled with the full current path, so pressing OK unchanged selects
        ' the same file.
        SaveFileDialog1.FileName = DB_File_Name


        wwResult = SaveFileDialog1.ShowDialog() 'SaveFileDialogを表示する

        If wwResult = DialogResult.OK Then 'OKボタンがクリックされたとき

            selectedPath = SaveFileDialog1.FileName 'SaveFileDialogで選択された
            'ファイル名を取得

            If (Dir(DB_File_Name, FileAttribute.Normal) = "") Then
                MsgBox("ファイルが壊れているか、誤っています。PopDB.Mdb", MsgBoxStyle.Exclamation, "オープン")
                Exit Sub
            End If
            'も保存先と異なればコピー・保存処理する。
            If UCase(DB_File_Name) = UCase(selectedPath) Then
            Else
                ' The copy happens only when the paths differ ignoring case, e.g. "C:\POP\A.MDB"
                ' and "c:\pop\a.mdb" count as equal and nothing is copied; with overwrite True an
                ' existing target is replaced.
                System.IO.File.Copy(DB_File_Name, selectedPath, True)
            End If

            ' DB_File_Name is switched to the new path before the name scan below, which reads it.
            DB_File_Name = selectedPath
            ww_Ntdir = ""
            i = Len(DB_File_Name)

            ' Collects the characters after the last separator, e.g. "D:\x\b.mdb" gives "b.mdb"; a
            ' path with no separator is taken whole.
            While i >= 1
                If Mid(DB_File_Name, i, 1) = C_PathSep Then 'ディレクトリセパレータ(\)を返す。ﾌｧｲﾙ名前を取られると出てこない
                    Exit While

                End If
                ww_Ntdir = Mid(DB_File_Name, i, 1) + ww_Ntdir
                i = i - 1
            End While
            DB_File_Name_Nm = ww_Ntdir

            ' The database is addressed by the whole path picked in the dialog.
            sqlDb(0) = New MDBDB.MDBDB(0, selectedPath)
            ' sqlDb(0) is replaced and opened on the new path before Write_Rtn runs, so the write
            ' call executes while sqlDb(0) refers to the chosen file.
            sqlDb(0).open(0)
            DB_File_Name = selectedPath
            NOW_FileName = DB_File_Name
            Call Write_Rtn()
            Sw_update = 0
            ' The database is opened again before Read_Head_Rtn reloads the head table from the
            ' chosen file.
            sqlDb(0) = New MDBDB.MDBDB(0, selectedPath)
            sqlDb(0).open(0)
            DB_File_Name = selectedPath
            NOW_FileName = DB_File_Name
            Call Read_Head_Rtn()
            ' With Head_Max = 0 the body is not read, and NOW_POPNo, NOW_POPIX and the paper
            ' switches keep their previous values.
            If Head_Max > 0 Then
                ' The first POP in the 1-based head table becomes current, and its paper size and
                ' orientation set Sw_Opt1 and Sw_Opt2.
                NOW_POPNo = HeadTbl(1).POPNo
                NOW_POPIX = 1
                Sw_Opt1 = HeadTbl(1).PaperSize
                Sw_Opt2 = HeadTbl(1).PaperTate


                Call Read_Body_Rtn()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Forwards to the plain save handler, including its loaded-file check.
    ''' </summary>
    Private Sub Menu_Hozon1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_Hozon1.Click
        Menu_Hozon_Click(sender, e)
    End Sub

    Private Sub Menu_Insatu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_Insatu.Click

        Me.Cursor = Cursors.WaitCursor

        ' With Sw_Printer = 0 printing is left to Timer_Print's tick and this handler does not
        ' reset the wait cursor; otherwise Form3_Print opens modeless and the cursor is reset at
        ' once.
        If Sw_Printer = 0 Then
            Timer_Print.Enabled = True
        Else
            Dim ff As New Form3_Print
            Call ff.Show()
            Me.Cursor = Cursors.Default
        End If

    End Sub

    ''' <summary>
    ''' Creates a database by copying the PopDB.mdb template into a file the user names, then writes
    ''' the current data into it and reloads it as the open file.
    ''' </summary>
    Private Sub Menu_New_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_New.Click

        Dim wwDir As String
        Dim wwFilePath_sv As String
        Dim wwFileName As String
        Dim wwResult As System.Windows.Forms.DialogResult
        Dim wwx As Integer

        Dim ww_Ntdir As String
        Dim wwDbDir As String
        Dim wwExist As Integer

        wwExist = 0
        ' The template is looked for in the folder of the running executable, not in Sw_DatPath.
        wwDbDir = System.IO.Path.GetDirectoryName( _
                  System.Reflection.Assembly.GetExecutingAssembly().Location)
        wwDbDir = wwDbDir & C_PathSep & "PopDB.mdb"


        wwFileName = ""
        ww_Ntdir = ""

        ' A trailing separator is added only when missing, so names are never joined without a
        ' separator.
        If Microsoft.VisualBasic.Right(Sw_DatPath, 1) = C_PathSep Then
            wwFilePath_sv = Sw_DatPath
        Else
            wwFilePath_sv = Sw_DatPath & C_PathSep
        End If

        ' Candidates are 新規.mdb, then 新規1.mdb to 新規20.mdb, and the first that does not exist is
        ' suggested; if all 21 exist, wwFileName keeps the last one tried, 新規20.mdb.
        For i = 0 To 20
            If i = 0 Then
                wwFileName = wwFilePath_sv & "新規.mdb"
            Else
                wwFileName = wwFilePath_sv & "新規" & i & ".mdb"
            End If
            If Dir(wwFileName, FileAttribute.Normal) = "" And wwExist = 0 Then
                ww_Ntdir = wwFileName
                wwExist = 1
                Exit For
            End If

        Next


        SaveFileDialog1.Filter = "データベース(.mdb)" + "|*.mdb"
        SaveFileDialog1.FilterIndex = 1                             '最初に表示するファイルの最初に表示するファイル
        SaveFileDialog1.FileName = wwFileName
        ' InitialDirectory is set as well as the full path in FileName, so the dialog opens in
        ' Sw_DatPath.
        SaveFileDialog1.InitialDirectory = Sw_DatPath

        wwResult = SaveFileDialog1.ShowDialog() 'SaveFileDialogを表示する


        If wwResult = DialogResult.OK Then 'OKボタンがクリックされたとき

            wwDir = SaveFileDialog1.FileName 'SaveFileDialogで選択された
            'ファイル名を取得

            If (Dir(wwDbDir, FileAttribute.Normal) = "") Then
                MsgBox("ファイルが壊れているか、誤っています。PopDB.Mdb", MsgBoxStyle.Exclamation, "オープン")
                Exit Sub
            End If

            ' The template overwrites the chosen file, so an existing file picked in the dialog is
            ' replaced by the template.
            System.IO.File.Copy(wwDbDir, wwDir, True)
            DB_File_Name = wwDir


            ' Blanks the last separator and everything before it, so Trim leaves just the file
            ' name, e.g. "D:\pop\a.mdb" gives "a.mdb".
            i = Len(wwDir)
            wwFileName = wwDir
            wwx = 0
            While i <> 0
                If Mid(wwFileName, i, 1) = C_PathSep Then

                    wwx = 1
                    Mid(wwFileName, i, 1) = " "
                ElseIf wwx = 1 Then
                    Mid(wwFileName, i, 1) = " "
                End If
                i = i - 1
            End While
            DB_File_Name_Nm = Trim(wwFileName)

            ' The fresh copy is opened before Write_Rtn, so the write call runs with sqlDb(0) on
            ' the new file; Write_Rtn runs here even when no file had been loaded.
            sqlDb(0) = New MDBDB.MDBDB(0, wwDir)
            sqlDb(0).open(0)
            DB_File_Name = wwDir

            NOW_FileName = DB_File_Name
            Call Write_Rtn()
            Sw_update = 0

            ' The database is opened again and the head table is reloaded from the new file, as in
            ' save-as.
            sqlDb(0) = New MDBDB.MDBDB(0, wwDir)
            sqlDb(0).open(0)
            DB_File_Name = wwDir
            NOW_FileName = DB_File_Name
            Call Read_Head_Rtn()
            If Head_Max > 0 Then
                NOW_POPNo = HeadTbl(1).POPNo
                NOW_POPIX = 1
                Sw_Opt1 = HeadTbl(1).PaperSize
                Sw_Opt2 = HeadTbl(1).PaperTate


                Call Read_Body_Rtn()
            End If


        End If

    End Sub

    Private Sub Menu_New1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_New1.Click
        Menu_New_Click(sender, e)
    End Sub

    Private Sub Menu_Open_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_Open.Click

        Dim wwResult As System.Windows.Forms.DialogResult
        Dim wwx As Integer
        Dim wwSelectedPath As String
        ' Any exception in opening or displaying is reported, and the cursor is reset.
        Try
            OpenFileDialog1.Filter = "データベース(.mdb)" + "|*.mdb"
            OpenFileDialog1.FilterIndex = 1                          '最初に表示するファイルの最初に表示するファイル
            OpenFileDialog1.InitialDirectory = Sw_DatPath
            OpenFileDialog1.Multiselect = False                        '１ファイル選択 True if the user can select multiple items; otherwise, False. The default is False
            ' Clearing FileName keeps an earlier selection from being preset in the dialog.
            OpenFileDialog1.FileName = ""

            wwResult = OpenFileDialog1.ShowDialog() 'OpenFileDialogを表示する

            If wwResult = DialogResult.OK Then 'OKボタンがクリックされたとき

                wwSelectedPath = OpenFileDialog1.FileName 'OpenFileDialog1で選択された
                'ファイル名を取得

                If (Dir(wwSelectedPath, FileAttribute.Normal) = "") Then
                    MsgBox("ファイルが壊れているか、誤っています。PopDB.Mdb", MsgBoxStyle.Exclamation, "オープン")
                    ' The cursor has not been changed yet on this path, so leaving early needs no
                    ' reset.
                    Exit Sub
                End If

                Me.Cursor = Cursors.WaitCursor

                DB_File_Name = wwSelectedPath
                ' Dir1 is not declared here and holds the scratch copy of the path; the scan
                ' blanks the last separator and all before it, e.g. "D:\pop\b.mdb" trims to
                ' "b.mdb".
                i = Len(wwSelectedPath)
                Dir1 = wwSelectedPath

                wwx = 0
                While i <> 0
                    If Mid(Dir1, i, 1) = C_PathSep Then

                        wwx = 1
                        Mid(Dir1, i, 1) = " "
                    ElseIf wwx = 1 Then
                        Mid(Dir1, i, 1) = " "
                    End If
                    i = i - 1
                End While
                DB_File_Name_Nm = Trim(Dir1)

                ' The file is opened and the head table is read; unlike save-as and new, nothing
                ' is written to the opened file.
                sqlDb(0) = New MDBDB.MDBDB(0, wwSelectedPath)
                sqlDb(0).open(0)
                DB_File_Name = wwSelectedPath
                NOW_FileName = DB_File_Name

                sqlDb(0) = New MDBDB.MDBDB(0, wwSelectedPath)
                sqlDb(0).open(0)
                DB_File_Name = wwSelectedPath
                NOW_FileName = DB_File_Name
                Call Read_Head_Rtn()
                ' When the file has heads, the first POP and its first body item become current.
                ' Shape1 is fitted to BodyTbl(1), and flgDown, intDirection = 16 and intCursor = 1
                ' are set the same way as after a click inside that item.
                If Head_Max > 0 Then
                    NOW_POPNo = HeadTbl(1).POPNo
                    NOW_POPIX = 1
                    Sw_Opt1 = HeadTbl(1).PaperSize
                    Sw_Opt2 = HeadTbl(1).PaperTate

                    Call Read_Body_Rtn()
                    Call Disp_PopList_Rtn()
                    Call Clr_Property_Rtn()
                    flgDown = True                 'Form内のShapeが最初に選択されていたら真
                    intDirection = 16              'Shapeの向き 1:左端 2:右端 4:上端 8:下端 16:枠内
                    intCursor = 1
                    ww_BodyIX = 1
                    Sw_Preview = 0
                    Disp_Property_Rtn()
                    Shape1.Visible = True
                    Shape1.Left = BodyTbl(ww_BodyIX).Left
                    Shape1.Top = BodyTbl(ww_BodyIX).Top
                    Shape1.Height = BodyTbl(ww_BodyIX).Height
                    Shape1.Width = BodyTbl(ww_BodyIX).Width
                    Call Disp_Waku_Rtn()
                    Call Disp_Moji_Rtn()
                End If

                ' The redraw is requested whether or not any heads were read.
                Call Pic1_Refresh()
                Me.Cursor = Cursors.Default

            End If

        Catch ex As Exception
            ' The cursor is restored before the message, since the exception may leave it as the
            ' wait cursor.
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "オープン")
        End Try


    End Sub

    Private Sub Menu_Open1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_Open1.Click
        Menu_Open_Click(sender, e)
    End Sub

    Private Sub Menu_Opt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_Opt.Click
        Dim ff As New Form93_Option
        Call ff.Show()
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        ' Only the base painting runs here; the drawing area is redrawn through Timer_Paint.
        MyBase.OnPaint(e)
    End Sub


    Private Sub Paint_Rtn()

    End Sub

    ''' <summary>
    ''' X and Y are passed as Object, so the comparisons with BodyTbl fields in Pic1_MsDown are
    ''' late-bound.
    ''' </summary>
    Private Sub Pic1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Pic1.MouseDown
        Dim X As Single
        Dim Y As Single
        X = e.X
        Y = e.Y
        Call Pic1_MsDown(X, Y)
    End Sub

    ''' <summary>
    ''' Selects the BodyTbl item under the pointer, cycling through overlapping items on repeated
    ''' clicks. The search starts just after the current item when it was also the previous
    ''' selection, runs to Body_Max, then wraps from 1 back to the current item. E.g. items 2 and 5
    ''' both contain the point and 2 is selected: the first pass over 3..Body_Max finds 5, and the
    ''' next click scans 6..Body_Max, finds nothing, then wraps to 1..5 and finds 2.
    ''' </summary>
    Private Sub Pic1_MsDown(ByVal X As Object, ByVal Y As Object)
        Dim ww_BodyIX_Wk As Long
        Dim ww_BodyIX_Max As Integer
        Dim ww_BodyIX_Min As Integer
        Dim ww_BodyIX_Max2 As Integer
        Dim ww_BodyIX_Min2 As Integer
        Dim wwItemNo As Long
        Dim wwSw_Exist As Integer

        'モード:選択で、その他の要素が選択されていないとき
        If sw_Next_Item = 1 Then
            sw_Next_Item = 0
            Exit Sub
        End If

        ' Hit-testing runs only for ww_Shape 0 or 16; for other values the selection is kept, but
        ' properties are still cleared and redisplayed below.
        If ww_Shape = 0 Or ww_Shape = 16 Then

            ' When ww_BodyIX is 0 or Body_Max, the whole table 1..Body_Max is searched once, and
            ' the wrap range 1 to 0 is empty.
            If ww_BodyIX >= 1 And ww_BodyIX < Body_Max Then
                If ww_BodyIX_SV = ww_BodyIX Then
                    ww_BodyIX_Min = ww_BodyIX + 1
                Else
                    ww_BodyIX_Min = ww_BodyIX
                End If
                ww_BodyIX_Max = Body_Max
                ww_BodyIX_Min2 = 1
                ww_BodyIX_Max2 = ww_BodyIX
            Else
                ww_BodyIX_Min = 1
                ww_BodyIX_Max = Body_Max
                ww_BodyIX_Min2 = 1
                ww_BodyIX_Max2 = 0
            End If
            ww_BodyIX_Wk = 0
            wwSw_Exist = 0
            For i = ww_BodyIX_Min To ww_BodyIX_Max
                ' Edges are inclusive, so a point exactly on an item's border counts as inside.
                If X >= BodyTbl(i).Left And X <= BodyTbl(i).Left + BodyTbl(i).Width _
                    And Y >= BodyTbl(i).Top And Y <= BodyTbl(i).Top + BodyTbl(i).Height Then
                    wwItemNo = BodyTbl(i).ItemNo
                    ww_BodyIX_Wk = i
                    wwSw_Exist = 1
                    Exit For
                End If
            Next i
            If wwSw_Exist = 0 Then
                For i = ww_BodyIX_Min2 To ww_BodyIX_Max2
                    If X >= BodyTbl(i).Left And X <= BodyTbl(i).Left + BodyTbl(i).Width _
                        And Y >= BodyTbl(i).Top And Y <= BodyTbl(i).Top + BodyTbl(i).Height Then
                        wwItemNo = BodyTbl(i).ItemNo
                        ww_BodyIX_Wk = i
                        Exit For
                    End If
                Next i
            End If


            ' With no hit, the selection and Shape1 stay as they were.
            If ww_BodyIX_Wk > 0 Then
                ww_BodyIX = ww_BodyIX_Wk
                ww_ItemNo = wwItemNo
                Shape1.Left = BodyTbl(ww_BodyIX).Left
                Shape1.Top = BodyTbl(ww_BodyIX).Top
                Shape1.Height = BodyTbl(ww_BodyIX).Height
                Shape1.Width = BodyTbl(ww_BodyIX).Width
                flgDown = True                 'Form内のShapeが最初に選択されていたら真
                intDirection = 16              'Shapeの向き 1:左端 2:右端 4:上端 8:下端 16:枠内
                intCursor = 1
            End If

        End If

        Call Clr_Property_Rtn()
        Call Disp_Property_Rtn()
        ''選択文字・罫線（四角）・見出し
        Pic1.ContextMenuStrip = ContextMenuStrip1

        ' Recording the index lets the next click at the same spot start searching after this
        ' item.
        ww_BodyIX_SV = ww_BodyIX

    End Sub

    Private Sub Pic1_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Pic1.MouseUp
        Dim X As Single
        Dim Y As Single
        X = e.X
        Y = e.Y
        ' Passes the pointer position to the late-bound mouse-up handler, as on mouse-down.
        Call Pic1_MsUp(X, Y)
    End Sub

    'MouseUpイベント
    Private Sub Pic1_MsUp(ByVal X As Object, ByVal Y As Object)

        ' For edge drags, Shape1's size is recomputed from the pointer only when it has moved past
        ' the fixed edge. E.g. for case 2 with Left 100, Width 50 and X = 80, Width becomes 150 −
        ' 80 = 70; for case 8 with Top 40 and Y = 90, Height becomes 50.
        Select Case ww_Shape

            Case 2    ' 2:左端
                If X < BodyTbl(ww_BodyIX).Left Then
                    Shape1.Width = (BodyTbl(ww_BodyIX).Left + BodyTbl(ww_BodyIX).Width) - X
                End If

            Case 4
                If Y < BodyTbl(ww_BodyIX).Top Then
                    Shape1.Height = (BodyTbl(ww_BodyIX).Top + BodyTbl(ww_BodyIX).Height) - Y
                End If

            Case 8
                If Y > BodyTbl(ww_BodyIX).Top Then
                    Shape1.Height = Y - BodyTbl(ww_BodyIX).Top
                End If

        End Select

        ' Any positive ww_Shape, including 16 and values not handled above, copies Shape1's
        ' geometry into the selected BodyTbl entry and marks the data as changed with Sw_update =
        ' 1.
        If ww_Shape > 0 Then

            'Shapeの属性を変更する
            i = ww_BodyIX
            BodyTbl(i).Left = Shape1.Left
            BodyTbl(i).Top = Shape1.Top
            BodyTbl(i).Width = Shape1.Width
            BodyTbl(i).Height = Shape1.Height
            Sw_update = 1
            Call Pic1_Refresh()

        End If

    End Sub

    Sub Pic1_Refresh()
        ' Drawing happens later in Timer_Paint's tick handler, not before this returns.
        Timer_Paint.Enabled = True
    End Sub

    Private Sub Pic1_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Pic1.MouseMove
        Dim X As Single
        Dim Y As Single
        Dim Button As MouseButtons
        X = e.X
        Y = e.Y
        Button = e.Button
        ' Left maps to 1 and right to 2; any other value, including left and right pressed
        ' together, maps to 0. The result is stored in the shared sw_Button before Pic1_MsMove is
        ' called.
        If Button = System.Windows.Forms.MouseButtons.Left Then
            sw_Button = 1
        ElseIf Button = System.Windows.Forms.MouseButtons.Right Then
            sw_Button = 2
        Else
            sw_Button = 0
        End If

        Call Pic1_MsMove(X, Y, sw_Button)
    End Sub


End Class
